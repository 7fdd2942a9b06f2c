' Holds the application's global constants and state, and runs the startup sequence in Main. Main
' first builds the install data folders and a per-user data folder, falling back to the local
' application data path when the per-user folders cannot be created. It then assembles access
' strings and checks that the three data files exist and that the expiry state allows a run;
' either failure shows a message and ends the program. After that it ensures an installation id
' and loads styles, number separators, sponsor settings, users and configuration, then seeds the
' content-selection and statistics arrays. Sponsor data and the remote start-page XML are each
' fetched on a separate thread, and only when a network is available.
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading
Imports System.Xml

Module modMain

    ''' <summary>
    ''' Short identifier of this application; the same token appears in the per-user folder path
    ''' that Main builds.
    ''' </summary>
    Public Const IdEnsamblado As String = "fis02es"
    ''' <summary>
    ''' Month and year used as the expiry point by ComprovaCADUCITATApp and ShowCaducitat; the month
    ''' is compared with the 1 to 12 value of the "MM" format.
    ''' </summary>
    Private Const MesCADUCITAT As Integer = 9
    Private Const AnyCADUCITAT As Integer = 2009

    ''' <summary>
    ''' Created and started by Main to run CargaValorsPubliRemotos, and only when a network is
    ''' available.
    ''' </summary>
    Private notifyPubli As Threading.Thread

    Public Const URLHomeWEBPage As String = "http://www.garvatia.com/"
    Public Const URLMainEmail As String = "garvatia@garvatia.com"

    ''' <summary>
    ''' Relative path that CargaCodiRemotPaginaInicial appends to URLHomeAppWEBPage to form the
    ''' address of the remote start-page XML.
    ''' </summary>
    Public Const FileXMLIniPage As String = "inipage/inipage.xml"
    ''' <summary>
    ''' Assigned only when CodiRemotPaginaInicial finds a network; otherwise it stays Nothing.
    ''' </summary>
    Public IniPageThread As System.Threading.Thread
  
    Public Const FILEMainHelp As String = "ayuda.htm"
    Public Const FILEMainHelpAcc As String = "ayudaacc.htm"
    Public Const FILEHelpEditorApuntes As String = "help_editorap.htm"
    Public Const FILEHelpEditorApuntesAcc As String = "help_editorapacc.htm"
    Public Const FILEHelpChat As String = "help_chat.htm"
    Public Const FILEHelpChatAcc As String = "help_chatacc.htm"
    Public Const FILEHelpCajaRound As String = "help_cajaredondeada.htm"
    Public Const FILEHelpExamen As String = "help_examen.htm"
    Public Const FILEHelpExamenAcc As String = "help_examenacc.htm"
    Public Const FILEHelpFormulaChat As String = "help_formulachat.htm"
    Public Const FILEHelpEcuacionChat As String = "help_ecuacionchat.htm"
    Public Const FILEHelpGraficoChat As String = "help_graficochat.htm"
    Public Const FILEHelpImgUserChat As String = "help_imguserchat.htm"
    Public Const FILEHelpEditorCSS1 As String = "help_edcss1.htm"
    Public Const FILEHelpEditorCSS2 As String = "help_edcss2.htm"
    Public Const FILEHelpEditorCSS3 As String = "help_edcss3.htm"
    Public Const FILEHelpEditorHR As String = "help_edaphr.htm"
    Public Const FILEHelpEditorMisEstilos As String = "help_mycss.htm"
    Public Const FILEHelpEditorAddAudioVideo As String = "help_edapaddaudiovideo.htm"
    Public Const FILEHelpEditorApInsertIMG As String = "help_edapimg.htm"
    Public Const FILEHelpEditorApAddUserFiles As String = "help_edapaddfile.htm"
    Public Const FILEHelpEditorApInsertIMGApp As String = "help_edapimgapp.htm"
    Public Const FILEHelpEditorApInsertFormApp As String = "help_edapformulaapp.htm"
    Public Const FILEHelpEditorApInsertEqApp As String = "help_edapecuacionapp.htm"
    Public Const FILEHelpEditorApInsertTabla As String = "help_edaptabla.htm"
    Public Const FILEHelpEditorApInsertMarquee As String = "help_edapmarquee.htm"
    Public Const FILEHelpEditorApInsertParrafo As String = "help_edapparrafo.htm"
    Public Const FILEHelpEditorApInsertSombra As String = "help_edapsombra.htm"

    Public Const FILEHelpUsers As String = "help_users.htm"
    Public Const FILEHelpConnect As String = "help_connect.htm"
    Public Const FILEHelpSelContent As String = "help_selcontent.htm"
    Public Const FILEHelpProbSuple As String = "help_probsuple.htm"
    Public Const FILEHelpWidgetChat As String = "help_widgetchat.htm"

    ''' <summary>
    ''' Points to an in-page anchor of the same help file that FILEHelpProbSuple names.
    ''' </summary>
    Public Const FILEHelpGestionProbSuple As String = "help_probsuple.htm#editareliminar"

    Public Const NomApp As String = "GarvaTia Física"
   Public Const NomTema As String = "Cinemática 2D"
   ''' <summary>
   ''' These contain HTML character entities, so they are meant to be written into HTML output.
   ''' </summary>
   Public Const NomVersion As String = "Versi&oacute;n "
   Public Const NomPublicacion As String = "Publicaci&oacute;n "


    Public Const FILEPoliticaPrivacidadErrores As String = "ppnotiferr.htm"
    Public Const FILEPoliticaPrivacidadComents As String = "ppcoments.htm"
    Public Const FILEPoliticaPrivacidadDudas As String = "ppdudas.htm"

    ''' <summary>
    ''' Display name of the default user that Inicialitza_UserGuest and Main's recovery step create;
    ''' its data file is Invitado.xml.
    ''' </summary>
    Public Const UserGuest As String = "Invitado"
    ''' <summary>
    ''' Used as the upper bound of MatHistorial, so the history array has 101 slots, 0 to 100.
    ''' </summary>
    Public Const MaxPagHis As Integer = 100

    ''' <summary>
    ''' Per-user statistics; Inicia_Estadistiques sizes both arrays with NumProblemes as upper
    ''' bound.
    ''' </summary>
    Public Structure tTypeEstad
        Public NumExamensFets As Integer
        Public ProblemaFet() As Integer
        Public ProblemaBE() As Integer  'Bien respondidos
    End Structure

    Structure tHistorial
        Dim NumPag As Integer
        Dim TipusPag As Integer
        Dim sURL As String
    End Structure
    ''' <summary>
    ''' Display names and XML file names of the users, kept index-aligned and zero-based, while
    ''' NumUsers counts them and UserActual is one-based, as Inicialitza_UserGuest sets them up.
    ''' </summary>
    Public MatUsuarios() As String
    Public MatUsuariosFile() As String

    Public Const ExportarVersion As String = "100"

    ''' <summary>
    ''' Paths of the users list and its backup, set by Main under DirectoriSystemUSR before
    ''' Llegeix_Usuaris is called.
    ''' </summary>
    Public ArxiuXML As String
    Public ArxiuXML_BackUp As String

    ''' <summary>
    ''' Set by Main to config.xml under DirectoriSystemUSR just before LlegirOpcionsConfig is
    ''' called.
    ''' </summary>
    Public ConfigXML As String

    Public FontEditorApuntes As Font
    Public FontEditorApuntesACC As Font

    Public NomsInsertARX() As String
    Public SizeInsertARX() As String

    Public Const NomFileMisEstilos As String = "MisEstilos.css"

    ''' <summary>
    ''' Folder paths filled in by Main; each one ends with a backslash, so file names are appended
    ''' to it directly.
    ''' </summary>
    Public DirectoriApp As String
    Public DirectoriData As String
    Public DirectoriIMG As String
    Public DirectoriFondos As String
    ''' <summary>
    ''' Relative form of DirectoriFondos, without the application folder in front.
    ''' </summary>
    Public DirectoriRelFondos As String
    Public DirectoriImgProb As String
    Public DirectoriSystem As String
    Public DirectoriBanners As String

    Public DirectoriIMGUser As String
    Public DirectoriFormulas As String
    Public DirectoriEcuacions As String

    Public DirectoriSound As String

    Public DirectoriEmoticons As String
    Public DirectoriTemp As String

    ''' <summary>
    ''' Per-user folders: under My Documents normally, or under the local application data path when
    ''' Main could not create them there.
    ''' </summary>
    Public DirectoriDataUSR As String
    Public DirectoriSystemUSR As String
    Public DirectoriUsers As String

    'FullScreen
    Public IndexPagAct As Integer
    Public IndexPagAnt As Integer
    Public IndexPagSeg As Integer
    Public FullScreen As Integer

    ''' <summary>
    ''' Filled from GetNumEstils; NomEstils and NomEstilsAcc use it as upper bound, so each has
    ''' NumEstils + 1 slots.
    ''' </summary>
    Public NumEstils As Integer
    Public NomEstils() As String
    Public NomEstilsAcc() As String
  
    Public Const SPHTML As String = "&nbsp;"

    ''' <summary>
    ''' ComprovaExisteixenTotsArxiusApp requires all three of these files in DirectoriData before
    ''' startup continues.
    ''' </summary>
    Public Const NomDBData As String = "data.dat"
    Public Const NomDBConfig As String = "config.dat"
    Public Const NomDBExamen As String = "data01.dat"

    Public Structure tFormularioComents
        Dim Valoracion As String
        Dim Apartado As String
        Dim ApartadosHTML As String
        Dim ValoracionAcc As String
        Dim Comentario As String
        Dim Sugerencia As String
        Dim Nombre As String
        Dim Email As String
        Dim Edad As String
        Dim Ciudad As String
        Dim Pais As String
    End Structure

    ''' <summary>
    ''' Contents of the comments form and of the questions form, both kept in one structure type.
    ''' </summary>
    Public FormComents As tFormularioComents
    Public FormDudas As tFormularioComents

    'STADUser
    Public ESTADUser As tTypeEstad

    Public txtHTMLChat As String
    Public txtHTMLChatCOMP As String
    Public UserFontFamilySystem As Font
    Public Const defNETUserName As String = "Anonimo"
    ''' <summary>
    ''' Default port, copied into both PORT_NUM_Server and PORT_NUM_Client.
    ''' </summary>
    Public Const PORT_NUM As Integer = 5507

    Public ModeClient As Integer
    Public PingTime As Date

    ''' <summary>
    ''' Upper bound of SelContent, which therefore has 66 entries; Inicia_SelContent fills indices 0
    ''' through 64.
    ''' </summary>
    Public Const NumSelContent As Integer = 65

    ''' <summary>
    ''' Resolves the local host's addresses. With iCas = 0 it returns a multi-line text of all of
    ''' them, headed by the first address that has no '%' or ':'. With any other iCas it returns
    ''' only that address. Exceptions are swallowed, so the caller always gets a string, possibly
    ''' empty.
    ''' </summary>
    Public Function QuinaIPv3(ByVal iCas As Integer) As String

        Dim QuinaIP As String = "", cI As Integer = 0
        Dim IP_TOTAL As String = "", IP_v4 As String = "", _IP_v6_total As String = ""
        Dim MatIP2() As String = Nothing
        Dim q As Integer = 0

        Try
            QuinaIP = System.Net.Dns.GetHostName
            Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(QuinaIP)

            Dim ipa As System.Net.IPAddress
            For Each ipa In iphe.AddressList
                Try
                    q = q + 1
                    ' MatIP2 grows by one slot per address and is filled from index 1, so index 0
                    ' stays unused and q ends equal to the address count.
                    ReDim Preserve MatIP2(q)
                    MatIP2(q) = ipa.ToString
                Catch exc As Exception
                End Try
                ' Every address goes into IP_TOTAL, one per line, even when storing it in MatIP2
                ' failed.
                IP_TOTAL = IP_TOTAL + ipa.ToString + vbCrLf
            Next

            Try
                ' The search runs only with two or more addresses; with a single address nothing
                ' is picked and _IP_v6_total stays empty, so a nonzero iCas then returns "".
                If q > 1 Then
                    For cI = 1 To q
                        ' An address containing '%' or ':' (the IPv6 forms) is skipped; the first
                        ' address without either ends the search.
                        If Not (InStr(MatIP2(cI), "%", CompareMethod.Binary) > 0 Or InStr(MatIP2(cI), ":", CompareMethod.Binary) > 0) Then
                            IP_v4 = MatIP2(cI)
                            ' At the first match _IP_v6_total is still empty, so it receives the
                            ' same address as IP_v4.
                            If _IP_v6_total = "" And MatIP2(cI) <> "" Then
                                _IP_v6_total = MatIP2(cI)
                            End If
                            Exit For
                        End If
                    Next
                    ' Puts the picked address first and a blank line after it, ahead of the full
                    ' list; if no address qualified, the text starts with two empty lines.
                    IP_TOTAL = IP_v4 + vbCrLf + vbCrLf + IP_TOTAL
                End If
            Catch exc As Exception
            End Try

            If iCas = 0 Then : Return IP_TOTAL
            Else : Return _IP_v6_total
            End If
        Catch exc As Exception
            ' If the host lookup throws, the text gathered so far is returned whatever iCas is,
            ' and it may be empty.
            Return IP_TOTAL
        End Try

    End Function


    ''' <summary>
    ''' Sizes both statistics arrays with NumProblemes as upper bound; with the default of 15 that
    ''' gives indices 0 to 15, and earlier contents are discarded because Preserve is not used.
    ''' </summary>
    Private Sub Inicia_Estadistiques()
        Try
            ReDim ESTADUser.ProblemaFet(NumProblemes)
            ReDim ESTADUser.ProblemaBE(NumProblemes)
        Catch exc As Exception
        End Try
    End Sub

    Public Sub tmp_Proba_Estad()
    End Sub

    ''' <summary>
    ''' Resets the user list to the guest alone: one user, UserActual pointing at it as user 1,
    ''' which is stored at array index 0.
    ''' </summary>
    Public Sub Inicialitza_UserGuest()
        Try
            NumUsers = 1 : UserActual = 1
            ReDim MatUsuarios(0) : MatUsuarios(0) = UserGuest
            ReDim MatUsuariosFile(0) : MatUsuariosFile(0) = "Invitado.xml"
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes only the files directly inside Ruta and leaves subfolders alone; the first failure
    ''' silently stops the remaining deletions.
    ''' </summary>
    Public Sub EliminarTotsArxiusDirectori(ByVal Ruta As String)
        Try
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Ruta, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                My.Computer.FileSystem.DeleteFile(foundFile)
            Next
        Catch exc As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns False as soon as one of the three data files is missing from DirectoriData, and also
    ''' when the check throws; Main ends the program on False.
    ''' </summary>
    Private Function ComprovaExisteixenTotsArxiusApp() As Boolean
        Dim ExistenTotsArxiusApp As Boolean = True
        Try
            ExistenTotsArxiusApp = True
            If Not My.Computer.FileSystem.FileExists(DirectoriData + NomDBConfig) Then ExistenTotsArxiusApp = False : Return ExistenTotsArxiusApp
            If Not My.Computer.FileSystem.FileExists(DirectoriData + NomDBData) Then ExistenTotsArxiusApp = False : Return ExistenTotsArxiusApp
            If Not My.Computer.FileSystem.FileExists(DirectoriData + NomDBExamen) Then ExistenTotsArxiusApp = False : Return ExistenTotsArxiusApp
            Return ExistenTotsArxiusApp
        Catch exc As Exception
            ExistenTotsArxiusApp = False
            Return ExistenTotsArxiusApp
        End Try
    End Function
    ''' <summary>
    ''' Returns False when the stored expiry value is nonzero or the current date has reached the
    ''' configured month and year. It warns during the second half of the month before expiry. An
    ''' exception lets the run continue by returning True.
    ''' </summary>
    Private Function ComprovaCADUCITATApp() As Boolean
        Dim CaducidadOK As Boolean = True
        Dim QAnyAct As String = "", QMesAct As String = "", MesActInt As Integer = 0
        Dim AnyActInt As Integer = 0, vCaducidad As Integer = 0, QDiaAct As String = ""
        Dim DiaActInt As Integer = 0
        Try
            ' The expiry file path is set under DirectoriSystem before LlegirCaducitat and
            ' GuardarCaducitat are called.
            sDocCADUCITAT = DirectoriSystem + "cad.dat"
            vCaducidad = LlegirCaducitat()
            ' A stored value of 0 means not yet expired, so the date is checked; any other value
            ' goes straight to the expired branch.
            If vCaducidad = 0 Then
                'mes
                QMesAct = Date.Now.ToString("MM") : QAnyAct = Date.Now.ToString("yyyy")
                MesActInt = CInt(QMesAct) : AnyActInt = CInt(QAnyAct)
                ' Expired when the month has reached MesCADUCITAT within AnyCADUCITAT, or when any
                ' later year has started.
                If (MesActInt >= MesCADUCITAT And AnyActInt = AnyCADUCITAT) Or (AnyActInt > AnyCADUCITAT) Then
                    CaducidadOK = False
                    ' Stores 1, so that a later nonzero read takes the expired branch without
                    ' looking at the date; a failure to store is ignored.
                    Try : Call GuardarCaducitat(1)
                    Catch exc As Exception
                    End Try
                Else
                    ' December is mapped to 0 so that adding one gives month 1 in the check that
                    ' follows.
                    If MesActInt = 12 Then : MesActInt = 0 : End If
                    If MesActInt + 1 = MesCADUCITAT And AnyActInt = AnyCADUCITAT Then
                        QDiaAct = Date.Now.ToString("dd") : DiaActInt = CInt(QDiaAct)
                        ' The warning appears only after the 15th of the month just before the
                        ' expiry month in the expiry year; the run still continues.
                        If DiaActInt > 15 Then
                            MsgBox(My.Resources.Texte301 & vbCrLf & vbCrLf & My.Resources.Texte302 & vbCrLf & vbCrLf & My.Resources.Texte239, vbCritical + vbOKOnly, NomApp)
                        End If
                    End If
                End If
            Else
                CaducidadOK = False
            End If
            Return CaducidadOK
        Catch exc As Exception
            ' Any failure during the check is treated as not expired.
            CaducidadOK = True
            Return CaducidadOK
        End Try
    End Function

    ''' <summary>
    ''' One selectable content entry: Ocultar is 0 when the entry is not hidden, and Codigo is the
    ''' marker string built from its index.
    ''' </summary>
    Structure tSelContent
        Dim Ocultar As Integer
        Dim Codigo As String
    End Structure

    Public Sub Inicia_SelContent()
        Dim i As Integer = 0
        Try
            For i = 0 To 64
                ' Each entry starts unhidden, with a marker made from its index; for example,
                ' index 7 gets "$selcontent7$".
                SelContent(i).Ocultar = 0 : SelContent(i).Codigo = "$selcontent" & CStr(i) & "$"
            Next
        Catch exc As Exception
        End Try

        Try
            ' Per-problem flags are cleared from index 1 to NumProblemes, and index 0 is not
            ' touched.
            For i = 1 To NumProblemes
                SelContentProb(i) = 0
            Next
        Catch exc As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Loads the remote start-page fragments on a new thread when a network is available; without a
    ''' network it clears the three fragment strings at once.
    ''' </summary>
    Private Sub CodiRemotPaginaInicial()
        Try
            If My.Computer.Network.IsAvailable Then
                ' The thread returns immediately, so the fragment strings may still be empty while
                ' the first windows are built.
                IniPageThread = New System.Threading.Thread(AddressOf CargaCodiRemotPaginaInicial)
                IniPageThread.Start()
            Else
                CodeXMLIniPageDer = "" : CodeXMLIniPageSup = "" : CodeXMLIniPageInf = ""
            End If
        Catch exc As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Thread body: reads the remote XML and ignores any error, so a failed download simply leaves
    ''' the fragments as they were.
    ''' </summary>
    Private Sub CargaCodiRemotPaginaInicial()
        Try
            modXML.LlegirCodiRemotPaginaInicial(URLHomeAppWEBPage & FileXMLIniPage)
        Catch exc As Exception
        End Try
    End Sub

    'Tornillo
    Public TornilloAccessDB As String = "DB_PASSWORD_PLACEHOLDER"

    ''' <summary>
    ''' vCADUCITAT and the other expiry and installation fields are shared with the routines that
    ''' read and save those files.
    ''' </summary>
    Public vCADUCITAT As Integer = 0
    ''' <summary>
    ''' Starts as a bare file name; ComprovaCADUCITATApp rebases it onto DirectoriSystem.
    ''' </summary>
    Public sDocCADUCITAT As String = "cad.dat"
    ''' <summary>
    ''' "0" or an empty string means no installation id; Main then generates one and saves it.
    ''' </summary>
    Public vIDENINSTAL As String = "0"
    Public sDocIDENINSTAL As String = "iden.dat"
    Public AceptadaLicencia As Integer = 0
    Public sEULA As String = ""
    Public NovaLicencia As Integer = 0
    Public sDocNovaLicencia As String = ""
    Public URLHomeAppWEBPage As String = "http://help.garvatia.com/apps/fis02es/"
    Public URLUtilesWEBPage As String = "http://help.garvatia.com/utilesdelared.htm"
    Public URLIniRunWEBPage As String = "http://run.garvatia.com/ini_fis02es.htm"
    Public URLEndRunWEBPage As String = "http://run.garvatia.com/end_fis02es.htm"
    Public URLTimeRunWEBPage As String = "http://run.garvatia.com/use_fis02es.htm"
    ''' <summary>
    ''' Captured when the module's fields are initialised, so it holds the time the program started.
    ''' </summary>
    Public TimeIniApp As Date = Now
    Public TimeAppLastHoras As Integer = -1
    Public TimeAppLastMinutos As Integer = -1

    ''' <summary>
    ''' Each of the four returns one fragment; Main joins them in the order A, B, C, D into
    ''' TornilloAccessDB, so changing that order changes the result.
    ''' </summary>
    Private Function FerTornilloA() As String
        Dim Val As String = "PART_A"
        Return Val
    End Function
    Private Function FerTornilloB() As String
        Dim Val As String = "PART_B"
        Return Val
    End Function
    Private Function FerTornilloC() As String
        Dim Val As String = "PART_C"
        Return Val
    End Function
    Private Function FerTornilloD() As String
        Dim Val As String = "PART_D"
        Return Val
    End Function

    ''' <summary>
    ''' Joins each pair of fragments into the user and password fields for comments, error reports
    ''' and questions, which are declared next to RutaFormComent, RutaNotifyError and RutaFormDudas.
    ''' </summary>
    Private Sub FerClausEnviarErrors()
        '**************************************************************
        'Comentarios , Errors y Dudas: FTP users
        'Esto es meramente preventivo, ya que el codigo fuente para modificar las 
        'claves, no se pública con la aplicación. Recuerda, tu preocupate de ti mismo,
        'ya que no quien tiene acceso a la IP del server FTP. (Ver Info-> Llave Usuarios)

        Dim FTPUser11 As String = "FTP_USER_COMENT_1" : Dim FTPUser12 As String = "FTP_USER_COMENT_2"
        Dim FTPPass11 As String = "FTP_PASS_COMENT_1" : Dim FTPPass12 As String = "FTP_PASS_COMENT_2"

        Dim FTPUser31 As String = "FTP_USER_ERROR_1" : Dim FTPUser32 As String = "FTP_USER_ERROR_2"
        Dim FTPPass31 As String = "FTP_PASS_ERROR_1" : Dim FTPPass32 As String = "FTP_PASS_ERROR_2"

        Dim FTPUser41 As String = "FTP_USER_DUDAS_1" : Dim FTPUser42 As String = "FTP_USER_DUDAS_2"
        Dim FTPPass41 As String = "FTP_PASS_DUDAS_1" : Dim FTPPass42 As String = "FTP_PASS_DUDAS_2"

        Try
            FTPUserFormComent = FTPUser11 + FTPUser12
            FTPPassFormComent = FTPPass11 + FTPPass12

            FTPUserNotifyError = FTPUser31 + FTPUser32
            FTPPassNotifyError = FTPPass31 + FTPPass32

            FTPUserFormDudas = FTPUser41 + FTPUser42
            FTPPassFormDudas = FTPPass41 + FTPPass42
        Catch exc As Exception
        End Try
        '****************************************************
    End Sub

    ''' <summary>
    ''' Builds a dotted Major.Minor.Build.Revision string from the assembly version, and returns an
    ''' empty string if reading it throws.
    ''' </summary>
    Public Function SetUsersVesion() As String
        Dim sVersio As String = ""
        Try
            Dim sVer As String = ""
            sVer = CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor) & "." & CStr(My.Application.Info.Version.Build) & "." & CStr(My.Application.Info.Version.Revision)
            sVersio = sVer
        Catch exc As Exception
        End Try
        Return sVersio
    End Function

    ''' <summary>
    ''' Builds a 10-character id from digits and lowercase letters using Rnd, seeded first by
    ''' Randomize; Main stores the result as the installation id.
    ''' </summary>
    Private Function GenerateIdResource() As String
        Dim i As Integer, NumChars As Integer, UpperBnd As Integer, Pos As Integer
        Dim MatChars() As String
        Dim IdResource As String = ""
        MatChars = New String() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", _
                                 "a", "b", "c", "d", "e", "f", "g", "h", "i", "j", _
                                 "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", _
                                 "u", "v", "w", "x", "y", "z"}
        NumChars = 10
        UpperBnd = MatChars.GetUpperBound(0)
        i = 0
        Pos = 0
        Try
            Randomize()
            For i = 1 To NumChars
                ' Rnd() lies in [0, 1), so Int(UpperBnd * Rnd()) + 1 is at least 1, and the stored
                ' Pos is shifted back by one to index the zero-based array.
                Pos = CInt(Int((UpperBnd - 1 + 1) * Rnd()) + 1)
                IdResource += MatChars(Pos - 1)
            Next
        Catch exc As Exception
        End Try
        Return IdResource
    End Function

    ''' <summary>
    ''' Accepts a host string of at least three dot-separated parts whose second part is one of the
    ''' four listed names. The third part must be "com", or start with "com/". For the last three
    ''' names it may also start with "es/". Everything else, including a two-part host with no
    ''' leading label, returns False.
    ''' </summary>
    Public Function EsDominioValidoNavegacionInterna(ByVal sDominio As String) As Boolean
        Dim EsValido As Boolean = False
        Dim MatDominio() As String, MatExt() As String
        Try
            If Not EsValido Then
                MatDominio = sDominio.Split("."c)
                Try
                    ' At least three parts are required, so a host without a leading label is
                    ' rejected here.
                    If MatDominio.GetUpperBound(0) >= 2 Then
                        If MatDominio(1) = "garvatia" Or MatDominio(1) = "google" Or MatDominio(1) = "yahoo" Or MatDominio(1) = "microsoft" Then
                            ' Exactly three parts ending in "com" is accepted for all four names.
                            If MatDominio.GetUpperBound(0) = 2 And MatDominio(2) = "com" Then
                                EsValido = True
                            Else
                                If MatDominio(2).Contains("/") Then
                                    MatExt = MatDominio(2).Split("/"c)
                                    ' And binds tighter than Or, so "com" is accepted for every
                                    ' listed name, and "es" only for the second, third and fourth
                                    ' names.
                                    If MatExt(0) = "com" Or (MatDominio(1) = "google" Or MatDominio(1) = "yahoo" Or MatDominio(1) = "microsoft") And (MatExt(0) = "es" Or MatExt(0) = "com") Then
                                        EsValido = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Catch exc As Exception
                End Try
            End If
        Catch exc As Exception
        End Try
        Return EsValido
    End Function

    ''' <summary>
    ''' Formats the expiry constants as month/year, with the month unpadded.
    ''' </summary>
    Public Function ShowCaducitat() As String
        Dim sCaducitat As String = ""
        Try
            sCaducitat = CStr(MesCADUCITAT) & "/" & CStr(AnyCADUCITAT)
        Catch exc As Exception
        End Try
        Return sCaducitat
    End Function

    '**********************************************************
    'Funcions que haurem de reescriure en ensamblats sense formulari
    'al imprimir una pàgina
    Public VersioAccesible As Integer = 0
    Public DescripcionsTotalBlind As Integer = 0
    Public flagVersionImprimir As Integer = 0
    '**********************************************************

    'MODES DE NAVEGACIO INTERNA
    Public MatHistorial(MaxPagHis) As tHistorial
    Public NumPagHis As Integer = 0
    Public IndexPagHis As Integer = 0
    Public NoSavePagHis As Integer = 0

    'APUNTES
    Public NoPermitirApuntes As Integer = 0
    Public ApuntesDefaultUser As Integer = 0
    Public NoPermitirNuevosUsuarios As Integer = 0
    Public NoPermitirImportar As Integer = 0
    Public NoPermitirChat As Integer = 0
    Public NoGuardarExamenes As Integer = 0
    Public NoNuevoExamen As Integer = 0
    Public AbrirUltimoUsuario As Integer = 1
    Public UltimoUsuario As String = ""

    Public AvisarServerPrivatChats As Integer = 0

    Public NoPermitirIMGClienteCHAT As Integer = 0
    Public NoPermitirEQUClienteCHAT As Integer = 0

    Public NoEdit As Integer = 0
    Public NoExam As Integer = 0
    Public NoVer As Integer = 0

    Public NoEstilos As Integer = 0
    Public NoAcces As Integer = 0

    Public VersionUsers As Integer = 0
    Public NumUsers As Integer = 1
    Public UserActual As Integer = 1

    Public FILABUIDAHTML As String = "<tr><td height='30'></td><td></td><td></td></tr>"
    Public ObreFILA As String = "<tr><td></td><td valign='middle' align='center'>"
    Public TancaFIla As String = "</td><td></td></tr>"

    Public iExternalLinksinNewWin As Integer = 0
    Public iNOMostrarApuntes As Integer = 0
    Public iMostrarSOLOApuntes As Integer = 0
    Public iNOMostrarMenusNavegacion As Integer = 0

    Public ColorFontEditor As Color = Color.Black
    Public ColorFontEditorACC As Color = Color.Black

    Public XColorTAG As Color = Color.Blue
    Public XColorAttTAG As Color = Color.Red

    Public XColorTAGACC As Color = Color.Blue
    Public XColorAttTAGACC As Color = Color.Red

    Public ColorearTAGs As Integer = 1 '0=NO 1=Yes
    Public AUTOPreveure As Integer = 1 '1=Yes 0=No

    Public TAGInsertarIMG As String = ""
    Public LastRutaInserIMG As String = ""

    Public ModeInsertarIMG As Integer = 0 '0= No Insertar 1=Insertar
    Public RutaInsertIMG As String = "" : Public NomInsertIMG As String = ""
    'InsertarARXMultimedia    
    Public TotalInsertARX As Integer = 0 : Public NumInsertARX As Integer = 0
    'Ver la IMG de la Tag
    Public RutaShowIMG As String = "" : Public NomShowIMG As String = ""
    'SIZE
    Public File_Size_Max As Integer = 1030 'K
    Public Total_File_Size_Max As Integer = 10030 'K


    Public XEstilCSS As String = ""
    Public NumPagTeo As Integer = 35
    Public NumTotalPag As Integer = 36
    Public NOGuardisEstilCSS As Integer = 0 'NO pots guardar estils a la BBDD poques vegades, fallaria

    ''' <summary>
    ''' 1 selects the style editor kind described in the comment below; no other value is defined
    ''' here.
    ''' </summary>
    Public QUIEditorEstils As Integer = 1 '1= Editor de Estils Classic Style Sheet
    '                            2= Editor de Estils Classic Style Sheet
    Public SHAREfrmIntroTXT As String = ""
    Public CalCargarValorsUsuari As Integer = 0
    Public CalLlegirEstadUsuari As Integer = 1
    Public HayErrorMDAC As Integer = 0
    ''' <summary>
    ''' Default only; Main replaces it with the current culture's decimal separator.
    ''' </summary>
    Public SepDecimal As String = "." 'en català es la "," i en anglés el "."
    Public SepMiles As String = ","
    ''' <summary>
    ''' Sizes SelContentProb and, through Inicia_Estadistiques, the statistics arrays, which all use
    ''' it as upper bound.
    ''' </summary>
    Public NumProblemes As Integer = 15
    Public ModeChat As Integer = 0
    Public ChatGrande As Integer = 0
    Public SoundCHAT As Integer = 1
    Public SaveIPs As Integer = 1

    Public ChatEstilNoms As String = "white-space: nowrap; border-top: solid; border-bottom: solid; border-width: 1px; padding-top: 1px; padding-bottom: 1px; border-color: #0066FF; background-color: #E8F4FF; font-weight: bold;"
    Public ChatEstilPropi As String = "white-space: nowrap; border-top: solid; border-bottom: solid; border-width: 1px; padding-top: 1px; padding-bottom: 1px; border-color: #FF6600; background-color: #FFF4E8; font-weight: bold;"

    Public UserFontFamily As String = "Times New Roman" : Public UserFontSize As Integer = 12
    Public UserFontColor As String = "Black" : Public UserFontColorSystem As Color = Color.Black
    Public UserFontBold As Integer = 0 : Public UserFontItalic As Integer = 0 : Public UserFontUnderLine As Integer = 0

    ''' <summary>
    ''' The default chat name comes from the resources; defNETUserName holds a separate fallback.
    ''' </summary>
    Public NETUserName As String = My.Resources.Chat05 : Public NETUserPass As String = ""
    Public NETUserDesc As String = "" : Public NETUserIP As String = "" : Public NETUserIPServ As String = ""
    Public TutorName As String = ""
    ''' <summary>
    ''' Both ports start from PORT_NUM.
    ''' </summary>
    Public PORT_NUM_Server As Integer = PORT_NUM : Public PORT_NUM_Client As Integer = PORT_NUM
    Public EstatConnexio As Integer = 0
    Public UsePassServer As Integer = 0 : Public txtPassServer As String = ""
    Public ConfirmarEntrades As Integer = 1

    Public CancelGrafCHAT As Integer = 0 : Public DirGrafCHAT As String = ""
    Public RutaGrafCHAT As String = "" : Public NomGrafCHAT As String = ""
    Public TextGrafCHAT As String = "" : Public TextGrafCHAT2 As String = ""

    Public SombraDireccion As Integer = 135
    Public SombraFuerza As Integer = 5
    Public SombraColor As Color = Color.Black

    Public addAV_Tipo As Integer = 0 '0=Audio 1=Video
    Public addAV_URI As String = ""
    Public addAV_Player As Integer = 0 '0=Default 1=WindowsMediaPlayer_2_And_Newest
    Public addAV_AutoSize As Integer = 1
    Public addAV_W As String = ""
    Public addAV_H As String = ""
    Public addAV_AutoStart As Integer = 1
    Public addAV_ShowControls As Integer = 1
    Public addAV_ShowDisplay As Integer = 0
    Public addAV_ShowStatusBar As Integer = 0
    Public addAV_NoINet As Integer = 0 '0=ON-Line 1=NO-INET
    Public addAV_Centrar As Integer = 0

    ''' <summary>
    ''' Declared with upper bounds, so SelContent has NumSelContent + 1 entries and SelContentProb
    ''' has NumProblemes + 1.
    ''' </summary>
    Public SelContent(NumSelContent) As tSelContent
    Public SelContentProb(NumProblemes) As Integer

    Public PSup_id As String = ""
    Public PSup_title As String = ""
    Public PSup_question As String = ""
    Public PSup_img As String = ""
    Public PSup_imgcoment As String = ""
    Public PSup_txtopt As String = ""
    Public PSup_answerA As String = ""
    Public PSup_answerB As String = ""
    Public PSup_answerC As String = ""
    Public PSup_answerD As String = ""
    Public PSup_inputanswer As String = ""
    Public PSup_inputanswerunit As String = ""
    Public PSup_inputanswernumdec As String = ""
    Public PSup_typeq As String = ""
    Public PSup_solution As String = ""
    Public PSup_value As String = ""
    Public PSup_time As String = ""
    Public PSup_author As String = ""
    Public PSup_email As String = ""

    ' obtenir informació estadística basada en IP
    Public NotUseWebAnalytics As Integer = 0
    ''' <summary>
    ''' Filled by the remote start-page load, or set to empty strings when no network is available.
    ''' </summary>
    Public CodeXMLIniPageDer As String = "" : Public CodeXMLIniPageSup As String = "" : Public CodeXMLIniPageInf As String = ""

    Public NumPNotifyError As Integer = 1

    Public RutaNotifyError As String = "ftp://ftp.garvatia.com/"
    ''' <summary>
    ''' These user and password fields stay empty until FerClausEnviarErrors fills them during Main.
    ''' </summary>
    Public FTPUserNotifyError As String = ""
    Public FTPPassNotifyError As String = ""

    Public RutaFormComent As String = "ftp://ftp.garvatia.com/"
    Public FTPUserFormComent As String = ""
    Public FTPPassFormComent As String = ""

    Public RutaFormDudas As String = "ftp://ftp.garvatia.com/"
    Public FTPUserFormDudas As String = ""
    Public FTPPassFormDudas As String = ""

    Public UserName As String = "Anonimo"

    ''' <summary>
    ''' Startup entry point. Every step is wrapped separately, so a failure in one step skips only
    ''' that step. The exceptions are the missing-data-file check and the expiry check, which end
    ''' the program.
    ''' </summary>
    Public Sub Main()


        Try
            ' Seeds Rnd once for the whole run, before GenerateIdResource or any other caller uses
            ' it.
            Randomize()
        Catch exc As Exception
        End Try

        Dim cInstall As Integer = 0, PermisRun As Integer = 0

        Try
            URLHomeAppWEBPage = "http://help.garvatia.com/apps/fis02es/"

            Try
                ' Makes the program folder the current directory and drive, so relative paths
                ' resolve against it.
                ChDir(My.Application.Info.DirectoryPath)
                ChDrive(My.Application.Info.DirectoryPath)
            Catch exc As Exception
            End Try

            DirectoriApp = My.Application.Info.DirectoryPath
            ' Adds a trailing backslash except for a drive root: "C:\" has length 3 and already
            ' ends with one, while "C:\App" becomes "C:\App\".
            If Len(DirectoriApp) > 3 Then DirectoriApp = DirectoriApp + "\"
            
            DirectoriData = DirectoriApp + "dataapp\"
            DirectoriFondos = DirectoriData + "fondos\"
            DirectoriIMG = DirectoriData + "imatges\"
            DirectoriRelFondos = "fondos\"
            DirectoriImgProb = DirectoriData + "probimg\"
            DirectoriSystem = DirectoriData + "system\"
            DirectoriBanners = DirectoriData + "banners\"

            Try
                ' Only the banners, imguser and temp folders are created under the data folder;
                ' the others are expected to ship with the program.
                If Not My.Computer.FileSystem.DirectoryExists(DirectoriData & "banners") Then
                    My.Computer.FileSystem.CreateDirectory(DirectoriData & "banners")
                End If
            Catch exc As Exception
            End Try

            DirectoriIMGUser = DirectoriData + "imguser\"

            Try
                If Not My.Computer.FileSystem.DirectoryExists(DirectoriData & "imguser") Then
                    My.Computer.FileSystem.CreateDirectory(DirectoriData & "imguser")
                End If
            Catch exc As Exception
            End Try

            DirectoriFormulas = DirectoriData + "formulas\"
            DirectoriEcuacions = DirectoriData + "ecuaciones\"
            DirectoriSound = DirectoriData + "sonido\"
            DirectoriEmoticons = DirectoriData + "emoticons\"
            DirectoriTemp = DirectoriData + "temp\"

            Try
                If Not My.Computer.FileSystem.DirectoryExists(DirectoriData & "temp") Then
                    My.Computer.FileSystem.CreateDirectory(DirectoriData & "temp")
                End If
            Catch exc As Exception
            End Try

            Try
                ' The per-user root under My Documents; if it cannot be created, the error is
                ' shown and PermisRun switches to the fallback location.
                If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\GarvaTia\fis02es") Then
                    My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\GarvaTia\fis02es")
                End If
                DirectoriDataUSR = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\GarvaTia\fis02es\datausr\"
            Catch exc As Exception
                PermisRun = 1 : MsgBox(exc.Message)
            End Try

            ' Each folder under the per-user root is tried on its own; any single failure sets
            ' PermisRun, which moves all per-user data to the fallback below.
            If PermisRun = 0 Then
                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "\estilos\estilos_teoria") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "\estilos\estilos_teoria")
                    End If
                Catch exc As Exception
                    PermisRun = 1
                End Try

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "\estilosap\estilos_apuntes") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "\estilosap\estilos_apuntes")
                    End If
                Catch exc As Exception
                    PermisRun = 1
                End Try

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "\estilosap\xestilos") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "\estilosap\xestilos")
                    End If
                Catch exc As Exception
                    PermisRun = 1
                End Try

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "\system") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "\system")
                    End If
                Catch exc As Exception
                    PermisRun = 1
                End Try

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "\users") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "\users")
                    End If
                Catch exc As Exception
                    PermisRun = 1
                End Try

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "\users\backup") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "\users\backup")
                    End If
                Catch exc As Exception
                    PermisRun = 1
                End Try

                DirectoriUsers = DirectoriDataUSR + "users\"
                DirectoriSystemUSR = DirectoriDataUSR + "system\"

                Try
                    ' On the first run of a network-deployed installation, the guest user's file
                    ' is deleted so that defaults apply again.
                    If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
                        Dim ad As System.Deployment.Application.ApplicationDeployment = System.Deployment.Application.ApplicationDeployment.CurrentDeployment
                        If ad.IsFirstRun Then
                            Try
                                'RESET Dels fitxers a Valor per defecte
                                If My.Computer.FileSystem.FileExists(DirectoriUsers & "Invitado.xml") Then
                                    My.Computer.FileSystem.DeleteFile(DirectoriUsers & "Invitado.xml")
                                End If                              
                            Catch exc As Exception
                            End Try                           
                        End If
                    End If
                Catch exc As Exception
                End Try
            End If

            ' Fallback: per-user data goes under the local application data path, with the same
            ' system, users and users\backup layout.
            If PermisRun = 1 Then

                DirectoriDataUSR = Application.LocalUserAppDataPath
                ' Adds a separator only when the path lacks one, so "datausr\" is never joined
                ' without a backslash.
                If Not DirectoriDataUSR.EndsWith("\") And Not DirectoriDataUSR.EndsWith("/") Then DirectoriDataUSR += "\"
                DirectoriDataUSR += "datausr\"

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(Application.LocalUserAppDataPath & "\datausr") Then
                        My.Computer.FileSystem.CreateDirectory(Application.LocalUserAppDataPath & "\datausr")
                    End If
                Catch exc As Exception
                End Try

                DirectoriSystemUSR = DirectoriDataUSR + "system\"

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "system") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "system")
                    End If
                Catch exc As Exception
                End Try

                DirectoriUsers = DirectoriDataUSR + "users\"

                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "users\") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "users\")
                    End If
                Catch exc As Exception
                End Try
                Try
                    If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "users\backup") Then
                        My.Computer.FileSystem.CreateDirectory(DirectoriDataUSR & "users\backup")
                    End If
                Catch exc As Exception
                End Try

                ' If even the fallback users folder is missing, users are kept in the program's
                ' own data folder instead.
                If Not My.Computer.FileSystem.DirectoryExists(DirectoriDataUSR & "users") Then
                    Try
                        If Not My.Computer.FileSystem.DirectoryExists(DirectoriData & "users") Then
                            My.Computer.FileSystem.CreateDirectory(DirectoriData & "users")
                        End If
                        If Not My.Computer.FileSystem.DirectoryExists(DirectoriData & "users\backup") Then
                            My.Computer.FileSystem.CreateDirectory(DirectoriData & "users\backup")
                        End If
                    Catch exc As Exception
                    End Try
                    DirectoriUsers = DirectoriData + "users\"
                End If

            End If


            FullScreen = 0
        Catch exc As Exception
        End Try

        'Seguridad
        Try
            ' Must run before anything opens the databases that use TornilloAccessDB.
            TornilloAccessDB = FerTornilloA() & FerTornilloB() & FerTornilloC() & FerTornilloD()
        Catch exc As Exception
        End Try

        Try
            ' Fills the form and error-report credentials before any form could send data.
            Call FerClausEnviarErrors()
        Catch exc As Exception
        End Try

        Try
            ' A missing data file, or an exception while checking, terminates the process right
            ' away with End.
            If Not ComprovaExisteixenTotsArxiusApp() Then
                'No vamos a crear nada, ya que lo haría correctamente
                MsgBox(My.Resources.Texte235 & " " & My.Resources.Texte236 & vbCrLf & vbCrLf & My.Resources.Texte237, vbCritical + vbOKOnly, NomApp) : End
            End If
        Catch exc As Exception : End
        End Try

        Try
            ' An expired state shows a message and ends the program; an exception here lets
            ' startup continue.
            If Not ComprovaCADUCITATApp() Then
                MsgBox(My.Resources.Texte238 & vbCrLf & vbCrLf & My.Resources.Texte239 & vbCrLf & vbCrLf & My.Resources.Texte237, vbCritical + vbOKOnly, NomApp) : End
            End If
        Catch exc As Exception
        End Try

        Try
            ' The id file lives in DirectoriSystem; a missing id, read as "0" or empty, is
            ' generated and saved once.
            sDocIDENINSTAL = DirectoriSystem + "iden.dat"
            vIDENINSTAL = LlegirIDENINSTAL()
            If vIDENINSTAL = "0" Or vIDENINSTAL = "" Then vIDENINSTAL = GenerateIdResource() : Call GuardarIDENINSTAL(vIDENINSTAL)
        Catch exc As Exception
        End Try

        Try
            ' NumEstils is reset to 0 first, so that if GetNumEstils throws, the style name arrays
            ' are not resized.
            NumEstils = 0 : NumEstils = GetNumEstils()
            ReDim NomEstils(NumEstils) : ReDim NomEstilsAcc(NumEstils)
        Catch exc As Exception
        End Try

        Try
            ' Runs after the arrays are sized, since both calls fill NomEstils and NomEstilsAcc.
            Call GetNomEstils() : Call GetNomEstilsAcc()
        Catch exc As Exception
        End Try

        Try
            'OBETENIM EL SEPARADOR DECIMAL
            SepDecimal = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            ' The thousands separator is set opposite to the decimal one: a culture using "," for
            ' decimals gets "." for thousands.
            If SepDecimal = "." Then SepMiles = "," Else SepMiles = "."
        Catch exc As Exception
        End Try

        Try
            'Carrega la config de publi remotes i locals
            Call CargaValorsPubli(0)
            Call CargaValorsPubli(1)
            If My.Computer.Network.IsAvailable Then
                notifyPubli = New System.Threading.Thread(AddressOf CargaValorsPubliRemotos)
                notifyPubli.Start()
            Else
                Dim hh As Integer = 0
                ' Without a network, remote banners are switched off for sponsors 1 to NumSponsor.
                For hh = 1 To NumSponsor
                    Sponsor(hh).OnOffRemoteBanners = 0
                Next
            End If
        Catch exc As Exception
        End Try

        Try
            ' The user file paths and the guest user are set before Llegeix_Usuaris, so the arrays
            ' are valid even if reading fails.
            ArxiuXML = DirectoriSystemUSR + "users.xml"
            ArxiuXML_BackUp = DirectoriSystemUSR + "users_back.xml"
            'EMERGENCIA: inicialitzem usuari...
            Call Inicialitza_UserGuest()
        Catch exc As Exception
        End Try

        Try
            Call Llegeix_Usuaris()
            'confiamos que USER GUEST está Ok
            If MatUsuarios Is Nothing Then
                ' If reading left no user list, the guest is recreated and becomes the only user,
                ' at index 0 and as user 1.
                Call UserGuest_EMERGENCY() : NumUsers = 1 : ReDim MatUsuarios(NumUsers - 1) : ReDim MatUsuariosFile(NumUsers - 1)
                MatUsuarios(0) = UserGuest : MatUsuariosFile(0) = "Invitado.xml" : UserActual = 1
            End If
        Catch exc As Exception
        End Try

        Try
            ' Configuration is read after the users, once DirectoriSystemUSR is final.
            ConfigXML = DirectoriSystemUSR + "config.xml"
            LlegirOpcionsConfig()
        Catch exc As Exception
        End Try

        Try
            ' Resets every content entry to unhidden and clears the per-problem flags.
            Call Inicia_SelContent()
        Catch exc As Exception
        End Try
        Try
            ' Sizes the statistics arrays from NumProblemes as it stands at this point in startup.
            Call Inicia_Estadistiques()
        Catch exc As Exception
        End Try
        Try
            ' Last step: starts the optional remote start-page load, so the other settings are
            ' already in place when it runs.
            Call CodiRemotPaginaInicial()
        Catch exc As Exception
        End Try
    End Sub

End Module
