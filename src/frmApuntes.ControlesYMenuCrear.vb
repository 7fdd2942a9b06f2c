' Adds to the frmApuntes editor the handlers that insert HTML snippets and conditional markup
' blocks into the txtCodi text box, along with toggles that simulate viewing conditions in the
' preview. Most menu and toolbar clicks pass to a private insert routine that follows one pattern:
' call SaveUndoRedo, store the selection start and length in SelT and SelL, replace the selection
' with a snippet or wrap a snippet around it, move the caret or reselect, then call SaveUndoRedo
' again. Snippets come from string literals, from modAccess templates or from My.Resources texts.
' Numbered snippets first scan the existing text for an unused identifier. The Simular toggles
' flip a 0/1 flag, mirror it in their menu check mark and call Visualitza to redraw the preview,
' and exceptions are caught and ignored throughout.
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

#Region "Insertar Widgets"
    ''' <summary>
    ''' Inserts a text input tag in place of the selection, using the selected text as its value
    ''' attribute, or "textbox" when nothing is selected, and leaves the caret just after the new
    ''' tag.
    ''' </summary>
    Private Sub InsertTextBox()
        Dim mText As String = ""
        Try
            If txtCodi.SelectedText <> "" Then
                mText = txtCodi.SelectedText
            Else
                mText = "textbox"
            End If
            ' The doubled quotes in the literal produce single quotes in the output, so with abc
            ' selected the result is <input type="text" id="" size="10" maxlength="20"
            ' value="abc">.
            Dim Nou As String = "<" & "input type=""text"" id="""" size=""10"" maxlength=""20"" value=""" & mText & """" & ">"
            ' SaveUndoRedo is called on both sides of the edit, the same pairing the other insert
            ' routines in this file use, so the undo history sees the text before and after the
            ' insertion.
            SaveUndoRedo()
            ' SelT and SelL must be read before SelectedText is assigned, because that assignment
            ' moves the caret; SelT is the anchor for the final caret position.
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = Nou
            ' Example: with SelT 40 and a 60-character tag, the caret lands at 100, right after
            ' the closing >.
            txtCodi.SelectionStart = SelT + Len(Nou)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a textarea with 20 columns, 6 rows and an empty title, then reselects
    ''' the original text so it stays highlighted between the opening and closing tags.
    ''' </summary>
    Private Sub InsertTextArea()
        Try
            Dim Nou As String = "<" & "textarea cols=" & """" & "20" & """" & " rows=" & """" & "6" & """" & " title=" & """" & """" & ">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            ' With nothing selected, this produces an empty textarea pair and SelL is 0, which
            ' leaves the caret between the two tags.
            txtCodi.SelectedText = Nou & txtCodi.SelectedText & "</textarea>"
            ' Offsetting by Len(Nou) skips the opening tag, and restoring SelL selects the same
            ' characters that were selected before the wrap.
            txtCodi.SelectionStart = SelT + Len(Nou)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' These click handlers only pass to the matching insert routine, so a new control entry needs
    ''' a handler of this shape plus its routine.
    ''' </summary>
    Private Sub ButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonToolStripMenuItem.Click
        InsertInputButton()
    End Sub

    Private Sub TextBoxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxToolStripMenuItem.Click
        InsertTextBox()
    End Sub

    Private Sub RadioButtonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonToolStripMenuItem.Click
        InsertRadio()
    End Sub

    Private Sub CheckboxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckboxToolStripMenuItem.Click
        InsertCheckBox()
    End Sub

    Private Sub TextAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAreaToolStripMenuItem.Click
        InsertTextArea()
    End Sub

    ''' <summary>
    ''' Opens the style editor as a modal dialog owned by this form and, after it closes, refreshes
    ''' the preview when TipoVista is 1 or 3.
    ''' </summary>
    Private Sub AbreEditorMisEstilos()
        Dim mFrmES As New frmEditorEstilosCSS
        Try
            ' The wait cursor covers the time spent creating and showing the dialog.
            Cursor.Current = Cursors.WaitCursor
            frmEditorMisEstilos.StartPosition = FormStartPosition.CenterScreen
            ' ShowDialog returns only once the dialog closes, so the Dispose that follows runs
            ' after the user has finished editing styles.
            frmEditorMisEstilos.ShowDialog(Me)
            frmEditorMisEstilos.Dispose()
        Catch ex As Exception
        End Try
        ' A separate Try lets the preview refresh still run when showing or disposing the dialog
        ' throws.
        Try
            ' Only view modes 1 and 3 redraw the preview; any other TipoVista value leaves it as
            ' it was.
            If TipoVista = 1 Or TipoVista = 3 Then
                Visualitza()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        AbreEditorMisEstilos()
    End Sub

    ''' <summary>
    ''' Inserts a tooltip snippet read from configuration: Index 1 reads GetConfigOtros(4) with the
    ''' ShowToolTip prefix, and Index 2 reads GetConfigOtros(5) with the mToolTip prefix. The
    ''' snippet is numbered so its names do not clash with tooltips already in the text.
    ''' </summary>
    Private Sub InsertarToolTip(ByVal Index As Integer)
        Dim mCodi As String = ""
        Dim mCont As Integer = 0
        Dim mVar As String = ""
        Try
            Select Case Index
                Case 1
                    mCodi = modAccess.GetConfigOtros(4) 'Tooltip on click
                Case 2
                    mCodi = modAccess.GetConfigOtros(5) 'toolTip
            End Select
            ' Counts up from 1 until the prefix plus the number no longer occurs anywhere in
            ' txtCodi, ignoring case. For example, with mToolTip1 and mToolTip2 present, Index 2
            ' stops at 3. The search matches substrings, and the loop ends at 100 even if that
            ' name is already in use.
            Do
                mCont = mCont + 1
                Select Case Index
                    Case 1
                        mVar = "ShowToolTip" & mCont
                    Case 2
                        mVar = "mToolTip" & mCont
                End Select
            Loop Until InStr(txtCodi.Text, mVar, CompareMethod.Text) <= 0 Or mCont >= 100
            ' Every cdNum placeholder in the template receives the chosen number, so all names
            ' inside one inserted tooltip share it.
            mCodi = Replace(mCodi, "cdNum", "" & mCont)
            ' Marker comment lines are placed before and after the snippet, each on its own line,
            ' so the whole block stands apart in the source.
            mCodi = vbCrLf & "<!------------ ToolTip code ------------>" & vbCrLf & mCodi
            mCodi = mCodi & vbCrLf & "<!---------- End ToolTip code ---------->" & vbCrLf
            If mCodi <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                txtCodi.SelectedText = mCodi
                ' The caret returns to the start of the inserted block instead of moving past it.
                txtCodi.SelectionStart = SelT
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolTipOnClickToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipOnClickToolStripMenuItem.Click
        InsertarToolTip(1)
    End Sub

    Private Sub ToolTipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipToolStripMenuItem.Click
        InsertarToolTip(2)
    End Sub

    Private Sub LABELToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LABELToolStripMenuItem.Click
        InsertLabel()
    End Sub

    Private Sub CampoDeOpcionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CampoDeOpcionesToolStripMenuItem.Click
        InsertFieldSet()
    End Sub

    ''' <summary>
    ''' Wraps the selection in a fieldset whose left-aligned legend text comes from resource
    ''' Texte247, then reselects the wrapped text just after the fieldset and legend opening.
    ''' </summary>
    Private Sub InsertFieldSet()
        Try
            Dim Nou As String = "<" & "fieldset><legend align=""left"">" & My.Resources.Texte247 & "</legend>"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = Nou & txtCodi.SelectedText & "</fieldset>"
            txtCodi.SelectionStart = SelT + Len(Nou)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BUTTONToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUTTONToolStripMenuItem1.Click
        InsertButton()
    End Sub

    ''' <summary>
    ''' Wraps the selection in a button element with empty type, name and value attributes and keeps
    ''' the wrapped text selected inside it.
    ''' </summary>
    Private Sub InsertButton()
        Try
            Dim Nou As String = "<" & "button type="""" name="""" value="""">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = Nou & txtCodi.SelectedText & "</button>"
            txtCodi.SelectionStart = SelT + Len(Nou)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionToolStripMenuItem.Click
        InsertOption()
    End Sub

    ''' <summary>
    ''' Replaces the selection with a SELECT list of three options, the second one preselected, and
    ''' puts the caret at the start of the list; any selected text is overwritten, not wrapped.
    ''' </summary>
    Private Sub InsertOption()
        Try
            Dim Nou As String = "<" & "SELECT name="""">" & vbCrLf & "<" & "OPTION value="""">Item 1</OPTION>" & vbCrLf & "<" & "OPTION value="""" SELECTED>Item 2" & "</OPTION>" & vbCrLf & "<" & "OPTION value="""">Item 3" & "</OPTION>" & vbCrLf & "</SELECT>"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = Nou
            txtCodi.SelectionStart = SelT
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OptionGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionGroupToolStripMenuItem.Click
        InsertOptionGroup()
    End Sub
    ''' <summary>
    ''' Builds a SELECT with two OPTGROUP sections of three and two items in two statements,
    ''' replaces the selection with it and leaves the caret at its start.
    ''' </summary>
    Private Sub InsertOptionGroup()
        Try
            Dim Nou As String = "<" & "SELECT>" & vbCrLf & "<" & "OPTGROUP LABEL=""Group 1"">" & vbCrLf & "<" & "OPTION>Item 1</OPTION>" & vbCrLf & "<" & "OPTION>Item 2</OPTION>" & vbCrLf & "<" & "OPTION>Item 3</OPTION>" & vbCrLf & "</OPTGROUP>" & vbCrLf
            Nou = Nou & "<" & "OPTGROUP LABEL=""Group 2"">" & vbCrLf & "<" & "OPTION>Item 1</OPTION>" & vbCrLf & "<" & "OPTION>Item 2</OPTION>" & vbCrLf & "</OPTGROUP>" & vbCrLf & "</SELECT>"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = Nou
            txtCodi.SelectionStart = SelT
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a q element. Len("&lt;x&gt;") is 3, the same length as "&lt;q&gt;",
    ''' so the reselected text begins right after the opening tag.
    ''' </summary>
    Private Sub QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<q>" & txtCodi.SelectedText & "</q>"
            txtCodi.SelectionStart = SelT + Len("<x>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AcrónimoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcrónimoToolStripMenuItem1.Click
        Acronimo()
    End Sub

    Private Sub AbreviaturaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbreviaturaToolStripMenuItem1.Click
        Abreviatura()
    End Sub

    Private Sub InternetExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetExplorerToolStripMenuItem.Click
        InsertarRubyTextIE()
    End Sub

    Private Sub W3CRecommendationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles W3CRecommendationToolStripMenuItem.Click
        InsertarRubyTextW3C()
    End Sub

    ''' <summary>
    ''' Rebuilds the preview browser only when its ReadyState name is "Uninitialized". The old
    ''' control is removed from Panel2 and disposed, and a new classWebFlashError is created with
    ''' the same settings. Any other state leaves the existing control untouched.
    ''' </summary>
    Private Sub TornaCrear_WebBrowsers()
        Try
            If webCodi.ReadyState.ToString = "Uninitialized" Then
                Me.SplitContainer1.Panel2.Controls.Remove(webCodi)
                webCodi.Dispose()
                ' The field is reassigned before the control is added, so later code that uses
                ' webCodi reaches the new instance.
                webCodi = New classWebFlashError
                Me.SplitContainer1.Panel2.Controls.Add(webCodi)
                ' Docking after the control is added makes it fill Panel2.
                webCodi.Dock = DockStyle.Fill
                webCodi.ContextMenuStrip = Me.ContextMenuStrip2
                webCodi.AccessibleName = "Vista previa del apunte"
                ' Turning off the browser's own context menu lets ContextMenuStrip2 appear
                ' instead. Suppressing script errors stops page scripts from raising error
                ' dialogs.
                webCodi.IsWebBrowserContextMenuEnabled = False
                webCodi.Name = "webCodi"
                webCodi.ScriptErrorsSuppressed = True
                webCodi.TabIndex = 1
                ' BringToFront places the new control above any other controls in Panel2.
                webCodi.BringToFront()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The Try blocks in these handlers discard any exception raised by the called routine, so a
    ''' failure shows no message.
    ''' </summary>
    Private Sub ToolStripButtonComentario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonComentario.Click
        Try
            InsertarComent()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem.Click
        Try
            Listar_Archivos_de_Usuario()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AñadirUnArchivoAEsteUsuarioToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AñadirUnArchivoAEsteUsuarioToolStripMenuItem1.Click
        Try
            AñadirArchivo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MisEstilosToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles MisEstilosToolStripMenuItem1.Click
        AbreEditorMisEstilos()
    End Sub

    Private Sub InsertarUnaImagenDelProgramaToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles InsertarUnaImagenDelProgramaToolStripMenuItem1.Click
        Try
            InsertarImagenApp()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InsertarUnaImagenDeLosProblemasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertarUnaImagenDeLosProblemasToolStripMenuItem.Click
        Try
            InsertarImagenProbApp()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InsertarUnEnlaceAOtraPáginaToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.Click
        Try
            InsertarEnlaceaPagina()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The "normal mode" entry below calls the routine for a block not visible in accessible mode,
    ''' not one named after normal mode.
    ''' </summary>
    Private Sub BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1.Click
        InsertarBloqueSoloVisibleModoAccesible()
    End Sub



    Private Sub BloqueSóloVisibleParaElModoNormalToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles BloqueSóloVisibleParaElModoNormalToolStripMenuItem1.Click
        InsertarBloqueNOVisibleModoAccesible()
    End Sub

    Private Sub BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem.Click
        InsertarBloqueNOVisibleTotalBlind()
    End Sub

    Private Sub BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem.Click
        InsertarBloqueSoloVisibleTotalBlind()
    End Sub

    Private Sub SimularOpciónParaInvidentesTotalesToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SimularOpciónParaInvidentesTotalesToolStripMenuItem1.Click
        PosaSimulacioTotalBlind()
    End Sub

    Private Sub BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem.Click
        InsertarBloqueNOVisiblePrintVersion()
    End Sub

    Private Sub BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem.Click
        InsertarBloqueSoloVisiblePrintVersion()
    End Sub

    ''' <summary>
    ''' Wraps the selection in a span whose display value is the literal $showwhenprintversion$
    ''' placeholder. Resource text Texte333 goes before the span and Texte334 after it, each on its
    ''' own line.
    ''' </summary>
    Private Sub InsertarBloqueSoloVisiblePrintVersion()
        Dim mVar As String = ""
        Try
            SaveUndoRedo()
            ' The opening tag ends in a line break. mVar is then prefixed with a line break,
            ' Texte333 and another line break, so the wrapped text starts on the line after the
            ' tag.
            mVar = "<span style=""display: $showwhenprintversion$;"">" & vbCrLf
            mVar = vbCrLf & My.Resources.Texte333 & vbCrLf & mVar
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = mVar & txtCodi.SelectedText & vbCrLf & "</span>" & vbCrLf & My.Resources.Texte334 & vbCrLf
            ' mVar ends with the tag's closing > followed by CR and LF, and the new selection
            ' starts 3 characters before that end, with the original length SelL.
            txtCodi.SelectionStart = SelT + Len(mVar) - 3
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as the print-visible block, but the span uses $hidewhenprintversion$ and the
    ''' frame texts are Texte331 and Texte332.
    ''' </summary>
    Private Sub InsertarBloqueNOVisiblePrintVersion()
        Dim mVar As String = ""
        Try
            SaveUndoRedo()
            mVar = "<span style=""display: $hidewhenprintversion$;"">" & vbCrLf
            mVar = vbCrLf & My.Resources.Texte331 & vbCrLf & mVar
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = mVar & txtCodi.SelectedText & vbCrLf & "</span>" & vbCrLf & My.Resources.Texte332 & vbCrLf
            txtCodi.SelectionStart = SelT + Len(mVar) - 3
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SimularOpciónVersiónParaImprimirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SimularOpciónVersiónParaImprimirToolStripMenuItem.Click
        PosaSimulacioPrintVersion()
    End Sub

    ''' <summary>
    ''' Toggles SimularPrintVersion between 0 and 1, keeps the menu check mark in step and redraws
    ''' the preview. Any non-zero value is treated as on and reset to 0.
    ''' </summary>
    Private Sub PosaSimulacioPrintVersion()
        Try
            If SimularPrintVersion = 0 Then
                SimularPrintVersion = 1
                SimularOpciónVersiónParaImprimirToolStripMenuItem.Checked = True
            Else
                SimularPrintVersion = 0
                SimularOpciónVersiónParaImprimirToolStripMenuItem.Checked = False
            End If
            Visualitza()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InsertarUnaEcuaciónDelProgramaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertarUnaEcuaciónDelProgramaToolStripMenuItem.Click
        InsertarEcuacionApp()
    End Sub

    Private Sub InsertarUnaFórmulaDelProgramaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertarUnaFórmulaDelProgramaToolStripMenuItem.Click
        InsertarFormulaApp()
    End Sub

    ''' <summary>
    ''' Same wrapping as the print-version blocks, using the $hidewhennoinet$ placeholder framed by
    ''' Texte253 and Texte254.
    ''' </summary>
    Private Sub InsertarBloqueOcultoSINConexion()
        Dim mVar As String = ""
        Try
            SaveUndoRedo()
            mVar = "<span style=""display: $hidewhennoinet$;"">" & vbCrLf
            mVar = vbCrLf & My.Resources.Texte253 & vbCrLf & mVar
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = mVar & txtCodi.SelectedText & vbCrLf & "</span>" & vbCrLf & My.Resources.Texte254 & vbCrLf
            txtCodi.SelectionStart = SelT + Len(mVar) - 3
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Visible counterpart of the block above, using $showwhennoinet$ framed by Texte255 and
    ''' Texte256.
    ''' </summary>
    Private Sub InsertarBloqueVisibleSINConexion()
        Dim mVar As String = ""
        Try
            SaveUndoRedo()
            mVar = "<span style=""display: $showwhennoinet$;"">" & vbCrLf
            mVar = vbCrLf & My.Resources.Texte255 & vbCrLf & mVar
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = mVar & txtCodi.SelectedText & vbCrLf & "</span>" & vbCrLf & My.Resources.Texte256 & vbCrLf
            txtCodi.SelectionStart = SelT + Len(mVar) - 3
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub BloqueOcultoSINConexiónAInternetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloqueOcultoSINConexiónAInternetToolStripMenuItem.Click
        InsertarBloqueOcultoSINConexion()
    End Sub

    Private Sub BloqueVisibleSINConexiónAInternetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloqueVisibleSINConexiónAInternetToolStripMenuItem.Click
        InsertarBloqueVisibleSINConexion()
    End Sub

    Private Sub SimularQueNoHayConexiónAInternetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SimularQueNoHayConexiónAInternetToolStripMenuItem.Click
        PosaSimulacioConexioInternet()
    End Sub

    ''' <summary>
    ''' Flips SimularNoINet between 0 and 1, syncs its menu check mark and calls Visualitza so the
    ''' preview reflects the simulated loss of connection.
    ''' </summary>
    Private Sub PosaSimulacioConexioInternet()
        Try
            If SimularNoINet = 0 Then
                SimularNoINet = 1
                SimularQueNoHayConexiónAInternetToolStripMenuItem.Checked = True
            Else
                SimularNoINet = 0
                SimularQueNoHayConexiónAInternetToolStripMenuItem.Checked = False
            End If
            Visualitza()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Flips SimularTotalBlind between 0 and 1 in the same way, updating the menu check mark and
    ''' redrawing the preview.
    ''' </summary>
    Private Sub PosaSimulacioTotalBlind()
        Try
            If SimularTotalBlind = 0 Then
                SimularTotalBlind = 1
                SimularOpciónParaInvidentesTotalesToolStripMenuItem1.Checked = True
            Else
                SimularTotalBlind = 0
                SimularOpciónParaInvidentesTotalesToolStripMenuItem1.Checked = False
            End If
            Visualitza()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Appends the theory-style template from GetEstilosTeoria(Index) after the selected text, then
    ''' places the caret mErr characters before the end of the template so it lands inside the
    ''' inserted markup.
    ''' </summary>
    Private Sub InsertarEstiloTeoria(ByVal Index As Integer)
        Dim mCodi As String = ""
        Dim mErr As Integer = 0
        Try
            mCodi = modAccess.GetEstilosTeoria(Index)
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            ' The selection is kept and the template follows it with a trailing CRLF; nothing is
            ' wrapped around the selected text.
            txtCodi.SelectedText = txtCodi.SelectedText & mCodi & vbCrLf
            ' Each index has its own backward offset. Indexes outside 1 to 9 leave mErr at 0,
            ' which puts the caret at the end of the template, before the CRLF.
            Select Case Index
                Case 1 'TITULO
                    mErr = 5
                Case 2 'CAJA TEXTO
                    mErr = 6
                Case 3 'TEXTO
                    mErr = 5

                Case 4
                    mErr = 5
                Case 5
                    mErr = 15
                Case 6
                    mErr = 1
                Case 7
                    mErr = 3
                Case 8
                    mErr = 3
                Case 9
                    mErr = 2
            End Select
            ' Example: with SelT 10, SelL 4, a 30-character template and Index 2, the caret goes
            ' to 10+4+30-6 = 38, six characters before the end of the template.
            txtCodi.SelectionStart = SelT + SelL + Len(mCodi) - mErr
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Wraps the selection in a span with class CSSResalte01 and reselects the wrapped text by
    ''' skipping the length of the opening tag.
    ''' </summary>
    Private Sub InsertarEstiloTeoria_Resalte()
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<span class=""CSSResalte01"">" & txtCodi.SelectedText & "</span>"
            txtCodi.SelectionStart = SelT + Len("<span class=""CSSResalte01"">")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ResalteTextoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ResalteTextoToolStripMenuItem.Click
        InsertarEstiloTeoria_Resalte()
    End Sub

    ''' <summary>
    ''' Wraps the selection in an anchor with empty href, alt and title attributes and target set to
    ''' the literal $optionteoext$, then reselects the wrapped text after the opening tag.
    ''' </summary>
    Private Sub InsertarEstiloTeoria_Enlace()
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<a href="""" target=""$optionteoext$"" alt="""" title="""">" & txtCodi.SelectedText & "</a>"
            txtCodi.SelectionStart = SelT + Len("<a href="""" target=""$optionteoext$"" alt="""" title="""">")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnlaceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnlaceToolStripMenuItem.Click
        InsertarEstiloTeoria_Enlace()
    End Sub

    ''' <summary>
    ''' The handlers below use indexes 1, 2, 3, 5, 6, 7 and 9; none of them passes 4 or 8.
    ''' </summary>
    Private Sub TítuloToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TítuloToolStripMenuItem.Click
        InsertarEstiloTeoria(1)
    End Sub

    Private Sub CajaTextoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CajaTextoToolStripMenuItem.Click
        InsertarEstiloTeoria(2)
    End Sub

    Private Sub TextoToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles TextoToolStripMenuItem1.Click
        InsertarEstiloTeoria(3)
    End Sub

    Private Sub ImágenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImágenToolStripMenuItem.Click
        InsertarEstiloTeoria(5)
    End Sub

    Private Sub EcuaciónToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EcuaciónToolStripMenuItem.Click
        InsertarEstiloTeoria(6)
    End Sub

    Private Sub ResalteEcuaciónToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ResalteEcuaciónToolStripMenuItem.Click
        InsertarEstiloTeoria(7)
    End Sub

    Private Sub EspacioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EspacioToolStripMenuItem.Click
        InsertarEstiloTeoria(9)
    End Sub

    ''' <summary>
    ''' Shows the audio/video dialog and then inserts whatever markup it left in TAGInsertarIMG in
    ''' place of the selection.
    ''' </summary>
    Private Sub InsertarAudioVideo()
        Try
            ' TAGInsertarIMG is cleared first, so a dialog that closes without setting it makes
            ' the second block insert nothing.
            TAGInsertarIMG = ""
            frmAddAudioVideo.StartPosition = FormStartPosition.CenterParent
            frmAddAudioVideo.ShowDialog(Me)
            frmAddAudioVideo.Dispose()
        Catch ex As Exception
        End Try
        ' Kept in its own Try so an error from the dialog does not skip the insertion step.
        Try
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                txtCodi.SelectedText = TAGInsertarIMG
                ' The caret goes right after the inserted markup, for example to 75 when SelT is
                ' 20 and the markup is 55 characters long.
                txtCodi.SelectionStart = SelT + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem4.Click
        InsertarAudioVideo()
    End Sub

    ''' <summary>
    ''' Inserts a multiple-choice exercise from GetEstilosTeoria(10), numbered with the first N for
    ''' which textosolAN does not yet occur in the text, with N capped at 100.
    ''' </summary>
    Private Sub EjercicioDeOpcionesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EjercicioDeOpcionesToolStripMenuItem.Click
        Dim mCont As Integer = 0
        Dim Trobat As String = ""
        Dim mOut As String = ""
        Try
            Do
                mCont = mCont + 1
                Trobat = "textosolA" & mCont
            Loop Until InStr(txtCodi.Text, Trobat, CompareMethod.Text) <= 0 Or mCont >= 100
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            mOut = modAccess.GetEstilosTeoria(10)
            ' With N = 2, $numejer$ becomes 2 and each of textosolA through textosolD gains the
            ' suffix 2, so the exercise's names stay distinct from earlier exercises.
            mOut = Replace(mOut, "$numejer$", "" & mCont)
            mOut = Replace(mOut, "textosolA", "textosolA" & mCont)
            mOut = Replace(mOut, "textosolB", "textosolB" & mCont)
            mOut = Replace(mOut, "textosolC", "textosolC" & mCont)
            mOut = Replace(mOut, "textosolD", "textosolD" & mCont)
            ' The selection is read again just before the insertion; the new selection then starts
            ' at the beginning of the inserted block with the earlier length SelL.
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = mOut
            txtCodi.SelectionStart = SelT
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

End Class
