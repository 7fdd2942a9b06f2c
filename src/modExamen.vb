' Builds the HTML for a timed exam by filling placeholder tokens in a page template read from
' data01.dat and stores the generated problems in the module-level Problemas array. Prepara_Examen
' picks a type and subtype for each exam slot, from a fixed problem, from the exam definition
' received for a shared exam, or from the user's statistics, and hands each pair to
' Crea_Problema_Tipus_X. It then rounds the time limit and sets the timing and in-progress flags
' that the rest of the exam flow reads. Carga_Problema_de_BD copies one problem's texts, options
' and scoring fields from a named table into a Problemas slot. The Convert_* helpers change speeds
' between metres per second and other units.
Imports System.Xml


Partial Module modExamen
    Private xDoc As XmlDocument
    Private xNode As XmlNode
    Private xNodeList As XmlNodeList

    Public STATNumExamenes As Integer
    Private STATExamenes() As tSTATExamenes

    ''' <summary>
    ''' Converts km/h to m/s by multiplying by 1000 m and dividing by 3600 s, e.g. 36 km/h gives 10
    ''' m/s; on any error the input is returned unchanged.
    ''' </summary>
    Private Function Convert_kmh_ms(ByVal Velocitat As Single) As Single
        On Error GoTo ErrConv
        Convert_kmh_ms = (Velocitat * 1000) / (60 * 60)
        Exit Function

ErrConv:
        Convert_kmh_ms = Velocitat
    End Function
    ''' <summary>
    ''' Inverse of Convert_kmh_ms: 10 m/s times 3600 divided by 1000 gives 36 km/h; on error the
    ''' input comes back unchanged.
    ''' </summary>
    Private Function Convert_ms_kmh(ByVal Velocitat As Single) As Single
        On Error GoTo ErrConv
        Convert_ms_kmh = (Velocitat * 60 * 60) / 1000
        Exit Function

ErrConv:
        Convert_ms_kmh = Velocitat
    End Function
    ''' <summary>
    ''' Treats one mile as 1609 m, so 36 mph gives 36 * 1609 / 3600 = 16.09 m/s; on error the input
    ''' comes back unchanged.
    ''' </summary>
    Private Function Convert_mph_ms(ByVal Velocitat As Single) As Single
        On Error GoTo ErrConv
        Convert_mph_ms = (Velocitat * 1609) / (60 * 60)
        Exit Function

ErrConv:
        Convert_mph_ms = Velocitat
    End Function
    ''' <summary>
    ''' Inverse of Convert_mph_ms with the same 1609 m mile, so converting back and forth returns
    ''' the starting value.
    ''' </summary>
    Private Function Convert_ms_mph(ByVal Velocitat As Single) As Single
        On Error GoTo ErrConv
        Convert_ms_mph = (Velocitat * 60 * 60) / 1609
        Exit Function

ErrConv:
        Convert_ms_mph = Velocitat
    End Function
    ''' <summary>
    ''' Treats one knot as 1852 m per hour, so 10 knots gives 18520 / 3600, about 5.14 m/s.
    ''' </summary>
    Private Function Convert_knot_ms(ByVal Velocitat As Single) As Single
        On Error GoTo ErrConv
        Convert_knot_ms = (Velocitat * 1852) / (60 * 60)
        Exit Function

ErrConv:
        Convert_knot_ms = Velocitat
    End Function
    ''' <summary>
    ''' Inverse of Convert_knot_ms using the same 1852 m factor.
    ''' </summary>
    Private Function Convert_ms_knot(ByVal Velocitat As Single) As Single
        On Error GoTo ErrConv
        Convert_ms_knot = (Velocitat * 60 * 60) / 1852
        Exit Function

ErrConv:
        Convert_ms_knot = Velocitat
    End Function

    Private Const MargeError As Integer = 3
    Private Const PuntsErrorTest As Single = -1.5

    ''' <summary>
    ''' Indexed from 1 to NumProbTotal by Prepara_Examen, which resizes it on every call, so
    ''' problems from an earlier exam are discarded.
    ''' </summary>
    Public Problemas() As tProblema
    Public Const MaxNumProblemes As Integer = 4
    Public ProblemasAdd() As tProblemaAdd
    ''' <summary>
    ''' Problem numbers above this value only get a 10-second floor on the time limit instead of the
    ''' five-minute rounding.
    ''' </summary>
    Public Const ValorGuiaProbAdd As Integer = 5000
    Public NumProblemasAdd As Integer = 0
    Public TiempoInicio As Date
    Public TiempoFinal As Date
    Public TiempoTotal As Double
    Public TiempoUsado As Double
    Public ShowingTipTiempo1 As Boolean
    Public ShowingTipTiempo2 As Boolean
    Public ExamenEntregado As Boolean
    Public ExamenRetirado As Boolean
    Public TiempoAgotado As Boolean
    Public NumProbTotal As Integer
    Public Const MaxProb As Integer = 20
    Public ModoTiempo As Integer
    Public TiempoLimite As Double
    Public FechaInicio As String
    Private NotaFinal As String = ""

    'Variables Examen
    Public CrearExamenSenseConsiderarEstadistiques As Integer = 0
    Public SolucionsSenseQuadredeText As Integer = 0
    Public SolucionsSenseLlistaDesplegable As Integer = 0
    Public SolucionsSenseRadioButtons As Integer = 0
    Public EsExamenCHAT As Integer = 0
    Public ProbXExamenCHAT As Integer = 0
    Public ProbXExamenCHATAdd As Integer = 0
    Public NomProbXExamenCHATAdd As String = ""
    Public IdProbXExamenCHATAdd As String = ""
    Public ExamenCHATClient As Integer = 0
    Public ExamenEnCurso As Integer
    Public DinsExamenEnCurso As Integer
    Public TextExamenEnCurso As String
    Public NumUsersExamenCHAT As Integer
    Public UsersExamenCHAT() As String
    Public NumUsersNOExamenCHAT As Integer
    Public UsersNOExamenCHAT() As String
    Public IdExamenCHAT As Integer
    Public VExamenCHAT As tExamenCHAT
    Public ResultsEXCHAT() As tResultsEXCHAT

    ''' <summary>
    ''' Returns the complete exam HTML, or an empty string if any problem fails to build or another
    ''' error occurs; in those cases ExamenEnCurso stays 0. ProblemaX = 0 lets the code choose the
    ''' problems, while any other value puts that same problem in every slot.
    ''' </summary>
    Public Function Prepara_Examen(ByVal ProblemaX As Integer) As String
        Dim ProblemaInicial As Boolean = False
        Dim NumProblema As Integer
        Dim TipoProb As Integer
        Dim SubTipoProb As Integer
        Dim NumProbComptador As Integer
        Dim OtroTipoProb As Boolean = False
        Dim OtroSubTipoProb As Boolean = False
        Dim TipusI As Integer = 2
        Dim SubTipusI As Integer = 1
        Dim txtExamen As String
        Dim vProbFets2() As Integer
        Dim txtInstruccions As String
        Dim i As Integer
        Try
            ' TiempoLimite starts at zero here and is rounded after all problems are built, so
            ' whatever the problem builders leave in it makes up the exam's limit.
            NotaFinal = ""
            TiempoLimite = 0
            Randomize()
            Cursor.Current = Cursors.WaitCursor
            Try
                ' Statistics are reloaded only when flagged. If reading throws, the flag is not
                ' cleared and the reload is tried again on the next exam.
                If CalLlegirEstadUsuari = 1 Then
                    Llegir_Estadisticas(MatUsuarios(UserActual - 1))
                    CalLlegirEstadUsuari = 0
                End If
            Catch ex As Exception
            End Try
            FechaInicio = ""
            ExamenEnCurso = 0
            ExamenEntregado = False
            ExamenRetirado = False
            ' Record 1 of the Main table's Patro field is the page template; each later Replace
            ' swaps one cd* token for generated content.
            txtExamen = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 1)
            'buscar y actualizar los enlaces a los archivo de recursos globales
            txtExamen = ReemplazarRutas(txtExamen)
            If VersioAccesible = 0 Then
                txtExamen = Replace(txtExamen, "cdCSSEx", "examen.css")
            Else
                txtExamen = Replace(txtExamen, "cdCSSEx", "examenacc.css")
            End If
            txtExamen = Replace(txtExamen, "cdTitulo", My.Resources.Texte191)
            txtExamen = Replace(txtExamen, "cdCreditos", "GarvaTia Física<br><a href='http://www.garvatia.com/' target='_new'>http://www.garvatia.com/</a>")
            'Construir Titol de la tercera columan dels controls
            txtInstruccions = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 8)
            txtExamen = Replace(txtExamen, "cdControls", txtInstruccions)
            txtInstruccions = ""
            txtInstruccions = Crea_CAP_Examen()
            txtExamen = Replace(txtExamen, "cdCAPExamen", txtInstruccions)
            txtInstruccions = ""
            'Construir problemes
            vProbFets2 = Nothing
            ReDim Problemas(NumProbTotal)
            ReDim vProbFets2(NumProblemes)
            For NumProbComptador = 1 To NumProbTotal
                If ExamenCHATClient = 0 Then
                    If ProblemaX = 0 Then
                        ' This branch ignores the user's history and draws problems at random
                        ' until it finds one not yet used in this exam. Because TipoProb is fixed
                        ' at 1, it falls into the Case 1, 6 branch, so the subtype is a random
                        ' value from 1 to NumProblemes.
                        If CrearExamenSenseConsiderarEstadistiques = 1 Then
                            ProblemaInicial = False
                            Do Until ProblemaInicial = True
                                TipoProb = 1
                                Select Case (TipoProb)
                                    Case 2, 7, 8, 11, 12, 14, 16
                                        SubTipoProb = Int(2 * Rnd()) + 1
                                    Case 1, 6
                                        SubTipoProb = Int(NumProblemes * Rnd()) + 1
                                    Case 4, 15
                                        SubTipoProb = Int(4 * Rnd()) + 1
                                    Case Else
                                        SubTipoProb = 1
                                End Select
                                If vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 0 Then ProblemaInicial = True
                            Loop
                            vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 1
                            TipusI = TipoProb
                            SubTipusI = SubTipoProb
                        Else
                            ' Three-stage search starting from type 1, subtype 1. Stage one wants
                            ' a problem the user has never done. After NumProblemes failed tries,
                            ' stage two restarts from a random problem and wants one not yet
                            ' answered correctly. After another NumProblemes failures, stage three
                            ' takes any unused problem at random.
                            TipoProb = 1
                            SubTipoProb = 1
                            ProblemaInicial = False
                            OtroTipoProb = False
                            OtroSubTipoProb = False
                            i = 0
                            Do Until ProblemaInicial = True
                                i = i + 1
                                If OtroTipoProb = False Then
                                    If ESTADUser.ProblemaFet(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 0 And vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 0 Then
                                        ProblemaInicial = True
                                        vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 1
                                    End If
                                Else
                                    If OtroSubTipoProb = False Then
                                        If ESTADUser.ProblemaBE(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 0 And vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 0 Then
                                            ProblemaInicial = True
                                            vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 1
                                        End If
                                    Else
                                        Do Until ProblemaInicial = True
                                            ' Int(1 * Rnd()) is always 0, so TipoProb is 1 and
                                            ' only the subtype is drawn at random.
                                            TipoProb = Int(1 * Rnd()) + 1
                                            Select Case (TipoProb)
                                                Case 2, 7, 8, 11, 12, 14, 16
                                                    SubTipoProb = Int(2 * Rnd()) + 1
                                                Case 1, 6
                                                    SubTipoProb = Int(NumProblemes * Rnd()) + 1
                                                Case 4, 15
                                                    SubTipoProb = Int(4 * Rnd()) + 1
                                                Case Else
                                                    SubTipoProb = 1
                                            End Select
                                            If vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 0 Then ProblemaInicial = True
                                        Loop
                                        vProbFets2(Retorna_Num_Problema(TipoProb, SubTipoProb)) = 1
                                    End If
                                End If
                                ' The chosen pair is saved before Ordre_Problemes is called. If
                                ' that call alters its arguments, the pair that passed the check
                                ' is still the one used to build the problem.
                                TipusI = TipoProb
                                SubTipusI = SubTipoProb
                                Ordre_Problemes(TipoProb, SubTipoProb)
                                ' Escalates to the next stage only when a full round of
                                ' NumProblemes attempts has found nothing, and resets the attempt
                                ' counter for the new round.
                                If (i >= NumProblemes) And (ProblemaInicial = False) Then
                                    i = 0
                                    TipoProb = 1
                                    SubTipoProb = 1
                                    If OtroTipoProb = False Then
                                        OtroTipoProb = True
                                        ' Gives a random problem number from 1 to NumProblemes.
                                        ' For example, with 40 problems and Rnd() = 0.5, it gives
                                        ' Int(20) + 1 = 21, and Retorna_Tipus_i_Subtipus turns
                                        ' that into the starting type and subtype.
                                        NumProblema = Int((NumProblemes - 1 + 1) * Rnd()) + 1
                                        Retorna_Tipus_i_Subtipus(NumProblema, TipoProb, SubTipoProb)
                                    Else
                                        OtroSubTipoProb = True
                                    End If
                                End If
                            Loop
                        End If
                    Else
                        Retorna_Tipus_i_Subtipus(ProblemaX, TipusI, SubTipusI)
                    End If
                    ' The negative tabindex, such as -3 for the third problem, keeps this link out
                    ' of sequential keyboard navigation, as HTML defines.
                    txtInstruccions = txtInstruccions & "<center>GarvaTia Física<br><a href='http://www.garvatia.com/' target='_new' tabindex='-" & NumProbComptador & "'>http://www.garvatia.com/</a></center><br>"

                    Try
                        ' A failure here aborts the whole exam. The jump to SortirTot skips the
                        ' timing setup and the in-progress flags.
                        Crea_Problema_Tipus_X(NumProbComptador, TipusI, SubTipusI)
                    Catch
                        MsgBox(My.Resources.Error01, vbCritical, "GarvaTia Física")
                        Prepara_Examen = ""
                        GoTo SortirTot
                    End Try

                    txtInstruccions = txtInstruccions & Problemas(NumProbComptador).htmlTABLE
                    txtInstruccions = txtInstruccions & "<p class='breakhere'><br>"
                Else
                    Try
                        ' For a shared exam the client does not choose anything; it rebuilds
                        ' exactly the types and subtypes listed in VExamenCHAT for each slot.
                        Crea_Problema_Tipus_X(NumProbComptador, VExamenCHAT.Tipo(NumProbComptador), VExamenCHAT.SubTipo(NumProbComptador))
                    Catch
                        MsgBox(My.Resources.Error01, vbCritical, "GarvaTia Física")
                        Prepara_Examen = ""
                        GoTo SortirTot
                    End Try
                    txtInstruccions = txtInstruccions & Problemas(NumProbComptador).htmlTABLE
                    txtInstruccions = txtInstruccions & "<p class='breakhere'><br>"
                End If
            Next
            txtExamen = Replace(txtExamen, "cdProblema", txtInstruccions)
            'Llegir Tiempo Limite
            Dim Minuts As Integer
            ' CInt rounds half to even, so 150 s gives 2.5 and becomes 2 minutes, not 3.
            Minuts = CInt(TiempoLimite / 60)
            Dim TempString1 As String
            Dim TempString2 As String
            TempString1 = CStr(Minuts)
            TempString2 = Right(TempString1, 1)
            ' The limit is rounded by its last digit in minutes to a multiple of five. Digits 2 to
            ' 4 and 7 to 9 round up, for example 13 becomes 15 minutes and 18 becomes 20. Digits 1
            ' and 6 round down, for example 21 becomes 20, except that 1 minute becomes 5. With 0
            ' or 5 the limit keeps its unrounded seconds.
            If ProblemaX > ValorGuiaProbAdd Then
                If TiempoLimite < 10 Then TiempoLimite = 10
            Else
                Select Case TempString2
                    Case "0"
                    Case "1"
                        If Minuts = 1 Then
                            TiempoLimite = (Minuts + 4) * 60
                        Else
                            TiempoLimite = (Minuts - 1) * 60
                        End If
                    Case "2"
                        TiempoLimite = (Minuts + 3) * 60
                    Case "3"
                        TiempoLimite = (Minuts + 2) * 60
                    Case "4"
                        TiempoLimite = (Minuts + 1) * 60
                    Case "5"
                    Case "6"
                        TiempoLimite = (Minuts - 1) * 60
                    Case "7"
                        TiempoLimite = (Minuts + 3) * 60
                    Case "8"
                        TiempoLimite = (Minuts + 2) * 60
                    Case "9"
                        TiempoLimite = (Minuts + 1) * 60
                    Case Else
                End Select
            End If
            ' The remaining-time label is shown only in timed mode; in other modes the cdTiempoTot
            ' token stays in the page.
            If ModoTiempo = 1 Then
                txtExamen = Replace(txtExamen, "cdTiempoTot", "<i>" & My.Resources.Texte192 & ":</i>  <b>" & Tiempo_Restante(TiempoLimite, 0) & "</b>")
            End If
            txtExamen = Replace(txtExamen, "cdLinksP", "")
            ExamenEnCurso = 1
            ExamenEntregado = False
            ExamenRetirado = False
            DinsExamenEnCurso = 1
            Try
                TiempoAgotado = False
                ShowingTipTiempo1 = False
                ShowingTipTiempo2 = False
                ' In untimed mode both timestamps are set to the moment the exam starts, so
                ' TiempoFinal does not mark a deadline.
                If ModoTiempo = 0 Then
                    TiempoInicio = Date.Now
                    TiempoFinal = Date.Now
                Else
                    TiempoInicio = Date.Now
                    TiempoFinal = TiempoInicio.AddSeconds(TiempoLimite)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Prepara_Examen = txtExamen
        Catch ex As Exception
            MsgBox(My.Resources.Texte186, vbCritical, "GarvaTia Física")
            Prepara_Examen = ""
        End Try
SortirTot:
    End Function

    ''' <summary>
    ''' Reads record NumSP from the txtTipus table into slot NumP, one field at a time. If a read
    ''' fails, the fields read before it stay set, the later ones keep their earlier values, and an
    ''' error message with the exception text is shown.
    ''' </summary>
    Private Sub Carga_Problema_de_BD(ByVal NumP As Integer, ByVal NumSP As Integer, ByVal txtTipus As String)
        Try
            Problemas(NumP).Enunciado = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "Enunciados", NumSP)
            Problemas(NumP).ComIMG = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "ComIMG", NumSP)
            Problemas(NumP).ComIMGAccesible = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "ComIMGAccesible", NumSP)
            Problemas(NumP).TextoOpt = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "TextoOpt", NumSP)
            Problemas(NumP).OpcionA = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "OpcionA", NumSP)
            Problemas(NumP).OpcionB = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "OpcionB", NumSP)
            Problemas(NumP).OpcionC = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "OpcionC", NumSP)
            Problemas(NumP).OpcionD = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "OpcionD", NumSP)
            Problemas(NumP).PreguntaA = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "PreguntaA", NumSP)
            Problemas(NumP).PreguntaB = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "PreguntaB", NumSP)
            Problemas(NumP).SolComent = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "SolComent", NumSP)
            Problemas(NumP).SolComentAC = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "SolComentAC", NumSP)
            Problemas(NumP).Tiempo = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "Tiempo", NumSP)
            Problemas(NumP).VPuntos = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "Puntos", NumSP)
            Problemas(NumP).TipoEsq = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "TipoEsq", NumSP)
            Problemas(NumP).NombreGrafEsq = ExtreuAccessData(DirectoriData & "data01.dat", txtTipus, "NombreGrafEsq", NumSP)

        Catch ex As Exception
            MessageBox.Show(My.Resources.Texte188 & vbCrLf & ex.Message, "GarvaTia Física", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
