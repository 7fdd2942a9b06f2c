' Manages a content-selection page in the embedded browser ctrlWEB, plus a few toolbar and menu
' actions. ShowFormularioSelContent builds the page from a configuration template, marking
' checkboxes from SelContent (indexes 0 to 64) and SelContentProb (1 to NumProblemes).
' AplicaSelContent later reads the same checkbox ids back from the rendered DOM into those arrays.
' Either method can run first, but reading back only finds the boxes once the page is loaded.
' Separately, a usage-time check navigates the webRUN browser to a page whose file name encodes
' elapsed time, using TimeAppLastMinutos and TimeAppLastHoras so each step is reported once.
Imports System.IO.Directory
Imports System.Diagnostics
Imports System.Threading.Thread
Imports SelveRen.My.Resources

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Aplica el estado actual de la tabla de contenido abierta en esta aplicacion
    ''' </summary>
    Private Sub AplicaSelContent()
        ' Reads the checkbox state from whatever document ctrlWEB currently holds, so the
        ' selection page must already be loaded for the ids below to exist.
        Dim HTMLdoc As HtmlDocument = Me.ctrlWEB.Document
        Dim i As Integer = 0

        Try
            If HTMLdoc Is Nothing = False Then
                Try
                    i = 0
                    While i <= 64
                        ' GetAttribute returns the text "True" or "False", which CBool converts.
                        ' If an id is missing, Item returns Nothing and the call throws. The inner
                        ' Catch then shows the message and skips both remaining loops, leaving
                        ' later entries unchanged, but the save and index steps still run.
                        If CBool(HTMLdoc.All.Item("$selcontent" & i & "$").GetAttribute("checked")) = True Then
                            ' A checked box stores Ocultar = 1, and ShowFormularioSelContent
                            ' writes "checked" back for exactly that value, so the round trip
                            ' keeps the same meaning.
                            SelContent(i).Ocultar = 1
                        Else
                            SelContent(i).Ocultar = 0
                        End If
                        i += 1
                    End While
                    For i = 1 To NumProblemes
                        If CBool(HTMLdoc.All.Item("$selcontentprob" & i & "$").GetAttribute("checked")) = True Then
                            SelContentProb(i) = 1
                        Else
                            SelContentProb(i) = 0
                        End If
                    Next
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "GarvaTia Física")
                End Try
                Try
                    ' UserActual is counted from 1 while MatUsuarios is indexed from 0, hence the
                    ' subtraction.
                    Agregar_OpcionesSelContent(MatUsuarios(UserActual - 1))
                Catch ex As Exception

                End Try
                Try
                    ' Reloads the index view after saving so the new selection takes effect;
                    ' failures here are ignored.
                    Visita_Index()
                Catch ex As Exception

                End Try


            Else
                'no puede aplicar canbios en la tv por que no esta cargada
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "GarvaTia Física")
        End Try
    End Sub

    ''' <summary>
    ''' Muestra la pagina web que contiene el boton y enlace para acceder al diseñador de contenidos
    ''' </summary>
    Private Sub ShowFormularioSelContent()
        Dim i As Integer = 0
        Dim pagini As String = ""


        Try
            ' The browsers are rebuilt before anything else, even if the checks below then exit.
            TornaCrear_WebBrowsers()
        Catch ex As Exception

        End Try

        Try
            ' Selection cannot be changed while an exam is running; the method leaves before
            ' touching the browser.
            If ExamenEnCurso <> 0 Then MsgBox(Texte164, MsgBoxStyle.Exclamation, Texte165) : Exit Sub
            If UserActual = 1 Then
                ' User number 1 is refused with a message instead of being shown the page.
                MsgBox(Texte261, MsgBoxStyle.Information, Texte262)
                'elige Opciones -> seleccionar usuario
                Exit Sub
            End If


            Cursor.Current = Cursors.WaitCursor
            ' An empty template means nothing is displayed and the current page stays as it is.
            pagini = GetConfigOtros(6)
            If pagini <> "" Then
                ' The page-position trackers are reset because the browser content is about to be
                ' replaced by a generated page.
                IndexPagAct = -7
                IndexPagSeg = 0
                IndexPagAnt = 0
                pagini = Replace(pagini, "cdLinkAyudaSelContent", URLHomeAppWEBPage & "help_selcontent.htm")
                Dim strLinkSelecProb = ""
                For i = 1 To NumProblemes
                    ' Each problem checkbox is emitted with the literal placeholder
                    ' "$chekprob{i}$" inside the tag. For i = 3 this gives id "$selcontentprob3$"
                    ' and placeholder "$chekprob3$", which the loop at 111 later turns into
                    ' "checked" or nothing. That loop therefore has to run after this text is
                    ' inserted at 93.
                    strLinkSelecProb &= "<input type=""checkbox"" id=""$selcontentprob" & i & "$"" onclick="""" " & "$chekprob" & i & "$" & ">" & i & " | "
                Next
                pagini = Replace(pagini, "$linksselproblemas$", strLinkSelecProb)
                Try
                    i = 0
                    While i <= 64
                        If SelContent(i).Ocultar = 1 Then

                            ' Placeholders such as "$chek1$" cannot match inside "$chek10$" or
                            ' "$chekprob1$" because of the closing and following characters, so
                            ' each index replaces only its own marker.
                            pagini = Replace(pagini, "$chek" & i & "$", "checked")
                        Else
                            pagini = Replace(pagini, "$chek" & i & "$", "")
                        End If
                        i += 1
                    End While
                Catch ex As Exception

                End Try


                Try
                    For i = 1 To NumProblemes
                        If SelContentProb(i) = 1 Then

                            pagini = Replace(pagini, "$chekprob" & i & "$", "checked")
                        Else
                            pagini = Replace(pagini, "$chekprob" & i & "$", "")
                        End If

                    Next
                Catch ex As Exception

                End Try


                ' Further placeholder substitution happens only after the checkbox markers are
                ' resolved, and the result is assigned as DocumentText rather than navigated to.
                pagini = ReemplazaValoresSegunAcc(pagini)
                pagini = ReemplazarRutas(pagini)

                Me.ctrlWEB.DocumentText = pagini
            End If

            Cursor.Current = Cursors.Default
        Catch ex As Exception


        End Try
    End Sub

    Private Sub SeleccionarElContenidoAMostrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarElContenidoAMostrarToolStripMenuItem.Click
        ShowFormularioSelContent()
    End Sub
    Private Sub ToolStripButtonCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonCalc.Click
        AbrirCalculadora()
    End Sub


    ''' <summary>
    ''' Abre la calculadora
    ''' </summary>
    Private Sub AbrirCalculadora()
        Try
            ' If the executable cannot be started, the error is swallowed and nothing is shown.
            Process.Start("calc.exe")
        Catch ex As Exception

        End Try
    End Sub


    Private Sub PáginaNºXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PáginaNºXToolStripMenuItem.Click
        IrPaginaTeoriaX()
    End Sub

    Private Sub IrPaginaTeoriaX()
        Dim sel As String
        Try
            ' InputBox returns an empty string on cancel, which the Trim check below treats as no
            ' choice.
            sel = InputBox(Texte282 & " [1-" & NumPagTeo & "]:", Texte281)
            If sel.Trim <> "" Then
                If IsNumeric(sel.Trim) = True Then
                    ' Only values from 1 to NumPagTeo are accepted. With NumPagTeo = 20, " 7 "
                    ' opens page 7, while "0" or "21" does nothing. IsNumeric also accepts "3.6",
                    ' which CInt rounds to 4, and an overflowing number throws into the empty
                    ' Catch.
                    If CInt(sel.Trim) <= NumPagTeo And CInt(sel.Trim) > 0 Then
                        Visita_Pagina_Teoria_X(CInt(sel.Trim))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctrlWEB_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrlWEB.StatusTextChanged
        Try
            ' External http links hovered in the page are shown in the status label. Texts that
            ' are internal markers, or that do not start with "http:", leave the label unchanged.
            If EsLinkIntern(ctrlWEB.StatusText) = False And ctrlWEB.StatusText.StartsWith("http:") = True Then
                LabStatus.Text = ctrlWEB.StatusText
                LabStatus.ToolTipText = ctrlWEB.StatusText
            ElseIf ctrlWEB.StatusText = "" Then
                ' An empty status text means the pointer left a link, so the label returns to the
                ' application's own saved status message.
                LabStatus.Text = sStatusTextActual
                LabStatus.ToolTipText = sStatusTextActual
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub webRUN_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles webRUN.Navigating

    End Sub

    Private Sub ComprovaTempsUs(ByVal IniTime As Date, ByRef iHoras As Integer, ByRef iMinutos As Integer)
        Dim ActTime As Date = Now
        Dim iDif As TimeSpan

        Try
            ' Duration keeps the span positive if the clock went back. TotalHours includes whole
            ' days, so 25 hours of use gives iHoras = 25.
            iDif = ActTime.Subtract(IniTime).Duration
            iHoras = CInt(Math.Floor(iDif.TotalHours))
            ' Minutes is only the minute component (0 to 59), not total minutes. For example, 1 h
            ' 20 min gives iHoras = 1 and iMinutos = 20.
            iMinutos = iDif.Minutes
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RUNwebSeguntiempoUsoApp()
        Dim iHoras As Integer
        Dim sPagina As String = ""
        Dim sCabeHoras As String = "0"
        Dim iMinutos As Integer
        Dim bTimeOut As Boolean

        iHoras = 0
        iMinutos = 0
        bTimeOut = False
        Try
            ComprovaTempsUs(TimeIniApp, iHoras, iMinutos)
            ' During the first hour, each quarter (15, 30 and 45 minutes) is reported once, using
            ' the codes "025", "050" and "075". TimeAppLastMinutos stops the same quarter from
            ' firing again: at 20 min the first call sets "025", and a call at 22 min finds 15
            ' already stored and sets no timeout.
            If iHoras = 0 Then
                If iMinutos >= 15 And iMinutos < 30 Then
                    If TimeAppLastMinutos <> 15 Then
                        bTimeOut = True
                        sCabeHoras = "025"
                        TimeAppLastMinutos = 15
                    End If
                ElseIf iMinutos >= 30 And iMinutos < 45 Then
                    If TimeAppLastMinutos <> 30 Then
                        bTimeOut = True
                        sCabeHoras = "050"
                        TimeAppLastMinutos = 30
                    End If
                ElseIf iMinutos >= 45 And iMinutos < 60 Then
                    If TimeAppLastMinutos <> 45 Then
                        bTimeOut = True
                        sCabeHoras = "075"
                        TimeAppLastMinutos = 45
                    End If
                ElseIf TimeAppLastMinutos <> 0 Then
                    bTimeOut = True
                    sCabeHoras = "000"
                    TimeAppLastMinutos = 0
                End If
            Else
                ' From the first full hour on, the hour count itself becomes the code, e.g. "3",
                ' and TimeAppLastHoras decides whether it is new.
                sCabeHoras = iHoras
            End If

            ' And binds tighter than Or, so this reads (hour changed Or (hour is 0 And a quarter
            ' fired)) And hours below 10. Nothing is reported from 10 hours on.
            If (iHoras <> TimeAppLastHoras Or iHoras = 0 And bTimeOut = True) And iHoras < 10 Then
                TimeAppLastHoras = iHoras
                Try
                    If My.Computer.Network.IsAvailable = True And NotUseWebAnalytics = 0 Then
                        sPagina = URLTimeRunWEBPage
                        ' The time code is inserted before the extension. A base URL ending in
                        ' "page.htm" with code "050" becomes "page_050.htm". Replace changes every
                        ' ".htm" in the URL, not just the last one.
                        sPagina = Replace(sPagina, ".htm", "_" & sCabeHoras & ".htm")
                        ' Navigation is skipped when the network is unavailable or
                        ' NotUseWebAnalytics is nonzero. TimeAppLastHoras has already been updated
                        ' at that point, so a skipped report is not retried for that hour.
                        Me.webRUN.Navigate(sPagina)
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Function EsLinkIntern(ByVal InLink As String) As Boolean
        Dim bEsLinkIntern As Boolean = False
        Dim itmp As Integer = 0
        Try
            If InLink <> "" Then
                ' InStr returns a 1-based position or 0, so the running sum is positive if any
                ' marker occurs anywhere in the text. The search runs on ctrlWEB.StatusText, which
                ' is what the caller at 180 passes as InLink; InLink itself only decides whether
                ' the search runs at all.
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_linkintern_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_linknolineal_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_entregar_valdavio.www", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_abandonar_valdavio.www", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_showprob", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_linkpagant_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_linkpagseg_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_linkpagini_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_linkpagind_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_showlistprob_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_showusers_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_newexamen_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_showestad_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_errorprob", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_enviarcoments_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_enviardudas_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_aplicaselcontent_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_selcontentshowall_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_selcontenthideall_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_selcontentshowallprob_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_selcontenthideallprob_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_verexamen_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_listadoexamenes_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_repeatprob_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_delexamen_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_delallexamen_valdavio.com", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_showeula_valdavio.com/", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_enviarcomentsperemail_valdavio.com/", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_enviardudasperemail_valdavio.com/", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_reloadxmlini_valdavio.com/", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_fechacaducidad_valdavio.com/", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_showformdoubt_valdavio.com/", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "http://www.valdavio_showformthink_valdavio.com/", CompareMethod.Text)
                ' A text containing "#cancelnavacc" also contains "#cancelnav" and adds to the sum
                ' twice. That makes no difference, since only a value above zero matters.
                itmp += InStr(ctrlWEB.StatusText, "#cancelnavacc", CompareMethod.Text)
                itmp += InStr(ctrlWEB.StatusText, "#cancelnav", CompareMethod.Text)

                If itmp > 0 Then bEsLinkIntern = True
            End If

        Catch ex As Exception

        End Try
        ' An empty input, or any exception while searching, returns False.
        Return bEsLinkIntern
    End Function
End Class
