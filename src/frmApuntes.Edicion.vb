' Menu and toolbar handlers for the code editor: they wrap the selection in txtCodi with HTML
' tags, insert links, page breaks and marquees, copy the selection to the clipboard in several
' formats, switch between code and preview views, and size the window from the stored user
' settings. Editing handlers share the SelT and SelL fields to remember the selection before it is
' replaced, then rebuild the caret from them. They call SaveUndoRedo before and after each change
' so the undo history gets a snapshot on both sides of the edit. Most handlers catch every
' exception and carry on without telling the user.
Imports System.Windows.Forms.WebBrowser
Imports System.Object
Imports System.Exception

Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The menu entry and ToolStripButton16 both run Tabla2x2, so the two stay in step; any failure
    ''' is dropped silently.
    ''' </summary>
    Private Sub Tabla2x2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla2x2ToolStripMenuItem.Click
        Try
            Tabla2x2()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a page number from 1 to NumPagTeo and inserts an anchor whose href is the
    ''' $LinktoPage$ marker followed by that number. For example, nPag = 3 with the word "intro"
    ''' selected gives &lt;a href='$LinktoPage$3'&gt;intro&lt;/a&gt;, and "intro" stays selected
    ''' inside the anchor.
    ''' </summary>
    Private Sub InsertarEnlaceaPagina()
        Dim nPag As Integer
        Dim Enl As String = ""

        Try
            ' InputBox returns a string that is converted implicitly to Integer; a cancel (empty
            ' string) or non-numeric entry throws, the Catch swallows it, and nothing is inserted.
            nPag = InputBox(String.Format(My.Resources.Texte106, NumPagTeo), My.Resources.Texte107, "1")

            If nPag >= 1 And nPag <= NumPagTeo Then
                SaveUndoRedo()
                ' Start and length are saved first because assigning SelectedText moves the caret
                ' and clears the selection.
                SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
                If txtCodi.SelectedText = "" Then 'Inserta enlace i text per defecte
                    Enl = "<a href='$LinktoPage$" & nPag & "'>" & My.Resources.Texte108 & nPag & "</a>"
                    ' With nothing selected, SelectedText is empty, so this inserts just Enl at
                    ' the caret.
                    txtCodi.SelectedText = txtCodi.SelectedText & Enl
                    ' The caret lands right after the new anchor, e.g. SelT = 10 and a
                    ' 40-character Enl gives 50; SelL is 0 on this path, so nothing ends up
                    ' selected.
                    txtCodi.SelectionStart = SelT + Len(Enl)
                Else 'Inserta enlace al text seleccionat
                    txtCodi.SelectedText = "<a href='$LinktoPage$" & nPag & "'>" & txtCodi.SelectedText & "</a>"
                    ' Skipping exactly the opening tag puts SelectionStart back on the first
                    ' character of the original text, and restoring SelL reselects it.
                    txtCodi.SelectionStart = SelT + Len("<a href='$LinktoPage$" & nPag & "'>")
                End If
                txtCodi.SelectionLength = SelL
                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AfterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfterToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            ' The selection is replaced by itself plus the break div, so the text is kept and the
            ' break follows it. The caret is then placed after the div: start plus selection
            ' length plus div length.
            txtCodi.SelectedText = txtCodi.SelectedText & "<div style='page-break-after: always'></div>"
            txtCodi.SelectionStart = SelT + SelL + Len("<div style='page-break-after: always'></div>")
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BeforeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeforeToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            ' Same as the page-break-after handler, but the div carries page-break-before.
            txtCodi.SelectedText = txtCodi.SelectedText & "<div style='page-break-before: always'></div>"
            txtCodi.SelectionStart = SelT + SelL + Len("<div style='page-break-before: always'></div>")
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the window from the settings of the current user; UserActual is used as a 1-based
    ''' index into MatUsuarios.
    ''' </summary>
    Private Sub PosaXMLMidaFormMain()
        Dim Mig, PosEsq, XXX, MidaX, MidaY As Integer

        Try
            LlegirMidaApuntesForm(MatUsuarios(UserActual - 1), Mig, PosEsq, XXX, MidaX, MidaY)
            ' The window is maximized when Mig is 2 or 9, when either stored size is zero, or when
            ' the stored size is under 20% of the working area. For example, with a
            ' 1920-pixel-wide working area the threshold is 384, so a stored width of 300
            ' maximizes.
            If Mig = 2 Or Mig = 9 Or MidaX = 0 Or MidaY = 0 Or Screen.PrimaryScreen.WorkingArea.Width * 0.2 > MidaX Or Screen.PrimaryScreen.WorkingArea.Height * 0.2 > MidaY Then 'Maximitzada
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Else 'Deixar la mida que s'ha trobat al XML
                Me.WindowState = System.Windows.Forms.FormWindowState.Normal
                ' XXX supplies the top coordinate, next to PosEsq as the left one.
                Me.Left = PosEsq : Me.Top = XXX : Me.Width = MidaX : Me.Height = MidaY
            End If
        Catch ex As Exception
            ' Any failure while reading or applying the settings falls back to a maximized window.
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        End Try
    End Sub

    Private Sub SeleccionarTodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripMenuItem.Click
        Try
            ' Snapshots bracket the select-all even though the text itself does not change.
            SaveUndoRedo()
            txtCodi.Focus()
            txtCodi.SelectAll()
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CortarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CortarToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            ' The copy flag keeps the clipboard data after the application exits, as the Copy
            ' command does.
            Clipboard.SetDataObject(txtCodi.SelectedText, True)
            ' Clearing SelectedText removes the text just put on the clipboard; the following
            ' snapshot records the removal.
            txtCodi.SelectedText = ""
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            Clipboard.SetDataObject(txtCodi.SelectedText, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PegarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PegarToolStripMenuItem.Click
        Try
            ' Only the Text clipboard format is used, and any other content is ignored. A snapshot
            ' is taken only after the paste; if GetDataObject gives Nothing, the call throws and
            ' the Catch ends the paste.
            Dim Dades As IDataObject = Clipboard.GetDataObject '(pej text) 
            If Dades.GetDataPresent(DataFormats.Text) Then
                txtCodi.SelectedText = CType(Dades.GetData(DataFormats.Text), String)
                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts the selection on the clipboard as plain text only; the True flag keeps it there after
    ''' the application exits.
    ''' </summary>
    Private Sub TextoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextoToolStripMenuItem.Click
        Dim objData As New DataObject
        Try
            objData.SetData(DataFormats.Text, txtCodi.SelectedText)
            Clipboard.SetDataObject(objData, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' SelectedRtf is a RichTextBox property, so this copies the selection with its formatting as
    ''' RTF.
    ''' </summary>
    Private Sub RTFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTFToolStripMenuItem.Click
        Dim objData As New DataObject
        Try
            objData.SetData(DataFormats.Rtf, txtCodi.SelectedRtf)
            Clipboard.SetDataObject(objData, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HTMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTMLToolStripMenuItem.Click
        Dim objData As New DataObject
        Try
            ' The selected markup is offered under the HTML format, wrapped in the clipboard header.
            objData.SetData(DataFormats.Html, FormatoHTMLPortapapeles(txtCodi.SelectedText))
            Clipboard.SetDataObject(objData, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the Windows CF_HTML clipboard payload: a header of byte offsets, then the fragment
    ''' wrapped in html/body and StartFragment/EndFragment markers. All offsets count UTF-8 bytes,
    ''' not characters, so non-ASCII text such as "é" (2 bytes) shifts them correctly.
    ''' </summary>
    Private Function FormatoHTMLPortapapeles(ByVal Fragment As String) As String
        ' Each offset is padded to ten digits (D10), so the header has the same length whatever
        ' numbers are filled in.
        Dim Cap As String = "Version:0.9" & vbCrLf & "StartHTML:{0:D10}" & vbCrLf & "EndHTML:{1:D10}" & vbCrLf & "StartFragment:{2:D10}" & vbCrLf & "EndFragment:{3:D10}" & vbCrLf
        Dim Pre As String = "<html><body>" & vbCrLf & "<!--StartFragment-->"
        Dim Post As String = "<!--EndFragment-->" & vbCrLf & "</body></html>"
        ' Because of that fixed width, formatting with zeros gives the real header length: 13 + 22
        ' + 20 + 26 + 24 = 105 bytes.
        Dim LenCap As Integer = System.Text.Encoding.UTF8.GetByteCount(String.Format(Cap, 0, 0, 0, 0))
        ' Pre is 34 bytes, so the fragment starts at byte 139.
        Dim IniFrag As Integer = LenCap + System.Text.Encoding.UTF8.GetByteCount(Pre)
        Dim FiFrag As Integer = IniFrag + System.Text.Encoding.UTF8.GetByteCount(Fragment)
        ' For the fragment "<b>x</b>" (8 bytes) this gives an EndFragment of 147, and adding the
        ' 34-byte Post gives an EndHTML of 181.
        Dim FiHTML As Integer = FiFrag + System.Text.Encoding.UTF8.GetByteCount(Post)
        ' The placeholders take StartHTML = LenCap (where <html> begins), EndHTML, StartFragment
        ' and EndFragment, in that order.
        Return String.Format(Cap, LenCap, FiHTML, IniFrag, FiFrag) & Pre & Fragment & Post
    End Function

    ''' <summary>
    ''' Text, Unicode text, HTML and RTF are all placed on one DataObject, so each paste target can
    ''' take the format it supports best.
    ''' </summary>
    Private Sub TodosLosFormatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosLosFormatosToolStripMenuItem.Click
        Dim objData As New DataObject
        Try
            objData.SetData(DataFormats.Text, txtCodi.SelectedText)
            objData.SetData(DataFormats.UnicodeText, txtCodi.SelectedText)
            objData.SetData(DataFormats.Html, FormatoHTMLPortapapeles(txtCodi.SelectedText))
            objData.SetData(DataFormats.Rtf, txtCodi.SelectedRtf)
            Clipboard.SetDataObject(objData, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ReemplazarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReemplazarToolStripMenuItem.Click
        ' A new instance of the replace window is created on each click and shown without blocking
        ' the editor.
        Dim FR As New frmReemplaza
        Try
            FR.Show()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub JustificadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JustificadoToolStripMenuItem.Click
        Try
            ParagrafoJustificado()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DeshacerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeshacerToolStripMenuItem.Click
        Try
            ' Undo and redo are handled elsewhere; these handlers only forward the command.
            GoToUndo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RehacerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RehacerToolStripMenuItem.Click
        Try
            GoToRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a span and reselects the original text. For example, "abc" at
    ''' position 10 becomes &lt;span&gt;abc&lt;/span&gt;, and the selection moves to 16 through 19.
    ''' </summary>
    Private Sub SPANToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SPANToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<span>" + txtCodi.SelectedText + "</span>"
            txtCodi.SelectionStart = SelT + Len("<span>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DIVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DIVToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            ' Same wrapping pattern with a div; the offset is the 5 characters of "<div>".
            txtCodi.SelectedText = "<div>" + txtCodi.SelectedText + "</div>"
            txtCodi.SelectionStart = SelT + Len("<div>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            ' The doubled quotes produce <span style=""> (15 characters), leaving an empty
            ' double-quoted style attribute.
            txtCodi.SelectedText = "<span style=""" & """>" & txtCodi.SelectedText + "</span>"
            txtCodi.SelectionStart = SelT + Len("<span style=""" & """>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            ' Font and colour choices are made in other routines of the form.
            Tria_Font_CSS()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Try
            Tria_Color_HTML()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnMayúsculasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnMayúsculasToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            ' text-transform only changes how the preview renders the text; the characters in
            ' txtCodi keep their case.
            txtCodi.SelectedText = "<span style='text-transform: uppercase;'>" + txtCodi.SelectedText + "</span>"
            txtCodi.SelectionStart = SelT + Len("<span style='text-transform: uppercase;'>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnMinúsculasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnMinúsculasToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<span style='text-transform: lowercase;'>" + txtCodi.SelectedText + "</span>"
            txtCodi.SelectionStart = SelT + Len("<span style='text-transform: lowercase;'>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnCapitalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnCapitalesToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<span style='text-transform: capitalize;'>" + txtCodi.SelectedText + "</span>"
            txtCodi.SelectionStart = SelT + Len("<span style='text-transform: capitalize;'>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SMALLCAPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMALLCAPSToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            ' Small caps use font-variant rather than text-transform, with the same
            ' wrap-and-reselect steps.
            txtCodi.SelectedText = "<span style='font-variant: small-caps;'>" + txtCodi.SelectedText + "</span>"
            txtCodi.SelectionStart = SelT + Len("<span style='font-variant: small-caps;'>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' These toolbar buttons repeat the Cut, Copy and Paste menu handlers step for step.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Try
            SaveUndoRedo()
            Clipboard.SetDataObject(txtCodi.SelectedText, True)
            txtCodi.SelectedText = ""
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Try
            SaveUndoRedo()
            Clipboard.SetDataObject(txtCodi.SelectedText, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Try
            Dim Dades As IDataObject = Clipboard.GetDataObject '(pej text) 
            If Dades.GetDataPresent(DataFormats.Text) Then
                ' As in the Paste menu handler, only the Text format is taken, with one snapshot
                ' after inserting.
                txtCodi.SelectedText = CType(Dades.GetData(DataFormats.Text), String)
                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Try
            ' Paragraph alignment, index and table insertion are done by other routines; buttons 9
            ' to 16 only forward to them.
            ParagrafoAlineadoIzquierda()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        Try
            ParagrafoJustificado()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Try
            ParagrafoAlineadoDerecha()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Try
            ParagrafoCentrado()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        Try
            Indexado()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        Try
            TablaSimple()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        Try
            Tabla2Columnas()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        Try
            Tabla2x2()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The three view routines set TipoVista to 1, 2 or 3 and collapse the matching SplitContainer
    ''' panels. They keep ToolStripButton17–19 and the three menu items in step: in each set, only
    ''' the control for the current view is disabled.
    ''' </summary>
    Private Sub VerCodigoyVista()
        Try
            TipoVista = 1 'Codi+Vista
            Me.SplitContainer1.Panel1Collapsed = False : Me.SplitContainer1.Panel2Collapsed = False
            ToolStripButton17.Enabled = False : ToolStripButton18.Enabled = True : ToolStripButton19.Enabled = True
            VerCToolStripMenuItem.Enabled = False : VerCódigoToolStripMenuItem.Enabled = True : VistaPreliminarToolStripMenuItem.Enabled = True
            ' The preview is refreshed because its panel may have been collapsed while the code
            ' changed.
            Visualitza()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VerCodigo()
        Try
            ' Code only: the preview panel is collapsed, so no Visualitza call is made here.
            TipoVista = 2 'Codi
            Me.SplitContainer1.Panel1Collapsed = False : Me.SplitContainer1.Panel2Collapsed = True
            ToolStripButton17.Enabled = True : ToolStripButton18.Enabled = False : ToolStripButton19.Enabled = True
            VerCToolStripMenuItem.Enabled = True : VerCódigoToolStripMenuItem.Enabled = False : VistaPreliminarToolStripMenuItem.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VerVista()
        Try
            ' Preview only: the code panel is collapsed and the preview is redrawn.
            TipoVista = 3 'Vista prèvia
            Me.SplitContainer1.Panel1Collapsed = True : Me.SplitContainer1.Panel2Collapsed = False
            ToolStripButton17.Enabled = True : ToolStripButton18.Enabled = True : ToolStripButton19.Enabled = False
            VerCToolStripMenuItem.Enabled = True : VerCódigoToolStripMenuItem.Enabled = True : VistaPreliminarToolStripMenuItem.Enabled = False
            Visualitza()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton17.Click
        Try
            VerCodigoyVista()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton18.Click
        Try
            VerCodigo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton19.Click
        Try
            VerVista()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VerCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerCToolStripMenuItem.Click
        Try
            VerCodigoyVista()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VerCódigoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerCódigoToolStripMenuItem.Click
        Try
            VerCodigo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VistaPreliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreliminarToolStripMenuItem.Click
        Try
            VerVista()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' frmMarquee is expected to leave the opening tag in TAGInsertarIMG; the field is cleared
    ''' first, so a dialog closed without a choice leaves it empty and nothing is inserted.
    ''' </summary>
    Private Sub InsertarMarquee()
        Try
            TAGInsertarIMG = ""
            frmMarquee.StartPosition = FormStartPosition.CenterParent 'Mostrar i deixar triar l'estil de rètol que es vol inserir
            ' The dialog is shown modally over this form and disposed once it closes.
            frmMarquee.ShowDialog(Me) : frmMarquee.Dispose()
        Catch ex As Exception
        End Try

        ' A separate Try lets the insertion step still run if showing the dialog failed.
        Try
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
                ' The selection is enclosed between the chosen opening tag and </marquee>.
                txtCodi.SelectedText = TAGInsertarIMG & txtCodi.SelectedText & "</marquee>"
                ' The caret goes after the enclosed text, just before </marquee>. For example,
                ' SelT = 5, SelL = 3 and a 20-character tag give 28.
                txtCodi.SelectionStart = SelT + SelL + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SuperÍndiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuperÍndiceToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<sup>" + txtCodi.SelectedText + "</sup>"
            ' "<xxx>" has the same 5 characters as "<sup>" and "<sub>", so the original text is
            ' reselected.
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SubÍndiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubÍndiceToolStripMenuItem.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart : SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<sub>" + txtCodi.SelectedText + "</sub>"
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub VectorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VectorToolStripMenuItem.Click
        ' The menu entry and a normal toolbar click pass 0 to InsertarVector.
        InsertarVector(0)
    End Sub

    Private Sub ToolStripButtonVector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonVector.Click
        InsertarVector(0)
    End Sub

    Private Sub ToolStripButtonVector_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButtonVector.MouseDown
        Try
            ' Only the right mouse button passes 1; other buttons do nothing in this handler.
            If e.Button = MouseButtons.Right Then
                InsertarVector(1)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
