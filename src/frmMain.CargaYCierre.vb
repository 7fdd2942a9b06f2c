' Partial frmMain logic for starting up and shutting down the main window, plus its browser
' navigation, key handling and layout. On load it restores window bounds, chat, network and editor
' options from My.Settings, picks the active user, shows the first page, sends a start ping to the
' run page and enforces licence acceptance. SituaControls lays out the browser and the chat panel
' and runs again on every resize. On closing, the steps run in reverse: end ping, stopping
' threads, disconnecting, saving per-user options and settings through ChangeAndPersistSettings,
' then deleting temporary files.
Imports System.Net.Sockets
Imports System.Threading
Imports System.Printing
Imports System.Drawing.Printing
Imports System.Deployment.Application
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' F5 reloads the page, F7 moves focus to the page browser and F8 to the chat view; any
    ''' exception is ignored so a key press never breaks the form.
    ''' </summary>
    Private Sub ctrlWEB_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ctrlWEB.PreviewKeyDown
        Try
            If e.KeyCode = Keys.F5 Then ctrlWEB.Refresh()
            If e.KeyCode = Keys.F7 Then If Not ctrlWEB.Focused() Then ctrlWEB.Focus()
            If e.KeyCode = Keys.F8 Then If Not WebChat.Focused() Then WebChat.Focus()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Turns the browser's progress into a percentage; for example, 50 of 200 gives 50 * 100 / 200
    ''' = 25.
    ''' </summary>
    Private Sub ctrlWEB_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles ctrlWEB.ProgressChanged
        Try
            ' Zero, negative or finished progress all fall to the Else branch, which fills the bar
            ' completely.
            If e.CurrentProgress > 0 And e.MaximumProgress > 0 And e.CurrentProgress < e.MaximumProgress Then
                WEBProgressBar.Value = ((e.CurrentProgress * 100) / e.MaximumProgress)
            Else
                WEBProgressBar.Value = WEBProgressBar.Maximum
            End If
        Catch ex As Exception
            ' Any value outside the bar's Minimum to Maximum range throws, and the bar is reset to
            ' empty here.
            WEBProgressBar.Value = 0
        End Try
    End Sub
    ''' <summary>
    ''' Opens the site in a new window, because the second argument is True.
    ''' </summary>
    Private Sub GarvaTiaSoftwareToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GarvaTiaSoftwareToolStripMenuItem.Click
        Try
            ctrlWEB.Navigate("http://www.garvatia.com/", True)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub AcercaDeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        Visita_Credits()
    End Sub
    ''' <summary>
    ''' GoBack and GoForward throw when there is no history entry in that direction, so the Try
    ''' block just ignores the click.
    ''' </summary>
    Private Sub AtrasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AtrasToolStripMenuItem.Click
        Try
            ctrlWEB.GoBack()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub AdelanteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AdelanteToolStripMenuItem.Click
        Try
            ctrlWEB.GoForward()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lays out the browser above the chat panel (Panel1), using the heights of the status, menu
    ''' and tool strips, and iLeft as a 5-pixel margin.
    ''' </summary>
    Private Sub SituaControls()
        Dim rStrip, rMenu, rToolTool As Integer
        Dim iLeft As Integer = 5
        Try
            rStrip = StatusStrip1.Size.Height
            rMenu = MenuStrip1.Size.Height
            rToolTool = ToolStrip1.Size.Height
            ctrlWEB.Left = 0 : ctrlWEB.Top = 0
            If Panel1.Visible Then
                ' With the normal chat (ChatGrande = 0), the panel is a 200-pixel strip under the
                ' browser: a 600-pixel client area with strips of 22, 24 and 25 gives a browser
                ' height of 329, and the panel starts at 329.
                If ChatGrande = 0 Then
                    ctrlWEB.Height = ClientSize.Height - 200 - rStrip - rMenu - rToolTool
                    Panel1.Height = 200
                    Panel1.Top = ctrlWEB.Height
                Else
                    Panel1.Top = 0
                    Panel1.Height = ClientSize.Height - StatusStrip1.Height - MenuStrip1.Height - ToolStrip1.Height
                End If
            Else
                ' When the chat panel is hidden, the browser takes all height not used by the
                ' strips.
                ctrlWEB.Height = ClientSize.Height - StatusStrip1.Size.Height - MenuStrip1.Size.Height - ToolStrip1.Size.Height
            End If
            ctrlWEB.Width = ClientSize.Width
            Panel1.Width = ClientSize.Width
            ctrlWEB.Left = 0
            ctrlWEB.Top = 0
            ' btnSend sits in the panel's bottom-right corner, and every other chat control is
            ' placed relative to it.
            btnSend.Left = Panel1.Left + Panel1.ClientSize.Width - btnSend.Width - iLeft
            btnSend.Top = Panel1.ClientSize.Height - btnSend.Height - iLeft
            ' PanelFont goes above the send button. In the right column, btnConnect, txtTutorName
            ' and lstUsers stack down from the top, and lstUsers stretches to fill the gap above
            ' PanelFont.
            PanelFont.Left = btnSend.Left : PanelFont.Top = btnSend.Top - iLeft - PanelFont.Height
            btnConnect.Left = btnSend.Left : btnConnect.Top = iLeft
            txtTutorName.Left = btnSend.Left : txtTutorName.Top = btnConnect.Top + btnConnect.Height + iLeft
            lstUsers.Left = btnSend.Left : lstUsers.Top = txtTutorName.Top + txtTutorName.Height + iLeft
            lstUsers.Height = PanelFont.Top - iLeft - lstUsers.Top
            ' txtSend fills the width left of the send button on the same row. WebChat fills the
            ' area above it, from the top of btnConnect down to the send row.
            txtSend.Left = iLeft
            txtSend.Width = btnSend.Left - iLeft - iLeft
            txtSend.Top = btnSend.Top : txtSend.Height = btnSend.Height
            WebChat.Top = btnConnect.Top
            WebChat.Left = txtSend.Left
            WebChat.Width = txtSend.Width
            WebChat.Height = btnSend.Top - iLeft - btnConnect.Top
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each shutdown step is in its own Try block so that one failure does not skip the saves and
    ''' cleanup after it.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim iLeft As Integer = 0
        Dim iTop As Integer = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            ' The end ping is sent only when the network is up and web analytics are enabled
            ' (NotUseWebAnalytics = 0).
            If My.Computer.Network.IsAvailable And NotUseWebAnalytics = 0 Then
                webRUN.Navigate(URLEndRunWEBPage)
            End If
        Catch ex As Exception

        End Try

        Try
            ' importThread is only checked when ImportantAra is 1.
            If ImportantAra = 1 Then
                If importThread.IsAlive() Then importThread.Abort()
            End If
        Catch ex As Exception

        End Try
        Try
            If IniPageThread.IsAlive Then
                IniPageThread.Abort()
            End If
        Catch ex As Exception

        End Try

        Try
            Try
                ' Blanks the chat view before disconnecting.
                WebChat.DocumentText = "<html></html>"
            Catch ex As Exception

            End Try

            ' A non-zero EstatConnexio means a chat connection is open. UserActual is 1-based, so
            ' the current user's name is at MatUsuarios(UserActual - 1).
            If EstatConnexio <> 0 Then Desconnectar()
            Agregar_OpcionsChat(MatUsuarios(UserActual - 1))
        Catch ex As Exception

        End Try
        GuardarOpcionesConfig()
        Try
            ' Saves the window state and bounds for the current user, plus the notes editor
            ' options.
            Agregar_MidaMainForm(MatUsuarios(UserActual - 1), Me.WindowState, Me.Left, Me.Top, Me.Width, Me.Height)
            Agregar_OpcionesEditorApuntes(MatUsuarios(UserActual - 1))
        Catch ex As Exception

        End Try

        Try
            ChangeAndPersistSettings()
        Catch ex As Exception

        End Try

        Try
            ' Empties the user image folder and the temp folder last, after everything that might
            ' read them has run.
            EliminarTotsArxiusDirectori(DirectoriIMGUser)
            EliminarTotsArxiusDirectori(DirectoriTemp)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Restores the window and the options saved by ChangeAndPersistSettings, then loads the user,
    ''' the first page and the licence check, in that order.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x, y As Integer
        Try
            Text = "GarvaTia Física - Cinemática 2D"
        Catch ex As Exception

        End Try
        Try
            txtTiempoTool.ToolTipText = My.Resources.Tip04 & vbCrLf & My.Resources.Tip05
        Catch ex As Exception

        End Try
        Try
            ' Maximitzat holds "yes" or "no". Bounds apply only for "no", so a maximised window
            ' reopens maximised; the Derecha setting holds the Top coordinate, as it is saved.
            Select Case My.Settings.Maximitzat
                Case "no"
                    Width = My.Settings.Anchura
                    Height = My.Settings.Altura
                    Left = My.Settings.Izquierda
                    Top = My.Settings.Derecha
                Case "yes"
                    WindowState = FormWindowState.Maximized
            End Select
            ' Each group of settings is read in its own Try block, so one bad value does not stop
            ' the rest from loading.
            Try
                UserFontFamilySystem = My.Settings.ChatFont
                UserFontColorSystem = My.Settings.UserFontColorSystem
                UserFontSize = My.Settings.UserFontSize
            Catch ex As Exception
            End Try
            Try
                UserFontFamily = My.Settings.UserFontFamily
                UserFontColor = My.Settings.UserFontColor
            Catch ex As Exception

            End Try

            ' With no saved network name, the name of the current user is used instead.
            If My.Settings.NETUserName = "" Then
                NETUserName = MatUsuarios(UserActual - 1)
            Else
                NETUserName = My.Settings.NETUserName
            End If
            Try
                SoundCHAT = My.Settings.SonidoCHAT : PosaSoundChat()
            Catch ex As Exception

            End Try
            Try
                ' Stored passwords are passed through DesprotegeixClau, the inverse of the
                ' ProtegeixClau call used when saving.
                NETUserPass = DesprotegeixClau(My.Settings.NETUserPass)
                NETUserDesc = My.Settings.NETUserDesc
                NETUserIP = My.Settings.NETUserIP
                NETUserIPServ = My.Settings.NETUserIPServ
                PORT_NUM_Server = My.Settings.NetUserPortServer
                PORT_NUM_Client = My.Settings.NetUserPortClient
                UserFontBold = My.Settings.UserFontBold
                UserFontItalic = My.Settings.UserFontItalic
                UserFontUnderLine = My.Settings.UserFontUnderLine
                UsePassServer = My.Settings.UsePassServer
                txtPassServer = DesprotegeixClau(My.Settings.txtPassServer)
                ConfirmarEntrades = My.Settings.ConfirmarEntrades
                btnConnect.Text = My.Resources.Chat73
                txtTutorName.Text = My.Resources.Chat25
                btnSend.Text = My.Resources.Chat74
                pictColorHTML.BackColor = UserFontColorSystem
                ' The font label shows the font's name written in that font, and takes the user
                ' colour unless the colour is White.
                If UserFontFamily <> "" Then labFont.Text = UserFontFamily
                labFont.Font = UserFontFamilySystem
                labFont.Font = New Font(UserFontFamily, 10)
                PosarTestimoniFontFamilyChat()
                If UserFontColorSystem.Name <> "White" Then labFont.ForeColor = UserFontColorSystem
                txtTutorName.BackColor = Color.Tomato
            Catch ex As Exception

            End Try
            Try
                FontEditorApuntes = My.Settings.FontEditorApuntes
                FontEditorApuntesACC = My.Settings.FontEditorApuntesACC
                ColorFontEditor = My.Settings.ColorFontEditor
                ColorFontEditorACC = My.Settings.ColorFontEditorACC
                XColorTAG = My.Settings.XColorTAG
                XColorTAGACC = My.Settings.XColorTAGACC
                XColorAttTAG = My.Settings.XColorAttTAG
                XColorAttTAGACC = My.Settings.XColorAttTAGACC
            Catch ex As Exception
            End Try

        Catch ex As Exception

        End Try
        Try
            SituaControls()
        Catch ex As Exception

        End Try

        Try
            ' Falls back to the first user when reopening the last user is off, no last user is
            ' set, it was the guest, or only one user exists.
            If AbrirUltimoUsuario = 0 Or UltimoUsuario = "" Or UltimoUsuario = "Invitado" Or NumUsers = 1 Then
                UserActual = 1
                ' Only when VersionUsers is 0 are the per-user XML paths built, with a copy under
                ' the backup subfolder.
                If VersionUsers = 0 Then
                    ArxiuXML = DirectoriUsers & MatUsuariosFile(0)
                    ArxiuXML_BackUp = DirectoriUsers & "backup\" & MatUsuariosFile(0)
                End If
                Carga_Valors_Usuari(1)
            Else
                Try
                    y = 0
                    ' The name match is case-sensitive (CompareMethod.Binary). If the last user is
                    ' MatUsuarios(2), y becomes 3, UserActual becomes 3, and MatUsuariosFile(2)
                    ' supplies the file.
                    For x = 1 To NumUsers
                        If StrComp(MatUsuarios(x - 1), UltimoUsuario, CompareMethod.Binary) = 0 Then y = x : Exit For
                    Next x
                    ' If no match is found, y stays 0 and the first user is loaded.
                    If y = 0 Or x > NumUsers Then
                        UserActual = 1
                        If VersionUsers = 0 Then
                            ArxiuXML = DirectoriUsers & MatUsuariosFile(0)
                            ArxiuXML_BackUp = DirectoriUsers & "backup\" & MatUsuariosFile(0)
                        End If
                        Carga_Valors_Usuari(1)
                    Else
                        UserActual = y
                        If UserActual > NumUsers Then UserActual = 1
                        If VersionUsers = 0 Then
                            ArxiuXML = DirectoriUsers & MatUsuariosFile(y - 1)
                            ArxiuXML_BackUp = DirectoriUsers & "backup\" & MatUsuariosFile(y - 1)
                        End If
                        Carga_Valors_Usuari(y)
                    End If
                Catch
                    UserActual = 1
                    If VersionUsers = 0 Then
                        ArxiuXML = DirectoriUsers & MatUsuariosFile(0)
                        ArxiuXML_BackUp = DirectoriUsers & "backup\" & MatUsuariosFile(0)
                    End If
                    Carga_Valors_Usuari(1)
                End Try
            End If
        Catch

        End Try

        Try
            ' Shows page 1, from GetAccessData, as the first document. If that fails, the browser
            ' gets an empty document instead.
            IndexPagAct = 1
            Dim s As String = GetAccessData(IndexPagAct)
            ctrlWEB.DocumentText = s
        Catch
            ctrlWEB.DocumentText = ""
        End Try

        Try
            ' Records the start time when the start ping is sent.
            If My.Computer.Network.IsAvailable And NotUseWebAnalytics = 0 Then
                webRUN.Navigate(URLIniRunWEBPage) : TimeIniApp = Now()
            End If
        Catch ex As Exception

        End Try
        Try
            ' The licence dialog appears when the licence has not been accepted yet or when
            ' LlegirNovaLicencia reports a new licence, which also resets the acceptance flag.
            sEULA = DirectoriSystem & "seula.dat"
            sDocNovaLicencia = DirectoriSystem & "ceula.dat"
            NovaLicencia = LlegirNovaLicencia()
            If AceptadaLicencia = 0 Or NovaLicencia = 1 Then
                AceptadaLicencia = 0
                frmLicencia.ShowDialog(Me)
                frmLicencia.Dispose()
            End If
            ' If the licence is still declined after the dialog, End stops the program at once,
            ' and no closing handlers run.
            If AceptadaLicencia = 0 Then End
            ' After the new licence is accepted, its flag is stored as 0 so the dialog does not
            ' appear again.
            If NovaLicencia = 1 Then
                GuardarEstatNovaLicencia(0)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs the layout again whenever the form changes size.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        SituaControls()
    End Sub
    Private Sub ExamenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExamenToolStripMenuItem.Click
        AbreNuevoExamen()
    End Sub
    ''' <summary>
    ''' Switches back from the large chat and rebuilds the browsers before it decides whether a new
    ''' exam may start.
    ''' </summary>
    Private Sub AbreNuevoExamen()
        Cursor.Current = Cursors.WaitCursor
        Try
            If ChatGrande = 1 Then PosaChatGrande()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            TornaCrear_WebBrowsers()
        Catch ex As Exception

        End Try
        Try
            ' NoNuevoExamen = 1 blocks new exams entirely.
            If NoNuevoExamen = 1 Then MsgBox(My.Resources.Texte162, MsgBoxStyle.Information, My.Resources.Texte12) : Exit Sub
            If ExamenEnCurso = 1 Then
                ' While a chat exam is running, both branches show the same warning and no exam is
                ' opened.
                If EsExamenCHAT = 1 Then
                    If ModeClient = 1 And EstatConnexio = 2 Then
                        MsgBox(My.Resources.Texte30, MsgBoxStyle.Exclamation, My.Resources.Texte12)
                    Else
                        MsgBox(My.Resources.Texte30, MsgBoxStyle.Exclamation, My.Resources.Texte12)
                    End If
                Else
                    EsExamenCHAT = 0 : ExamenCHATClient = 0
                    ' MsgBox returns 6 for Yes: Yes opens the new-exam dialog, and No goes back to
                    ' the exam in progress.
                    Dim x As Integer = MsgBox(My.Resources.Texte09 & vbCrLf & My.Resources.Texte10 & vbCrLf & My.Resources.Texte11, MsgBoxStyle.YesNo, My.Resources.Texte12)
                    If x = 6 Then
                        frmExamen.ShowDialog(Me)
                        frmExamen.Dispose()
                    Else
                        IrAlExamen()
                    End If
                End If
            Else
                ' With no exam running, the chat exam flags are cleared and the new-exam dialog
                ' opens.
                EsExamenCHAT = 0 : ExamenCHATClient = 0
                frmExamen.ShowDialog(Me)
                frmExamen.Dispose()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes the window and option values into My.Settings and saves them in a single Save call.
    ''' Any exception skips the rest, including the save.
    ''' </summary>
    Public Sub ChangeAndPersistSettings()
        Try
            ' Bounds are stored only for a normal window, so a maximised or minimised window keeps
            ' the last normal size for the next start.
            If WindowState = FormWindowState.Normal Then
                My.Settings.Altura = Me.Height
                My.Settings.Anchura = Width
                My.Settings.Izquierda = Left
                My.Settings.Derecha = Top
                My.Settings.Maximitzat = "no"
            Else
                My.Settings.Maximitzat = "yes"
            End If

            My.Settings.ChatFont = UserFontFamilySystem
            My.Settings.UserFontColorSystem = UserFontColorSystem
            My.Settings.UserFontFamily = UserFontFamily
            My.Settings.UserFontSize = UserFontSize
            My.Settings.UserFontColor = UserFontColor

            My.Settings.NETUserName = NETUserName
            ' Passwords are stored in the form returned by ProtegeixClau and read back with
            ' DesprotegeixClau.
            My.Settings.NETUserPass = ProtegeixClau(NETUserPass)
            My.Settings.NETUserDesc = NETUserDesc
            ' When SaveIPs is not 1, the addresses are blanked and both ports are reset to
            ' PORT_NUM.
            If SaveIPs = 1 Then
                My.Settings.NETUserIP = NETUserIP
                My.Settings.NETUserIPServ = NETUserIPServ
                My.Settings.NetUserPortServer = PORT_NUM_Server
                My.Settings.NetUserPortClient = PORT_NUM_Client
            Else
                My.Settings.NETUserIP = ""
                My.Settings.NETUserIPServ = ""
                My.Settings.NetUserPortServer = PORT_NUM
                My.Settings.NetUserPortClient = PORT_NUM
            End If
            My.Settings.UserFontBold = UserFontBold
            My.Settings.UserFontItalic = UserFontItalic
            My.Settings.UserFontUnderLine = UserFontUnderLine
            My.Settings.UsePassServer = UsePassServer
            My.Settings.txtPassServer = ProtegeixClau(txtPassServer)
            My.Settings.ConfirmarEntrades = ConfirmarEntrades
            My.Settings.FontEditorApuntes = FontEditorApuntes
            My.Settings.FontEditorApuntesACC = FontEditorApuntesACC
            My.Settings.ColorFontEditor = ColorFontEditor
            My.Settings.ColorFontEditorACC = ColorFontEditorACC
            My.Settings.XColorTAG = XColorTAG
            My.Settings.XColorTAGACC = XColorTAGACC
            My.Settings.XColorAttTAG = XColorAttTAG
            My.Settings.XColorAttTAGACC = XColorAttTAGACC
            My.Settings.Save()
        Catch
        End Try
    End Sub
    Private Sub IrAlExamenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IrAlExamenToolStripMenuItem.Click
        IrAlExamen()
    End Sub
End Class
