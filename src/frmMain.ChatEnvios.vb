Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Any exception thrown by the connection's SendData is swallowed here, so callers such as
    ''' Expulsar_Usuario and SendPrivatChat get no sign that the reply failed.
    ''' </summary>
    Private Sub ReplyToSender(ByVal strMessage As String, ByVal sender As UserConnection)
        ' Sends a message to a particular client - used for server messages
        ' Parameters: strMessage - Message to be sent

        Try
            sender.SendData(strMessage)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The message is first rendered in the server's own chat view under the sender's name and only
    ''' then relayed, so the server operator always sees it even if some client sends fail.
    ''' </summary>
    Private Sub SendChat(ByVal FontF As String, ByVal FontS As String, ByVal FontC As String, ByVal FontB As String, ByVal FontI As String, ByVal FontU As String, ByVal message As String, ByVal sender As UserConnection)
        ' Sends a message from a client with our CHAT protocol
        '  to the other clients.
        ' Parameters: message - The message from sender
        '             sender - Sender of the message


        Try
            DisplayTextHTML(sender.Name, message, FontF, FontS, FontC, FontB, FontI, FontU)

            ' The server adds the sender's name right after the command, because the CHAT line a
            ' client sends from btnSend_Click carries only the six font fields and the text.
            ' Receivers therefore get CHAT, name, six font fields, then the text.
            SendToClients("CHAT|" & sender.Name & "|" & FontF & "|" & FontS & "|" & FontC & "|" & FontB & "|" & FontI & "|" & FontU & "|" & message, sender)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as SendChat: display locally, then relay. The field order of path,
    ''' graphic name, fonts and text is kept after the inserted sender name.
    ''' </summary>
    Private Sub SendGraf(ByVal FontF As String, ByVal FontS As String, ByVal FontC As String, ByVal FontB As String, ByVal FontI As String, ByVal FontU As String, ByVal message As String, ByVal sender As UserConnection, ByVal RutaGraf As String, ByVal NomGraf As String)
        ' Sends a graphic from a client with our GRAF protocol
        '  to the other clients.
        ' Parameters: message - The message from sender
        '             sender - Sender of the message

        Try
            DisplayGraficoHTML(sender.Name, RutaGraf, NomGraf, message, FontF, FontS, FontC, FontB, FontI, FontU)
            ' The order name, path, graphic name, six font fields, text matches the GRAF line the
            ' server itself broadcasts in Send_Grafico. Clients can therefore read a relayed
            ' graphic and a server graphic the same way.
            SendToClients("GRAF|" & sender.Name & "|" & RutaGraf & "|" & NomGraf & "|" & FontF & "|" & FontS & "|" & FontC & "|" & FontB & "|" & FontI & "|" & FontU & "|" & message, sender)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A relayed widget carries only the sender's name and the title, while the server's own
    ''' broadcast in Send_Widget also appends the six font fields.
    ''' </summary>
    Private Sub SendWidget(ByVal sender As UserConnection, ByVal TitleWidget As String)

        Try
            DisplayWidgetHTML(sender.Name, TitleWidget)
            SendToClients("WIDGET|" & sender.Name & "|" & TitleWidget, sender)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The sender is skipped by comparing names, not objects, so any other member that has the same
    ''' Name is skipped too. Any runtime error, including one from a single member's SendData, jumps
    ''' to the label below.
    ''' </summary>
    Private Sub SendToClients(ByVal strMessage As String, ByVal sender As UserConnection)
        ' Sends a string to all connected clients except the sender
        ' Parameters: strMessage - The message to send to all clients

        Dim icCounter As Integer = 0
        On Error GoTo SendToClientError
        Dim entry As DictionaryEntry
        Dim enumClients As IDictionaryEnumerator
        Dim LocalPingRst As Integer

        enumClients = clients.GetEnumerator()
        While enumClients.MoveNext
            entry = enumClients.Current
            Dim member As UserConnection = CType(entry.Value, UserConnection)

            If member.Name <> sender.Name Then
                member.SendData(strMessage)
            End If


        End While

        ' If at least one send raised an error during the loop, a full probe runs so that broken
        ' connections are dropped and disconnected.
        If icCounter = 1 Then
            LocalPingRst = ProbaConnexions()
        End If

        Exit Sub

SendToClientError:
        icCounter = 1
        ' Resume Next continues at the statement after the one that failed. For example, if the
        ' second of three members throws in SendData, the loop goes on and the third still
        ' receives the message.
        Resume Next

    End Sub

    ''' <summary>
    ''' The dialog is created before the Try, so the Finally can dispose it whether it was shown,
    ''' skipped or failed.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ' Show connection form
        Dim icform As New frmConnect()

        Try
            ' When NoPermitirChat is 1, only an informational message appears and the connection
            ' dialog is never opened.
            If NoPermitirChat = 1 Then
                MsgBox(My.Resources.Texte161, MsgBoxStyle.Information, My.Resources.Chat01)
            Else
                icform.StartPosition = FormStartPosition.CenterParent
                icform.ShowDialog(Me)
            End If

        Catch ex As Exception

        Finally
            icform.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Removes a user from the server by name. If no connection matches, it returns silently and
    ''' nothing is sent.
    ''' </summary>
    Private Sub Expulsar_Usuario(ByVal usrName As String)


        Dim entry As DictionaryEntry
        Dim myUser As UserConnection = Nothing
        Dim controlB As Boolean


        Try
            controlB = False
            ' This is a linear search. myUser keeps the first match, and the Exit For stops the
            ' scan there.
            For Each entry In clients
                myUser = CType(entry.Value, UserConnection)
                If myUser.Name = usrName Then
                    controlB = True
                    Exit For
                End If
            Next

            If Not controlB Then
                Exit Sub
            End If

            ' The order matters. Other clients are told USEREXP before the entry is removed, the
            ' refreshed list goes to everyone, and only then is the expelled user notified. That
            ' last step uses the object still held in myUser, which is no longer in clients.
            DisplayExpulsionHTML(myUser.Name & My.Resources.Chat20)
            SendToClients("USEREXP|" & myUser.Name, myUser)
            ' The removal passes the user name as the key, so it only takes effect if the clients
            ' dictionary is keyed by name.
            clients.Remove(myUser.Name)
            ListUserstoAll()
            ReplyToSender("EXPULSADO|" & My.Resources.Chat40, myUser)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' The loop does not stop at the first match, so every connection whose Name equals UsrName
    ''' receives the CHATFROM line.
    ''' </summary>
    Private Sub SendPrivatChat(ByVal UsrName As String, ByVal strMessage As String, ByVal sender As UserConnection)
        ' Sends a private chat message from a client with our CHAT protocol
        '  to a specified client.
        ' Parameters: usrName - Name of the user to send the message to
        '             strMessage - The message from sender
        '             sender - Sender of the message

        Dim entry As DictionaryEntry
        Dim actMesg As UserConnection

        Dim k As Boolean

        Try
            k = False

            For Each entry In clients
                actMesg = CType(entry.Value, UserConnection)
                If actMesg.Name = UsrName Then
                    actMesg.SendData("CHATFROM|" & sender.Name & "|" & strMessage)
                    ' The optional server notice has its own Try, so a failure while displaying it
                    ' cannot keep k from being set. That keeps the sender from getting a false
                    ' not-found reply.
                    Try
                        If AvisarServerPrivatChats = 1 Then
                            DisplayInfoHTML(String.Format(My.Resources.Chat82, sender.Name, actMesg.Name))
                        End If
                    Catch ex As Exception

                    End Try
                    k = True
                End If
            Next

            If k = False Then
                ' The not-found reply is the resource text followed by the name, with no command
                ' prefix in front of it.
                ReplyToSender(My.Resources.Chat43 & UsrName, sender)
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' strMessage already holds the six font fields and the text, joined with pipes, as built by
    ''' Envia_Missatges_Privats. A name that matches nobody produces no reply.
    ''' </summary>
    Private Sub SendServerPrivatChat(ByVal UsrName As String, ByVal strMessage As String)
        ' Sends a private chat message from the server
        '  to a specified client.
        ' Parameters: usrName - Name of the user to send the message to
        '             strMessage - The message to send

        Dim entry As DictionaryEntry
        Dim actMesg As UserConnection

        Try

            For Each entry In clients
                actMesg = CType(entry.Value, UserConnection)
                If actMesg.Name = UsrName Then
                    actMesg.SendData("CHATFROMSERVER|" & NETUserName & "|" & strMessage)
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' This answers a client's INFOSERVER request with the server's name, the UsePassServer value,
    ''' the value of QuinaIPv3(1) and the description, as one pipe-separated line.
    ''' </summary>
    Private Sub InfoServidor(ByVal sender As UserConnection)
        Try

            sender.SendData("INFOSERVER|" & NETUserName & "|" & UsePassServer & "|" & QuinaIPv3(1) & "|" & NETUserDesc)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' This is the client-side counterpart of InfoServidor. In server mode it does nothing.
    ''' </summary>
    Private Sub Solicita_Info_Tutor()

        Try
            If ModeClient = 1 Then
                SendData("INFOSERVER")
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs only in server mode. It stamps PingTime and sends PING to each connection, while Tutor
    ''' records the name currently being pinged so the Catch can report who failed.
    ''' </summary>
    Private Sub PingtoAll()

        Dim entry As DictionaryEntry
        Dim myUser As UserConnection = Nothing
        Dim newClient As Boolean = False

        Dim Tutor As String = ""

        ' The start notice is placed before the re-entry label, so it appears once even when the
        ' loop restarts after failures.
        If ModeClient = 0 Then
            DisplayInfoHTML(My.Resources.Chat44)
        End If

ReentraPing:
        Try
            If ModeClient = 0 Then
                PingTime = Date.Now
                Dim pingMessage As String
                pingMessage = "PING"

                For Each entry In clients
                    myUser = CType(entry.Value, UserConnection)

                    Tutor = myUser.Name

                    myUser.SendData(pingMessage)
                Next
            End If

        Catch ex As Exception
            ' A failed send is treated as a lost user. The exit is shown with the exception text,
            ' the other clients are told through a CHAT line, and the entry is removed from
            ' clients.
            DisplaySalidaHTML(Tutor + My.Resources.Chat45 + " (" + ex.Message + ")")
            SendToClients("CHAT|" & Tutor & My.Resources.Chat46, myUser)
            clients.Remove(myUser.Name)
            myUser = Nothing
            newClient = True

            ' The loop restarts from the beginning, so users pinged before the failure receive
            ' PING again. The failed entry has already been removed, so it is not retried.
            GoTo ReentraPing
        End Try
    End Sub


    ''' <summary>
    ''' Probes every connection by sending an empty string. It returns 0 if all sends succeed on the
    ''' first pass, or 1 if at least one connection was dropped along the way.
    ''' </summary>
    Private Function ProbaConnexions() As Integer


        Dim myUser As UserConnection = Nothing
        Dim pingMessage As String = ""
        Dim Usuari As String = ""

        ' i is declared above the re-entry label, so a value of 1 set by any failed pass survives
        ' the restarts and becomes the final result.
        Dim i As Integer = 0

ReentraComprovaConnexions:
        Usuari = ""

        myUser = Nothing
        Try
            Dim entry As DictionaryEntry
            pingMessage = ""

            For Each entry In clients
                myUser = CType(entry.Value, UserConnection)

                Usuari = myUser.Name

                myUser.SendData(pingMessage)
            Next

            myUser = Nothing
            ' This is reached only after a pass completes with no exception. Example: with three
            ' clients where the second throws, the second is removed and disconnected, the loop
            ' restarts with two, both succeed, and the function returns 1.
            ProbaConnexions = i

        Catch ex As Exception
            ' The failed connection is removed from clients before Desconnecta is called, so the
            ' restarted pass no longer enumerates it.
            clients.Remove(myUser.Name)
            myUser.Desconnecta()

            i = 1

            DisplaySalidaHTML(Usuari + My.Resources.Chat45)

            GoTo ReentraComprovaConnexions
        End Try
    End Function

    ''' <summary>
    ''' Both parameters are ByRef, so the caller's color fields are updated in place. They change
    ''' only when OK is pressed; Cancel leaves them untouched.
    ''' </summary>
    Private Sub Tria_Color_HTML(ByRef ColorActual As System.Drawing.Color, ByRef ColorHTML As String)
        ' Shows form to choose color and change color properties.

        Try
            ' Setup color dialog
            ColorDialog1.Color = ColorActual
            ColorDialog1.FullOpen = True
            Dim tempHTML As String

            ' Show the dialog
            If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                pictColorHTML.BackColor = ColorDialog1.Color
                ' ColorTranslator.ToHtml returns a name for known colors, such as Red becoming
                ' "Red", and a hex string for other colors, such as (255,128,0) becoming
                ' "#FF8000". That string is what the protocol lines send as the font color.
                tempHTML = System.Drawing.ColorTranslator.ToHtml(ColorDialog1.Color)
                ColorHTML = tempHTML
                labFont.ForeColor = ColorDialog1.Color
                ColorActual = ColorDialog1.Color
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tria_Font_HTML()
        ' Shows form to choose font and change font properties.

        Try
            ' Setup font dialog
            FontDialog1.FontMustExist = True
            FontDialog1.Font = UserFontFamilySystem
            ' The dialog limits sizes to between 6 and 24 points, so UserFontSize stays in that
            ' range when set from here.
            FontDialog1.MaxSize = 24
            FontDialog1.MinSize = 6


            ' Show the dialog
            If (FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
                ' Name, size and the three style flags are copied into the plain fields used to
                ' build protocol lines. Each style is stored as 1 or 0, not as a Boolean.
                UserFontFamily = FontDialog1.Font.Name
                UserFontSize = FontDialog1.Font.Size
                ' Font style
                If (FontDialog1.Font.Bold() = True) Then
                    UserFontBold = 1
                Else
                    UserFontBold = 0
                End If
                If (FontDialog1.Font.Italic() = True) Then
                    UserFontItalic = 1
                Else
                    UserFontItalic = 0
                End If
                If (FontDialog1.Font.Underline() = True) Then
                    UserFontUnderLine = 1
                Else
                    UserFontUnderLine = 0
                End If

                ' Put back an evil System.Drawing.Font object :)
                UserFontFamilySystem = FontDialog1.Font

                labFont.Font = UserFontFamilySystem
                labFont.Text = UserFontFamily
                ' The preview is reset to the chosen family at a fixed 10 points with regular
                ' style. This must happen before PosarTestimoniFontFamilyChat, which builds the
                ' styled font from labFont.Font.
                labFont.Font = New System.Drawing.Font(UserFontFamily, 10)

                PosarTestimoniFontFamilyChat()

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PosarTestimoniFontFamilyChat()

        Try
            ' The checks go from all three styles, to pairs, to single styles, so the most
            ' specific match wins. For example, bold plus underline fails the first two tests,
            ' matches the third, and applies Bold Or Underline.
            If ((UserFontFamilySystem.Bold() And UserFontFamilySystem.Italic() And UserFontFamilySystem.Underline()) = True) Then
                labFont.Font = New System.Drawing.Font(labFont.Font, (Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic Or Drawing.FontStyle.Underline))
            Else
                If ((UserFontFamilySystem.Bold() And UserFontFamilySystem.Italic()) = True) Then
                    labFont.Font = New System.Drawing.Font(labFont.Font, (Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic))
                Else
                    If ((UserFontFamilySystem.Bold() And UserFontFamilySystem.Underline()) = True) Then
                        labFont.Font = New System.Drawing.Font(labFont.Font, (Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline))
                    Else
                        If ((UserFontFamilySystem.Italic() And UserFontFamilySystem.Underline()) = True) Then
                            labFont.Font = New System.Drawing.Font(labFont.Font, (Drawing.FontStyle.Italic Or Drawing.FontStyle.Underline))
                        Else
                            If (UserFontFamilySystem.Bold() = True) Then
                                labFont.Font = New System.Drawing.Font(labFont.Font, (Drawing.FontStyle.Bold))
                            Else
                                If (UserFontFamilySystem.Italic() = True) Then
                                    labFont.Font = New System.Drawing.Font(labFont.Font, (Drawing.FontStyle.Italic))
                                Else
                                    ' If no style is set, none of these branches run and the label
                                    ' keeps the regular 10-point font set earlier.
                                    If (UserFontFamilySystem.Underline() = True) Then
                                        labFont.Font = New System.Drawing.Font(labFont.Font, (Drawing.FontStyle.Underline))
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub TimerServer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerServer.Tick

        Try
            ' The user list is pushed to all clients again only when the probe reports a dropped
            ' connection.
            If ProbaConnexions() = 1 Then
                ListUserstoAll()
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub WebChat_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebChat.DocumentCompleted

        Try
            ' The very large vertical offset makes each newly loaded chat page scroll to its end,
            ' so the latest message is visible.
            WebChat.Document.Window.ScrollTo(0, 1000000000)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub pictColorHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictColorHTML.Click
        Try
            ' The shared color fields are passed ByRef, so a confirmed dialog choice updates them
            ' directly.
            Tria_Color_HTML(UserFontColorSystem, UserFontColor)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub labFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labFont.Click
        Try
            Tria_Font_HTML()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Mensaje_al_Tutor()

        Dim Mensaje As String

        Try
            ' Works only for clients. An empty prompt result, which is also what Cancel returns,
            ' sends nothing and shows nothing.
            If ModeClient = 1 Then
                Mensaje = InputBox(My.Resources.Chat47, My.Resources.Chat48)
                If Mensaje <> "" Then

                    ' The line is sent first and then echoed locally as the user's own private
                    ' message, with the same font fields as the sent line.
                    SendData("CHATTOSERVER|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|" & Mensaje)

                    DisplayPrivatPropiHTML(My.Resources.Chat49, Mensaje, UserFontFamily, UserFontSize, UserFontColor, UserFontBold, UserFontItalic, UserFontUnderLine)
                End If


            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub EnviarMensajeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarMensajeToolStripMenuItem.Click
        Mensaje_al_Tutor()

    End Sub

    Private Sub txtTutorName_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTutorName.DoubleClick
        Mensaje_al_Tutor()
    End Sub

    Private Sub lstUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUsers.SelectedIndexChanged

        Dim i As Integer
        Try
            ' The two arrays are rebuilt in parallel: sSelectedUsers takes the selected indices
            ' and nSelectedUsers the names at those indices. With nothing selected, ReDim to -1
            ' leaves both empty, UBound returns -1 and the loop does not run.
            Erase sSelectedUsers
            Erase nSelectedUsers
            ReDim sSelectedUsers(lstUsers.SelectedIndices.Count - 1)
            ReDim nSelectedUsers(lstUsers.SelectedIndices.Count - 1)

            lstUsers.SelectedIndices.CopyTo(sSelectedUsers, 0)

            For i = 0 To UBound(sSelectedUsers)
                nSelectedUsers(i) = lstUsers.Items(sSelectedUsers(i)).ToString
            Next i

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Envia_Missatges_Privats()

        Dim i As Integer
        Dim Mensaje As String

        Dim UsuariCtl As String = ""
        Dim Sortida As String = ""

        Try


            Dim EnviarC As Boolean = False

            ' A selection that is Nothing or empty produces the same no-name message.
            If Not (sSelectedUsers Is Nothing) Then
                If UBound(sSelectedUsers) >= 0 Then
                    ' The request is refused only when the single selected entry is the user
                    ' themself. A larger selection that includes the user goes ahead, and the
                    ' user's own name is skipped below.
                    If ((UBound(sSelectedUsers) = 0) And (NETUserName = nSelectedUsers(0))) Then
                        MsgBox(My.Resources.Chat50, MsgBoxStyle.OkOnly, My.Resources.Chat51)
                    Else
                        ' The message is asked for once and then sent to every selected recipient.
                        Mensaje = InputBox(My.Resources.Chat52, My.Resources.Chat51)
                        If Mensaje <> "" Then
                            For i = 0 To UBound(nSelectedUsers)
                                UsuariCtl = nSelectedUsers(i)

                                ' A client routes each message through the server with CHATTO. The
                                ' server sends it directly with SendServerPrivatChat. Both paths
                                ' skip the user's own name.
                                If ModeClient = 1 Then
                                    If UsuariCtl <> NETUserName Then
                                        SendData("CHATTO|" & UsuariCtl & "|" & UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|" & Mensaje)
                                        EnviarC = True

                                        If Sortida = "" Then
                                            Sortida = UsuariCtl
                                        Else
                                            ' The SpanishAND resource text is placed before the
                                            ' last name actually sent. That is either the final
                                            ' entry, or the one before it when the final entry is
                                            ' the user's own name. For example, Ana, Bob and Me
                                            ' gives "Ana", then "Ana <and> Bob".
                                            If i = UBound(nSelectedUsers) OrElse (i = UBound(nSelectedUsers) - 1 AndAlso nSelectedUsers(UBound(nSelectedUsers)) = NETUserName) Then
                                                Sortida = Sortida + " " + My.Resources.SpanishAND + " " + UsuariCtl
                                            Else
                                                Sortida = Sortida + ", " + UsuariCtl
                                            End If
                                        End If
                                    End If
                                Else
                                    If UsuariCtl <> NETUserName Then
                                        SendServerPrivatChat(UsuariCtl, UserFontFamily & "|" & UserFontSize & "|" & UserFontColor & "|" & UserFontBold & "|" & UserFontItalic & "|" & UserFontUnderLine & "|" & Mensaje)
                                        EnviarC = True

                                        If Sortida = "" Then
                                            Sortida = UsuariCtl
                                        Else
                                            If i = UBound(nSelectedUsers) OrElse (i = UBound(nSelectedUsers) - 1 AndAlso nSelectedUsers(UBound(nSelectedUsers)) = NETUserName) Then
                                                Sortida = Sortida + " " + My.Resources.SpanishAND + " " + UsuariCtl
                                            Else
                                                Sortida = Sortida + ", " + UsuariCtl
                                            End If
                                        End If
                                    End If
                                End If
                            Next i

                            ' The local echo appears only if at least one message was sent, and it
                            ' lists the recipients built up in Sortida.
                            If EnviarC = True Then
                                DisplayPrivatPropiHTML(My.Resources.Chat53 + Sortida, Mensaje, UserFontFamily, UserFontSize, UserFontColor, UserFontBold, UserFontItalic, UserFontUnderLine)
                            End If

                        End If
                    End If


                Else
                    ' no hay nombre
                    MsgBox(My.Resources.Chat54, MsgBoxStyle.OkOnly, My.Resources.Chat51)
                End If
            Else
                MsgBox(My.Resources.Chat54, MsgBoxStyle.OkOnly, My.Resources.Chat51)
            End If

        Catch ex As Exception
        End Try

    End Sub


    Private Sub CHAT_Inserta_Coment()
        Dim Messatge As String = ""

        Try
            ' The comment is shown only in the local chat view with the user's current font.
            ' Nothing is sent to the other side, and an empty prompt result does nothing.
            Messatge = InputBox("", My.Resources.Texte306)
            If Not Messatge = "" Then
                DisplayComentarioHTML(Messatge, UserFontFamily, UserFontSize, UserFontColor, UserFontBold, UserFontItalic, UserFontUnderLine)
            End If
        Catch ex As Exception

        End Try


    End Sub


End Class
