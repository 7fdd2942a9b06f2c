' Edits one user's note for the current page and shows a live HTML preview of it. On load, the
' form fills the insertion menus, sets the title and editor colours, and loads the stored note
' into the code box. It then picks a layout and previews the note. Each text change marks the note
' as modified, drops any redo history left after an undo, and may rebuild the preview. The preview
' wraps the note in a styled page and swaps placeholder tokens according to shared display flags.
' Accepting strips document-level tags, reverses the path substitution and stores the note;
' closing with unsaved edits asks for confirmation first.
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

#Region "Variables"

    '-----------------------------------------------------------

#End Region

#Region "Funciones normales"

    ''' <summary>
    ''' Builds the preview only when the auto-preview flag equals 1, and swallows any error so
    ''' typing is never interrupted by a failed preview.
    ''' </summary>
    Private Sub PreVisualitza()
        Dim strHTML As String = ""

        Try
            If AUTOPreveure = 1 Then Visualitza()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Visualitza()
        Dim strHTML As String = ""

        Try
            ' The browsers are recreated before each page is built; if that fails, the page is
            ' still built and loaded into the existing control.
            TornaCrear_WebBrowsers()
        Catch ex As Exception

        End Try

        Try
            'Carreguem la pàgina
            strHTML = "<html><head>"
            ' The $rutamainusr$ tokens are path placeholders that ReemplazarRutas resolves, so the
            ' header goes through it before the note text is appended.
            strHTML = strHTML & "<link rel='stylesheet' href='$rutamainusr$active.css' type='text/css'>"
            strHTML = strHTML & "<link rel='stylesheet' href='$rutamainusr$apunte.css' type='text/css'>"
            strHTML = strHTML & "<link rel='stylesheet' href='" & DirectoriDataUSR & "MisEstilos.css' type='text/css'>"
            strHTML = strHTML & "</head><body class='CSSCuerpo'>"
            strHTML = strHTML & "<table width='100%'><tr><td width='5%' height='10'></td><td width='90%'></td><td width='5%'></td></tr><tr><td></td><td class='CSSCajaApunte'><div class='CSSTextoApunte'>"
            ' This first pass covers only the header; the second pass near the end also resolves
            ' paths written inside the note text.
            strHTML = ReemplazarRutas(strHTML)
            strHTML = strHTML & txtCodi.Text
            ' Renames every window.close in the note and header so scripts in the note no longer
            ' call that name while shown in the preview.
            strHTML = Replace(strHTML, "window.close", "windov.close")
            strHTML = strHTML & "</div></td><td></td></tr></table></body></html>"

            ' Any cdMostrarMenus token in the note becomes an empty string or a hiding rule, e.g.
            ' style='cdMostrarMenus' turns into style='display: none' when the flag is nonzero.
            If iNOMostrarMenusNavegacion = 0 Then
                strHTML = Replace(strHTML, "cdMostrarMenus", "")
            Else
                strHTML = Replace(strHTML, "cdMostrarMenus", "display: none")
            End If

            ' In accessible mode, show-when-accessible blocks display plainly and
            ' hide-when-accessible blocks stay visible but get a red dashed border, so the author
            ' sees both kinds; outside that mode the border goes on the other kind instead.
            If VersioAccesible = 1 Then
                strHTML = Replace(strHTML, "$showwhenacc$", "inline")
                strHTML = Replace(strHTML, "$hidewhenacc$", "inline; border: 1px; border-style: dashed; border-color: red")
            Else
                strHTML = Replace(strHTML, "$showwhenacc$", "inline; border: 1px; border-style: dashed; border-color: red")
                strHTML = Replace(strHTML, "$hidewhenacc$", "inline")
            End If

            ' Each simulation flag follows the same pattern: at 0 the "show when" blocks get none
            ' and the "hide when" blocks stay inline; any other value swaps them.
            If SimularTotalBlind = 0 Then
                strHTML = Replace(strHTML, "$showwhentotalblind$", "none")
                strHTML = Replace(strHTML, "$hidewhentotalblind$", "inline")
            Else
                strHTML = Replace(strHTML, "$showwhentotalblind$", "inline")
                strHTML = Replace(strHTML, "$hidewhentotalblind$", "none")
            End If

            ' Same swap as above, driven by the print-version simulation flag.
            If SimularPrintVersion = 0 Then
                strHTML = Replace(strHTML, "$showwhenprintversion$", "none")
                strHTML = Replace(strHTML, "$hidewhenprintversion$", "inline")
            Else
                strHTML = Replace(strHTML, "$showwhenprintversion$", "inline")
                strHTML = Replace(strHTML, "$hidewhenprintversion$", "none")
            End If

            ' Same swap as above, driven by the no-internet simulation flag.
            If SimularNoINet = 0 Then
                strHTML = Replace(strHTML, "$showwhennoinet$", "none")
                strHTML = Replace(strHTML, "$hidewhennoinet$", "inline")
            Else
                strHTML = Replace(strHTML, "$showwhennoinet$", "inline")
                strHTML = Replace(strHTML, "$hidewhennoinet$", "none")
            End If

            'Treiem les rutes relatives
            strHTML = ReemplazarRutas(strHTML)

            'Propietats
            webCodi.DocumentText = strHTML

            'Engega color als tags...
            Engega_Color_Tags()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads an empty document so the browser holds a valid page before the first preview is built.
    ''' </summary>
    Private Sub MostraPagBlanc()
        Dim strHTML As String = ""

        Try
            'Carreguem la pàgina
            strHTML = "<html><head></head><body>"
            strHTML = strHTML & "</body></html>"

            webCodi.DocumentText = strHTML
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            AceptarApunte()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: document tags are stripped, then paths are converted back, then the note is
    ''' stored for the current user and page.
    ''' </summary>
    Private Sub AceptarApunte()
        Dim strTempCodi As String

        Cursor.Current = Cursors.WaitCursor

        Try
            strTempCodi = txtCodi.Text
            strTempCodi = Treure_TAGs_NoValids(strTempCodi)
            strTempCodi = ReemplazarRutasINV(strTempCodi)
            ' MatUsuarios is indexed with UserActual - 1, so UserActual counts from 1.
            Agregar_Apunte(MatUsuarios(UserActual - 1), IndexPagAct, strTempCodi)
            ' Setting this before Close makes FormClosing skip the unsaved-changes prompt.
            SurtHaventGuardat = 1
            Me.Close()
        Catch ex As Exception
            ' On failure the form still closes; because the saved flag was not set, the closing
            ' handler asks about unsaved changes.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Records an undo snapshot whenever the editor loses focus.
    ''' </summary>
    Private Sub txtCodi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodi.LostFocus
        Try
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtCodi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodi.TextChanged
        txtCodiCanviat()
    End Sub

    ''' <summary>
    ''' Marks the note as changed and triggers a preview; when bFetUndoRedo is set, the change comes
    ''' from undo or redo itself, so the history is left alone.
    ''' </summary>
    Private Sub txtCodiCanviat()
        Try
            If Not bFetUndoRedo Then
                ' Typing after an undo discards the later entries, e.g. NumUndoRedo 5 and
                ' PosUndoRedo 3 shrink all three arrays to upper bound 3, and redo is disabled.
                If PosUndoRedo < NumUndoRedo Then
                    'Hemos hecho un deshacer y comenzamos una nueva serie. Anulamos las posteriores...
                    NumUndoRedo = PosUndoRedo
                    ReDim Preserve MatUndoRedoText(NumUndoRedo)
                    ReDim Preserve MatUndoRedoSelStart(NumUndoRedo)
                    ReDim Preserve MatUndoRedoSelLen(NumUndoRedo)
                    ToolStripButton26.Enabled = False
                    RehacerToolStripMenuItem.Enabled = False
                End If
            End If

            HiHaCanvis = 1

            ' No preview while NoPreveureAra is nonzero or while the layout shows code only
            ' (TipoVista 2).
            If NoPreveureAra = 0 And TipoVista <> 2 Then PreVisualitza()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmApuntes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Resp As Integer
        Try
            ' The prompt appears only when nothing was saved and there are edits; otherwise Resp
            ' is set to 6, the MsgBox Yes result, so closing goes ahead.
            If SurtHaventGuardat = 0 And HiHaCanvis = 1 Then
                Resp = MsgBox(String.Format(My.Resources.Texte113, MatUsuarios(UserActual - 1)), MsgBoxStyle.YesNo, My.Resources.Texte114)
            Else
                Resp = 6
            End If

            If Resp = 6 Then
                Try
                    ' Stores the window state, position and size for the current user; an error
                    ' here is ignored so the form still closes.
                    Agregar_MidaApuntesForm(MatUsuarios(UserActual - 1), Me.WindowState, Me.Left, Me.Top, Me.Width, Me.Height)
                Catch ex As Exception
                End Try
            Else
                ' Answering No cancels the close and keeps the editor open.
                e.Cancel = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmApuntes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTemp As String = ""

        Try
            ' Each group of menu fills sits in its own Try, so a failure in one group does not
            ' stop the rest of the load.
            Call FillMenuLetrasGriegas()
            Call FillMenuOperadoresMath()
            Call FillMenuRelacionesMath()
            Call FillMenuFlechasMath()
            Call FillMenuFPlusMath()
            Call FillMenuOtrosMath()
        Catch ex As Exception
        End Try

        Try
            Call FillM2PageCSS()
            Call FillM2BackCSS()
            Call FillM2FontCSS()
            Call FillM2TextCSS()
            Call FillM2BorderCSS()
            Call FillM2PaddingCSS()
            Call FillM2AuralCSS()
            Call FillM2SpeechCSS()
        Catch ex As Exception
        End Try

        Try
            'Posem un titol :)
            Select Case IndexPagAct
                Case 1
                    Me.Text = My.Resources.Texte166 & " - " & My.Resources.Texte168
                Case 2
                    Me.Text = My.Resources.Texte166 & " - " & My.Resources.Texte169
                Case Else
                    Me.Text = My.Resources.Texte166 & " - " & My.Resources.Texte167 & " " & (IndexPagAct)
            End Select

            ' Undo and redo start disabled because no history exists yet.
            ToolStripButton26.Enabled = False
            RehacerToolStripMenuItem.Enabled = False
            ToolStripButton25.Enabled = False
            DeshacerToolStripMenuItem.Enabled = False

            'Pagina en blanco
            MostraPagBlanc()

            If ColorearTAGs = 1 Then ActivarColoresEnLosTAGSToolStripMenuItem.Checked = True Else ActivarColoresEnLosTAGSToolStripMenuItem.Checked = False
            If AUTOPreveure = 1 Then AutoPreverToolStripMenuItem.Checked = True Else AutoPreverToolStripMenuItem.Checked = False

            Try
                ' Editor font and colours come from either the normal or the accessible settings,
                ' and the colour menu items mirror the chosen colours.
                If VersioAccesible = 0 Then
                    txtCodi.Font = FontEditorApuntes
                    txtHTML1.Font = txtCodi.Font

                    txtCodi.ForeColor = ColorFontEditor
                    txtHTML1.ForeColor = txtCodi.ForeColor
                    Me.ColorDeLaFuenteDelEditorToolStripMenuItem.ForeColor = ColorFontEditor
                    Me.ColorDeLosTAGsToolStripMenuItem.ForeColor = XColorTAG
                    Me.ColorDeLosAtributosDeLosTAGsToolStripMenuItem.ForeColor = XColorAttTAG
                Else
                    txtCodi.Font = FontEditorApuntesACC
                    txtHTML1.Font = txtCodi.Font

                    txtCodi.ForeColor = ColorFontEditorACC
                    txtHTML1.ForeColor = txtCodi.ForeColor
                    Me.ColorDeLaFuenteDelEditorToolStripMenuItem.ForeColor = ColorFontEditorACC
                    Me.ColorDeLosTAGsToolStripMenuItem.ForeColor = XColorTAGACC
                    Me.ColorDeLosAtributosDeLosTAGsToolStripMenuItem.ForeColor = XColorAttTAGACC
                End If
            Catch ex As Exception
            End Try

            ' An empty stored note leaves the code box empty.
            strTemp = Mostrar_Apunte(MatUsuarios(UserActual - 1), IndexPagAct)
            If strTemp = "" Then
                Me.txtCodi.Text = ""
            Else
                Me.txtCodi.Text = strTemp
            End If

            ' TipoVista 1 shows code and preview, 3 shows only the preview, and 2 or any other
            ' value shows only the code.
            Select Case TipoVista
                Case 1
                    'Mostrem les dues visions habituals...
                    VerCodigoyVista()
                Case 2
                    'Només el codi...
                    VerCodigo()
                Case 3
                    'Només la vista prèvia...
                    VerVista()
                Case Else
                    'Només el codi...
                    VerCodigo()
            End Select

            Try
                If VersioAccesible = 0 Then
                    ' If any of the editor, tag or attribute colours is white, the background
                    ' turns black so that text stays visible.
                    If ColorFontEditor = Color.White Or XColorTAG = Color.White Or XColorAttTAG = Color.White Then
                        Me.txtCodi.BackColor = Color.Black
                    End If
                Else
                    If ColorFontEditorACC = Color.White Or XColorTAGACC = Color.White Or XColorAttTAGACC = Color.White Then
                        Me.txtCodi.BackColor = Color.Black
                    End If
                End If
            Catch ex As Exception
            End Try


            'Provem de desbloquejar l'explorador
            Try
                ' A minimal document is written first, and its failure is ignored, so the preview
                ' below can still load.
                Me.webCodi.DocumentText = "<html></html>"
            Catch ex As Exception
            End Try

            'Previsualitzem
            PreVisualitza()

            ' Refreshes the browser after the preview has been written.
            Me.webCodi.Refresh()

            ' Reset last because assigning txtCodi.Text above fires TextChanged, which sets
            ' HiHaCanvis to 1; without this, closing an untouched note would prompt.
            HiHaCanvis = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes only these exact lowercase tags without attributes, so forms like &lt;BODY&gt; or
    ''' &lt;body class='x'&gt; remain; returns an empty string on error.
    ''' </summary>
    Private Function Treure_TAGs_NoValids(ByVal Texto As String) As String
        Dim strTemp As String

        Try
            strTemp = Texto

            strTemp = Replace(strTemp, "<html>", "")
            strTemp = Replace(strTemp, "</html>", "")
            strTemp = Replace(strTemp, "<body>", "")
            strTemp = Replace(strTemp, "</body>", "")
            strTemp = Replace(strTemp, "<head>", "")
            strTemp = Replace(strTemp, "</head>", "")

            Treure_TAGs_NoValids = strTemp
        Catch ex As Exception
            Treure_TAGs_NoValids = ""
        End Try
    End Function

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' A snapshot before and after the edit lets undo return to the text before the
            ' insertion and still keep the inserted state.
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = txtCodi.SelectedText & "<br>"
            ' The caret lands after the inserted break, e.g. SelT 10 and SelL 4 put it at 18.
            txtCodi.SelectionStart = SelT + SelL + Len("<br>")
            txtCodi.SelectionLength = 0

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            ' The original text stays selected, shifted by the opening tag, e.g. SelT 10 and SelL
            ' 4 give a selection from 13 of length 4.
            txtCodi.SelectedText = "<b>" & txtCodi.SelectedText & "</b>"
            txtCodi.SelectionStart = SelT + Len("<b>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "<i>" & txtCodi.SelectedText & "</i>"
            txtCodi.SelectionStart = SelT + Len("<i>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel6.Click
        Try
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "<b>" & txtCodi.SelectedText & "</b>"
            txtCodi.SelectionStart = SelT + Len("<b>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel7.Click
        Try
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "<i>" & txtCodi.SelectedText & "</i>"
            txtCodi.SelectionStart = SelT + Len("<i>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel8.Click
        Try
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "<u>" & txtCodi.SelectedText & "</u>"
            ' The offset uses a three-character string, the same length as "<u>", so the selection
            ' lines up with the wrapped text.
            txtCodi.SelectionStart = SelT + Len("<x>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click
        Try
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "<p>" & txtCodi.SelectedText & "</p>"
            ' Same wrapping and reselection as the bold button, using paragraph tags.
            txtCodi.SelectionStart = SelT + Len("<p>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current selection into the shared SelT and SelL fields.
    ''' </summary>
    Private Sub ManteSeleccio()
        Try
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
