Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Veure Resultats Examens"

#Region "Resultats examen virtual"

    Private Function Crea_taula_Resultats_ExCHAT() As String
        Dim codiHTML As String
        Dim codiHTML_Column As String
        Dim cont As Integer
        Dim cont2 As Integer
        Dim cont3 As Integer
        Dim MatNotes() As String
        Dim Index() As Integer
        Dim aux As Integer

        codiHTML = ""
        codiHTML_Column = ""

        Try

            ' ReDim takes an inclusive upper bound, so both arrays get NumUsersExamenCHAT + 1
            ' slots (0 to NumUsersExamenCHAT), one per entry in ResultsEXCHAT. This means
            ' NumUsersExamenCHAT is the last index, not a count.
            ReDim MatNotes(NumUsersExamenCHAT)
            ReDim Index(NumUsersExamenCHAT)

            codiHTML = "<table width='100%' border='1' cellpadding='0' cellspacing='0' class='bordercolor'><tr>"
            codiHTML += "<td  width='30%' rowspan='2' class='F1C1'>"
            codiHTML += My.Resources.Texte23
            codiHTML += "</td>"
            codiHTML += "<td width='15%'rowspan='2' class='F1C1'>"
            codiHTML += My.Resources.Texte24
            codiHTML += "</td>"
            codiHTML += "<td width='15%' rowspan='2' class='F1C1'>"
            codiHTML += My.Resources.Texte25
            codiHTML += "<br><span class='xxsmall'>" + My.Resources.Texte29 + "</span></td>"
            ' cdCOLUMNES is a placeholder inside the grades header cell. It is replaced below by a
            ' colspan or by nothing, once the number of problems is known.
            codiHTML += "<td  width='40%' class='F1C1' cdCOLUMNES>"
            codiHTML += My.Resources.Texte26 + "<br>"
            codiHTML += "<span class='xxsmall'>"
            codiHTML += My.Resources.Texte27
            codiHTML += "</span></td></tr>"

            ' Entry 0's NumP sets the number of problem columns for the whole table, header and
            ' every row alike. For example, NumP "3" gives colspan='3' and a second header row
            ' with cells 1, 2 and 3. With NumP 1 the placeholder is simply removed.
            If CInt(ResultsEXCHAT(0).NumP) > 1 Then
                codiHTML = Replace(codiHTML, "cdCOLUMNES", "colspan='" + CStr(CInt(ResultsEXCHAT(0).NumP)) + "'")
            Else
                codiHTML = Replace(codiHTML, "cdCOLUMNES", "")
            End If
            If CInt(ResultsEXCHAT(0).NumP) = 1 Then
                codiHTML += "<tr><td class='F1P'>1</td></tr>"
            Else
                codiHTML += "<tr>"
                For cont = 1 To CInt(ResultsEXCHAT(0).NumP)
                    codiHTML += "<td class='F1P'>" + CStr(cont) + "</td>"
                Next
                codiHTML += "</tr>"
            End If

            ' Each entry's row is built as a separate string and stored in MatNotes at the entry's
            ' own index. The sort below then only permutes Index, and the rows are never rebuilt.
            For cont = 0 To NumUsersExamenCHAT
                codiHTML_Column = ""
                ' The row whose name equals NETUserName gets a pale yellow background. Every other
                ' row stays white.
                If ResultsEXCHAT(cont).Nom = NETUserName Then
                    codiHTML_Column += "<tr style='background-color: #FFFFCC;'>"
                Else
                    codiHTML_Column += "<tr style='background-color: white;'>"
                End If
                ' Only entry 0's name is wrapped in the HTML curly quotes &#147; and &#148;. Every
                ' other name is shown plain.
                If cont = 0 Then
                    codiHTML_Column += "<td class='F2C1'>" + "&#147;" + System.Net.WebUtility.HtmlEncode(ResultsEXCHAT(cont).Nom) + "&#148;" + "</td>"
                Else
                    codiHTML_Column += "<td class='F2C1'>" + System.Net.WebUtility.HtmlEncode(ResultsEXCHAT(cont).Nom) + "</td>"
                End If

                ' There are three row forms. Delivered and Retirado "N" shows the grade, time and
                ' each problem grade. Delivered with any other Retirado shows the Texte28 text,
                ' the time and "-" per problem. Not delivered shows "?" everywhere. Problem maxima
                ' come from Problemas, indexed from 1.
                If ResultsEXCHAT(cont).Entregat = "Y" Then
                    If ResultsEXCHAT(cont).Retirado = "N" Then
                        codiHTML_Column += "<td class='F2C2'>" + System.Net.WebUtility.HtmlEncode(ResultsEXCHAT(cont).NotaFinal) + "</td>"
                        codiHTML_Column += "<td class='F2C3'>" + System.Net.WebUtility.HtmlEncode(ResultsEXCHAT(cont).Tiempo) + "</td>"
                        For cont2 = 1 To CInt(ResultsEXCHAT(0).NumP)
                            codiHTML_Column += "<td class='F2C4'>" + System.Net.WebUtility.HtmlEncode(ResultsEXCHAT(cont).NotaP(cont2)) + "/" + CStr(Problemas(cont2).VPuntos) + "</td>"
                        Next
                    Else
                        codiHTML_Column += "<td class='F2C2'>" + My.Resources.Texte28 + "</td>"
                        codiHTML_Column += "<td class='F2C3'>" + System.Net.WebUtility.HtmlEncode(ResultsEXCHAT(cont).Tiempo) + "</td>"
                        For cont2 = 1 To CInt(ResultsEXCHAT(0).NumP)
                            codiHTML_Column += "<td class='F2C4'>" + "-/" + CStr(Problemas(cont2).VPuntos) + "</td>"
                        Next
                    End If
                Else
                    codiHTML_Column += "<td class='F2C2'>" + "?" + "</td>"
                    codiHTML_Column += "<td class='F2C3'>" + "?" + "</td>"
                    For cont2 = 1 To CInt(ResultsEXCHAT(0).NumP)
                        codiHTML_Column += "<td class='F2C4'>" + "?/" + CStr(Problemas(cont2).VPuntos) + "</td>"
                    Next
                End If


                codiHTML_Column += "</tr>"
                MatNotes(cont) = codiHTML_Column
            Next

            ' Index starts as the identity order 0, 1, 2 and so on. The sort reorders it so that
            ' Index(k) names the entry shown in position k.
            For cont = 0 To NumUsersExamenCHAT
                Index(cont) = cont
            Next

            Try
                ' This is an insertion sort. Each entry from 1 on is swapped leftward while it
                ' ranks ahead of its neighbour, and the walk stops at the first neighbour it does
                ' not beat. For example, two non-withdrawn entries graded "6" and "8": at cont =
                ' 1, 8 > 6, so they swap and the order becomes 1, 0.
                For cont = 1 To NumUsersExamenCHAT
                    cont2 = cont
                    While cont2 >= 1
                        ' A non-withdrawn entry with a higher or equal numeric grade is considered
                        ' first. Any other pair falls to the Retirado checks further down.
                        If NotaNum(ResultsEXCHAT(Index(cont2)).NotaFinal) >= NotaNum(ResultsEXCHAT(Index(cont2 - 1)).NotaFinal) And ResultsEXCHAT(Index(cont2)).Retirado = "N" Then
                            If NotaNum(ResultsEXCHAT(Index(cont2)).NotaFinal) = NotaNum(ResultsEXCHAT(Index(cont2 - 1)).NotaFinal) Then
                                ' Tiempo is compared as a string, not as a duration, so the order
                                ' follows character comparison of the stored text. On equal
                                ' grades, a smaller Tiempo moves ahead only if it was delivered or
                                ' if its neighbour withdrew.
                                If ResultsEXCHAT(Index(cont2)).Tiempo < ResultsEXCHAT(Index(cont2 - 1)).Tiempo Then
                                    If ResultsEXCHAT(Index(cont2)).Entregat = "Y" Then
                                        aux = Index(cont2)
                                        Index(cont2) = Index(cont2 - 1)
                                        Index(cont2 - 1) = aux
                                    ElseIf ResultsEXCHAT(Index(cont2)).Retirado = "N" And ResultsEXCHAT(Index(cont2 - 1)).Retirado = "Y" Then
                                        aux = Index(cont2)
                                        Index(cont2) = Index(cont2 - 1)
                                        Index(cont2 - 1) = aux
                                    Else
                                        Exit While
                                    End If
                                ElseIf ResultsEXCHAT(Index(cont2)).Entregat = "Y" And ResultsEXCHAT(Index(cont2 - 1)).Entregat = "N" Then
                                    aux = Index(cont2)
                                    Index(cont2) = Index(cont2 - 1)
                                    Index(cont2 - 1) = aux
                                ElseIf ResultsEXCHAT(Index(cont2)).Entregat = "Y" And ResultsEXCHAT(Index(cont2 - 1)).Retirado = "Y" Then
                                    aux = Index(cont2)
                                    Index(cont2) = Index(cont2 - 1)
                                    Index(cont2 - 1) = aux
                                Else
                                    Exit While
                                End If
                            Else
                                ' A strictly higher grade always moves a non-withdrawn entry
                                ' ahead, whatever the delivery state.
                                aux = Index(cont2)
                                Index(cont2) = Index(cont2 - 1)
                                Index(cont2 - 1) = aux
                            End If
                        ElseIf ResultsEXCHAT(Index(cont2)).Retirado = "N" And ResultsEXCHAT(Index(cont2 - 1)).Retirado = "Y" Then
                            aux = Index(cont2)
                            Index(cont2) = Index(cont2 - 1)
                            Index(cont2 - 1) = aux
                        ElseIf ResultsEXCHAT(Index(cont2)).Retirado = "Y" And ResultsEXCHAT(Index(cont2 - 1)).Retirado = "Y" Then
                            ' Between two withdrawn entries, the one with the larger Tiempo string
                            ' moves ahead.
                            If ResultsEXCHAT(Index(cont2)).Tiempo > ResultsEXCHAT(Index(cont2 - 1)).Tiempo Then
                                aux = Index(cont2)
                                Index(cont2) = Index(cont2 - 1)
                                Index(cont2 - 1) = aux
                            Else
                                Exit While
                            End If
                        Else
                            Exit While
                        End If
                        cont2 = cont2 - 1
                    End While

                Next
            Catch ex As Exception
                ' If the sort throws, the error is shown and Index is reset to the identity order.
                ' The table is then still produced, in the original entry order.
                MsgBox(ex.Message)
                For cont = 0 To NumUsersExamenCHAT
                    Index(cont) = cont
                Next
            End Try

            ' The rows are appended in sorted order, one line each, after the two header rows.
            For cont = 0 To NumUsersExamenCHAT
                codiHTML += MatNotes(Index(cont)) + vbNewLine
            Next

            codiHTML += "</table>"


        Catch
            ' Any failure while building the table returns an empty string instead of partial
            ' HTML.
            codiHTML = ""
        End Try
        Return codiHTML
    End Function

    ''' <summary>
    ''' TryParse follows the current culture, so the decimal separator depends on the machine. Text
    ''' that does not parse, such as "?" or "", counts as 0 in the ranking.
    ''' </summary>
    Private Function NotaNum(ByVal nota As String) As Double
        Dim v As Double
        If Double.TryParse(nota, v) Then Return v
        Return 0
    End Function

#End Region

#Region "Comunicació Xat - Resultats examen virtual"

    ''' <summary>
    ''' This builds the pipe-separated message that Carga_Resultat_ExamenCHAT_per_Clients reads. The
    ''' header is "RESEXCHAT", the exam id, NumUsersExamenCHAT and NumProbTotal. Each entry then
    ''' adds six fields and NumProbTotal problem grades, and every field is followed by "|".
    ''' </summary>
    Private Function Crea_Resultat_ExamenCHAT_per_Clients() As String
        Dim cont As Integer
        Dim cont2 As Integer

        Crea_Resultat_ExamenCHAT_per_Clients = ""

        Try
            Crea_Resultat_ExamenCHAT_per_Clients = "RESEXCHAT|" + CStr(IdExamenCHAT) + "|"
            Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + CStr(NumUsersExamenCHAT) + "|" + CStr(NumProbTotal) + "|"
            For cont = 0 To NumUsersExamenCHAT
                Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + ResultsEXCHAT(cont).Entregat + "|"
                Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + ResultsEXCHAT(cont).Retirado + "|"
                Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + ResultsEXCHAT(cont).Nom + "|"
                Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + ResultsEXCHAT(cont).NotaFinal + "|"
                Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + ResultsEXCHAT(cont).Tiempo + "|"
                Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + ResultsEXCHAT(cont).NumP + "|"
                ' Every entry writes exactly NumProbTotal grades. That fixed width lets the reader
                ' find entry k at position (6 + NumProbTotal) * k + 4.
                For cont2 = 1 To NumProbTotal
                    Crea_Resultat_ExamenCHAT_per_Clients = Crea_Resultat_ExamenCHAT_per_Clients + ResultsEXCHAT(cont).NotaP(cont2) + "|"
                Next
            Next
        Catch
            ' On failure the function returns an empty string, and that empty string is what the
            ' caller broadcasts.
            Crea_Resultat_ExamenCHAT_per_Clients = ""
        End Try
    End Function

    Private Sub Carga_Resultat_ExamenCHAT_per_Clients(ByVal TEXTE As String)
        Dim cont As Integer
        Dim cont2 As Integer
        Dim MatRes() As String
        Dim num2 As Integer
        Try
            ' After the split, index 0 is the tag, 1 the exam id (not read here), 2 the last entry
            ' index and 3 the problem count. For example, with 2 problems each entry spans 8
            ' fields, so entry 1's Entregat is at 8 * 1 + 4 = 12 and its first grade at 8 + 9 + 1
            ' = 18.
            MatRes = TEXTE.Split("|"c)
            NumUsersExamenCHAT = CInt(MatRes(2))
            ' The previous results are discarded before any field is read. If parsing fails
            ' partway, ResultsEXCHAT is left holding only the entries read so far.
            Erase ResultsEXCHAT
            ReDim ResultsEXCHAT(NumUsersExamenCHAT)

            num2 = CInt(MatRes(3))
            For cont = 0 To NumUsersExamenCHAT
                ResultsEXCHAT(cont).Entregat = MatRes((6 + num2) * cont + 4)
                ResultsEXCHAT(cont).Retirado = MatRes((6 + num2) * cont + 5)
                ResultsEXCHAT(cont).Nom = MatRes((6 + num2) * cont + 6)
                ResultsEXCHAT(cont).NotaFinal = MatRes((6 + num2) * cont + 7)
                ResultsEXCHAT(cont).Tiempo = MatRes((6 + num2) * cont + 8)
                ResultsEXCHAT(cont).NumP = MatRes((6 + num2) * cont + 9)
                ' NotaP is sized to the problem count and filled from index 1, matching the
                ' 1-based loops in the table builder.
                ReDim ResultsEXCHAT(cont).NotaP(CInt(MatRes(3)))
                For cont2 = 1 To CInt(MatRes(3))
                    ResultsEXCHAT(cont).NotaP(cont2) = MatRes((6 + num2) * cont + 9 + cont2)
                Next

            Next
        Catch
        End Try
    End Sub

#End Region

    Private Sub EnvíaResultadosDelExamenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnvíaResultadosDelExamenToolStripMenuItem.Click
        Try
            ' This only runs on the side with ModeClient = 0, while connected and during a chat
            ' exam. The results are broadcast first and then shown locally.
            If ModeClient = 0 And EstatConnexio = Estat_Connexio.Connectat And EsExamenCHAT = 1 Then
                Broadcast(Crea_Resultat_ExamenCHAT_per_Clients)
                DisplayInfoHTML(Crea_taula_Resultats_ExCHAT)
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub FinDelExamenCHATToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinDelExamenCHATToolStripMenuItem.Click
        'Si és servidor envia a tots els clients l'acció de fi de l'examen.
        Try
            If ModeClient = 0 And EstatConnexio = Estat_Connexio.Connectat Then
                ' The end notice goes to every client whether or not EsExamenCHAT is set. The
                ' local delivery, save and display steps run only if this side has not delivered
                ' yet.
                Broadcast("FINEXCHAT|" + CStr(IdExamenCHAT))
                If ExamenEntregado = False And EsExamenCHAT = 1 Then
                    IrAlExamen()
                    Go_Entregar_Examen()
                    Guarda_Resultat_ExCHAT_Servidor()
                    DisplayInfoHTML(Crea_taula_Resultats_ExCHAT)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

    Private Sub Abrir_Ventana_Usuarios()
        Try
            ' User management is refused while an exam is running. An error in this check is
            ' ignored and the dialog opens anyway.
            If ExamenEnCurso <> 0 Then
                MsgBox(My.Resources.Texte164, MsgBoxStyle.Exclamation, My.Resources.Texte165)
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The flag is cleared before the dialog opens. User values and the index are reloaded
            ' only if it equals 1 once the dialog has closed.
            CalCargarValorsUsuari = 0
            frmUsers.ShowDialog(Me)
            ' The default form instance is disposed after each use. The next reference to frmUsers
            ' therefore creates a new instance.
            frmUsers.Dispose()
        Catch
        End Try
        Try
            If CalCargarValorsUsuari = 1 Then
                Carga_Valors_Usuari(UserActual)
                Visita_Index()
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub PosaXMLMidaFormMain()
        Dim xx, yy, tt, ll, aa As Integer
        Try

            ' The saved values come from the current user's entry in MatUsuarios, which counts
            ' from 0 while UserActual counts from 1. In the call, yy is Left, tt Top, ll Width and
            ' xx Height.
            LlegirMidaMainForm(MatUsuarios(UserActual - 1), aa, yy, tt, ll, xx)

            ' The window opens maximized for the aa codes 2 or 9, for a zero width or height, or
            ' for a size below 20% of the primary working area. For example, with a
            ' 1920-pixel-wide area, a saved width of 300 is below 384 and gives a maximized
            ' window.
            If aa = 2 Or aa = 9 Or ll = 0 Or xx = 0 Or (Screen.PrimaryScreen.WorkingArea.Width * 0.2 > ll Or Screen.PrimaryScreen.WorkingArea.Height * 0.2 > xx) Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
                Me.Left = yy
                Me.Top = tt
                Me.Width = ll
                Me.Height = xx
            End If


        Catch ex As Exception
            ' If the saved size cannot be read or applied, the window opens maximized.
            Me.WindowState = FormWindowState.Maximized
        End Try

    End Sub

    Private Sub VersiónAccesibleToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersiónAccesibleToolStripMenuItem1.Click
        CambiaVersioAccesible()
    End Sub
    Private Sub PorDefectoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Posa_Default_EstilCSS()
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        AbreEditorEstilosTeoria()
    End Sub
    ''' <summary>
    ''' The three Try blocks are independent. The CSS is reloaded and the page redrawn even if the
    ''' editor dialog fails.
    ''' </summary>
    Private Sub AbreEditorEstilosTeoria()
        Dim f As New frmEditorEstilosCSS
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' QUIEditorEstils is set to 1 just before the style editor dialog opens.
            QUIEditorEstils = 1
            frmEditorEstilosCSS.StartPosition = FormStartPosition.CenterScreen
            frmEditorEstilosCSS.ShowDialog(Me)
            frmEditorEstilosCSS.Dispose()
        Catch ex As Exception

        End Try
        Try
            ' After editing, active.css is read back from the user data folder and its paths are
            ' converted by ReemplazarRutasINV. It is then stored for the current user with the
            ' current accessibility setting.
            ctrlText.LoadFile(DirectoriDataUSR + "active.css", RichTextBoxStreamType.PlainText)
            ctrlText.Text = ReemplazarRutasINV(ctrlText.Text)
            Cambia_CSS(MatUsuarios(UserActual - 1), ctrlText.Text, VersioAccesible)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            TornarMostrarPaginaActual()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub IntroducirApunteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntroducirApunteToolStripMenuItem1.Click
        EntrarEditorApuntes()
    End Sub

    ''' <summary>
    ''' Notes can be edited only outside an exam, when notes are allowed, and on a theory page from
    ''' 2 to NumPagTeo. User 1 also needs ApuntesDefaultUser to be set.
    ''' </summary>
    Private Sub EntrarEditorApuntes()
        Dim PosicionarWeb As String
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If ExamenEnCurso <> 0 Then
                MsgBox(My.Resources.Texte164, MsgBoxStyle.Exclamation, My.Resources.Texte165)
                ' Exit Sub inside the Try leaves the whole method, so the dialog is not shown.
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
            If IndexPagAct < 1 Or IndexPagAct > NumPagTeo Then
                MsgBox(My.Resources.Texte172, MsgBoxStyle.Information, My.Resources.Texte159)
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

        Try
            ' Navigation in the browser is stopped before the modal notes dialog opens.
            ctrlWEB.Stop()
            frmApuntes.StartPosition = FormStartPosition.CenterParent
            frmApuntes.ShowDialog(Me)
            frmApuntes.Dispose()
        Catch ex As Exception
        End Try
        Try
            If IndexPagAct <= NumPagTeo Then
                ' The current theory page is rebuilt so that the edited note appears. An empty
                ' result leaves the browser's document unchanged.
                PosicionarWeb = GetAccessData(IndexPagAct)
                If PosicionarWeb <> "" Then ctrlWEB.DocumentText = PosicionarWeb
            Else
                ctrlWEB.Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BorrarApunteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarApunteToolStripMenuItem.Click
        Quitar_Apunte()
    End Sub
    Private Sub Quitar_Apunte()
        Try
            Dim Missatge As Integer
            Try
                ' These checks are the same as in EntrarEditorApuntes. An exception in them is
                ' ignored and the deletion prompt is still shown.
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
                If IndexPagAct < 1 Or IndexPagAct > NumPagTeo Then
                    MsgBox(My.Resources.Texte172, MsgBoxStyle.Information, My.Resources.Texte159)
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
            ' The confirmation names the current user through String.Format. The note for the
            ' current page is deleted only when Yes is chosen, and the page is then redrawn.
            Missatge = MsgBox(String.Format(My.Resources.Texte80, MatUsuarios(UserActual - 1)), MsgBoxStyle.YesNo, My.Resources.Texte81)
            If Missatge = MsgBoxResult.Yes Then
                Borrar_Apunte(MatUsuarios(UserActual - 1), IndexPagAct)
                TornarMostrarPaginaActual()
            End If
        Catch
        End Try
    End Sub

    Private Sub CrearUnEstiloParaLosApuntesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearUnEstiloParaLosApuntesToolStripMenuItem.Click
        Entrar_Editor_Estils_Apunte()
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' This item resets the style sheet to its defaults, the same call the unattached
        ' PorDefectoToolStripMenuItem_Click makes.
        Posa_Default_EstilCSS()
    End Sub
End Class
