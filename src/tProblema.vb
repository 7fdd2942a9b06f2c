''' <summary>
''' Plain value-type record with public fields and no behaviour, so any code can read or write each
''' member directly, and assigning it or passing it ByVal copies the whole record. Several sets of
''' fields run A to D, as Integer ichkTest and ichkTestEscogida members and String sTest and Opcion
''' members. Beside them sit Single scores, a Boolean, Integer type codes, HTML and text strings,
''' and a Single SolucionNum next to an Integer NumDec.
''' </summary>
Public Structure tProblema
    Public TipoTest As Integer
    Public iSolTest As Integer
    Public iSolTestEscogida As Integer
    Public ichkTestA As Integer
    Public ichkTestEscogidaA As Integer
    Public ichkTestB As Integer
    Public ichkTestEscogidaB As Integer
    Public ichkTestC As Integer
    Public ichkTestEscogidaC As Integer
    Public ichkTestD As Integer
    Public ichkTestEscogidaD As Integer
    Public sTestA As String
    Public sTestB As String
    Public sTestC As String
    Public sTestD As String
    Public VPuntos As Single
    Public RPuntos As Single
    Public Correcto As Boolean
    Public Tiempo As Integer
    Public TipoProb As Integer
    Public SubTipoProb As Integer
    Public TipoEsq As Integer
    Public NombreGrafEsq As String
    Public htmlTABLE As String
    Public htmlTABLESol As String
    Public htmlTABLEOpt As String
    Public Enunciado As String
    Public ComIMG As String
    Public ComIMGAccesible As String
    Public TextoOpt As String
    Public OpcionA As String
    Public OpcionB As String
    Public OpcionC As String
    Public OpcionD As String
    Public SolComent As String
    Public SolComentAC As String
    Public ExSolComent As Integer
    Public PreguntaA As String
    Public PreguntaB As String
    Public Solucion As String
    Public SolucionNum As Single
    Public NumDec As Integer
    Public Respuesta As String
    Public Unitats As String
    Public sAuthor As String
    Public sEmail As String
End Structure
