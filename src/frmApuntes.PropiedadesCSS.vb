' Inserts HTML and CSS snippets into the txtCodi text box at the caret or selection: a colour from
' a colour dialog, a table tag built by a separate dialog form, class/style/id attributes, a
' stylesheet link to a chosen file, a style block wrapped around the selection, and CSS property
' names and values picked from five lists. Each insertion reads SelT and SelL from the current
' selection and calls SaveUndoRedo before and after changing the text. It then places the caret
' where the next typing is expected. The Fill methods load the lists, and each list's click
' handler passes the picked row to InsertaValorM2, which uses a trailing asterisk to tell a value
' from a property name, so the lists must be filled before they are clicked. Exceptions are caught
' and discarded throughout, so a failed step shows no message.
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a colour and puts its HTML form, as produced by ColorTranslator.ToHtml,
    ''' in place of the selection, with the caret just after it. An exception in the dialog block
    ''' leaves TextInterm empty, and the second block then exits before any edit.
    ''' </summary>
    Private Sub InsertarColor()
        Dim TextInterm As String = ""
        Try
            ColorDialog1.FullOpen = True 'Para que se muestre las astras de colores personalizados del cuadro de diálogo
            If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then 'ShowDialog() muestra el cuadro de
                '                                    diálogo y espera hasta que el usuario acaba de interactuar con él
                TextInterm = System.Drawing.ColorTranslator.ToHtml(ColorDialog1.Color) 'Se coge el color que selecciona el usuario
            Else
                ' Cancelling returns before SaveUndoRedo is ever called, so the text box is not
                ' touched.
                Exit Sub
            End If
        Catch
        End Try
        Dim i As Integer = 0
        Try
            ' An empty string here can only come from the first block failing before the colour
            ' was read.
            If TextInterm = "" Then
                Exit Sub
            End If
            'Guardar espacios y posición inicial
            SaveUndoRedo()

            ' SelT and SelL are form-level fields shared by all the insert routines in this file;
            ' each routine reads them from the current selection just before its edit.
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            ' i becomes the caret offset from SelT; e.g. SelT 10 and a seven-character hex colour
            ' such as #FF8000 put the caret at 17, right after the colour.
            i += Len(TextInterm)
            'Insertamos el nuevo texto
            txtCodi.SelectedText = TextInterm
            ' Assigning SelectedText replaced the whole selection, so the old selection length
            ' plays no part in where the caret goes.
            txtCodi.SelectionStart = SelT + i
            txtCodi.SelectionLength = 0

            'Guardar espacios y posición final
            SaveUndoRedo()
        Catch
        End Try
    End Sub

    Private Sub ColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem.Click
        InsertarColor()
    End Sub
    ''' <summary>
    ''' Shows frmInsertarTabla modally and inserts whatever text it left in TAGInsertarIMG. The
    ''' field is cleared first, so closing the dialog without producing a table leaves it empty and
    ''' nothing is inserted.
    ''' </summary>
    Private Sub InsertarTabla()
        Try
            TAGInsertarIMG = ""
            ' CenterParent takes effect because ShowDialog is given this form as its owner.
            frmInsertarTabla.StartPosition = FormStartPosition.CenterParent
            frmInsertarTabla.ShowDialog(Me)
            ' The dialog is disposed as soon as it closes, so it must have stored its table text
            ' in TAGInsertarIMG before closing.
            frmInsertarTabla.Dispose()
        Catch ex As Exception
        End Try
        Try
            If TAGInsertarIMG <> "" Then
                'Guardar espacios y posición inicial
                SaveUndoRedo()

                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength

                txtCodi.SelectedText = TAGInsertarIMG
                ' Unlike the colour insert, the caret goes back to the start of the inserted table
                ' text rather than after it.
                txtCodi.SelectionStart = SelT
                txtCodi.SelectionLength = 0

                'Guardar espacios y posición final
                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub InsertarTablaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarTablaToolStripMenuItem.Click
        InsertarTabla()
    End Sub

    ''' <summary>
    ''' The VB literal is the text class="" with a leading space; InsertSimplexTAG leaves the caret
    ''' between the two quotes.
    ''' </summary>
    Private Sub ClassToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassToolStripMenuItem.Click
        InsertSimplexTAG(" class=""""")
    End Sub
    ''' <summary>
    ''' Appends Texte right after the current selection, keeping the selected text, and places the
    ''' caret one character before the end of the insertion, which for the attribute snippets is
    ''' between the closing quotes.
    ''' </summary>
    Private Sub InsertSimplexTAG(ByVal Texte As String)
        Dim TextInterm As String = ""
        Try
            'Guardar espacios y posición inicial
            SaveUndoRedo()
            TextInterm = Texte

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            ' SelectedText += rewrites the selection as itself plus the new text, so the selection
            ' survives and the snippet lands after it.
            txtCodi.SelectedText += TextInterm
            ' The offset counts the kept selection too: with SelT 5, SelL 3 and the nine
            ' characters of  class="", the caret goes to 5 + 3 + 9 - 1 = 16, just before the final
            ' quote.
            txtCodi.SelectionStart = SelT + SelL + Len(TextInterm) - 1
            txtCodi.SelectionLength = 0
            'Guardar espacios y posición final
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StyleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StyleToolStripMenuItem.Click
        InsertSimplexTAG(" style=""""")
    End Sub

    Private Sub IdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IdToolStripMenuItem.Click
        InsertSimplexTAG(" id=""""")
    End Sub

    ''' <summary>
    ''' Asks for a stylesheet file and, in place of the selection, inserts a link tag whose href is
    ''' the full path from the dialog, followed by a CR LF pair; the caret returns to the start of
    ''' the tag.
    ''' </summary>
    Private Sub InsertarEnlaceCSS()
        Dim TextInterm As String = ""
        Try
            'Buscamos archivo en el explorador de archivos
            OpenFileDialog1.Filter = My.Resources.FiltreCSS
            ' FilterIndex is 1-based, so this preselects the second filter defined in the
            ' FiltreCSS resource string.
            OpenFileDialog1.FilterIndex = 2
            ' Clearing FileName keeps a previous choice from appearing as the default name.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception
        End Try
        Try
            ' Any dialog result other than Cancel is taken as a chosen file.
            If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                'Montaremos la instrucción
                TextInterm = "<link href=""" & OpenFileDialog1.FileName & """ rel=""stylesheet"" type=""text/css"">" + ChrW(13) + ChrW(10)
                'Guardar espacios y posición inicial
                SaveUndoRedo()
                'Localización del cursor
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength

                txtCodi.SelectedText = TextInterm
                txtCodi.SelectionStart = SelT
                txtCodi.SelectionLength = 0
                'Guardar espacios y posición final
                SaveUndoRedo()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds its own catch around InsertarEnlaceCSS, which already discards its own exceptions.
    ''' </summary>
    Private Sub EnlaceAUnArchivoCSSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnlaceAUnArchivoCSSToolStripMenuItem.Click
        Try
            InsertarEnlaceCSS()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the border and outline list. Rows follow the convention shared by every Fill method
    ''' here: a property name at the left margin, its usual values below it indented by two spaces
    ''' and ending in an asterisk, and empty rows as spacers. InsertaValorM2 relies on the asterisk
    ''' to tell the two kinds apart and ignores the empty rows.
    ''' </summary>
    Private Sub FillM2BorderCSS()
        Try
            M2BorderCSS.Items.Add("border")
            M2BorderCSS.Items.Add("")
            M2BorderCSS.Items.Add("border-width")
            ' A value row is inserted with its asterisk and padding removed, so this row yields
            ' just px.
            M2BorderCSS.Items.Add("  px *")
            M2BorderCSS.Items.Add("  thin *")
            M2BorderCSS.Items.Add("  medium *")
            M2BorderCSS.Items.Add("  thick *")
            M2BorderCSS.Items.Add("border-style")
            M2BorderCSS.Items.Add("  none *")
            M2BorderCSS.Items.Add("  solid *")
            M2BorderCSS.Items.Add("  dotted *")
            M2BorderCSS.Items.Add("  dashed *")
            M2BorderCSS.Items.Add("  double *")
            M2BorderCSS.Items.Add("  groove *")
            M2BorderCSS.Items.Add("  ridge *")
            M2BorderCSS.Items.Add("  outset *")
            M2BorderCSS.Items.Add("  inset *")
            M2BorderCSS.Items.Add("  hidden *")
            M2BorderCSS.Items.Add("border-color")
            M2BorderCSS.Items.Add("border-collapse")
            M2BorderCSS.Items.Add("  collapse *")
            M2BorderCSS.Items.Add("  separate *")
            M2BorderCSS.Items.Add("border-spacing")
            M2BorderCSS.Items.Add("  px *")
            M2BorderCSS.Items.Add("")
            ' The per-side border properties have no value rows beneath them, so clicking them
            ' only inserts the property with an empty value.
            M2BorderCSS.Items.Add("border-top-width")
            M2BorderCSS.Items.Add("border-top-style")
            M2BorderCSS.Items.Add("border-top-color")
            M2BorderCSS.Items.Add("border-bottom-width")
            M2BorderCSS.Items.Add("border-bottom-style")
            M2BorderCSS.Items.Add("border-bottom-color")
            M2BorderCSS.Items.Add("border-left-width")
            M2BorderCSS.Items.Add("border-left-style")
            M2BorderCSS.Items.Add("border-left-color")
            M2BorderCSS.Items.Add("border-right-width")
            M2BorderCSS.Items.Add("border-right-style")
            M2BorderCSS.Items.Add("border-right-color")
            M2BorderCSS.Items.Add("")
            M2BorderCSS.Items.Add("outline")
            M2BorderCSS.Items.Add("outline-width")
            M2BorderCSS.Items.Add("  px *")
            M2BorderCSS.Items.Add("  thin *")
            M2BorderCSS.Items.Add("  medium *")
            M2BorderCSS.Items.Add("  thick *")
            M2BorderCSS.Items.Add("outline-style")
            M2BorderCSS.Items.Add("  none *")
            M2BorderCSS.Items.Add("  solid *")
            M2BorderCSS.Items.Add("  dotted *")
            M2BorderCSS.Items.Add("  dashed *")
            M2BorderCSS.Items.Add("  double *")
            M2BorderCSS.Items.Add("  groove *")
            M2BorderCSS.Items.Add("  ridge *")
            M2BorderCSS.Items.Add("  outset *")
            M2BorderCSS.Items.Add("  inset *")
            M2BorderCSS.Items.Add("  hidden *")
            M2BorderCSS.Items.Add("outline-color")
            M2BorderCSS.Items.Add("")
            M2BorderCSS.Items.Add("")
            M2BorderCSS.Items.Add("")
            ' Each list ends with spacer rows followed by an inherit value row.
            M2BorderCSS.Items.Add("  inherit *")
            ' Starting on row 0 leaves the first property name selected.
            M2BorderCSS.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one list row after the current selection. A row containing an asterisk is a value:
    ''' the asterisk and surrounding spaces are stripped and the bare word is inserted, with the
    ''' caret after it. Any other row is a property name, inserted as  name: ; with the caret left
    ''' just before the semicolon.
    ''' </summary>
    Private Sub InsertaValorM2(ByVal ValorCSS As String)
        Dim i As Integer = 0
        Dim TextInterm As String = ""
        Try
            ' Blank spacer rows stop here, before any SaveUndoRedo call.
            If ValorCSS = "" Then
                Exit Sub
            End If
            ' Any asterisk anywhere marks a value. Example: "  px *" becomes px, and "
            ' continuous*", which lacks the space before the asterisk, still becomes continuous
            ' because Trim removes the padding either way.
            If InStr(ValorCSS, "*", CompareMethod.Text) > 0 Then
                ValorCSS = Replace(ValorCSS, "*", "")
                ValorCSS = Trim(ValorCSS)
                TextInterm = ValorCSS
                i = 0
            Else
                ' Example: border becomes " border: ;", ten characters; i = 1 makes the caret stop
                ' before the closing semicolon.
                TextInterm = " " + ValorCSS + ": ;"
                i = 1
            End If
            'Guardar espacios y posición inicial
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText += TextInterm
            ' With SelT 20, SelL 0 and " border: ;" the caret goes to 20 + 0 + 10 - 1 = 29, the
            ' semicolon's position, so typing lands after the colon and space. For a value i is 0
            ' and the caret sits right after it.
            txtCodi.SelectionStart = SelT + SelL + Len(TextInterm) - i
            txtCodi.SelectionLength = 0

            'Guardar espacios y posición final
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' SelectedItem is Nothing when no row is selected, so ToString throws and the catch uses the
    ''' control's SelectedText instead, adding an asterisk so that InsertaValorM2 treats it as a
    ''' value rather than a property name.
    ''' </summary>
    Private Sub M2BorderCSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles M2BorderCSS.Click
        Try
            InsertaValorM2(M2BorderCSS.SelectedItem.ToString)
        Catch ex As Exception
            ' An empty SelectedText gives just an asterisk, which passes the empty check and
            ' inserts an empty string, still calling SaveUndoRedo twice.
            InsertaValorM2(M2BorderCSS.SelectedText + "*")
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the current selection in a style block holding one rule for the selector .clase. A CR
    ''' LF, the opening style tag, another CR LF and ".clase { " go before the selected text; " }",
    ''' a CR LF and the closing tag go after it.
    ''' </summary>
    Private Sub InsertarCodeClassCSS()
        Dim TextInterm As String = ""
        Try
            TextInterm = ChrW(13) + ChrW(10) + "<" + "style type='text/css'>" + ChrW(13) + ChrW(10)
            TextInterm += ".clase" + " { "
            'Guardar espacios y posición inicial
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            ' The selected text becomes the body of the rule, so with no selection the rule is
            ' empty.
            txtCodi.SelectedText = TextInterm + txtCodi.SelectedText + " }" + ChrW(13) + ChrW(10) +
              "</style" + ">"
            ' The opening text is 36 characters (2 + 23 + 2 + 9), so the new selection starts at
            ' SelT + 34, on the opening brace, and spans SelL characters.
            txtCodi.SelectionStart = SelT + Len(TextInterm) - 2
            txtCodi.SelectionLength = SelL

            'Guardar espacios y posición final
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CódlaseCSSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CódlaseCSSToolStripMenuItem.Click
        InsertarCodeClassCSS()
    End Sub

    ''' <summary>
    ''' A second colour menu entry that runs the same colour insert as the first.
    ''' </summary>
    Private Sub ColorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem1.Click
        InsertarColor()
    End Sub

    ''' <summary>
    ''' Same lookup and SelectedText fallback as the border list handler, applied to the background
    ''' list.
    ''' </summary>
    Private Sub M2BackCSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles M2BackCSS.Click
        Try
            InsertaValorM2(M2BackCSS.SelectedItem.ToString)
        Catch ex As Exception
            InsertaValorM2(M2BackCSS.SelectedText + "*")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the background list using the same row convention; the row "  center *" appears twice,
    ''' and either one inserts center.
    ''' </summary>
    Private Sub FillM2BackCSS()
        Try      'background: transparent url(fondo.bmp) no-repeat top right;
            M2BackCSS.Items.Add("background")
            M2BackCSS.Items.Add("")
            M2BackCSS.Items.Add("background-image")
            M2BackCSS.Items.Add("  none *")
            M2BackCSS.Items.Add("  url(' ') *")
            M2BackCSS.Items.Add("background-color")
            M2BackCSS.Items.Add("background-repeat")
            M2BackCSS.Items.Add("  repeat *")
            M2BackCSS.Items.Add("  repeat-x *")
            M2BackCSS.Items.Add("  repeat-y *")
            M2BackCSS.Items.Add("  no-repeat *")
            M2BackCSS.Items.Add("background-position")
            M2BackCSS.Items.Add("  % *")
            M2BackCSS.Items.Add("  px *")
            M2BackCSS.Items.Add("  center *")
            M2BackCSS.Items.Add("  center *")
            M2BackCSS.Items.Add("  top *")
            M2BackCSS.Items.Add("  bottom *")
            M2BackCSS.Items.Add("  left *")
            M2BackCSS.Items.Add("  right *")
            M2BackCSS.Items.Add("background-attachment")
            M2BackCSS.Items.Add("  fixed *")
            M2BackCSS.Items.Add("  scroll *")
            M2BackCSS.Items.Add("")
            M2BackCSS.Items.Add("")
            M2BackCSS.Items.Add("  inherit *")
            M2BackCSS.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads the font list; numeric value rows such as "  0.45 *" are inserted as the bare number
    ''' 0.45.
    ''' </summary>
    Private Sub FillM2FontCSS()
        Try        'font: italic bold 12pt/20pt Times, serif;
            M2FontCSS.Items.Add("font")
            M2FontCSS.Items.Add("")
            M2FontCSS.Items.Add("font-family")
            M2FontCSS.Items.Add("  serif *")
            M2FontCSS.Items.Add("  sans-serif *")
            M2FontCSS.Items.Add("  cursive *")
            M2FontCSS.Items.Add("  fantasy *")
            M2FontCSS.Items.Add("  monospace *")
            M2FontCSS.Items.Add("font-size")
            M2FontCSS.Items.Add("  smaller *")
            M2FontCSS.Items.Add("  xx-small *")
            M2FontCSS.Items.Add("  x-small *")
            M2FontCSS.Items.Add("  small *")
            M2FontCSS.Items.Add("  medium *")
            M2FontCSS.Items.Add("  large *")
            M2FontCSS.Items.Add("  x-large *")
            M2FontCSS.Items.Add("  xx-large *")
            M2FontCSS.Items.Add("  larger *")
            M2FontCSS.Items.Add("font-weight")
            M2FontCSS.Items.Add("  normal *")
            M2FontCSS.Items.Add("  bold *")
            M2FontCSS.Items.Add("  bolder *")
            M2FontCSS.Items.Add("  lighter *")
            M2FontCSS.Items.Add("font-style")
            M2FontCSS.Items.Add("  normal *")
            M2FontCSS.Items.Add("  italic *")
            M2FontCSS.Items.Add("  oblique *")
            M2FontCSS.Items.Add("font-variant")
            M2FontCSS.Items.Add("  normal *")
            M2FontCSS.Items.Add("  small-caps *")
            M2FontCSS.Items.Add("font-stretch")
            M2FontCSS.Items.Add("  normal *")
            M2FontCSS.Items.Add("  wider *")
            M2FontCSS.Items.Add("  narrower *")
            M2FontCSS.Items.Add("  ultra-condensed *")
            M2FontCSS.Items.Add("  extra-condensed *")
            M2FontCSS.Items.Add("  condensed *")
            M2FontCSS.Items.Add("  semi-condensed *")
            M2FontCSS.Items.Add("  semi-expanded *")
            M2FontCSS.Items.Add("  expanded *")
            M2FontCSS.Items.Add("  extra-expanded *")
            M2FontCSS.Items.Add("  ultra-expanded *")
            M2FontCSS.Items.Add("font-size-adjust")
            M2FontCSS.Items.Add("  none *")
            M2FontCSS.Items.Add("  0.45 *")
            M2FontCSS.Items.Add("  0.50 *")
            M2FontCSS.Items.Add("  0.55 *")
            M2FontCSS.Items.Add("")
            M2FontCSS.Items.Add("")
            M2FontCSS.Items.Add("  inherit *")
            M2FontCSS.SelectedIndex = 0
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Font list handler, with the same SelectedItem lookup and asterisk fallback as the other list
    ''' handlers.
    ''' </summary>
    Private Sub M2FontCSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles M2FontCSS.Click
        Try
            InsertaValorM2(M2FontCSS.SelectedItem.ToString)
        Catch ex As Exception
            InsertaValorM2(M2FontCSS.SelectedText + "*")
        End Try
    End Sub

    ''' <summary>
    ''' Handler for the box and layout list, which shares the same lookup and fallback.
    ''' </summary>
    Private Sub M2PaddingCSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles M2PaddingCSS.Click
        Try
            InsertaValorM2(M2PaddingCSS.SelectedItem.ToString)
        Catch ex As Exception
            InsertaValorM2(M2PaddingCSS.SelectedText + "*")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the size, box, layout, cursor and list-style list. Property rows with no value rows
    ''' beneath them, such as padding-top or z-index, can only be inserted as  name: ; for the user
    ''' to complete. Here one blank row also sits between height and its values.
    ''' </summary>
    Private Sub FillM2PaddingCSS()
        Try
            M2PaddingCSS.Items.Add("width")
            M2PaddingCSS.Items.Add("  % *")
            M2PaddingCSS.Items.Add("  px *")
            M2PaddingCSS.Items.Add("height")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("  % *")
            M2PaddingCSS.Items.Add("  px *")
            M2PaddingCSS.Items.Add("padding")
            M2PaddingCSS.Items.Add("  % *")
            M2PaddingCSS.Items.Add("  px *")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("padding-top")
            M2PaddingCSS.Items.Add("padding-bottom")
            M2PaddingCSS.Items.Add("padding-left")
            M2PaddingCSS.Items.Add("padding-right")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("margin")
            M2PaddingCSS.Items.Add("  % *")
            M2PaddingCSS.Items.Add("  px *")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("margin-top")
            M2PaddingCSS.Items.Add("margin-bottom")
            M2PaddingCSS.Items.Add("margin-left")
            M2PaddingCSS.Items.Add("margin-right")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("display")
            M2PaddingCSS.Items.Add("  none *")
            M2PaddingCSS.Items.Add("  block *")
            M2PaddingCSS.Items.Add("  inline *")
            M2PaddingCSS.Items.Add("  compact *")
            M2PaddingCSS.Items.Add("  table *")
            M2PaddingCSS.Items.Add("  marker *")
            M2PaddingCSS.Items.Add("  run-in *")
            M2PaddingCSS.Items.Add("  list-item *")
            M2PaddingCSS.Items.Add("visibility")
            M2PaddingCSS.Items.Add("  visible *")
            M2PaddingCSS.Items.Add("  hidden *")
            M2PaddingCSS.Items.Add("  collapse *")
            M2PaddingCSS.Items.Add("clear")
            M2PaddingCSS.Items.Add("  none *")
            M2PaddingCSS.Items.Add("  left *")
            M2PaddingCSS.Items.Add("  right *")
            M2PaddingCSS.Items.Add("  both *")
            M2PaddingCSS.Items.Add("float")
            M2PaddingCSS.Items.Add("  none *")
            M2PaddingCSS.Items.Add("  left *")
            M2PaddingCSS.Items.Add("  right *")
            M2PaddingCSS.Items.Add("z-index")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("cursor")
            M2PaddingCSS.Items.Add("  auto *")
            M2PaddingCSS.Items.Add("  default *")
            M2PaddingCSS.Items.Add("  crosshair *")
            M2PaddingCSS.Items.Add("  pointer *")
            M2PaddingCSS.Items.Add("  move *")
            M2PaddingCSS.Items.Add("  text *")
            M2PaddingCSS.Items.Add("  wait *")
            M2PaddingCSS.Items.Add("  help *")
            M2PaddingCSS.Items.Add("  url( ) *")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("list-style")
            M2PaddingCSS.Items.Add("list-style-position")
            M2PaddingCSS.Items.Add("  inside *")
            M2PaddingCSS.Items.Add("  outside *")
            M2PaddingCSS.Items.Add("list-style-type")
            M2PaddingCSS.Items.Add("  none *")
            M2PaddingCSS.Items.Add("  circle *")
            M2PaddingCSS.Items.Add("  disc *")
            M2PaddingCSS.Items.Add("  square *")
            M2PaddingCSS.Items.Add("  lower-roman *")
            M2PaddingCSS.Items.Add("  upper-roman *")
            M2PaddingCSS.Items.Add("  decimal *")
            M2PaddingCSS.Items.Add("  decimal-leading-zero *")
            M2PaddingCSS.Items.Add("  lower-alpha *")
            M2PaddingCSS.Items.Add("  upper-alpha *")
            M2PaddingCSS.Items.Add("list-style-image")
            M2PaddingCSS.Items.Add("  none *")
            M2PaddingCSS.Items.Add("  url( ) *")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("")
            M2PaddingCSS.Items.Add("  inherit *")
            M2PaddingCSS.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads the aural and speech list. Several properties share the value rows under the last of
    ''' them; for example pause, pause-before and pause-after are followed by a single "  % *" row.
    ''' voice-family appears twice.
    ''' </summary>
    Private Sub FillM2AuralCSS()
        Try
            M2AuralCSS.Items.Add("volume")
            M2AuralCSS.Items.Add("  % *")
            M2AuralCSS.Items.Add("  silent *")
            M2AuralCSS.Items.Add("  x-soft *")
            M2AuralCSS.Items.Add("  soft *")
            M2AuralCSS.Items.Add("  medium *")
            M2AuralCSS.Items.Add("  loud *")
            M2AuralCSS.Items.Add("  x-loud *")
            M2AuralCSS.Items.Add("speak")
            M2AuralCSS.Items.Add("  normal *")
            M2AuralCSS.Items.Add("  none *")
            M2AuralCSS.Items.Add("  spell-out *")
            M2AuralCSS.Items.Add("pause")
            M2AuralCSS.Items.Add("pause-before")
            M2AuralCSS.Items.Add("pause-after")
            M2AuralCSS.Items.Add("  % *")
            M2AuralCSS.Items.Add("cue")
            M2AuralCSS.Items.Add("cue-before")
            M2AuralCSS.Items.Add("cue-after")
            M2AuralCSS.Items.Add("  none *")
            M2AuralCSS.Items.Add("  url(' ') *")
            M2AuralCSS.Items.Add("play-during")
            M2AuralCSS.Items.Add("  url(' ') *")
            M2AuralCSS.Items.Add("  mix *")
            M2AuralCSS.Items.Add("  repeat *")
            M2AuralCSS.Items.Add("  auto *")
            M2AuralCSS.Items.Add("  none *")
            M2AuralCSS.Items.Add("azimuth")
            M2AuralCSS.Items.Add("  left-side *")
            M2AuralCSS.Items.Add("  far-left *")
            M2AuralCSS.Items.Add("  left *")
            M2AuralCSS.Items.Add("  center-left *")
            M2AuralCSS.Items.Add("  center *")
            M2AuralCSS.Items.Add("  center-right *")
            M2AuralCSS.Items.Add("  right *")
            M2AuralCSS.Items.Add("  far-right *")
            M2AuralCSS.Items.Add("  right-side *")
            M2AuralCSS.Items.Add("  leftwards *")
            M2AuralCSS.Items.Add("  rightwards *")
            M2AuralCSS.Items.Add("elevation")
            M2AuralCSS.Items.Add("  below *")
            M2AuralCSS.Items.Add("  level *")
            M2AuralCSS.Items.Add("  above *")
            M2AuralCSS.Items.Add("  higher *")
            M2AuralCSS.Items.Add("  lower *")
            M2AuralCSS.Items.Add("speech-rate")
            M2AuralCSS.Items.Add("  x-slow *")
            M2AuralCSS.Items.Add("  slow *")
            M2AuralCSS.Items.Add("  medium *")
            M2AuralCSS.Items.Add("  fast *")
            M2AuralCSS.Items.Add("  x-fast *")
            M2AuralCSS.Items.Add("  faster *")
            M2AuralCSS.Items.Add("  slower *")
            M2AuralCSS.Items.Add("voice-family")
            M2AuralCSS.Items.Add("pitch")
            M2AuralCSS.Items.Add("  x-low *")
            M2AuralCSS.Items.Add("  low *")
            M2AuralCSS.Items.Add("  medium *")
            M2AuralCSS.Items.Add("  high *")
            M2AuralCSS.Items.Add("  x-high *")
            M2AuralCSS.Items.Add("pitch-range")
            M2AuralCSS.Items.Add("stress")
            M2AuralCSS.Items.Add("richness")
            M2AuralCSS.Items.Add("speak-punctuation")
            M2AuralCSS.Items.Add("  code *")
            M2AuralCSS.Items.Add("  none *")
            M2AuralCSS.Items.Add("speak-numeral")
            M2AuralCSS.Items.Add("  digits *")
            ' This row has no space before the asterisk, but InsertaValorM2 still treats it as a
            ' value and inserts continuous.
            M2AuralCSS.Items.Add("  continuous*")
            M2AuralCSS.Items.Add("mark")
            M2AuralCSS.Items.Add("mark-before")
            M2AuralCSS.Items.Add("mark-after")
            M2AuralCSS.Items.Add("voice-family")
            M2AuralCSS.Items.Add("voice-rate")
            M2AuralCSS.Items.Add("  % *")
            M2AuralCSS.Items.Add("  x-slow *")
            M2AuralCSS.Items.Add("  slow *")
            M2AuralCSS.Items.Add("  medium *")
            M2AuralCSS.Items.Add("  fast *")
            M2AuralCSS.Items.Add("  x-fast *")
            M2AuralCSS.Items.Add("  faster *")
            M2AuralCSS.Items.Add("  slower *")
            M2AuralCSS.Items.Add("voice-pitch")
            M2AuralCSS.Items.Add("voice-pitch-range")
            M2AuralCSS.Items.Add("  % *")
            M2AuralCSS.Items.Add("  x-low *")
            M2AuralCSS.Items.Add("  low *")
            M2AuralCSS.Items.Add("  medium *")
            M2AuralCSS.Items.Add("  high *")
            M2AuralCSS.Items.Add("  x-high *")
            M2AuralCSS.Items.Add("voice-stress")
            M2AuralCSS.Items.Add("  strong *")
            M2AuralCSS.Items.Add("  moderate *")
            M2AuralCSS.Items.Add("  none *")
            M2AuralCSS.Items.Add("  reduced *")
            M2AuralCSS.Items.Add("voice-duration")
            M2AuralCSS.Items.Add("phonemes")
            M2AuralCSS.Items.Add("content")
            M2AuralCSS.Items.Add("")
            M2AuralCSS.Items.Add("")
            M2AuralCSS.Items.Add("  inherit *")
            M2AuralCSS.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Handler for the aural list, with the same SelectedItem lookup and SelectedText fallback as
    ''' the other list handlers.
    ''' </summary>
    Private Sub M2AuralCSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles M2AuralCSS.Click
        Try
            InsertaValorM2(M2AuralCSS.SelectedItem.ToString)
        Catch ex As Exception
            InsertaValorM2(M2AuralCSS.SelectedText + "*")
        End Try
    End Sub

End Class
