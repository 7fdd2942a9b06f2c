' Runs the chat server side of the form. DoListen accepts TCP clients in an endless loop and
' subscribes each client's LineReceived event to OnLineReceived. ConnectUser decides whether a
' connecting user is accepted and answers with a status word: BADAPP, REFUSE, BADPASS, JOIN or
' SERVREFUSE. DisconnectUser and ListUserstoAll keep the shared clients collection, which is keyed
' by user name, in step with the connected clients and with lstUsers. Each user list travels as
' one pipe-separated LISTUSERS message.
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Net.Sockets
Imports System.Data.OleDb


Partial Public Class frmMain
    ''---------------------- Variables para tema de sockets 
    Inherits System.Windows.Forms.Form

#Region " SERVIDOR CONEXION (Conexiones CLIENTES/Chat) "

    '---- CONECTAR USUARIO
    Private Sub ConnectUser(ByVal userName As String, ByVal QIP As String, ByVal PassW As String, ByVal IdApp As String, ByVal xVersion As String, ByVal Descripcio As String, ByVal sender As UserConnection)
        Dim iRes As Integer
        Dim msgerror As String

        Try

            ' The client sends the literal "blank" for an empty password, so it is mapped to ""
            ' before being compared with txtPassServer.
            If PassW = "blank" Then PassW = ""

            ' A wrong application id is rejected before any name or password checks run.
            If Not IdApp = "fis02es" Then
                ReplyToSender("BADAPP", sender)
                Exit Sub
            Else
                ' A name already in clients, or equal to the server's own NETUserName, is refused
                ' so names stay unique.
                If clients.Contains(userName) Or userName = NETUserName Then
                    ReplyToSender("REFUSE", sender)
                    Exit Sub
                Else

                    '---- Chat de Confirmar Entrada  y QIP
                    If ConfirmarEntrades = 1 Then
                        ' When confirmation and a password are both enabled, the operator is asked
                        ' only if the password matches; a mismatch is logged and rejected without
                        ' a prompt.
                        If UsePassServer = 1 Then
                            If txtPassServer = PassW Then
                                iRes = MsgBox(My.Resources.Chat27 & userName & vbCrLf & vbCrLf & "[IP:" & QIP & "]" & vbCrLf & vbCrLf & My.Resources.Chat28 & PassW & vbCrLf & vbCrLf & Descripcio, MsgBoxStyle.YesNo, My.Resources.Chat29)

                            Else
                                msgerror = "<b>" & My.Resources.Chat30 & "</b><br><br>"
                                If Not PassW = "" Then
                                    msgerror = msgerror & "<font color='#000000'>" & WebUtility.HtmlEncode(userName) & "</font> [IP:" & "<font color='#000000'>" & WebUtility.HtmlEncode(QIP) & "</font>] " & My.Resources.Chat31 & " (<font color='#000000'>" & WebUtility.HtmlEncode(PassW) & "</font>)" & My.Resources.Chat32 & "<br>"
                                Else
                                    msgerror = msgerror & "<font color='#000000'>" & WebUtility.HtmlEncode(userName) & "</font> [IP:" & "<font color='#000000'>" & WebUtility.HtmlEncode(QIP) & "</font>] " & My.Resources.Chat31 & " (<font color='#000000'>" & My.Resources.Chat33 & "</font>)" & My.Resources.Chat32 & "<br>"
                                End If
                                If Not Descripcio = "" Then
                                    msgerror = msgerror & My.Resources.Chat34 & "<font color='#000000'>" & WebUtility.HtmlEncode(userName) & "</font>: <font color='#000000'>" & WebUtility.HtmlEncode(Descripcio) & "</font>"
                                End If

                                Call DisplayIntConnHTML(msgerror)

                                ReplyToSender("BADPASS", sender)
                                ' Forcing vbNo sends control to the refusal branch, where the
                                ' failed-password condition stops a second reply (SERVREFUSE)
                                ' after BADPASS.
                                iRes = vbNo
                            End If

                        Else

                            iRes = MsgBox(My.Resources.Chat27 & userName & vbCrLf & vbCrLf & "[IP:" & QIP & "]" & vbCrLf & vbCrLf & Descripcio, MsgBoxStyle.YesNo, My.Resources.Chat29)
                        End If
                    Else
                        ' Without confirmation, every user who reaches this point goes on to the
                        ' password test below.
                        iRes = vbYes
                    End If

                    If iRes = vbYes Then
                        ' And binds tighter than Or, so this reads (UsePassServer = 1 And match)
                        ' Or UsePassServer = 0. With UsePassServer = 2, both terms are False and
                        ' the client gets BADPASS.
                        If UsePassServer = 1 And txtPassServer = PassW Or UsePassServer = 0 Then

                            ' If the name appeared in clients while the prompt was open, no JOIN
                            ' is sent.
                            If clients.Contains(userName) Then
                            Else
                                ' The JOIN reply carries the server's own user name.
                                ReplyToSender("JOIN|" & NETUserName, sender)
                            End If
                        Else
                            '--clientes.remove y desconectar
                            msgerror = "<b>" & My.Resources.Chat30 & "</b><br><br>"
                            If Not PassW = "" Then
                                msgerror = msgerror & "<font color='#000000'>" & WebUtility.HtmlEncode(userName) & "</font> [IP:" & "<font color='#000000'>" & WebUtility.HtmlEncode(QIP) & "</font>] " & My.Resources.Chat31 & " (<font color='#000000'>" & WebUtility.HtmlEncode(PassW) & "</font>)" & My.Resources.Chat32 & "<br>"
                            Else
                                msgerror = msgerror & "<font color='#000000'>" & WebUtility.HtmlEncode(userName) & "</font> [IP:" & "<font color='#000000'>" & WebUtility.HtmlEncode(QIP) & "</font>] " & My.Resources.Chat31 & " (<font color='#000000'>" & My.Resources.Chat33 & "</font>)" & My.Resources.Chat32 & "<br>"
                            End If

                            If Not Descripcio = "" Then
                                msgerror = msgerror & My.Resources.Chat34 & "<font color='#000000'>" & WebUtility.HtmlEncode(userName) & "</font>: <font color='#000000'>" & WebUtility.HtmlEncode(Descripcio) & "</font>"
                            End If

                            Call DisplayIntConnHTML(msgerror)
                            ReplyToSender("BADPASS", sender)

                        End If
                    Else

                        ' This branch runs when the operator said No. SERVREFUSE is sent only if
                        ' the name is not registered and BADPASS was not already sent on the
                        ' password-mismatch path.
                        If clients.Contains(userName) Or (UsePassServer = 1 And Not txtPassServer = PassW) Then
                        Else
                            ReplyToSender("SERVREFUSE", sender)
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any exception during the handshake is handed to ProbaConnexions; its return value is
            ' not used further.
            iRes = ProbaConnexions()
        End Try

    End Sub

    '--- DESCONECTAR USUARIO
    Private Sub DisconnectUser(ByVal sender As UserConnection)
        Try
            ' The order matters: announce the exit, send USEREXIT, remove the name key, close the
            ' connection, then rebroadcast. That way the new list no longer contains the user.
            Call DisplaySalidaHTML(WebUtility.HtmlEncode(sender.Name) & My.Resources.Chat35)
            Call SendToClients("USEREXIT|" & sender.Name, sender)
            clients.Remove(sender.Name)
            sender.Desconnecta()
            ' The parameter is ByVal, so this clears only the local reference.
            sender = Nothing
            ListUserstoAll()

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' The reply is built from clients in enumeration order. For example, users Ana and Joan give
    ''' "LISTUSERS|Ana|Joan", and an empty collection gives just "LISTUSERS".
    ''' </summary>
    Private Sub ListUsers(ByVal sender As UserConnection)
        Dim valor As DictionaryEntry
        Dim rValor As UserConnection
        Dim sRes As String
        Try
            sRes = "LISTUSERS"
            For Each valor In clients
                rValor = CType(valor.Value, UserConnection)
                sRes = sRes & "|" & rValor.Name
            Next

            ReplyToSender(sRes, sender)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same LISTUSERS message as ListUsers, sends it to every client, then rebuilds
    ''' lstUsers from the same collection.
    ''' </summary>
    Private Sub ListUserstoAll()
        Dim valor As DictionaryEntry
        Dim rValor As UserConnection
        Dim sRes As String

        Dim iRes As Integer

        Try
            sRes = "LISTUSERS"
            For Each valor In clients
                rValor = CType(valor.Value, UserConnection)
                sRes = sRes & "|" & rValor.Name
            Next

            For Each valor In clients
                rValor = CType(valor.Value, UserConnection)
                rValor.SendData(sRes)
            Next
            lstUsers.Items.Clear()
            ' The list items are recreated, so any stored selection is reset rather than left
            ' pointing at the old entries.
            sSelectedUsers = Nothing
            nSelectedUsers = Nothing
            For Each valor In clients
                rValor = CType(valor.Value, UserConnection)
                lstUsers.Items.Add(rValor.Name)
            Next
        Catch ex As Exception
            iRes = ProbaConnexions()
        End Try
    End Sub

    ''' <summary>
    ''' Listens on every local interface on PORT_NUM_Server. AcceptTcpClient blocks, so this loop
    ''' never returns on its own. It ends only when an exception occurs, such as the listener being
    ''' stopped, and that exception is swallowed.
    ''' </summary>
    Private Sub DoListen()
        Dim client As UserConnection
        Try

            ' Iniciar TCP listener en el puerto PORT_NUM_Server 
            listener = New TcpListener(IPAddress.Any, PORT_NUM_Server)

            ' Iniciamos el listener
            listener.Start()

            ' El ciclo continuara indefinidamente

            Do
                ' Each accepted socket is wrapped in a UserConnection; its lines then reach
                ' OnLineReceived through the handler added below.
                client = New UserConnection(listener.AcceptTcpClient())

                ' Suscribirse al evento LineReceived del UserConnection
                AddHandler client.LineReceived, New UserConnection.LineReceivedEventHandler(AddressOf OnLineReceived)

                ' EstatConnexio selects which of two resource messages is shown for each accepted
                ' connection.
                If EstatConnexio = 1 Then
                    DisplayInfoEntradaHTML(My.Resources.Chat36)
                Else
                    DisplayInfoEntradaHTML(My.Resources.Chat37)
                End If

            Loop Until False

        Catch ex As Exception
        End Try

    End Sub

#End Region

 
End Class
