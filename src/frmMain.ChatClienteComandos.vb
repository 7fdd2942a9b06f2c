Option Strict Off

Imports System.Net.Sockets
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Data
Imports System.Object
Imports System.Diagnostics
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    'PROCESS COMMANDS
    Private Sub ProcessCommands(ByVal strMessage As String)

        ' Commands holds the pipe-separated fields of one incoming message; field 0 is the command
        ' keyword and the later fields are positional arguments whose meaning depends on that
        ' keyword.
        Dim Commands() As String
        Dim i As Integer = 0
        Dim j, k As Integer
        Dim resp As Integer = 0
        Dim nom1 As Integer = 0
        Dim strResposta As String

        Try

            ' Splitting on "|" means a payload that itself contains "|" shifts every later field.
            ' A message with too few fields raises an index exception, and a non-numeric field
            ' makes a CInt below throw. Either exception is swallowed by the outer Try, so that
            ' message is silently dropped. An empty message gives the single field "" and falls to
            ' Case Else.
            Commands = strMessage.Split(CChar("|"))

            Select Case Commands(0)

                Case "JOIN"

                    ' JOIN stores the tutor name from field 1. The form switches into the
                    ' connected state before JOINED and this user's name are sent back. The stored
                    ' TutorName is reused later as the sender of BROAD messages.
                    TutorName = Commands(1)
                    txtTutorName.Text = TutorName
                    DisplayEntradaHTML(My.Resources.Chat10)
                    Entrar_a_Connectat()
                    SendData("JOINED|" & NETUserName)

                Case "CHAT"

                    ' CHAT passes the sender from field 1, then field 8 as the second argument,
                    ' then fields 2 to 7 in order. Fields 3, 5, 6 and 7 must be integers.
                    DisplayTextHTML(Commands(1), Commands(8), Commands(2), CInt(Commands(3)), Commands(4), CInt(Commands(5)), CInt(Commands(6)), CInt(Commands(7)))

                Case "GRAF"

                    DisplayGraficoHTML(Commands(1), Commands(2), Commands(3), Commands(10), Commands(4), CInt(Commands(5)), Commands(6), CInt(Commands(7)), CInt(Commands(8)), CInt(Commands(9)))

                Case "WIDGET"

                    DisplayWidgetHTML(Commands(1), Commands(2))

                Case "REFUSE"

                    MsgBox(My.Resources.Chat11, MsgBoxStyle.Information, My.Resources.Chat12)

                Case "LISTUSERS"

                    ListUsersClient(Commands)

                Case "BROAD"

                    ' BROAD carries no sender field, so the tutor name saved at JOIN is used.
                    ' Every other field sits one position lower than in CHAT; for example, the
                    ' text of field 2 in CHAT is field 1 here.
                    DisplayTextHTML(TutorName, Commands(7), Commands(1), CInt(Commands(2)), Commands(3), CInt(Commands(4)), CInt(Commands(5)), CInt(Commands(6)))

                Case "EXPULSADO"

                    ' The expulsion reason is shown first, and then the form is put into the
                    ' disconnected state.
                    DisplayExpulsionHTML(Commands(1))
                    Entrar_a_NO_Connectat()

                Case "ENDSESSION"

                    ' ENDSESSION shows the server's text from field 1 and disconnects. The closing
                    ' exit notice is added after Entrar_a_NO_Connectat has run.
                    DisplayInfoHTML(Commands(1))
                    Entrar_a_NO_Connectat()
                    DisplaySalidaHTML(My.Resources.Chat13)

                Case "CHATFROM"

                    ' CHATFROM uses the same field layout as CHAT but is rendered as a private
                    ' message, with the sender name prefixed by a resource text.
                    DisplayPrivatHTML(My.Resources.Chat14 & Commands(1), Commands(8), Commands(2), CInt(Commands(3)), Commands(4), CInt(Commands(5)), CInt(Commands(6)), CInt(Commands(7)))

                Case "CHATFROMSERVER"

                    ' CHATFROMSERVER keeps the CHAT layout but puts field 1 in brackets after a
                    ' fixed resource label instead of using it as the sender.
                    DisplayPrivatHTML(My.Resources.Chat15 & " (" & Commands(1) & ")", Commands(8), Commands(2), CInt(Commands(3)), Commands(4), CInt(Commands(5)), CInt(Commands(6)), CInt(Commands(7)))

                Case "PING"

                    ' A PING from the other side is answered immediately with PING.
                    SendData("PING")

                Case "SERVREFUSE"

                    DisplayExpulsionHTML(My.Resources.Chat16)

                Case "BADPASS"

                    DisplayExpulsionHTML(My.Resources.Chat17)

                Case "NEWENTER"

                    DisplayEntradaHTML(Commands(1) & My.Resources.Chat18)

                Case "USEREXIT"

                    DisplaySalidaHTML(Commands(1) & My.Resources.Chat19)

                Case "USEREXP"

                    DisplayExpulsionHTML(Commands(1) & My.Resources.Chat20)

                Case "INFOSERVER"

                    Dim strInfo As String

                    ' INFOSERVER layout: field 1 is appended to the Chat21 label and field 2 is a
                    ' flag where only "1" selects Chat22. Field 3 is the IP and field 4 is an
                    ' optional extra line, added only when non-empty.
                    strInfo = My.Resources.Chat21 & "" & Commands(1) & "<br>"

                    If Commands(2) = "1" Then

                        strInfo = strInfo & My.Resources.Chat22

                    Else

                        strInfo = strInfo & My.Resources.Chat23

                    End If

                    strInfo = strInfo & "<b>IP:</b>" & Commands(3) & "<br>"

                    If Commands(4) <> "" Then strInfo = strInfo & Commands(4) & "<br>"

                    DisplayInfoHTML(My.Resources.Chat24 & "" & strInfo)

                Case "SERVREQINFO"

                    Dim strInfo As String

                    ' SERVREQINFO answers with this user's name, IP and optional description,
                    ' already formatted as HTML fragments for the requester to display.
                    strInfo = My.Resources.Chat21 & "" & NETUserName & "<br>"
                    strInfo = strInfo & "<b>IP:</b>" & NETUserIP & "<br>"

                    If NETUserDesc <> "" Then strInfo = strInfo & NETUserDesc & "<br>"

                    SendData("RETSERVREQINFO|" & strInfo)

                Case "REQINFO"

                    Dim strInfo As String

                    ' REQINFO answers with the name and optional description but, unlike
                    ' SERVREQINFO, includes no IP.
                    strInfo = My.Resources.Chat21 & "" & NETUserName & "<br>"

                    If NETUserDesc <> "" Then strInfo = strInfo & NETUserDesc & "<br>"

                    ' Field 1 of the request is echoed back as the first field of RETREQINFO,
                    ' ahead of the info block.
                    SendData("RETREQINFO|" & Commands(1) & "|" & strInfo)

                Case "RETREQINFO"

                    DisplayInfoHTML(Commands(1))

                Case "TEMPO"

                Case "OKEXAMEN"

                    'L'alumne es disposa a fer l'examen. El tutor li ha donat el vist-i-plau

                    Dim missatge As String

                    Try

                        ' OKEXAMEN fields: 1 is echoed in the reply, 2 is a problem id where "0"
                        ' means none, and 3 and 4 select message texts. Field 5 = "1" marks a new
                        ' exam, 6 is a title and 7 an id to look for among the loaded problems.
                        missatge = ""

                        ' nom1 classifies the request. 0 means not a new exam, 1 a new exam whose
                        ' problem is not loaded, 2 one found by title and 3 one found by id. It is
                        ' reset here because it is declared once for the whole method.
                        nom1 = 0

                        'Examen nou? L'hem carregat ja ?
                        If Commands(5) = "1" Then

                            'NewExam=1 > IDProblem recollit en el missatge
                            nom1 = 1

                            ' ProblemasAdd is read zero-based as entries 0 to NumProblemasAdd-1.
                            ' When NumProblemasAdd is 0, neither search runs and nom1 stays 1.
                            If NumProblemasAdd > 0 Then

                                For j = 1 To NumProblemasAdd

                                    Try

                                        ' The id match ignores surrounding spaces: field 7 "P12"
                                        ' matches an entry Id " P12 ". An entry whose trimmed Id
                                        ' is empty never counts, so an empty field 7 cannot match
                                        ' a blank entry.
                                        If Commands(7).Trim = ProblemasAdd(j - 1).Id.Trim Then

                                            If ProblemasAdd(j - 1).Id.Trim <> "" Then

                                                nom1 = 3
                                                Exit For

                                            End If

                                        End If


                                    Catch ex As Exception

                                    End Try

                                Next

                                'NO l'hem carregat? el busquem pel títol.

                                If nom1 = 1 Then

                                    For j = 1 To NumProblemasAdd

                                        ' The title search runs only when no id matched, and it
                                        ' compares exactly without trimming. If
                                        ' ProblemasAdd(2).title equals field 6, nom1 becomes 2. A
                                        ' failing entry is skipped by the inner Try and the loop
                                        ' continues.
                                        Try

                                            If Commands(6) = ProblemasAdd(j - 1).title Then

                                                nom1 = 2
                                                Exit For

                                            End If


                                        Catch ex As Exception

                                        End Try

                                    Next

                                End If

                            End If

                        End If

                        'La resposta del tutor ha estat diferent a les tres segons possibles?

                        If nom1 = 0 Or nom1 = 2 Or nom1 = 3 Then

                            'Si ha posat YES

                            If nom1 = 0 Or nom1 = 3 Then

                                missatge = My.Resources.Texte14 & vbNewLine

                                missatge = missatge & My.Resources.Texte15 & vbNewLine

                                'cas problema en imatge
                                'cas problema basat en ID d'un problema en BD

                                If Commands(2) <> "0" Then

                                    ' With a non-zero problem id in field 2, the id is shown in
                                    ' brackets; Texte287 is appended only when that problem was
                                    ' found by id (nom1 = 3).
                                    If nom1 = 3 Then

                                        missatge = missatge & My.Resources.Texte16 & " (" & Commands(2) & ") " & My.Resources.Texte287 & vbNewLine

                                    Else

                                        missatge = missatge & My.Resources.Texte16 & " (" & Commands(2) & ")" & vbNewLine

                                    End If

                                    'missatge amb cos general.

                                Else

                                    ' With no problem id, field 3 is printed followed by Texte17
                                    ' when it is exactly "1" and by Texte18 otherwise.
                                    If Commands(3) = "1" Then

                                        missatge = missatge & Commands(3) & " " & My.Resources.Texte17 & vbNewLine

                                    Else

                                        missatge = missatge & Commands(3) & " " & My.Resources.Texte18 & vbNewLine

                                    End If

                                End If

                                If Commands(4) = "0" Then

                                    missatge = missatge & My.Resources.Texte19 & vbNewLine

                                Else

                                    missatge = missatge & My.Resources.Texte20 & vbNewLine

                                End If

                                missatge = missatge & vbNewLine

                                missatge = missatge & My.Resources.Texte21 & vbNewLine & vbNewLine

                            Else

                                ' A problem found only by title (nom1 = 2) gets the single
                                ' Texte283 prompt instead of the detailed description.
                                missatge = My.Resources.Texte283

                            End If

                            ' Option Strict Off allows the MsgBox result to be stored in an
                            ' Integer and compared with vbYes.
                            resp = MsgBox(missatge, MsgBoxStyle.YesNo, My.Resources.Texte12)

                            If resp = vbYes Then

                                ' Acceptance replies with YESEXAMEN carrying field 1, this user's
                                ' name and IP.
                                SendData("YESEXAMEN|" & Commands(1) & "|" & NETUserName & "|" & NETUserIP)
                                DisplayInfoHTML(My.Resources.Texte325)

                            Else

                                ' A refusal by the user ends with flag "0", while the automatic
                                ' refusal below ends with flag "1", so the receiver can tell the
                                ' two apart.
                                SendData("NOEXAMEN|" & Commands(1) & "|" & NETUserName & "|" & NETUserIP & "|" & "0")

                            End If

                        Else
                            SendData("NOEXAMEN|" & Commands(1) & "|" & NETUserName & "|" & NETUserIP & "|" & "1")
                            ' missatge is still empty on this path, so only Texte279 is shown.
                            DisplayInfoHTML(My.Resources.Texte279 & missatge)
                        End If

                    Catch ex As Exception

                    End Try

                    'Iniciar exàmen

                Case "INIEXAMEN"

                    ' INIEXAMEN hands over the whole raw message rather than the split fields.
                    Iniciar_Examen_En_Client(strMessage)

                    'Missatge de tutor -> Tots els clients

                Case "USRINITEX"

                    ' USRINITEX reports that the user in field 1 started, with field 2 in
                    ' brackets.
                    DisplayInfoHTML(Commands(1) & My.Resources.Chat75 & " (" & Commands(2) & ")")

                Case "RESEXCHAT"

                    Try

                        'Recepció de Resultats de l'examen CHAT

                        strResposta = ""

                        ' The raw message is loaded first, and then field 1 is placed in the
                        ' heading above the results table built from Crea_taula_Resultats_ExCHAT.
                        Carga_Resultat_ExamenCHAT_per_Clients(strMessage)

                        strResposta = strResposta & "<p>" & My.Resources.Texte32 & " (" & Commands(1) & "):</p>"
                        strResposta = strResposta & Crea_taula_Resultats_ExCHAT()

                        DisplayInfoHTML(strResposta)

                    Catch ex As Exception

                    End Try

                Case "FINEXCHAT"

                    Try

                        ' The forced hand-in happens only if nothing has been handed in, a CHAT
                        ' exam is active and field 1 equals the current exam id. And does not
                        ' short-circuit, so CInt(Commands(1)) is always evaluated, and a
                        ' non-numeric id throws and is ignored.
                        If ExamenEntregado = False And EsExamenCHAT = 1 And IdExamenCHAT = CInt(Commands(1)) Then

                            MsgBox(My.Resources.Texte185, MsgBoxStyle.Exclamation, "GarvaTia Física")
                            ' The user is warned before the exam is handed in, and the server is
                            ' notified with the message from MissatgeToServer_Examen_Entregado.
                            Go_Entregar_Examen()

                            SendData(MissatgeToServer_Examen_Entregado())

                            DisplayInfoHTML(My.Resources.Texte31)

                        End If

                    Catch ex As Exception

                    End Try

                Case "BADAPP"

                    MsgBox(My.Resources.Chat81, MsgBoxStyle.Information, My.Resources.Chat12)

                Case Else

            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Entrar_a_NO_Connectat()

        Try

            ' EstatConnexio uses 0 for disconnected; Entrar_a_Connectat sets 1 for ModeClient 0
            ' and 2 for the other mode.
            EstatConnexio = 0
            btnSend.Enabled = False
            txtSend.Enabled = False
            lstUsers.Items.Clear()
            ' The selected-user state is cleared along with the list, so no selection survives
            ' into the next session.
            sSelectedUsers = Nothing
            nSelectedUsers = Nothing

            lstUsers.Enabled = False

            'Menú: Acció amb els usuaris

            EnviarMensajeToolStripMenuItem.Visible = True
            EnviarMensajeToolStripMenuItem.Enabled = False

            InformaciónToolStripMenuItem.Visible = True
            InformaciónToolStripMenuItem.Enabled = False

            ExpulsarToolStripMenuItem.Visible = True
            ExpulsarToolStripMenuItem.Enabled = False

            PingToolStripMenuItem.Visible = True
            PingToolStripMenuItem.Enabled = False

            'Menú contextual

            InsertarFormulaToolStripMenuItem.Enabled = False
            InsertarGráficoToolStripMenuItem.Enabled = False
            InsertarImagenDeProblemaToolStripMenuItem.Enabled = False
            InsertarEcuaciónToolStripMenuItem.Enabled = False
            InsertarImagenDelUsuarioActualToolStripMenuItem.Enabled = False

            InsertarToolStripMenuItem.Enabled = False

            InsertarAnotaciónToolStripMenuItem.Enabled = False

            EmoticonesToolStripMenuItem.Enabled = False
            MásEmoticonesToolStripMenuItem.Enabled = False

            ToolStripSeparator21.Visible = False

            ' The exam menu items are hidden here, and only Entrar_a_Connectat with ModeClient 0
            ' shows them again.
            NuevoExamenToolStripMenuItem.Visible = False
            InsertarToolStripMenuItem.Visible = False
            FinDelExamenCHATToolStripMenuItem.Visible = False
            EnvíaResultadosDelExamenToolStripMenuItem.Visible = False

            TimerServer.Stop()

            ' The tutor box shows the Chat25 text on a tomato background until a new JOIN or
            ' connection replaces it.
            txtTutorName.Text = My.Resources.Chat25
            txtTutorName.BackColor = Color.Tomato

            ' When ModeClient is 1, only the UI is reset. In any other mode the client table is
            ' also emptied and the listener stopped, so new connections stop being accepted. The
            ' whole method sits in one Try, so an exception here skips the remaining steps,
            ' including stopping TimerShowChat.
            If ModeClient = 1 Then

            Else

                clients.Clear()
                listener.Stop()
                DisplaySalidaHTML(My.Resources.Chat26)

            End If

            TimerShowChat.Stop()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Entrar_a_Connectat()

        Try

            btnSend.Enabled = True
            txtSend.Enabled = True

            lstUsers.Enabled = True

            sSelectedUsers = Nothing
            nSelectedUsers = Nothing

            ' ModeClient 0 gets the expel and ping actions, every insert option, the exam menu
            ' with only Nuevo Examen enabled, its own name in the tutor box and both timers
            ' running.
            If ModeClient = 0 Then

                'Menú: Acció amb els usuaris

                EnviarMensajeToolStripMenuItem.Visible = False
                EnviarMensajeToolStripMenuItem.Enabled = False

                InformaciónToolStripMenuItem.Visible = False
                InformaciónToolStripMenuItem.Enabled = False

                ExpulsarToolStripMenuItem.Visible = True
                ExpulsarToolStripMenuItem.Enabled = True

                PingToolStripMenuItem.Visible = True
                PingToolStripMenuItem.Enabled = True

                MensajePrivadoToolStripMenuItem.Enabled = True

                ActualizarChatToolStripMenuItem1.Enabled = True
                InformaciónToolStripMenuItem1.Enabled = True

                MensajePrivadoToolStripMenuItem.Visible = True
                ActualizarUsersToolStripMenuItem.Visible = True
                ActualizarUsersToolStripMenuItem.Enabled = True

                InformaciónToolStripMenuItem1.Visible = True

                'Menú contextual

                InsertarFormulaToolStripMenuItem.Enabled = True
                InsertarGráficoToolStripMenuItem.Enabled = True
                InsertarImagenDeProblemaToolStripMenuItem.Enabled = True
                InsertarEcuaciónToolStripMenuItem.Enabled = True
                InsertarImagenDelUsuarioActualToolStripMenuItem.Enabled = True

                InsertarToolStripMenuItem.Enabled = True

                InsertarAnotaciónToolStripMenuItem.Enabled = True

                EmoticonesToolStripMenuItem.Enabled = True
                MásEmoticonesToolStripMenuItem.Enabled = True

                ToolStripSeparator21.Visible = True
                NuevoExamenToolStripMenuItem.Visible = True
                InsertarToolStripMenuItem.Visible = True
                FinDelExamenCHATToolStripMenuItem.Visible = True
                EnvíaResultadosDelExamenToolStripMenuItem.Visible = True

                NuevoExamenToolStripMenuItem.Enabled = True
                FinDelExamenCHATToolStripMenuItem.Enabled = False
                EnvíaResultadosDelExamenToolStripMenuItem.Enabled = False

                ' In this mode the form shows its own user name as tutor; the other mode keeps the
                ' name written by JOIN.
                txtTutorName.Text = NETUserName
                txtTutorName.BackColor = Color.DarkSeaGreen

                EstatConnexio = 1

                TimerServer.Start()
                TimerShowChat.Start()

            Else

                ' The other mode gets message and info actions on users but neither expel nor
                ' ping, and it never shows the exam menu.
                EnviarMensajeToolStripMenuItem.Visible = True
                EnviarMensajeToolStripMenuItem.Enabled = True

                InformaciónToolStripMenuItem.Visible = True
                InformaciónToolStripMenuItem.Enabled = True

                ExpulsarToolStripMenuItem.Visible = False
                ExpulsarToolStripMenuItem.Enabled = False

                PingToolStripMenuItem.Visible = False
                PingToolStripMenuItem.Enabled = False

                MensajePrivadoToolStripMenuItem.Enabled = True
                ActualizarChatToolStripMenuItem1.Enabled = True
                InformaciónToolStripMenuItem1.Enabled = True

                MensajePrivadoToolStripMenuItem.Visible = True
                ActualizarUsersToolStripMenuItem.Visible = True
                ActualizarUsersToolStripMenuItem.Enabled = True

                InformaciónToolStripMenuItem1.Visible = True

                ' Formula and equation insertion are enabled only when NoPermitirEQUClienteCHAT is
                ' 0, and the image and chart items only when NoPermitirIMGClienteCHAT is 0.
                ' Otherwise they keep whatever state they already had.
                If NoPermitirEQUClienteCHAT = 0 Then

                    InsertarFormulaToolStripMenuItem.Enabled = True
                    InsertarEcuaciónToolStripMenuItem.Enabled = True

                End If

                If NoPermitirIMGClienteCHAT = 0 Then

                    InsertarImagenDeProblemaToolStripMenuItem.Enabled = True
                    InsertarGráficoToolStripMenuItem.Enabled = True
                    InsertarImagenDelUsuarioActualToolStripMenuItem.Enabled = True

                End If

                InsertarToolStripMenuItem.Enabled = True

                InsertarAnotaciónToolStripMenuItem.Enabled = True

                EmoticonesToolStripMenuItem.Enabled = True
                MásEmoticonesToolStripMenuItem.Enabled = True

                ToolStripSeparator21.Visible = False
                NuevoExamenToolStripMenuItem.Visible = False
                InsertarToolStripMenuItem.Visible = False
                FinDelExamenCHATToolStripMenuItem.Visible = False
                EnvíaResultadosDelExamenToolStripMenuItem.Visible = False

                txtTutorName.BackColor = Color.DarkSeaGreen

                EstatConnexio = 2

                ' TimerServer runs only in ModeClient 0; here it is stopped while the chat refresh
                ' timer starts.
                TimerServer.Stop()
                TimerShowChat.Start()
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub SendData(ByVal data As String)
        ' A new writer wraps the shared client stream on each call and is never disposed, since
        ' disposing a StreamWriter closes its underlying stream. It is created outside the Try, so
        ' a missing or closed connection throws to the caller.
        Dim writer As New System.IO.StreamWriter(client.GetStream)

        Try
            writer.AutoFlush = True
            ' Chr(13) terminates each message on the wire, and the receiver presumably splits on
            ' it. The message text itself should therefore not contain a carriage return.
            writer.Write(data & Chr(13))
            writer.Flush()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The message goes to every UserConnection held in clients.
    ''' </summary>
    Private Sub Broadcast(ByVal strMessage As String)
        While (True)
            Try
                Dim myenum As IDictionaryEnumerator = clients.GetEnumerator

                While (myenum.MoveNext)
                    Dim de As DictionaryEntry = CType(myenum.Current, DictionaryEntry)
                    Dim h As UserConnection = CType(de.Value, UserConnection)

                    h.SendData(strMessage)
                End While

            Catch ex As Exception
                ' On any failure during the pass, such as a failed send or the table changing
                ' while it is enumerated, ProbaConnexions runs and the whole pass restarts from
                ' the first entry. Entries sent before the failure therefore receive the message
                ' again, and the loop keeps retrying for as long as passes keep failing.
                Dim u As Integer = ProbaConnexions()

                Continue While
            End Try
            ' The loop is left only after a pass over all entries completes without an exception.
            Exit While
        End While
    End Sub

End Class
