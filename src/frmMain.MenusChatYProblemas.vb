' Menu handlers and routines of the main form for the chat, the problem list, the accessible view
' and chat exams. In the form that lists connections (ModeClient = 0), user-info requests and exam
' proposals are sent straight through the clients table, each connection matched by Name. In the
' other mode, requests are sent through SendData as one comma-separated REQINFO list. The chat
' page is redrawn by TimerShowChat only when the shared txtHTMLChat string has changed. The
' problem list and the accessible switch both read and write the current user's data through
' MatUsuarios(UserActual - 1).
Imports Microsoft.VisualBasic
Imports System
Imports System.Media


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only acts when ModeClient = 0. The guard checks sSelectedUsers, but the names come from
    ''' nSelectedUsers. The local user's own name is skipped, so it is never expelled. Any exception
    ''' is swallowed and the loop stops there.
    ''' </summary>
    Private Sub Expulsa_Usuarios_Seleccionados()

        Dim i As Integer
        Dim temp_usersName As String = ""
        Dim temp_name As String = ""
        Try
            If ModeClient = 0 Then

                If Not sSelectedUsers Is Nothing Then

                    If UBound(sSelectedUsers) >= 0 Then

                        ' Each selected name other than NETUserName is passed in turn to
                        ' Expulsar_Usuario.
                        For i = 0 To UBound(nSelectedUsers)
                            temp_usersName = nSelectedUsers(i)
                            If temp_usersName <> NETUserName Then Expulsar_Usuario(temp_usersName)
                        Next


                    Else

                        MsgBox(My.Resources.Chat55, MsgBoxStyle.OkOnly, My.Resources.Chat56)

                    End If
                Else

                    MsgBox(My.Resources.Chat55, MsgBoxStyle.OkOnly, My.Resources.Chat56)

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MensajePrivadoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MensajePrivadoToolStripMenuItem.Click
        Envia_Missatges_Privats()
    End Sub

    Private Sub ExpulsarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpulsarToolStripMenuItem.Click
        Expulsa_Usuarios_Seleccionados()
    End Sub

    Private Sub InformaciónToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InformaciónToolStripMenuItem.Click
        Solicita_Info_Tutor()
    End Sub

    Private Sub PingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PingToolStripMenuItem.Click
        PingtoAll()
    End Sub

    ''' <summary>
    ''' Turns the selected names into one comma-joined string. Example: selection A, me, B gives
    ''' "A,me,B" when ModeClient = 1, but "A,B" otherwise, because only the second branch drops
    ''' NETUserName.
    ''' </summary>
    Private Sub Demana_Informacio_Usuari()

        Dim i As Integer
        Dim temp_usersName As String = ""
        Dim temp_name As String = ""
        Try

            'ModeClient = 1  ENVIA AL SERVIDOR QUE DESPUES PASARA AL PROFE
            'ModeClient = 0  ENVIA DIRECTAMENTE AL PROFE SI ES DIFERENET

            If Not sSelectedUsers Is Nothing Then

                If UBound(sSelectedUsers) >= 0 Then

                    For i = 0 To UBound(nSelectedUsers)


                        If ModeClient = 1 Then

                            ' The first name is written with no leading comma, so the list never
                            ' starts with ",".
                            If i = 0 Then
                                temp_usersName = temp_usersName & nSelectedUsers(i)
                            Else
                                temp_usersName = temp_usersName & "," & nSelectedUsers(i)
                            End If

                        Else

                            If nSelectedUsers(i) <> NETUserName Then

                                ' Tests for an empty string instead of i = 0, because the first
                                ' entries may be the skipped local name.
                                If temp_usersName = "" Then
                                    temp_usersName = temp_usersName & nSelectedUsers(i)
                                Else
                                    temp_usersName = temp_usersName & "," & nSelectedUsers(i)
                                End If

                            End If

                        End If

                    Next

                    If ModeClient = 1 Then
                        ' The whole list goes out in one message; DemanaInfoaClient splits it
                        ' again on the receiving side.
                        SendData("REQINFO|" & temp_usersName)
                    Else
                        ' Splits the string back into names and sends one SERVREQINFO for each
                        ' name still in the list.
                        For Each temp_name In temp_usersName.Split(","c)
                            If temp_name <> NETUserName Then ServerDemanaInfo(temp_name)
                        Next
                    End If

                Else

                    MsgBox(My.Resources.Chat57, MsgBoxStyle.OkOnly, My.Resources.Chat58)

                End If
            Else

                MsgBox(My.Resources.Chat57, MsgBoxStyle.OkOnly, My.Resources.Chat58)

            End If

            ' Runs after either branch, and also after the empty-selection message.
            WebChat.Refresh()


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Walks every entry of clients. Each connection whose Name equals UsrName gets the request, so
    ''' two connections with the same name would both get it. No match sends nothing.
    ''' </summary>
    Private Sub ServerDemanaInfo(ByVal UsrName As String)

        Try
            For Each entry As DictionaryEntry In clients
                Dim Conn As UserConnection = entry.Value
                If Conn.Name = UsrName Then Conn.SendData("SERVREQINFO|" & Conn.Name)
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' UsrName holds the comma list from a REQINFO message. Each named connection is sent REQINFO
    ''' with the asking connection's name, so it knows whom its answer is for. The cost is names
    ''' times connections.
    ''' </summary>
    Private Sub DemanaInfoaClient(ByVal UsrName As String, ByVal sender As UserConnection)

        Try

            Dim tstr() As String
            Dim j As Integer
            Dim test_UsrName As String = ""

            tstr = UsrName.Split(","c)

            For j = 0 To UBound(tstr)
                test_UsrName = tstr(j)
                For Each entry As DictionaryEntry In clients
                    Dim Conn As UserConnection = entry.Value
                    If Conn.Name = test_UsrName Then Conn.SendData("REQINFO|" & sender.Name)
                Next

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Forwards a reply body unchanged, as RETREQINFO, to the connection whose Name equals UsrName.
    ''' </summary>
    Private Sub TornaInfoaClient(ByVal UsrName As String, ByVal miss As String)

        Try
            For Each entry As DictionaryEntry In clients
                Dim Conn As UserConnection = entry.Value
                If Conn.Name = UsrName Then Conn.SendData("RETREQINFO|" & miss)
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub InformaciónToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InformaciónToolStripMenuItem1.Click
        Demana_Informacio_Usuari()
    End Sub

    Private Sub TimerShowChat_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerShowChat.Tick
        'TimerShowChat
        Try

            ' txtHTMLChatCOMP keeps the text last drawn, so a tick with no change costs one string
            ' compare. The copy is stored before Crea_Pagina_CHAT runs, so a failed redraw is not
            ' retried until the text changes again.
            If txtHTMLChatCOMP <> txtHTMLChat Then
                txtHTMLChatCOMP = txtHTMLChat
                Crea_Pagina_CHAT()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ProbarConexionesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProbarConexionesToolStripMenuItem.Click

        Try
            ProbaConnexions()
        Catch ex As Exception

        End Try

    End Sub


    Private Sub CrashToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrashToolStripMenuItem.Click

        Dim tmp(3) As Single

        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem.Click
        Borra_WEBChat()
    End Sub

    Private Sub GuardarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuardarToolStripMenuItem.Click
        Guarda_WEBChat()
    End Sub

    Private Sub ActualizarChatToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActualizarChatToolStripMenuItem1.Click
        Crea_Pagina_CHAT()
    End Sub

    Private Sub ActualizarUsersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActualizarUsersToolStripMenuItem.Click
        Actualizar_Usuarios()
    End Sub

    Private Sub Show_Problema_Solucionat(ByVal Num As Integer)

        Dim temp_fitxer As String = ""

        Try

            temp_fitxer = Mostra_Problema_Solucionat(Num)

            ' An empty result leaves the browser page as it was.
            If temp_fitxer <> "" Then ctrlWEB.DocumentText = temp_fitxer

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ListadoDeProblemasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListadoDeProblemasToolStripMenuItem.Click

        ' The list cannot be opened while ExamenEnCurso is nonzero; a message is shown instead.
        If ExamenEnCurso = 0 Then
            Llista_Problemes()
        Else
            MsgBox(My.Resources.Texte08, MsgBoxStyle.Information, My.Resources.Texte06)
        End If

    End Sub

    Private Sub Llista_Problemes()

        Dim i, j, m As Integer
        Dim count_res As Integer = 0
        Dim textHTML As String = ""


        Try
            ' Each step below has its own Try, so a failure in one still lets the rest of the page
            ' be built.
            TornaCrear_WebBrowsers()
        Catch ex As Exception

        End Try

        Try
            ' Exam state is saved before leaving the exam page. DinsExamenEnCurso is then cleared
            ' even when nothing was saved.
            If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then Guarda_ExamenEnCurso()
            DinsExamenEnCurso = 0
        Catch ex As Exception

        End Try


        Try
            textHTML = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 9)
        Catch ex As Exception
            ' Without the template there is nothing to show, so the page in the browser stays as
            ' it was.
            Exit Sub
        End Try

        Try

            textHTML = ReemplazarRutas(textHTML)

            If VersioAccesible = 0 Then
                ' cdCSSEx marks where the stylesheet name goes, which depends on VersioAccesible.
                textHTML = Replace(textHTML, "cdCSSEx", "listprob.css")
            Else
                textHTML = Replace(textHTML, "cdCSSEx", "listprobacc.css")
            End If

        Catch ex As Exception

        End Try
        'STATICS

        Try
            ' User statistics are read only when the flag is set, and the flag is cleared so later
            ' calls reuse the loaded ESTADUser.
            If CalLlegirEstadUsuari = 1 Then

                Llegir_Estadisticas(MatUsuarios(UserActual - 1))
                CalLlegirEstadUsuari = 0

            End If

        Catch ex As Exception

        End Try

        Try

            ' Counts down so longer markers are replaced first. With 12 problems, replacing
            ' "cdVisiProb1" first would also change the start of "cdVisiProb12" and leave a stray
            ' "2" behind.
            For i = NumProblemes To 1 Step -1

                ' A problem is hidden when ProblemaBE(i) = 0 or when SelContentProb(i) = 1.
                ' count_res counts only the problems that are shown.
                If ESTADUser.ProblemaBE(i) = 0 Or SelContentProb(i) = 1 Then

                    textHTML = Replace(textHTML, "cdVisiProb" & i, "display: none;")

                Else

                    count_res = count_res + 1
                    textHTML = Replace(textHTML, "cdVisiProb" & i, "")

                End If

            Next

        Catch ex As Exception

        End Try

        'MENSAJE

        Try

            j = 0
            ' j counts the problems not excluded by SelContentProb.
            For i = 1 To NumProblemes
                If SelContentProb(i) = 0 Then j = j + 1
            Next

            ' Some problems are excluded. count_res only counts non-excluded problems, so it can't
            ' pass j, and ">=" means all of them are shown. Example: 10 problems, 2 excluded, 5
            ' shown gives j = 8 and "5/8" with Texte04.
            If j < NumProblemes Then


                If count_res >= j Then

                    textHTML = Replace(textHTML, "cdMensaje", My.Resources.Texte05 & "<br>" & count_res & "/" & count_res & "<br>" & My.Resources.Texte266)

                Else

                    textHTML = Replace(textHTML, "cdMensaje", My.Resources.Texte04 & "<br>" & count_res & "/" & j & "<br>" & My.Resources.Texte266)

                End If

            Else

                ' No problem is excluded, so the total is NumProblemes. Example: 7 shown out of 10
                ' gives "7/10".
                If count_res >= NumProblemes Then

                    textHTML = Replace(textHTML, "cdMensaje", My.Resources.Texte05 & "<br>" & NumProblemes & "/" & NumProblemes & "")

                Else

                    textHTML = Replace(textHTML, "cdMensaje", My.Resources.Texte04 & "<br>" & count_res & "/" & NumProblemes & "")

                End If

            End If

        Catch ex As Exception

        End Try

        Try

            ' The page indexes are reset for the list page; the list is recorded in history as
            ' TipusPag 3, NumPag 1.
            IndexPagAct = -2

            IndexPagSeg = 0
            IndexPagAnt = 0


            Try

                If NoSavePagHis = 0 Then

                    If IndexPagHis < MaxPagHis Then

                        ' A new entry is added only if the current one is not already the list.
                        ' Entries above it are then cleared, which drops any forward history.
                        If MatHistorial(IndexPagHis).TipusPag <> 3 Or MatHistorial(IndexPagHis).NumPag <> 1 Then

                            IndexPagHis = IndexPagHis + 1
                            NumPagHis = IndexPagHis
                            MatHistorial(IndexPagHis).TipusPag = 3
                            MatHistorial(IndexPagHis).NumPag = 1

                            For j = IndexPagHis + 1 To MaxPagHis

                                MatHistorial(j).TipusPag = 0
                                MatHistorial(j).NumPag = 0

                            Next

                        End If

                    Else


                        ' History is full. Entries 2 to 100 move down into 1 to 99, so entry 1 is
                        ' lost and entry 0 is untouched. The list then goes in the last slot.
                        If MatHistorial(IndexPagHis).TipusPag <> 3 Or MatHistorial(IndexPagHis).NumPag <> 1 Then

                            For j = 1 To 99

                                MatHistorial(j).TipusPag = MatHistorial(j + 1).TipusPag
                                MatHistorial(j).NumPag = MatHistorial(j + 1).NumPag

                            Next

                            NumPagHis = MaxPagHis
                            IndexPagHis = NumPagHis
                            MatHistorial(IndexPagHis).TipusPag = 3
                            MatHistorial(IndexPagHis).NumPag = 1

                        End If

                    End If

                End If
                ' Cleared on every call, so a NoSavePagHis request skips recording for one page
                ' only.
                NoSavePagHis = 0

            Catch ex As Exception

            End Try


            Try
                ' The notes and hand-in controls are turned off while the list is shown.
                ApuntesToolStripMenuItem.Enabled = False
                ToolStripButtonApuntes.Enabled = False

            Catch ex As Exception

            End Try

            Try
                EntregarToolStripMenuItem.Enabled = False
                ToolStripButtonEntregarExamen.Enabled = False

            Catch ex As Exception

            End Try


            ' The page is shown last, after history and menus have been updated.
            ctrlWEB.DocumentText = textHTML

        Catch ex As Exception

        End Try

    End Sub

    Private Sub VersiónAccesibleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VersiónAccesibleToolStripMenuItem.Click

        CambiaVersioAccesible()

    End Sub


    ''' <summary>
    ''' Switches VersioAccesible between 0 and 1 and gives both menu items the same check, colour
    ''' and font, so they always match.
    ''' </summary>
    Private Sub CambiaVersioAccesible()

        Try

            Cursor.Current = Cursors.WaitCursor

            If VersioAccesible = 0 Then

                VersioAccesible = 1

                VersiónAccesibleToolStripMenuItem.Checked = True
                VersiónAccesibleToolStripMenuItem.ForeColor = Color.Blue
                VersiónAccesibleToolStripMenuItem.Font = New Font("Arial", 10, FontStyle.Bold)

                VersiónAccesibleToolStripMenuItem1.Checked = True
                VersiónAccesibleToolStripMenuItem1.ForeColor = Color.Blue
                VersiónAccesibleToolStripMenuItem1.Font = New Font("Arial", 10, FontStyle.Bold)

            Else

                VersioAccesible = 0

                VersiónAccesibleToolStripMenuItem.Checked = False
                VersiónAccesibleToolStripMenuItem.ForeColor = Color.Black
                VersiónAccesibleToolStripMenuItem.Font = New Font("Arial", 10, FontStyle.Regular)

                VersiónAccesibleToolStripMenuItem1.Checked = False
                VersiónAccesibleToolStripMenuItem1.ForeColor = Color.Black
                VersiónAccesibleToolStripMenuItem1.Font = New Font("Arial", 10, FontStyle.Regular)

            End If


        Catch ex As Exception

        End Try

        Try
            ' The styles menu is filled again after the switch.
            FillMenuEstils()
        Catch ex As Exception

        End Try


        Try

            ' UserActual is 1-based, hence the - 1 index. The new setting is stored for the user,
            ' the note-editor options are reread, and the stylesheets are saved before the current
            ' page is shown again.
            Cambia_ACCESIBLE(MatUsuarios(UserActual - 1), VersioAccesible)

            LlegirOpcionesEditorApuntes(MatUsuarios(UserActual - 1))

            Guarda_EstilCSS_dUsuari(MatUsuarios(UserActual - 1), VersioAccesible)
            Guarda_EstilCSS_dUsuariApunte(MatUsuarios(UserActual - 1), VersioAccesible)
            TornarMostrarPaginaActual()


        Catch ex As Exception

        End Try

    End Sub



    Private Sub TempToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempToolStripMenuItem.Click
        tmp_Proba_Estad()
    End Sub

    Private Sub NuevoExamenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoExamenToolStripMenuItem.Click
        'Cridem a la funcio del menu Nuevo Examen
        Try

            ' Runs before the exam menu when ChatGrande = 1. Any error is shown in a message box
            ' instead of being swallowed.
            If ChatGrande = 1 Then PosaChatGrande()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

        Try
            Menu_NuevoExamen()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Menu_NuevoExamen()

        Try

            ' Acts only when ModeClient = 0 and EstatConnexio = 1; otherwise nothing happens.
            If ModeClient = 0 And EstatConnexio = 1 Then

                If ExamenEnCurso = 1 Then
                    MsgBox(My.Resources.Texte09 & vbCrLf & My.Resources.Texte13, MsgBoxStyle.Information, My.Resources.Texte12)
                Else

                    ' Set before the dialog opens. The proposal is sent only if the flag is still
                    ' 1 after the dialog closes.
                    EsExamenCHAT = 1

                    frmExamen.ShowDialog(Me)
                    ' Disposed after the modal dialog returns, so the next use gets a fresh form.
                    frmExamen.Dispose()

                    If EsExamenCHAT = 1 Then
                        Proposar_Examen_CHAT()
                    End If

                End If


            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Proposar_Examen_CHAT()

        Dim i As Integer = 0

        Try

            ' Clears the previous exam's user lists and results before a new one starts.
            NumUsersExamenCHAT = 0
            UsersExamenCHAT = Nothing
            NumUsersNOExamenCHAT = 0
            UsersNOExamenCHAT = Nothing
            ResultsEXCHAT = Nothing

            ' The results start with one entry, for the local user, with NotaP holding
            ' NumProbTotal + 1 slots because ReDim takes the upper bound.
            ReDim ResultsEXCHAT(0)

            ResultsEXCHAT(0).Entregat = "N"
            ResultsEXCHAT(0).Retirado = "N"

            ResultsEXCHAT(0).Nom = NETUserName
            ResultsEXCHAT(0).NumP = NumProbTotal
            ReDim ResultsEXCHAT(0).NotaP(NumProbTotal)

            ' Rnd() is in [0, 1), so Int gives 0 to 9998 and the ID falls between 1 and 9999.
            IdExamenCHAT = Int(9999 * Rnd()) + 1

            ' Hides the old proposal markers in the chat text. TimerShowChat then notices the
            ' change and redraws the chat page.
            txtHTMLChat = Replace(txtHTMLChat, "lastpropostaex", "display: none;")
            txtHTMLChat = Replace(txtHTMLChat, "previousex", "display: none;")

            For Each entry As DictionaryEntry In clients
                Dim Conn As UserConnection = entry.Value
                ' Fields go out in this fixed order, separated by "|": id, problem set, total
                ' count, time mode, then the three added-problem values.
                Conn.SendData("OKEXAMEN|" & IdExamenCHAT & "|" & ProbXExamenCHAT & "|" & NumProbTotal & "|" & ModoTiempo & "|" & ProbXExamenCHATAdd & "|" & NomProbXExamenCHATAdd & "|" & IdProbXExamenCHATAdd)
                i = i + 1
            Next

            ' i counts the connections reached; the start panel is shown only if at least one was
            ' sent the proposal.
            If i > 0 Then DisplayIniciarExamenHTML(My.Resources.Chat78)

        Catch ex As Exception

        End Try

    End Sub


End Class
