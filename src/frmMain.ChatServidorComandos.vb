Imports System.Net

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one protocol line of the form "COMMAND|field|...". A sender with no registered name
    ''' may only send CONNECT or JOINED. Every other command requires the sender's name to be a key
    ''' in clients that maps to this same connection object. Unknown commands are ignored. Any
    ''' exception is swallowed, including an index error from a line with too few fields, so a
    ''' malformed line is simply dropped.
    ''' </summary>
    Private Sub OnLineReceived(ByVal sender As UserConnection, ByVal Data As String)
        Dim d() As String
        Dim i As Integer
        Dim k As Integer

        Try
            If Me.InvokeRequired Then
                ' The handlers update the form and WebChat, so a call made off the UI thread is
                ' queued there with BeginInvoke. The queued call comes back in with InvokeRequired
                ' False.
                Me.BeginInvoke(New UserConnection.LineReceivedEventHandler(AddressOf OnLineReceived), sender, Data)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            If Data = "" Then Exit Sub

            ' Fields are split on '|'. Free text that may itself contain '|' is rebuilt with
            ' Join_Camps from its first field.
            d = Data.Split("|"c)

            If Not (d(0) = "CONNECT" Or d(0) = "JOINED") Then
                If sender.Name Is Nothing Then Exit Sub
                If Not clients.Contains(sender.Name) Then Exit Sub
                ' IsNot compares object references, so a second connection using an already
                ' registered name cannot act under that name.
                If clients(sender.Name) IsNot sender Then Exit Sub
            End If

            Select Case d(0)

                Case "CONNECT"

                    ' For "CONNECT|u1|ip|pw|app|ver|a|b", the description passed on is "a|b".
                    ConnectUser(d(1), d(2), d(3), d(4), d(5), Join_Camps(d, 6), sender)

                Case "JOINED"

                    ' Registration on JOINED is skipped if the name is already taken or equals the
                    ' host's NETUserName.
                    If clients.Contains(d(1)) Or d(1) = NETUserName Then Exit Sub
                    sender.Name = d(1)
                    ' The client is added before ListUserstoAll runs, so the list that is
                    ' broadcast and shown includes the new user.
                    clients.Add(d(1), sender)
                    DisplayEntradaHTML(WebUtility.HtmlEncode(d(1)) & My.Resources.Chat18)
                    SendToClients("NEWENTER|" & d(1), sender)
                    ListUserstoAll()

                Case "CHAT"

                    SendChat(d(1), d(2), d(3), d(4), d(5), d(6), Join_Camps(d, 7), sender)

                Case "GRAF"

                    SendGraf(d(3), d(4), d(5), d(6), d(7), d(8), Join_Camps(d, 9), sender, d(1), d(2))

                Case "WIDGET"

                    SendWidget(sender, d(1))

                Case "REQUESTUSERS"

                    ListUsers(sender)

                Case "CHATTO"

                    SendPrivatChat(d(1), Join_Camps(d, 2), sender)

                Case "CHATTOSERVER"

                    ' CInt throws on a non-numeric field, and the outer Catch then drops the whole
                    ' line.
                    DisplayPrivatHTML(My.Resources.Chat14 & sender.Name, Join_Camps(d, 7), d(1), CInt(d(2)), d(3), CInt(d(4)), CInt(d(5)), CInt(d(6)))

                Case "INFOSERVER"

                    InfoServidor(sender)

                Case "REQINFO"

                    DemanaInfoaClient(d(1), sender)

                Case "RETREQINFO"

                    TornaInfoaClient(d(1), Join_Camps(d, 2))

                Case "RETSERVREQINFO"

                    DisplayInfoHTML(Join_Camps(d, 1))

                Case "PING"

                    ' CLng rounds half to even, so 12.5 ms shows as 12 and 13.5 ms as 14.
                    DisplayInfoHTML(WebUtility.HtmlEncode(sender.Name) & " - PING: " & CLng((Date.Now - PingTime).TotalMilliseconds) & " ms")

                Case "DISCONNECT", "ENDSESSION"

                    DisconnectUser(sender)

                Case "YESEXAMEN"

                    If EsExamenCHAT = 1 And d(1) = CStr(IdExamenCHAT) Then
                        For i = 1 To NumUsersExamenCHAT
                            ' A repeated acceptance from the same user leaves the whole handler,
                            ' so the user is not counted twice.
                            If UsersExamenCHAT(i) = sender.Name Then Exit Sub
                        Next
                        NumUsersExamenCHAT = NumUsersExamenCHAT + 1
                        ' The exam arrays are used from index 1 and grow by one entry per user.
                        ' NotaP is sized so that indices 1 to NumProbTotal exist.
                        ReDim Preserve UsersExamenCHAT(NumUsersExamenCHAT)
                        UsersExamenCHAT(NumUsersExamenCHAT) = sender.Name
                        ReDim Preserve ResultsEXCHAT(NumUsersExamenCHAT)
                        ResultsEXCHAT(NumUsersExamenCHAT).Nom = sender.Name
                        ResultsEXCHAT(NumUsersExamenCHAT).Entregat = "N"
                        ResultsEXCHAT(NumUsersExamenCHAT).Retirado = "N"
                        ResultsEXCHAT(NumUsersExamenCHAT).NotaFinal = ""
                        ResultsEXCHAT(NumUsersExamenCHAT).Tiempo = ""
                        ResultsEXCHAT(NumUsersExamenCHAT).NumP = NumProbTotal
                        ReDim ResultsEXCHAT(NumUsersExamenCHAT).NotaP(NumProbTotal)
                        DisplayInfoHTML(WebUtility.HtmlEncode(sender.Name) & My.Resources.Chat38 & " <a href='http://www.valdavio_iniciarexamenchat_valdavio.www/' style='linkinitex'>" & My.Resources.Chat39 & "</a>")
                    End If

                Case "NOEXAMEN"

                    If EsExamenCHAT = 1 And d(1) = CStr(IdExamenCHAT) Then
                        NumUsersNOExamenCHAT = NumUsersNOExamenCHAT + 1
                        ReDim Preserve UsersNOExamenCHAT(NumUsersNOExamenCHAT)
                        UsersNOExamenCHAT(NumUsersNOExamenCHAT) = sender.Name
                        DisplayInfoHTML(WebUtility.HtmlEncode(sender.Name) & My.Resources.Chat41 & " <a href='http://www.valdavio_reproponerexamenchat_valdavio.www/" & WebUtility.HtmlEncode(Replace(sender.Name, " ", "$?$")) & "' style='reproposarex'>" & My.Resources.Chat42 & "</a>")
                    End If

                Case "INITEX"

                    DisplayInfoHTML(WebUtility.HtmlEncode(sender.Name) & My.Resources.Chat75 & " (" & WebUtility.HtmlEncode(d(2)) & ")")

                Case "NOTAEX"

                    ' d.Length > 3 guarantees d(3). When d(2) is "1", d(5) must also be present,
                    ' otherwise the line is dropped by the outer Catch.
                    If d.Length > 3 And EsExamenCHAT = 1 And d(1) = CStr(IdExamenCHAT) Then
                        For k = 1 To NumUsersExamenCHAT
                            If ResultsEXCHAT(k).Nom = sender.Name Then
                                ResultsEXCHAT(k).Entregat = "Y"
                                If d(2) = "0" Then
                                    ResultsEXCHAT(k).Retirado = "Y"
                                Else
                                    ResultsEXCHAT(k).Retirado = "N"
                                End If
                                ResultsEXCHAT(k).Tiempo = Tiempo_Restante(CDbl(d(3)), 0)
                                If d(2) = "1" Then
                                    ResultsEXCHAT(k).NotaFinal = d(5)
                                    For i = 1 To NumProbTotal
                                        ' With NumProbTotal 3, "NOTAEX|7|1|120|x|8.5|9|8" sets
                                        ' NotaFinal to "8.5", NotaP(1) to "9" and NotaP(2) to "8".
                                        ' NotaP(3) is left unchanged because 5+3 is not less than
                                        ' 8.
                                        If 5 + i < d.Length Then ResultsEXCHAT(k).NotaP(i) = d(5 + i)
                                    Next
                                End If
                                Exit For
                            End If
                        Next
                        DisplayInfoHTML(Crea_taula_Resultats_ExCHAT())
                    End If

                Case Else

            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rejoins d(Inici) through the last field with '|'. For {"CHATTO","u2","a","b"} with Inici 2
    ''' the result is "a|b". An Inici past the last index returns "".
    ''' </summary>
    Private Function Join_Camps(ByVal d() As String, ByVal Inici As Integer) As String
        Dim Res As String = ""
        Dim i As Integer

        Try
            For i = Inici To d.Length - 1
                If i > Inici Then Res = Res & "|"
                Res = Res & d(i)
            Next
        Catch ex As Exception
        End Try

        Return Res
    End Function

End Class
