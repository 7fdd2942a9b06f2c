' Runs a connection-settings dialog that copies shared connection variables into its controls on
' load and writes edited values back to them in GuardaValors. EstatConnexio decides which controls
' stay editable and whether each button starts or ends a connection. Both connect paths save
' values before calling frmMain.Inicia_Connexio, so the main form reads what the user just
' entered. If a connection already exists, either button disconnects instead of starting one.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Public Class frmConnect

    Private Sub btnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        Call Connectar_Client()
    End Sub

    Private Sub btnServidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServidor.Click
        Call Connectar_Servidor()
    End Sub

    ''' <summary>
    ''' Any failure in the first block stops the remaining assignments silently; the link and port
    ''' blocks below still run.
    ''' </summary>
    Private Sub frmConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = My.Resources.Chat59
            lblInstructions.Text = My.Resources.Chat60
            Label3.Text = My.Resources.Chat61
            Me.GroupBox1.Text = My.Resources.Chat62
            Me.labIP.Text = My.Resources.Chat63
            Me.RadioButton1.Text = My.Resources.Chat64
            Me.RadioButton2.Text = My.Resources.Chat65
            Me.chkPassword.Text = My.Resources.Chat66
            Me.btnServidor.Text = My.Resources.Chat67
            Me.btnCliente.Text = My.Resources.Chat67
            Me.labPresentacion.Text = My.Resources.Chat68
            Me.GroupBox2.Text = My.Resources.Chat69
            Me.labIPServer.Text = My.Resources.Chat70
            Me.Label2.Text = My.Resources.Chat71
            Me.Button1.Text = My.Resources.Chat72
            Me.labIP.Text = My.Resources.Chat03
            Me.txtMyIP.Text = QuinaIPv3(0)
            ' A value of 0 means no connection, so every field is editable and both buttons show
            ' their start caption Chat01.
            If EstatConnexio = 0 Then
                Me.btnServidor.Enabled = True
                Me.btnCliente.Enabled = True
                Me.btnServidor.Text = My.Resources.Chat01
                Me.btnCliente.Text = My.Resources.Chat01
                Me.RadioButton1.Enabled = True
                Me.RadioButton2.Enabled = True
                Me.chkPassword.Enabled = True
                Me.txtPassword.Enabled = True
                Me.txtUserLogin.Enabled = True
                Me.txtIPServer.Enabled = True
                Me.MaskedTextBox1.Enabled = True
                Me.TxTClientPort.Enabled = True
                Me.TxTServerPort.Enabled = True
            End If
            ' State 1 leaves only the server button active with the caption Chat02, and keeps the
            ' password and entry-confirmation options editable. Login, server IP and ports are
            ' locked.
            If EstatConnexio = 1 Then
                Me.btnServidor.Enabled = True
                Me.btnCliente.Enabled = False
                Me.btnServidor.Text = My.Resources.Chat02
                Me.btnCliente.Text = My.Resources.Chat01
                Me.RadioButton1.Enabled = True
                Me.RadioButton2.Enabled = True
                Me.chkPassword.Enabled = True
                Me.txtPassword.Enabled = True
                Me.txtUserLogin.Enabled = False
                Me.txtIPServer.Enabled = False
                Me.MaskedTextBox1.Enabled = False
                Me.TxTClientPort.Enabled = False
                Me.TxTServerPort.Enabled = False
            End If

            ' State 2 leaves only the client button active with Chat02 and locks every setting.
            If EstatConnexio = 2 Then
                Me.btnServidor.Enabled = False
                Me.btnCliente.Enabled = True
                Me.btnCliente.Text = My.Resources.Chat02
                Me.btnServidor.Text = My.Resources.Chat01
                Me.RadioButton1.Enabled = False
                Me.RadioButton2.Enabled = False
                Me.chkPassword.Enabled = False
                Me.txtPassword.Enabled = False
                Me.txtUserLogin.Enabled = False
                Me.txtIPServer.Enabled = False
                Me.MaskedTextBox1.Enabled = False
                Me.TxTClientPort.Enabled = False
                Me.TxTServerPort.Enabled = False
            End If

            If UsePassServer = 1 Then
                Me.txtPassword.Visible = True
                Me.chkPassword.Checked = True
            Else
                Me.txtPassword.Visible = False
                Me.chkPassword.Checked = False
            End If
            Me.txtPassword.Text = txtPassServer

            If ConfirmarEntrades = 0 Then
                Me.RadioButton1.Checked = True
            Else
                Me.RadioButton2.Checked = True
            End If
            If NETUserName <> "" Then
                Me.txtUserLogin.Text = NETUserName
            Else
                Me.txtUserLogin.Text = "Anonimo"
            End If
            Me.txtPresentacion.Text = NETUserDesc
            ' Reverses the "blank" marker that GuardaValors stores for an empty student password.
            If NETUserPass = "blank" Then
                Me.MaskedTextBox1.Text = ""
            Else
                Me.MaskedTextBox1.Text = NETUserPass
            End If
            Me.txtIPServer.Text = NETUserIPServ
            ' Out-of-range ports fall back to PORT_NUM. For example, a stored 80 shows PORT_NUM,
            ' while 5000 shows 5000.
            If PORT_NUM_Server >= 1024 And PORT_NUM_Server <= 65535 Then
                Me.TxTServerPort.Text = PORT_NUM_Server
            Else
                Me.TxTServerPort.Text = PORT_NUM
            End If

            If PORT_NUM_Client >= 1024 And PORT_NUM_Client <= 65535 Then
                Me.TxTClientPort.Text = PORT_NUM_Client
            Else
                Me.TxTClientPort.Text = PORT_NUM
            End If

        Catch
            ' Nothing
        End Try

        ' Replaces the first link with one spanning the whole label text. If the label has no
        ' link, Links(0) throws and no link is added.
        Try
            ' Afegir enlace a la final del text del linklabel
            Me.LinkLabel1.Links().Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links().Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_connect.htm")
        Catch ex As Exception
            'Nothing
        End Try

        ' Runs after the range checks above, so the port boxes end up showing the stored values as
        ' they are.
        Try
            Me.TxTServerPort.Text = PORT_NUM_Server
            Me.TxTClientPort.Text = PORT_NUM_Client
        Catch ex As Exception
            'Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Updates UsePassServer right away, before GuardaValors runs, so the flag changes even if the
    ''' dialog is closed without saving.
    ''' </summary>
    Private Sub chkPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPassword.CheckedChanged
        Try
            If Me.chkPassword.Checked Then
                Me.txtPassword.Visible = True
                UsePassServer = 1
            Else
                Me.txtPassword.Visible = False
                UsePassServer = 0
            End If
        Catch
            'nothing
        End Try
    End Sub
    ''' <summary>
    ''' Copies every control back into the shared variables. Pipe characters are removed from user
    ''' fields, and in the server password they become ":", so "ab|c" is stored as "ab:c".
    ''' </summary>
    Private Sub GuardaValors()
        Try
            If Me.chkPassword.Checked = True Then
                UsePassServer = 1
            Else
                UsePassServer = 0
            End If
            txtPassServer = Me.txtPassword.Text
            txtPassServer = Replace(txtPassServer, "|", ":")
            If Me.RadioButton1.Checked = True Then
                ConfirmarEntrades = 0
            Else
                ConfirmarEntrades = 1
            End If
            NETUserName = Me.txtUserLogin.Text
            NETUserName = Replace(NETUserName, "|", "")
            NETUserDesc = Me.txtPresentacion.Text
            NETUserDesc = Replace(NETUserDesc, "|", "")
            ' An empty student password is kept as the literal "blank". Load maps it back to
            ' empty, so a typed password of "blank" also reappears empty.
            If Me.MaskedTextBox1.Text = "" Then
                NETUserPass = "blank"
            Else
                NETUserPass = Me.MaskedTextBox1.Text
            End If
            NETUserPass = Replace(NETUserPass, "|", "")
            NETUserIPServ = Trim(Me.txtIPServer.Text)
            ' Keeps only the first line of the local address box, which may list several
            ' addresses.
            NETUserIP = Split(Me.txtMyIP.Text, vbCrLf)(0)
            Try
                ' CInt throws on non-numeric text, and the catch then stores PORT_NUM. "abc" gives
                ' PORT_NUM, "80" fails the range and gives PORT_NUM, and "5000" is kept. The
                ' operator And evaluates every conversion, not just the first.
                If IsNumeric(CInt(TxTServerPort.Text)) And CInt(Me.TxTServerPort.Text) >= 1024 And CInt(Me.TxTServerPort.Text) <= 65535 Then
                    PORT_NUM_Server = CInt(Me.TxTServerPort.Text)
                Else
                    PORT_NUM_Server = PORT_NUM
                End If
            Catch ex As Exception
                PORT_NUM_Server = PORT_NUM
            End Try

            Try
                ' Same range rule and fallback as the server port, applied to the client port box.
                If IsNumeric(CInt(TxTClientPort.Text)) And CInt(Me.TxTClientPort.Text) >= 1024 And CInt(Me.TxTClientPort.Text) <= 65535 Then
                    PORT_NUM_Client = CInt(Me.TxTClientPort.Text)
                Else
                    PORT_NUM_Client = PORT_NUM
                End If
            Catch ex As Exception
                PORT_NUM_Client = PORT_NUM
            End Try
        Catch
            'nothing
        End Try
    End Sub

    ''' <summary>
    ''' Saves the settings and closes without connecting or disconnecting.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call GuardaValors()
        Me.Close()
    End Sub

    Private Function Valida_UserName() As Boolean
        Try
            ' Accepts 3 to 24 characters made of letters, digits, apostrophes or whitespace. A
            ' failing name turns red, and any regex exception counts as valid.
            If Not Regex.IsMatch(txtUserLogin.Text, "^[a-zA-Z0-9''-'\s]{3,24}$") Then
                Me.txtUserLogin.ForeColor = Color.Red
                Return False
            Else
                Me.txtUserLogin.ForeColor = Color.Black
                Return True
            End If
        Catch
            Return True
        End Try
    End Function

    Private Function Valida_UserDesc() As Boolean
        Try
            ' Accepts up to 100 letters, digits, apostrophes, periods, commas or whitespace, so an
            ' empty description passes.
            If Not Regex.IsMatch(txtPresentacion.Text, "^[a-zA-Z0-9''-''.'','\s]{0,100}$") Then
                Me.txtPresentacion.ForeColor = Color.Red
                Return False
            Else
                Me.txtPresentacion.ForeColor = Color.Black
                Return True
            End If
        Catch
            Return True
        End Try
    End Function

    Private Function Valida_IP() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Either disconnects an existing session or validates the input and starts a client
    ''' connection.
    ''' </summary>
    Private Sub Connectar_Client()
        Cursor.Current = Cursors.WaitCursor
        Try
            ' When already connected, saves the values and disconnects, and no new connection
            ' starts in the same click.
            If EstatConnexio <> 0 Then ' Ya está conectado como alumno o como tutor
                Call GuardaValors()
                frmMain.Desconnectar()
                Me.Close()
                Exit Sub
            End If
            ' The operator And calls every validator, so both the name and the description get
            ' coloured even when the first one fails.
            If Valida_UserName() And Valida_UserDesc() And Valida_IP() Then
                NETUserIP = Trim(Split(Me.txtMyIP.Text, vbCrLf)(0))
                ' ModeClient tells frmMain.Inicia_Connexio which role to start: 1 here for client,
                ' 0 in Connectar_Servidor for server.
                ModeClient = 1
                ' Values must be saved before Inicia_Connexio so the connection uses the current
                ' form contents.
                Call GuardaValors()
                frmMain.Inicia_Connexio()
                Me.Close()
            Else
                MsgBox(My.Resources.Chat04, MsgBoxStyle.Critical, "Conexión")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the client path, this saves the values before checking the connection state, so a
    ''' disconnect also keeps the edits.
    ''' </summary>
    Private Sub Connectar_Servidor()
        Cursor.Current = Cursors.WaitCursor
        Try
            Call GuardaValors()
            If Me.RadioButton1.Checked = True Then
                ConfirmarEntrades = 0
            Else
                ConfirmarEntrades = 1
            End If
            If EstatConnexio <> 0 Then ' Ya está conectado como alumno o como tutor
                frmMain.Desconnectar()
                Me.Close()
                Exit Sub
            End If
            ' Checks only the name and description; no IP check applies to the server role.
            If Valida_UserName() And Valida_UserDesc() Then
                ModeClient = 0
                frmMain.Inicia_Connexio()
                Me.Close()
            Else
                MsgBox(My.Resources.Chat04, MsgBoxStyle.Critical, "Conexión")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens whatever the link carries, which is the help page address set during Load, through
    ''' Process.Start. Failures are ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim sInfo As ProcessStartInfo
            sInfo = New ProcessStartInfo(e.Link.LinkData.ToString)
            Process.Start(sInfo)
        Catch ex As Exception
            'Nothing
        End Try
    End Sub

End Class
