' Declares the record shapes for exam data: question types, a problem being added, per-exam
' statistics and per-student results. It also holds a helper that builds a short random id from
' lowercase letters and digits. The structures only hold fields here, and their arrays stay
' Nothing until code elsewhere sizes them.
#Region " Option & Imports "

Option Strict On
Option Explicit On

#End Region

Partial Module modExamen

#Region " Property Let / Get   (modExamen) "

    ''' <summary>
    ''' The three arrays are declared without bounds, so each is Nothing until it is ReDim'd.
    ''' </summary>
    Public Structure tExamenCHAT
        Public Tipo() As Integer
        Public SubTipo() As Integer
        Public TipoTest() As Integer
    End Structure


    ''' <summary>
    ''' Only inputanswernumdec, typeq and time are Integer and value is Single; every other field is
    ''' a String and starts as Nothing.
    ''' </summary>
    Public Structure tProblemaAdd
        Public Id As String
        Public title As String
        Public question As String
        Public img As String
        Public imgcoment As String
        Public txtopt As String
        Public answerA As String
        Public answerB As String
        Public answerC As String
        Public answerD As String
        Public inputanswer As String
        Public inputanswernumdec As Integer
        Public inputanswerunit As String
        Public typeq As Integer
        Public solution As String
        Public value As Single
        Public time As Integer
        Public sAuthor As String
        Public sEmail As String
    End Structure

    ''' <summary>
    ''' Private, so it is visible only inside modExamen; NumProb is an Integer kept next to arrays
    ''' that each need sizing before use.
    ''' </summary>
    Private Structure tSTATExamenes
        Public Fecha As String
        Public Hora As String
        Public Nota As String
        Public TiempoDis As String
        Public TiempoUti As String

        Public NumProb As Integer
        Public Enunciado() As String
        Public Respuesta() As String
        Public TipoTest() As String
        Public Correcto() As String
        Public RPuntos() As String
        Public VPuntos() As String
        Public TipoProb() As String
        Public SubTipoProb() As String
        Public Solucion() As String
    End Structure


    ''' <summary>
    ''' NumP is kept as a String, and NotaP is unsized until allocated.
    ''' </summary>
    Public Structure tResultsEXCHAT
        Public Entregat As String
        Public Retirado As String
        Public Nom As String
        Public NotaFinal As String
        Public Tiempo As String
        Public NumP As String
        Public NotaP() As String
        Public IdExamenCHAT As String
    End Structure

#End Region

#Region " Generate_Random_Id (string) "
    '*** FUNCION ***
    '
    'Fecha ultima modificacion: 12-08-2007
    '
    '************** OBJETIVO ****************************************************
    '
    'Genera un Id aleatorio sin chars especiales.
    '   - Sin signes de puntuació
    '   - Eliminar espais
    '****************************************************************************

    Private Function Generate_Random_Id() As String
        ' If an exception is caught, the characters appended so far are returned, possibly an
        ' empty string.
        Dim strTmpString As String = ""
        Dim ex As Exception
        ' 36 symbols, digits at 0-9 and letters at 10-35, so ids contain no punctuation or spaces.
        Dim chars(0 To 35) As String
        chars(0) = "0"
        chars(1) = "1"
        chars(2) = "2"
        chars(3) = "3"
        chars(4) = "4"
        chars(5) = "5"
        chars(6) = "6"
        chars(7) = "7"
        chars(8) = "8"
        chars(9) = "9"
        chars(10) = "a"
        chars(11) = "b"
        chars(12) = "c"
        chars(13) = "d"
        chars(14) = "e"
        chars(15) = "f"
        chars(16) = "g"
        chars(17) = "h"
        chars(18) = "i"
        chars(19) = "j"
        chars(20) = "k"
        chars(21) = "l"
        chars(22) = "m"
        chars(23) = "n"
        chars(24) = "o"
        chars(25) = "p"
        chars(26) = "q"
        chars(27) = "r"
        chars(28) = "s"
        chars(29) = "t"
        chars(30) = "u"
        chars(31) = "v"
        chars(32) = "w"
        chars(33) = "x"
        chars(34) = "y"
        chars(35) = "z"
        ' Four characters from 36 symbols give 36^4 = 1,679,616 possible ids.
        Dim numchars As Integer = 4
        Dim upperBound As Integer = chars.GetUpperBound(0)
        Dim i As Integer = 0
        Dim intRandomNumber As Integer = 0

        Try
            ' Seeds Rnd from the system timer so each run yields a different sequence.
            Randomize()

            For i = 1 To numchars
                ' Rnd() is in [0,1), so the result is 1..36; e.g. Rnd()=0.5 gives Int(18)+1 = 19,
                ' and the next line reads chars(18) = "i".
                intRandomNumber = CInt(Int((upperBound + 1) * Rnd()) + 1)
                strTmpString &= chars(intRandomNumber - 1)
            Next
        Catch ex
        End Try
        Return strTmpString

    End Function

#End Region


End Module
