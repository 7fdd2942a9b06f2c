' Drives the exam and page views of the main form: it renders the exam, handles submitting or
' withdrawing from it, and runs the countdown that delivers it automatically when time runs out.
' It also moves between the home and index pages, keeping a page history; toggles the chat panel,
' the enlarged chat and chat sound; and opens the CSS style editor. It starts and ends the TCP
' chat link, either as a client or as a server. The routines share form-level flags:
' DinsExamenEnCurso records whether the exam is the page on screen, and IndexPagAct holds the
' current page, set to -1 while the exam is shown. ExamenEntregado, ExamenRetirado, ModeChat and
' ChatGrande are read and changed across these routines.
Imports System.Net.Sockets
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    ''' <summary>
    ''' Shows the stored exam HTML in the main browser, but only when it is not already on screen
    ''' and there is exam text; otherwise it does nothing.
    ''' </summary>
    Private Sub IrAlExamen()

        Try

            If DinsExamenEnCurso = 0 And TextExamenEnCurso <> "" Then

                Try

                    ' PosaChatGrande toggles, so calling it while the chat is enlarged shrinks it
                    ' and makes the exam browser visible again.
                    If ChatGrande = 1 Then PosaChatGrande()

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' A page index of -1 marks that no theory page is displayed, so
                ' TornarMostrarPaginaActual will not overwrite the exam.
                IndexPagAct = -1
                IndexPagSeg = 0
                IndexPagAnt = 0

                Try

                    ' Notes are blocked while the exam is shown, and submitting is offered only
                    ' until the exam has been delivered.
                    ApuntesToolStripMenuItem.Enabled = False
                    ToolStripButtonApuntes.Enabled = False

                    If ExamenEntregado = False Then

                        EntregarToolStripMenuItem.Enabled = True
                        ToolStripButtonEntregarExamen.Enabled = True

                    End If

                Catch ex As Exception
                End Try

                Dim accText As String = ""

                ' The raw exam text is passed through ReemplazaValoresSegunAcc and then
                ' ReemplazarRutas before it is displayed; the stored TextExamenEnCurso itself is
                ' left unchanged.
                accText = TextExamenEnCurso
                accText = ReemplazaValoresSegunAcc(accText)
                accText = ReemplazarRutas(accText)

                ctrlWEB.DocumentText = accText

                ' Setting the flag last means any failure above leaves it at 0, so a later call
                ' tries to render the exam again.
                DinsExamenEnCurso = 1

            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub EntregarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntregarToolStripMenuItem.Click

        EntregarExamen()

    End Sub

    ''' <summary>
    ''' Asks for confirmation before the first submission; once the exam is already delivered it
    ''' only re-shows the exam and calls Go_Entregar_Examen again, without a prompt and without
    ''' sending results.
    ''' </summary>
    Private Sub EntregarExamen()

        Try

            If ExamenEntregado = False Then

                Dim res As Integer = MsgBox(My.Resources.Texte173, MsgBoxStyle.YesNo, My.Resources.Texte174)

                If res = MsgBoxResult.Yes Then

                    ' The exam is brought on screen before delivery, so Go_Entregar_Examen runs
                    ' with the exam page displayed.
                    IrAlExamen()
                    Go_Entregar_Examen()

                    If EsExamenCHAT = 1 Then

                        ' For a chat exam, a client whose connection state is 2 sends its result
                        ' to the server. Every other case, including server mode, stores the
                        ' result locally, shows the results table and broadcasts it to the
                        ' clients.
                        If ModeClient = 1 And EstatConnexio = 2 Then
                            'SEND DATA FROM CLIENT TO SERVER, RESULTATS EXAM
                            SendData(MissatgeToServer_Examen_Entregado()) 'SEND TO SERVER


                        Else
                            'SERVIDOR, s'ha de guardar resultats de CHAT_EXAM
                            Guarda_Resultat_ExCHAT_Servidor()
                            DisplayInfoHTML(Crea_taula_Resultats_ExCHAT())
                            Broadcast(Crea_Resultat_ExamenCHAT_per_Clients())

                        End If

                    End If


                End If

            Else

                IrAlExamen()
                Go_Entregar_Examen()

            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub RetirarseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RetirarseToolStripMenuItem.Click

        RetirarExamen()

    End Sub

    ''' <summary>
    ''' Same flow as EntregarExamen, except that it first marks the exam as withdrawn.
    ''' </summary>
    Private Sub RetirarExamen()

        Try

            If ExamenEntregado = False Then

                Dim res As Integer = MsgBox(My.Resources.Texte175, MsgBoxStyle.YesNo, My.Resources.Texte176)

                If res = MsgBoxResult.Yes Then

                    ' ExamenRetirado is set before IrAlExamen and Go_Entregar_Examen run, so both
                    ' calls and the result message already see the withdrawal.
                    ExamenRetirado = True

                    IrAlExamen()
                    Go_Entregar_Examen()

                    If EsExamenCHAT = 1 Then

                        If ModeClient = 1 And EstatConnexio = 2 Then
                            'SEND DATA FROM CLIENT TO SERVER, RESULTATS EXAM
                            SendData(MissatgeToServer_Examen_Entregado()) 'SEND TO SERVER


                        Else
                            'SERVIDOR, s'ha de guardar resultats de CHAT_EXAM
                            Guarda_Resultat_ExCHAT_Servidor()
                            DisplayInfoHTML(Crea_taula_Resultats_ExCHAT())
                            Broadcast(Crea_Resultat_ExamenCHAT_per_Clients())

                        End If

                    End If

                End If


            Else

                ExamenRetirado = True

                IrAlExamen()
                Go_Entregar_Examen()

            End If

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Updates the exam clock on each tick and stores the time used in TiempoUsado. ModoTiempo 0
    ''' counts up from TiempoInicio; any other value counts down to TiempoFinal against
    ''' TiempoLimite.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Try

            Dim HoraActual As DateTime = Date.Now
            Dim TiempoActual As Double

            If ModoTiempo = 0 Then
                ' Duration makes the difference positive whichever order the two times are in, so
                ' in countdown mode TiempoActual is the remaining seconds only until TiempoFinal
                ' is reached; the expiry check below stops the clock at that point.
                TiempoActual = CDbl(HoraActual.Subtract(TiempoInicio).Duration.TotalSeconds.ToString)
                TiempoUsado = TiempoActual
            Else
                TiempoActual = CDbl(TiempoFinal.Subtract(HoraActual).Duration.TotalSeconds.ToString)
                ' Example: with TiempoLimite 3600 and 900 seconds left, TiempoUsado is 2700.
                TiempoUsado = TiempoLimite - TiempoActual
            End If

            Dim accString As String
            accString = "00:00:00"

            ' Once the exam is delivered, the display is no longer touched, but TiempoUsado is
            ' still recalculated on every tick.
            If ExamenEntregado = False Then

                If ModoTiempo = 0 Then

                    accString = Tiempo_Restante(TiempoActual, 0)

                Else

                    If TiempoAgotado = False Then

                        accString = Tiempo_Restante(TiempoActual, 0)

                        ' Example with TiempoLimite 3600: under 360 seconds left the box stays red
                        ' and its warning tooltip is set once; in the last 10 seconds a beep plays
                        ' on every tick.
                        If TiempoActual < TiempoLimite * 0.1 Then

                            txtTiempoTool.BackColor = Color.Red
                            If ShowingTipTiempo2 = False Then
                                ShowingTipTiempo2 = True
                                txtTiempoTool.ToolTipText = My.Resources.Texte177 & vbCrLf & My.Resources.Texte178 & vbCrLf & My.Resources.Texte179
                            End If
                            If TiempoActual <= 10 Then
                                System.Media.SystemSounds.Beep.Play()
                            End If

                        Else
                            ' Between 360 and 540 seconds left (10 to 15 percent of 3600), the box
                            ' swaps between red and black, and only when the shown text changes,
                            ' so it blinks once per new value rather than once per tick. The first
                            ' switch to red also sets a tooltip and plays a sound.
                            If TiempoActual < TiempoLimite * 0.15 And accString <> txtTiempoTool.Text Then
                                If txtTiempoTool.BackColor = Color.Red Then
                                    txtTiempoTool.BackColor = Color.Black
                                Else
                                    txtTiempoTool.BackColor = Color.Red

                                    If ShowingTipTiempo1 = False Then
                                        ShowingTipTiempo1 = True
                                        txtTiempoTool.ToolTipText = My.Resources.Texte180 & vbCrLf & My.Resources.Texte181 & vbCrLf & My.Resources.Texte182
                                        System.Media.SystemSounds.Exclamation.Play()
                                    End If
                                End If
                            End If
                        End If

                    End If

                    ' Expiry is checked only in countdown mode. It hides the clock, stops the
                    ' timer, records the full limit as time used and delivers the exam; leaving
                    ' the sub early skips the text update below.
                    If HoraActual >= TiempoFinal Then

                        TiempoAgotado = True
                        accString = "00:00:00"

                        txtTiempoTool.BackColor = Color.Black
                        txtTiempoTool.Visible = False

                        Timer1.Stop()
                        txtTiempoTool.ToolTipText = My.Resources.Tip04 & vbCrLf & My.Resources.Tip05

                        TiempoUsado = TiempoLimite

                        Go_Entregar_Examen()

                        Exit Sub

                    End If

                End If

                ' The text is only assigned when it differs, which also gives the blinking check
                ' above a stable value to compare with.
                If txtTiempoTool.Text <> accString Then
                    txtTiempoTool.Text = accString
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub InicioToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InicioToolStripMenuItem1.Click

        Visita_Inici()

    End Sub

    ''' <summary>
    ''' Shows the home page (page type 1, number 1), saving an exam in progress first and adding the
    ''' page to the history.
    ''' </summary>
    Private Sub Visita_Inici()

        Dim a As Integer = 0

        Try

            TornaCrear_WebBrowsers()

        Catch ex As Exception
        End Try

        Try

            IndexPagAct = 1

            If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then
                Guarda_ExamenEnCurso()
            End If

            Try

                ' History with room left: the new entry goes one slot after the current one, and
                ' every later slot is cleared to 0, discarding forward history. Example: current
                ' slot 3 holding (1,5) becomes slot 4 holding (1,1), and slots 5 onward are
                ' zeroed.
                If IndexPagHis < MaxPagHis Then

                    ' No entry is added when the current history slot already points at this same
                    ' page.
                    If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> 1 Then

                        IndexPagHis = IndexPagHis + 1
                        NumPagHis = IndexPagHis
                        MatHistorial(IndexPagHis).TipusPag = 1
                        MatHistorial(IndexPagHis).NumPag = 1

                        For a = IndexPagHis + 1 To MaxPagHis
                            MatHistorial(a).TipusPag = 0
                            MatHistorial(a).NumPag = 0
                        Next a

                    End If

                Else

                    If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> 1 Then

                        ' History full: the entries in slots 2 to 100 move down one place into
                        ' slots 1 to 99, dropping the oldest, and the new page is written at
                        ' MaxPagHis.
                        For a = 1 To 99
                            MatHistorial(a).TipusPag = MatHistorial(a + 1).TipusPag
                            MatHistorial(a).NumPag = MatHistorial(a + 1).NumPag
                        Next a

                        NumPagHis = MaxPagHis
                        IndexPagHis = NumPagHis

                        MatHistorial(IndexPagHis).TipusPag = 1
                        MatHistorial(IndexPagHis).NumPag = 1

                    End If

                End If

            Catch ex As Exception
            End Try

            ' In chat mode an enlarged chat hides the page browser, so it is toggled back to
            ' normal size before the page loads.
            If ChatGrande = 1 And ModeChat = 1 Then
                PosaChatGrande()
            End If

            ' Clearing this flag lets the next IrAlExamen render the exam again.
            DinsExamenEnCurso = 0

            Dim accAccess As String
            accAccess = GetAccessData(IndexPagAct)
            ctrlWEB.DocumentText = accAccess

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same as Visita_Inici but for the index page, number 2. The history check, truncation and
    ''' shift all compare against number 2.
    ''' </summary>
    Private Sub Visita_Index()

        Dim a As Integer = 0

        Try

            TornaCrear_WebBrowsers()

        Catch ex As Exception
        End Try

        Try

            IndexPagAct = 2

            If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then
                Guarda_ExamenEnCurso()
            End If

            Try

                If IndexPagHis < MaxPagHis Then

                    If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> 2 Then

                        IndexPagHis = IndexPagHis + 1
                        NumPagHis = IndexPagHis
                        MatHistorial(IndexPagHis).TipusPag = 1
                        MatHistorial(IndexPagHis).NumPag = 2

                        For a = IndexPagHis + 1 To MaxPagHis
                            MatHistorial(a).TipusPag = 0
                            MatHistorial(a).NumPag = 0
                        Next a

                    End If

                Else

                    If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> 2 Then

                        For a = 1 To 99
                            MatHistorial(a).TipusPag = MatHistorial(a + 1).TipusPag
                            MatHistorial(a).NumPag = MatHistorial(a + 1).NumPag
                        Next a

                        NumPagHis = MaxPagHis
                        IndexPagHis = NumPagHis

                        MatHistorial(IndexPagHis).TipusPag = 1
                        MatHistorial(IndexPagHis).NumPag = 2

                    End If

                End If

            Catch ex As Exception
            End Try

            If ChatGrande = 1 And ModeChat = 1 Then
                PosaChatGrande()
            End If

            DinsExamenEnCurso = 0

            Dim accAccess As String
            accAccess = GetAccessData(IndexPagAct)
            ctrlWEB.DocumentText = accAccess

        Catch ex As Exception
        End Try

    End Sub

    Private Sub IndiceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndiceToolStripMenuItem.Click

        Visita_Index()

    End Sub

    Private Sub InicioToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InicioToolStripMenuItem2.Click

        Visita_Inici()

    End Sub

    Private Sub IndiceToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndiceToolStripMenuItem1.Click

        Visita_Index()

    End Sub

    Private Sub ChatToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChatToolStripMenuItem.Click
        PosaVerChat()
    End Sub

    ''' <summary>
    ''' Toggles the chat panel on or off and then re-lays out the form. The main browser stays
    ''' hidden when the chat is on and enlarged.
    ''' </summary>
    Private Sub PosaVerChat()

        Try

            TornaCrear_WebBrowsersChat()

        Catch ex As Exception
        End Try

        Try

            If ModeChat = 0 Then

                ModeChat = 1

                btnConnect.Visible = True
                txtTutorName.Visible = True
                lstUsers.Visible = True
                btnSend.Visible = True
                txtSend.Visible = True
                WebChat.Visible = True
                PanelFont.Visible = True
                ChatToolStripMenuItem.Checked = True
                ChatToolStripMenuItem1.Checked = True
                Panel1.Visible = True

                If ChatGrande = 0 Then
                    ctrlWEB.Visible = True
                Else
                    ctrlWEB.Visible = False
                End If

            Else

                ModeChat = 0

                btnConnect.Visible = False
                txtTutorName.Visible = False
                lstUsers.Visible = False
                btnSend.Visible = False
                txtSend.Visible = False
                WebChat.Visible = False
                PanelFont.Visible = False
                ChatToolStripMenuItem.Checked = False
                ChatToolStripMenuItem1.Checked = False
                ctrlWEB.Visible = True
                Panel1.Visible = False

            End If

            SituaControls()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Applies the current ModeChat to the controls without changing it, using the same visibility
    ''' rules as PosaVerChat.
    ''' </summary>
    Private Sub MostraVerChat()

        Try

            If ModeChat = 1 Then

                btnConnect.Visible = True
                txtTutorName.Visible = True
                lstUsers.Visible = True
                btnSend.Visible = True
                txtSend.Visible = True
                WebChat.Visible = True
                PanelFont.Visible = True
                ChatToolStripMenuItem.Checked = True
                ChatToolStripMenuItem1.Checked = True
                Panel1.Visible = True


                If ChatGrande = 0 Then
                    ctrlWEB.Visible = True
                Else
                    ctrlWEB.Visible = False
                End If

            Else

                btnConnect.Visible = False
                txtTutorName.Visible = False
                lstUsers.Visible = False
                btnSend.Visible = False
                txtSend.Visible = False
                WebChat.Visible = False
                PanelFont.Visible = False
                ChatToolStripMenuItem.Checked = False
                ChatToolStripMenuItem1.Checked = False
                ctrlWEB.Visible = True
                Panel1.Visible = False

            End If

            SituaControls()

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Toggles the enlarged chat. While enlarged, the main page browser is hidden and the menu item
    ''' is checked.
    ''' </summary>
    Private Sub PosaChatGrande()

        Try

            If ChatGrande = 0 Then

                ChatGrande = 1

                ctrlWEB.Visible = False
                PantallaGrandeToolStripMenuItem.Checked = True

            Else

                ChatGrande = 0

                ctrlWEB.Visible = True
                PantallaGrandeToolStripMenuItem.Checked = False

            End If

            SituaControls()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Toggles chat sound and keeps the menu check mark in step with SoundCHAT.
    ''' </summary>
    Private Sub PosaSoundChat()

        Try

            If SoundCHAT = 0 Then

                SoundCHAT = 1

                SonidoCHATToolStripMenuItem.Checked = True

            Else

                SoundCHAT = 0

                SonidoCHATToolStripMenuItem.Checked = False

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' On close with any connection state other than 0: a client sends DISCONNECT only while its
    ''' send button is enabled, and a server stops its listener.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

            If EstatConnexio <> 0 Then

                If ModeClient = 1 Then

                    If btnSend.Enabled = True Then
                        SendData("DISCONNECT")
                    End If

                Else

                    listener.Stop()

                End If

            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub CrearEstiloToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Entrar_Editor_Estils_Teoria()

    End Sub

    ''' <summary>
    ''' Opens the style editor for the theory stylesheet, then loads the edited file and applies it
    ''' to the current user.
    ''' </summary>
    Private Sub Entrar_Editor_Estils_Teoria()

        Dim ch As New frmEditorEstilosCSS

        Cursor.Current = Cursors.WaitCursor

        Try

            ' QUIEditorEstils tells the editor which stylesheet it is editing: 1 here, 2 for
            ' notes.
            QUIEditorEstils = 1

            frmEditorEstilosCSS.StartPosition = FormStartPosition.CenterScreen
            frmEditorEstilosCSS.ShowDialog(Me)
            frmEditorEstilosCSS.Dispose()

        Catch ex As Exception
        End Try

        Try

            ' The edited CSS is read from the user data folder as plain text and run through
            ' ReemplazarRutasINV before it is stored. MatUsuarios is indexed from 0 while
            ' UserActual starts at 1.
            ctrlText.LoadFile(DirectoriDataUSR & "active.css", RichTextBoxStreamType.PlainText)
            ctrlText.Text = ReemplazarRutasINV(ctrlText.Text)
            Cambia_CSS(MatUsuarios(UserActual - 1), ctrlText.Text, VersioAccesible)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try

            ' The page is reloaded so the new style shows.
            TornarMostrarPaginaActual()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens the style editor for the notes stylesheet, after the same checks that guard taking
    ''' notes.
    ''' </summary>
    Private Sub Entrar_Editor_Estils_Apunte()

        Dim ch As New frmEditorEstilosCSS

        Cursor.Current = Cursors.WaitCursor

        Try

            Try

                ' Each refusal leaves the sub at once, so the editor is not opened and the page is
                ' not reloaded. The checks block: an exam in progress, notes disabled, the home
                ' page, and user 1 when ApuntesDefaultUser is 0.
                If ExamenEnCurso <> 0 Then

                    MsgBox(My.Resources.Texte164, MsgBoxStyle.Exclamation, My.Resources.Texte165)
                    Exit Sub

                End If

                If NoPermitirApuntes = 1 Then

                    MsgBox(My.Resources.Texte156, MsgBoxStyle.Information, My.Resources.Texte159)
                    Exit Sub

                End If

                If IndexPagAct = 1 Then

                    MsgBox(My.Resources.Texte160, MsgBoxStyle.Information, My.Resources.Texte159)
                    Exit Sub

                End If


                If UserActual = 1 Then

                    If ApuntesDefaultUser = 0 Then

                        MsgBox(My.Resources.Texte163, MsgBoxStyle.Information, My.Resources.Texte159)
                        Exit Sub


                    End If

                End If

            Catch ex As Exception
            End Try

            QUIEditorEstils = 2

            frmEditorEstilosCSS.StartPosition = FormStartPosition.CenterScreen
            frmEditorEstilosCSS.ShowDialog(Me)
            frmEditorEstilosCSS.Dispose()

        Catch ex As Exception
        End Try

        Try

            ctrlText.LoadFile(DirectoriDataUSR & "apunte.css", RichTextBoxStreamType.PlainText)
            ctrlText.Text = ReemplazarRutasINV(ctrlText.Text)
            Cambia_CSSApunte(MatUsuarios(UserActual - 1), ctrlText.Text, VersioAccesible)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        TornarMostrarPaginaActual()

    End Sub

    ''' <summary>
    ''' Redisplays the current theory page only when IndexPagAct is between 1 and NumPagTeo. The
    ''' exam's -1 and other out-of-range values are left as they are, and an empty result is never
    ''' assigned.
    ''' </summary>
    Private Sub TornarMostrarPaginaActual()

        Try

            If IndexPagAct > 0 And IndexPagAct <= NumPagTeo Then

                Dim accAccess As String

                accAccess = GetAccessData(IndexPagAct)
                If accAccess <> "" Then ctrlWEB.DocumentText = accAccess

            Else
                'NO HI HA CONTIDO D'APUNTES PER POSAR EN LA PAGINA 1 (inici)

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens the chat link. In client mode it connects to the server, starts an asynchronous read
    ''' handled by DoRead and then logs in. In server mode it creates the client table and starts
    ''' DoListen on its own thread.
    ''' </summary>
    Public Sub Inicia_Connexio()


        If ModeClient = 1 Then

            'MODE CLIENT
            ' ### Try to connect to server (creem client)
            Try
                'Try to connect to server, change the IP/NETTUTORIP
                client = New TcpClient(NETUserIPServ, PORT_NUM_Client)
                ' A VB array bound is the last index, so this buffer holds READ_BUFFER_SIZE + 1
                ' bytes; the read asks for at most READ_BUFFER_SIZE.
                readBuffer = New Byte(READ_BUFFER_SIZE) {}
                LiniaClient = New List(Of Byte)

                'Read from the client
                client.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf DoRead, Nothing)

                'Attempt to login
                AttemptLogin()

            Catch ex As Exception
                MsgBox(My.Resources.Chat06, MsgBoxStyle.Exclamation, Me.Text)
            End Try

        Else

            'MODE SERVER

            Try
                ' The client table is assigned before the listener thread starts, so it already
                ' exists when DoListen begins running.
                clients = New Hashtable
                listenerThread = New Thread(New ThreadStart(AddressOf DoListen))
                listenerThread.Start()

                DisplayInfoEntradaHTML(My.Resources.Chat07)
                Entrar_a_Connectat()

            Catch

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Ends the session. The server sends ENDSESSION with a message to each connected client, while
    ''' a client sends a plain ENDSESSION. Both then switch the form to the not-connected state.
    ''' </summary>
    Public Sub Desconnectar()
        Try


            If ModeClient = 0 Then

                Dim dicEnum As IDictionaryEnumerator = clients.GetEnumerator
                Dim uc As UserConnection
                Dim dicEntry As DictionaryEntry
                While (dicEnum.MoveNext)
                    dicEntry = dicEnum.Current
                    uc = dicEntry.Value
                    uc.SendData("ENDSESSION" & "|" & My.Resources.Chat08)
                End While

            Else

                SendData("ENDSESSION")

            End If

            Entrar_a_NO_Connectat()

            If ModeClient = 1 Then
                DisplaySalidaHTML(My.Resources.Chat09)
            End If

        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Empties the chat history and rebuilds the chat page from the ChatT00 to ChatT03 resource
    ''' fragments around an empty body.
    ''' </summary>
    Private Sub Borra_WEBChat()

        Try

            txtHTMLChat = ""
            Dim accText As String = ""

            accText = My.Resources.ChatT01 & txtHTMLChat & My.Resources.ChatT02
            accText = My.Resources.ChatT00 & accText & My.Resources.ChatT03

            WebChat.DocumentText = accText

        Catch
        End Try


    End Sub
End Class
