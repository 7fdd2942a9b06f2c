' Edits the HTML source of a note held in the rich text box txtCodi: menu and toolbar handlers
' wrap or replace the current selection with HTML tags, insert image and marker text chosen
' through modal dialogs, toggle option flags, and recolor tag attributes through the second box
' txtHTML1. Almost every insertion follows the same order: call SaveUndoRedo, record the selection
' start and length in the shared fields SelT and SelL, rewrite SelectedText, move the caret or
' reselect the original text by adding the opening tag's length, then call SaveUndoRedo again.
' Coloring copies txtCodi's text into txtHTML1, colors it there, copies the RTF back and restores
' the caret, with NoPreveureAra set to 1 throughout. The image and marker inserts take their text
' from the shared field TAGInsertarIMG, which the dialog may change before the insertion step
' reads it. Most of the work sits in Try blocks whose Catch is empty, so exceptions are dropped
' without notice.
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

    'Caracteristiques de la zona del Text a Modificar
    ' - txtCodi
    'Caracteristiques de la zona del Preview
    ' - txtHTML1

    'Caracteristiques de la zona Comuna
    ' - NoPreveureAra --> preso d'errors de Pentium

    '--------------------------------------------------------------
    '=========  Funciones para colorear TAGs y Atributos  =========
    '--------------------------------------------------------------

    Private Sub Posa_Color_AttTags(ByRef CTRL As System.Windows.Forms.RichTextBox, ByVal ColorTAG As System.Drawing.Color, ByVal Ini As Integer, ByVal Fin As Integer)
        ' Colors the text inside each pair of single quotes, then inside each pair of double
        ' quotes, within a slice of CTRL's text, and leaves the quote characters themselves
        ' uncolored. Ini is a 1-based start for Mid, and Fin is passed to Mid as a length, not an
        ' end position. Mid counts from 1 and SelectionStart counts from 0, so Ini + j - 1 is the
        ' 0-based index of the character just after the opening quote.
        Dim T As String
        Dim I As Integer
        Dim j As Integer
        Dim Sub_Text As String
        ' A runtime error jumps to ErrCTags and shows a critical message box. The normal way out
        ' is the Exit Sub in the double-quote loop, so the handler is never reached by falling
        ' through.
        On Error GoTo ErrCTags
        'il.lumino quelle comme des folles!
        T = Mid(CTRL.Text, Ini, Fin)
        I = 0
Busca_TAG1:
        Sub_Text = T
        j = InStr(1 + I, Sub_Text, "'")
        If j = 0 Then GoTo Busca_TAG2
        I = InStr(1 + j, Sub_Text, "'")
        If I = 0 Then I = Len(Sub_Text) + 1
        CTRL.SelectionStart = Ini + j - 1
        CTRL.SelectionLength = I - j - 1
        CTRL.SelectionColor = ColorTAG
        GoTo Busca_TAG1

Busca_TAG2:
        I = 0
Busca_TAG3:
        j = InStr(1 + I, T, """")
        If j = 0 Then Exit Sub
        I = InStr(1 + j, T, """")
        If I = 0 Then I = Len(T) + 1
        CTRL.SelectionStart = Ini + j - 1
        CTRL.SelectionLength = I - j - 1
        CTRL.SelectionColor = ColorTAG
        GoTo Busca_TAG3

ErrCTags:
        MsgBox("Error Color TAG", MsgBoxStyle.Critical, "?")

    End Sub

    ''' <summary>
    ''' Recolors txtCodi only while ColorearTAGs is 1. The coloring runs on the separate box
    ''' txtHTML1, and the formatted result is copied back in a single Rtf assignment.
    ''' </summary>
    Private Sub Engega_Color_Tags()
        Dim Sel As Integer
        Try
            If ColorearTAGs = 1 Then
                ' FA COSETES PERQUE NO POT MARXAR ...
                Sel = txtCodi.SelectionStart
                NoPreveureAra = 1
                txtHTML1.Text = txtCodi.Text
                ' VersioAccesible = 0 selects XColorTAG, and any other value selects XColorTAGACC.
                If VersioAccesible = 0 Then
                    Call Posa_Color_Tags(txtHTML1, XColorTAG)
                Else
                    Call Posa_Color_Tags(txtHTML1, XColorTAGACC)
                End If
                ' Copying Rtf rather than Text carries the colors back along with the characters.
                txtCodi.Rtf = txtHTML1.Rtf
                ' Replacing the Rtf resets the selection, so the saved start is put back. The
                ' length is not restored, so a prior selection collapses to a caret.
                txtCodi.SelectionStart = Sel
                NoPreveureAra = 0
            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Runs the same recolor as the Colorea menu item, and does nothing while ColorearTAGs is not
    ''' 1.
    ''' </summary>
    Private Sub ToolStripLabel1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Call Engega_Color_Tags()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ActivarColoresEnLosTAGSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivarColoresEnLosTAGSToolStripMenuItem.Click
        Call ActivaColoresTAG()
    End Sub

    ''' <summary>
    ''' Toggles ColorearTAGs between 1 and 0 and keeps the menu check mark in step. Any value other
    ''' than 1 counts as off and becomes 1. Toggling does not recolor or uncolor the text already in
    ''' txtCodi.
    ''' </summary>
    Private Sub ActivaColoresTAG()
        Try

            If ColorearTAGs = 1 Then
                ColorearTAGs = 0
                ActivarColoresEnLosTAGSToolStripMenuItem.Checked = False
            Else
                ColorearTAGs = 1
                ActivarColoresEnLosTAGSToolStripMenuItem.Checked = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A manual recolor request still depends on the ColorearTAGs flag, so it has no effect while
    ''' coloring is switched off.
    ''' </summary>
    Private Sub ColoreaLosTAGsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColoreaLosTAGsToolStripMenuItem.Click
        Try
            Call Engega_Color_Tags()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any exception raised by AceptarApunte is discarded here, and the form stays open.
    ''' </summary>
    Private Sub AceptarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AceptarToolStripMenuItem.Click
        Try
            Call AceptarApunte()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            Call Visualitza()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The refresh button and ToolStripMenuItem3 both run the same Visualitza call.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try
            Call Visualitza()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub AutoPreverToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoPreverToolStripMenuItem.Click
        Call MenuAutoPrever()
    End Sub

    ''' <summary>
    ''' Uses the same toggle pattern as ActivaColoresTAG, for the AUTOPreveure flag and its menu
    ''' check mark.
    ''' </summary>
    Private Sub MenuAutoPrever()
        Try
            If AUTOPreveure = 1 Then
                AUTOPreveure = 0
                AutoPreverToolStripMenuItem.Checked = False
            Else
                AUTOPreveure = 1
                AutoPreverToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub BuscarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripMenuItem.Click

        ' A new frmBuscar is created on every click and shown modeless, so repeated clicks open
        ' several search windows.
        Dim Buscar As New frmBuscar()

        Try
            Buscar.Show()
        Catch ex As Exception

        End Try

    End Sub


    Private Sub ToolStripLabel9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel9.Click
        Call InsertarEspacioBlanco()
    End Sub

    ''' <summary>
    ''' Replaces the selection with the &amp;nbsp; entity and puts the caret just after it.
    ''' SaveUndoRedo runs both before and after the edit, so the states on both sides are recorded.
    ''' </summary>
    Private Sub InsertarEspacioBlanco()
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "&nbsp;"
            txtCodi.SelectionStart = SelT + Len("&nbsp;")
            txtCodi.SelectionLength = 0
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripLabel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel5.Click
        Call InsertarHR()
    End Sub

    ''' <summary>
    ''' Keeps the selected text and appends an &lt;hr&gt; after it. The selection length only picks
    ''' how many attributes the rule gets: 0, 1, 2, 3, or 4 and more. Example: with two characters
    ''' selected, the text becomes the selection followed by &lt;hr width='100%' size='1'&gt; (26
    ''' characters), and the caret lands at SelT + 2 + 26, just past the tag.
    ''' </summary>
    Private Sub HRSimple()
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            Select Case txtCodi.SelectionLength
                Case 0
                    txtCodi.SelectedText = txtCodi.SelectedText & "<hr>"
                    txtCodi.SelectionStart = SelT + SelL + Len("<hr>")
                Case 1
                    txtCodi.SelectedText = txtCodi.SelectedText & "<hr width='100%'>"
                    txtCodi.SelectionStart = SelT + SelL + Len("<hr width='100%'>")
                Case 2
                    txtCodi.SelectedText = txtCodi.SelectedText & "<hr width='100%' size='1'>"
                    txtCodi.SelectionStart = SelT + SelL + Len("<hr width='100%' size='1'>")
                Case 3
                    txtCodi.SelectedText = txtCodi.SelectedText & "<hr width='100%' size='1' color='black' noshade>"
                    txtCodi.SelectionStart = SelT + SelL + Len("<hr width='100%' size='1' color='black' noshade>")
                Case Else
                    txtCodi.SelectedText = txtCodi.SelectedText & "<hr width='100%' size='1' color='black' align='left' noshade>"
                    txtCodi.SelectionStart = SelT + SelL + Len("<hr width='100%' size='1' color='black' align='left' noshade>")
            End Select
            txtCodi.SelectionLength = 0
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        Call InsertarSaltoLinea()
    End Sub
    ''' <summary>
    ''' Replaces the selection with &lt;br&gt;. The placeholder &lt;xx&gt; is also four characters,
    ''' so the caret ends just after the tag.
    ''' </summary>
    Private Sub InsertarSaltoLinea()
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<br>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = 0
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Wraps the selection in &lt;li&gt; and &lt;/li&gt;, then reselects the original text: SelT +
    ''' 4 skips the opening tag and SelL restores the old length. With nothing selected, this leaves
    ''' an empty pair with the caret between the tags.
    ''' </summary>
    Private Sub ItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<li>" & txtCodi.SelectedText & "</li>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With no selection, an empty list skeleton is inserted over five lines and the caret goes on
    ''' the blank line inside &lt;li&gt;. The offset text &lt;xx&gt;x&lt;xx&gt;x is ten characters,
    ''' one per line break, matching how the rich text box keeps each vbCrLf as a single character.
    ''' SelL is 0 in this branch, so nothing ends up selected. With a selection, only &lt;ul&gt; and
    ''' &lt;/ul&gt; are added and the original text is reselected.
    ''' </summary>
    Private Sub ListaDesordenadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaDesordenadaToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            If txtCodi.SelectionLength = 0 Then
                txtCodi.SelectedText = "<ul>" & vbCrLf & "<li>" & vbCrLf & txtCodi.SelectedText & vbCrLf & "</li>" & vbCrLf & "</ul>"
                txtCodi.SelectionStart = SelT + Len("<xx>x<xx>x")
            Else
                txtCodi.SelectedText = "<ul>" & txtCodi.SelectedText & "</ul>"
                txtCodi.SelectionStart = SelT + Len("<xx>")
            End If
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like the unordered list but with &lt;ol&gt;. The offsets rely on every tag here having
    ''' a two-letter name, so renaming a tag means changing the placeholders too.
    ''' </summary>
    Private Sub ListaOrdenadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaOrdenadaToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            If txtCodi.SelectionLength = 0 Then
                txtCodi.SelectedText = "<ol>" & vbCrLf & "<li>" & vbCrLf & txtCodi.SelectedText & vbCrLf & "</li>" & vbCrLf & "</ol>"
                txtCodi.SelectionStart = SelT + Len("<xx>x<xx>x")
            Else
                txtCodi.SelectedText = "<ol>" & txtCodi.SelectedText & "</ol>"
                txtCodi.SelectionStart = SelT + Len("<xx>")
            End If
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Definition-list variant: an empty selection gets a &lt;dl&gt; holding one &lt;dt&gt; line
    ''' with the caret inside it, and a non-empty selection is wrapped in &lt;dl&gt; alone.
    ''' </summary>
    Private Sub ListaDeDefinicionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaDeDefinicionesToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            If txtCodi.SelectionLength = 0 Then
                txtCodi.SelectedText = "<dl>" & vbCrLf & "<dt>" & vbCrLf & txtCodi.SelectedText & vbCrLf & "</dt>" & vbCrLf & "</dl>"
                txtCodi.SelectionStart = SelT + Len("<xx>x<xx>x")
            Else
                txtCodi.SelectedText = "<dl>" & txtCodi.SelectedText & "</dl>"
                txtCodi.SelectionStart = SelT + Len("<xx>")
            End If
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in &lt;dt&gt; and reselects it, just as the list-item handler does.
    ''' </summary>
    Private Sub ItemDefiniciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemDefiniciónToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<dt>" & txtCodi.SelectedText & "</dt>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FuenteDelEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuenteDelEditorToolStripMenuItem.Click
        Try
            Call Tria_Font_Editor()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColorDeLaFuenteDelEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorDeLaFuenteDelEditorToolStripMenuItem.Click
        Try
            Call Tria_Color_FontEditor()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColorDeLosTAGsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorDeLosTAGsToolStripMenuItem.Click
        Try
            Call Tria_Color_TAGsEditor()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ColorDeLosAtributosDeLosTAGsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorDeLosAtributosDeLosTAGsToolStripMenuItem.Click
        Try
            Call Tria_Color_TAGsAttEditor()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each inline-format handler from here on has one shape: wrap the selection in an opening and
    ''' closing tag, then reselect the original text starting at SelT plus the opening tag's length.
    ''' The placeholder strings only supply that length, so each must match its tag: &lt;strong&gt;
    ''' is 8, &lt;em&gt; and &lt;tt&gt; are 4, &lt;dfn&gt;, &lt;var&gt; and &lt;kbd&gt; are 5, and
    ''' &lt;cite&gt;, &lt;samp&gt; and &lt;code&gt; are 6.
    ''' </summary>
    Private Sub FuerteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuerteToolStripMenuItem1.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<strong>" & txtCodi.SelectedText & "</strong>"
            txtCodi.SelectionStart = SelT + Len("<strong>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub EmfasisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmfasisToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<em>" & txtCodi.SelectedText & "</em>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TeletipoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TeletipoToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<tt>" & txtCodi.SelectedText & "</tt>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CitaToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<cite>" & txtCodi.SelectedText & "</cite>"
            txtCodi.SelectionStart = SelT + Len("<xxxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DefiniciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefiniciónToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<dfn>" & txtCodi.SelectedText & "</dfn>"
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub EjemploToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EjemploToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<samp>" & txtCodi.SelectedText & "</samp>"
            txtCodi.SelectionStart = SelT + Len("<xxxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CódigoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CódigoToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<code>" & txtCodi.SelectedText & "</code>"
            txtCodi.SelectionStart = SelT + Len("<xxxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub VariableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VariableToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<var>" & txtCodi.SelectedText & "</var>"
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TecladoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TecladoToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<kbd>" & txtCodi.SelectedText & "</kbd>"
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the image dialog modally and puts whatever text it leaves in TAGInsertarIMG in place
    ''' of the selection. The field is cleared and ModeInsertarIMG is set to 0 before the dialog
    ''' opens, so closing the dialog without writing a tag inserts nothing.
    ''' </summary>
    Private Sub InsertarImagen()
        Try
            ModeInsertarIMG = 0
            TAGInsertarIMG = ""
            frmInsertarIMG.StartPosition = FormStartPosition.CenterParent
            frmInsertarIMG.ShowDialog(Me)
            ' frmInsertarIMG is the default form instance. Disposing it after the dialog closes
            ' makes the next reference build a fresh form, so no state from the old one is reused.
            frmInsertarIMG.Dispose()
        Catch ex As Exception

        End Try
        ' A second Try keeps the insertion apart from the dialog: if showing the dialog fails, the
        ' current value of TAGInsertarIMG is still inserted when it is not empty.
        Try
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                txtCodi.SelectedText = TAGInsertarIMG
                txtCodi.SelectionStart = SelT + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works like InsertarImagen, but the shared field is preset to the marker $ImgApp$ before
    ''' frmInsertarIMGApp opens, and ModeInsertarIMG is left as it is. The dialog may replace or
    ''' clear the field; if it leaves the field untouched, the marker itself replaces the selection.
    ''' </summary>
    Private Sub InsertarImagenApp()
        Try
            ' PER AFEGIR I TESTEJAR TRE NO PUGUIN VEURE-ho ...
            TAGInsertarIMG = "$ImgApp$"
            frmInsertarIMGApp.StartPosition = FormStartPosition.CenterParent
            frmInsertarIMGApp.ShowDialog(Me)
            frmInsertarIMGApp.Dispose()
        Catch ex As Exception

        End Try
        Try
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                txtCodi.SelectedText = TAGInsertarIMG
                txtCodi.SelectionStart = SelT + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same flow with the $ImgProbApp$ marker. The equation and formula inserts below open this
    ''' same dialog, and only the preset value of TAGInsertarIMG differs between these calls.
    ''' </summary>
    Private Sub InsertarImagenProbApp()
        Try
            ' PER AFEGIR I TESTEJAR TRE NO PUGUIN VEURE-ho ...
            TAGInsertarIMG = "$ImgProbApp$"
            frmInsertarIMGApp.StartPosition = FormStartPosition.CenterParent
            frmInsertarIMGApp.ShowDialog(Me)
            frmInsertarIMGApp.Dispose()
        Catch ex As Exception

        End Try
        Try
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                txtCodi.SelectedText = TAGInsertarIMG
                txtCodi.SelectionStart = SelT + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the image inserts, the equation marker is appended after the selection instead of
    ''' replacing it, and the caret moves past both, to SelT + SelL + the marker length. Example:
    ''' three characters selected at position 10, with $EqApp$ left unchanged (7 characters), put
    ''' the caret at 20.
    ''' </summary>
    Private Sub InsertarEcuacionApp()
        Try
            ' PER AFEGIR I TESTEJAR TRE NO PUGUIN VEURE-ho ...
            TAGInsertarIMG = "$EqApp$"
            frmInsertarIMGApp.StartPosition = FormStartPosition.CenterParent
            frmInsertarIMGApp.ShowDialog(Me)
            frmInsertarIMGApp.Dispose()
        Catch ex As Exception

        End Try
        Try
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                txtCodi.SelectedText = txtCodi.SelectedText & TAGInsertarIMG
                txtCodi.SelectionStart = SelT + SelL + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends after the selection exactly as InsertarEcuacionApp does, preset with the $FormApp$
    ''' marker.
    ''' </summary>
    Private Sub InsertarFormulaApp()
        Try
            ' PER AFEGIR I TESTEJAR TRE NO PUGUIN VEURE-ho ...
            TAGInsertarIMG = "$FormApp$"
            frmInsertarIMGApp.StartPosition = FormStartPosition.CenterParent
            frmInsertarIMGApp.ShowDialog(Me)
            frmInsertarIMGApp.Dispose()
        Catch ex As Exception

        End Try
        Try
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                txtCodi.SelectedText = txtCodi.SelectedText & TAGInsertarIMG
                txtCodi.SelectionStart = SelT + SelL + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If

        Catch ex As Exception

        End Try
    End Sub


End Class
