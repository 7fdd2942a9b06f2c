' Wraps the selected text of the txtCodi editor in HTML tags or inline CSS markup when menu and
' toolbar items are clicked, and lets the user pick the font and colours used both for that markup
' and for the editor's own display. Each wrapping routine follows the same steps: it calls
' SaveUndoRedo, saves the selection in the shared SelT and SelL fields, replaces the selection
' with tagged text, reselects the original text inside the new tags, and calls SaveUndoRedo again.
' The colour picked in Tria_Color_HTML is kept in ColorHTML, and the font picked in Tria_Font_CSS
' is kept in FontHTMLCSS and FontSizeHTMLCSS, so later markup reuses them until they are picked
' again. Editor font and colour choices go to one of two sets of fields, chosen by whether
' VersioAccesible is 0, and Posa_Color_Tags recolours every tag in a RichTextBox. Exceptions are
' caught and discarded everywhere, so a failing step leaves the text as it was at that point.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

#Region "Declaraciones de variables i mètodes Globals"

#End Region

    ''' <summary>
    ''' Wraps the selection in center tags; the literal "&lt;xxxxxx&gt;" has the same eight
    ''' characters as "&lt;center&gt;", so the reselection skips exactly past the opening tag.
    ''' </summary>
    Private Sub ToolStripLabel10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel10.Click
        Try
            Dim selAux As String = ""
            ' SaveUndoRedo runs before and after the edit, so the change sits between two calls.
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            ' Assigning SelectedText replaces the selection; with nothing selected it inserts an
            ' empty tag pair at the caret, and because SelL is 0 the caret ends up between the
            ' tags.
            txtCodi.SelectedText = "<center>" & selAux & "</center>"
            ' Example: SelT 10 and SelL 5 give start 18 and length 5, so the same five characters
            ' stay selected, now inside the tags.
            txtCodi.SelectionStart = SelT + Len("<xxxxxx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub IzquierdaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IzquierdaToolStripMenuItem.Click
        Try
            Call ParagrafoAlineadoIzquierda()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CentradoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CentradoToolStripMenuItem.Click
        Try
            Call ParagrafoCentrado()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a left-aligned div, following the same save, replace and reselect
    ''' steps as the other wrappers.
    ''' </summary>
    Private Sub ParagrafoAlineadoIzquierda()
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<div align='left'>" & selAux & "</div>"
            ' The opening tag is 18 characters long, so the start moves past it onto the original
            ' text.
            txtCodi.SelectionStart = SelT + Len("<div align='left'>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a centred div; the opening tag is 20 characters long.
    ''' </summary>
    Private Sub ParagrafoCentrado()
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<div align='center'>" & selAux & "</div>"
            txtCodi.SelectionStart = SelT + Len("<div align='center'>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a right-aligned div; the opening tag is 19 characters long.
    ''' </summary>
    Private Sub ParagrafoAlineadoDerecha()
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<div align='right'>" & selAux & "</div>"
            txtCodi.SelectionStart = SelT + Len("<div align='right'>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a justified div; the opening tag is 21 characters long.
    ''' </summary>
    Private Sub ParagrafoJustificado()
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<div align='justify'>" & selAux & "</div>"
            txtCodi.SelectionStart = SelT + Len("<div align='justify'>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DerechaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DerechaToolStripMenuItem.Click
        Try
            Call ParagrafoAlineadoDerecha()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SangríaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SangríaToolStripMenuItem.Click
        Try
            Call Indexado()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Indents the selection by wrapping it in blockquote tags; the opening tag is 12 characters
    ''' long.
    ''' </summary>
    Private Sub Indexado()
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<blockquote>" & selAux & "</blockquote>"
            txtCodi.SelectionStart = SelT + Len("<blockquote>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does the same center wrapping as ToolStripLabel10_Click, but measures the real tag text
    ''' instead of a literal of the same length.
    ''' </summary>
    Private Sub CentrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CentrarToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<center>" & selAux & "</center>"
            txtCodi.SelectionStart = SelT + Len("<center>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextoConPreformatoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextoConPreformatoToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<pre>" & selAux & "</pre>"
            ' "<xxx>" has five characters, the same as "<pre>".
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NegritaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NegritaToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<b>" & selAux & "</b>"
            ' "<x>" has three characters, the same as "<b>", so the reselection lands just after
            ' the opening tag; the italic and underline handlers use the same literal.
            txtCodi.SelectionStart = SelT + Len("<x>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CursivaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursivaToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<i>" & selAux & "</i>"
            txtCodi.SelectionStart = SelT + Len("<x>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SubrayadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubrayadoToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<u>" & selAux & "</u>"
            txtCodi.SelectionStart = SelT + Len("<x>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TachadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TachadoToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<s>" & selAux & "</s>"
            ' Strikeout measures "<s>" directly, which gives the same three characters.
            txtCodi.SelectionStart = SelT + Len("<s>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub H1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles H1ToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<h1>" & selAux & "</h1>"
            ' "<xx>" has four characters, the same as each of "<h1>" through "<h6>", so all six
            ' heading handlers shift the selection by 4.
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub H2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles H2ToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<h2>" & selAux & "</h2>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub H3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles H3ToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<h3>" & selAux & "</h3>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub H4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles H4ToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<h4>" & selAux & "</h4>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub H5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles H5ToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<h5>" & selAux & "</h5>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub H6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles H6ToolStripMenuItem.Click
        Try
            Dim selAux As String = ""
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            'Guarda la selección 
            selAux = txtCodi.SelectedText

            txtCodi.SelectedText = "<h6>" & selAux & "</h6>"
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a font and wraps the selection in a font tag with face, colour and an HTML size
    ''' from 1 to 7, then nests b, i, u and s tags inside it for each style the dialog returned.
    ''' </summary>
    Private Sub Tria_Font_HTML()
        Dim NomFont As String = "Arial"
        Dim MidaF As Integer = 12
        Dim cEfecte1 As Integer = 0
        Dim cEfecte2 As Integer = 0
        Dim cEfecte3 As Integer = 0
        Dim cEfecte4 As Integer = 0

        Dim SCNF As String = ""
        Dim InterlogacioFont As Integer = 0
        Try

            ' The selection is saved before the modal dialog opens; SaveUndoRedo is called only
            ' after OK, so cancelling leaves no snapshot and no edit.
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            FontDialog1.FontMustExist = True
            FontDialog1.MaxSize = 80
            FontDialog1.MinSize = 4
            ' Any result other than Cancel is treated as acceptance.
            If Not FontDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                SaveUndoRedo()
                NomFont = FontDialog1.Font.Name
                ' Font.Size is a Single, and with Option Strict Off it is implicitly rounded to an
                ' Integer, halves to even; 10.5 becomes 10.
                MidaF = FontDialog1.Font.Size
                If FontDialog1.Font.Bold Then
                    cEfecte1 = 1
                Else
                    cEfecte1 = 0
                End If
                If FontDialog1.Font.Italic Then
                    cEfecte2 = 1
                Else
                    cEfecte2 = 0
                End If
                If FontDialog1.Font.Underline Then
                    cEfecte3 = 1
                Else
                    cEfecte3 = 0
                End If
                If FontDialog1.Font.Strikeout Then
                    cEfecte4 = 1
                Else
                    cEfecte4 = 0
                End If
                ' ColorHTML holds whatever Tria_Color_HTML last stored; it is written into the tag
                ' as it stands.
                SCNF = SCNF & "<font face='" & NomFont & "' color='" & ColorHTML & "' "
                ' InterlogacioFont adds up the length of every opening piece written before the
                ' selected text, so the final SelectionStart lands just after the markup.
                InterlogacioFont = InterlogacioFont + Len("<font face='" & NomFont & "' color='" & ColorHTML & "' ")
                Dim mF As Integer
                Dim MidaFont As String
                mF = 12 : MidaFont = "12"
                mF = MidaF
                ' Maps point sizes to HTML sizes in two-point bands: up to 8 gives 1, 9 to 10
                ' gives 2, 11 to 12 gives 3, and so on, and anything above 18 gives 7; so 11 pt
                ' gives size '3'.
                If mF <= 8 Then
                    MidaFont = "1"
                ElseIf mF > 8 And mF <= 10 Then
                    MidaFont = "2"
                ElseIf mF > 10 And mF <= 12 Then
                    MidaFont = "3"
                ElseIf mF > 12 And mF <= 14 Then
                    MidaFont = "4"
                ElseIf mF > 14 And mF <= 16 Then
                    MidaFont = "5"
                ElseIf mF > 16 And mF <= 18 Then
                    MidaFont = "6"
                ElseIf mF > 18 Then
                    MidaFont = "7"
                End If
                SCNF = SCNF & "size='" & MidaFont & "'>"
                InterlogacioFont = InterlogacioFont + Len("size='" & MidaFont & "'>")
                ' Opening tags are written in the order b, i, u, s, and each adds three characters
                ' to the offset.
                If cEfecte1 = 1 Then
                    SCNF = SCNF & "<b>"
                    InterlogacioFont = InterlogacioFont + Len("<x>")
                End If
                If cEfecte2 = 1 Then
                    SCNF = SCNF & "<i>"
                    InterlogacioFont = InterlogacioFont + Len("<x>")
                End If
                If cEfecte3 = 1 Then
                    SCNF = SCNF & "<u>"
                    InterlogacioFont = InterlogacioFont + Len("<x>")
                End If
                If cEfecte4 = 1 Then
                    SCNF = SCNF & "<s>"
                    InterlogacioFont = InterlogacioFont + Len("<s>")
                End If
                SCNF = SCNF & txtCodi.SelectedText
                ' Closing tags are written in the reverse order (s, u, i, b) so the elements nest
                ' properly.
                If cEfecte4 = 1 Then
                    SCNF = SCNF & "</s>"
                End If
                If cEfecte3 = 1 Then
                    SCNF = SCNF & "</u>"
                End If
                If cEfecte2 = 1 Then
                    SCNF = SCNF & "</i>"
                End If
                If cEfecte1 = 1 Then
                    SCNF = SCNF & "</b>"
                End If
                SCNF = SCNF & "</font>"

                txtCodi.SelectedText = SCNF
                ' Example: face Arial, ColorHTML "#FF0000", 11 pt bold: 35 characters for the face
                ' and colour part, 9 for size='3'>, and 3 for <b>, so with SelT 100 the selection
                ' starts at 147.
                txtCodi.SelectionStart = SelT + InterlogacioFont
                txtCodi.SelectionLength = SelL
                SaveUndoRedo()

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Does the same as Tria_Font_HTML but writes one span with an inline style, keeps the exact
    ''' point size, and also saves the chosen font for Posa_Font_CSS.
    ''' </summary>
    Private Sub Tria_Font_CSS()
        Dim NomFont As String = "Arial"
        Dim MidaF As Integer = 12
        Dim cEfecte1 As Integer = 0
        Dim cEfecte2 As Integer = 0
        Dim cEfecte3 As Integer = 0
        Dim cEfecte4 As Integer = 0

        Dim SCNF As String = ""
        Dim InterlogacioCSS As Integer = 0
        Try

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            FontDialog1.FontMustExist = True
            FontDialog1.MaxSize = 80
            FontDialog1.MinSize = 4
            If Not FontDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                SaveUndoRedo()
                NomFont = FontDialog1.Font.Name
                MidaF = FontDialog1.Font.Size
                ' These two fields carry the last chosen family and size to Posa_Font_CSS.
                FontHTMLCSS = NomFont
                FontSizeHTMLCSS = CStr(MidaF)
                If FontDialog1.Font.Bold Then
                    cEfecte1 = 1
                Else
                    cEfecte1 = 0
                End If
                If FontDialog1.Font.Italic Then
                    cEfecte2 = 1
                Else
                    cEfecte2 = 0
                End If
                If FontDialog1.Font.Underline Then
                    cEfecte3 = 1
                Else
                    cEfecte3 = 0
                End If
                If FontDialog1.Font.Strikeout Then
                    cEfecte4 = 1
                Else
                    cEfecte4 = 0
                End If
                ' The colour goes in as the text stored in ColorHTML; every later property is
                ' added to the same style attribute.
                SCNF = SCNF & "<span style=' font-family: " & NomFont & "; color: " & ColorHTML & "; "
                InterlogacioCSS = InterlogacioCSS + Len("<span style=' font-family: " & NomFont & "; color: " & ColorHTML & "; ")
                SCNF = SCNF & " font-size: " & CStr(MidaF) & "pt;"
                InterlogacioCSS = InterlogacioCSS + Len(" font-size: " & CStr(MidaF) & "pt;")
                If cEfecte1 = 1 Then
                    SCNF = SCNF & " font-weight: bold;"
                    InterlogacioCSS = InterlogacioCSS + Len(" font-weight: bold;")
                End If
                If cEfecte2 = 1 Then
                    SCNF = SCNF & " font-style: italic;"
                    InterlogacioCSS = InterlogacioCSS + Len(" font-style: italic;")
                End If
                ' Underline and strikeout share one text-decoration declaration, because a second
                ' text-decoration property in the same style would override the first.
                If cEfecte3 = 1 And cEfecte4 = 1 Then
                    SCNF = SCNF & " text-decoration: underline line-through;"
                    InterlogacioCSS = InterlogacioCSS + Len(" text-decoration: underline line-through;")
                Else
                    If cEfecte3 = 1 Then
                        SCNF = SCNF & " text-decoration: underline;"
                        InterlogacioCSS = InterlogacioCSS + Len(" text-decoration: underline;")
                    Else
                        If cEfecte4 = 1 Then
                            SCNF = SCNF & " text-decoration: line-through;"
                            InterlogacioCSS = InterlogacioCSS + Len(" text-decoration: line-through;")
                        End If
                    End If
                End If

                SCNF = SCNF & "'>"
                InterlogacioCSS = InterlogacioCSS + Len("'>")
                SCNF = SCNF & txtCodi.SelectedText
                SCNF = SCNF & "</span>"

                txtCodi.SelectedText = SCNF
                ' The offset counts everything up to and including "'>", so the original text
                ' stays selected inside the span.
                txtCodi.SelectionStart = SelT + InterlogacioCSS
                txtCodi.SelectionLength = SelL
                SaveUndoRedo()

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Wraps the selection in a span using the family and size last saved by Tria_Font_CSS, with no
    ''' dialog and no colour or style properties.
    ''' </summary>
    Private Sub Posa_Font_CSS()
        Dim SCNF As String = ""
        Dim InterlogacioCSS As Integer = 0
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            SCNF = SCNF & "<span style=' font-family: " & FontHTMLCSS & ";"
            ' Example: Arial at 12 pt gives 33 characters here, 17 for the size part and 2 for
            ' "'>", so the selection moves 52 characters past SelT.
            InterlogacioCSS = InterlogacioCSS + Len("<span style=' font-family: " & FontHTMLCSS & ";")
            SCNF = SCNF & " font-size: " & FontSizeHTMLCSS & "pt;"
            InterlogacioCSS = InterlogacioCSS + Len(" font-size: " & FontSizeHTMLCSS & "pt;")

            SCNF = SCNF & "'>"
            InterlogacioCSS = InterlogacioCSS + Len("'>")
            SCNF = SCNF & txtCodi.SelectedText
            SCNF = SCNF & "</span>"

            txtCodi.SelectedText = SCNF
            txtCodi.SelectionStart = SelT + InterlogacioCSS
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Changes the font used to display txtCodi and txtHTML1, not the document text, and stores it
    ''' for whichever editor mode is active.
    ''' </summary>
    Private Sub Tria_Font_Editor()
        Dim SCNF As String = ""
        Try

            FontDialog1.FontMustExist = True
            FontDialog1.MaxSize = 80
            ' The minimum here is 6 pt, while the markup font dialogs allow down to 4 pt.
            FontDialog1.MinSize = 6
            If Not FontDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                txtCodi.Font = FontDialog1.Font
                txtHTML1.Font = txtCodi.Font
                ' A VersioAccesible of 0 stores into FontEditorApuntes; any other value stores
                ' into FontEditorApuntesACC.
                If VersioAccesible = 0 Then
                    FontEditorApuntes = txtCodi.Font
                Else
                    FontEditorApuntesACC = txtCodi.Font
                End If
                Call Engega_Color_Tags()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only stores the chosen colour in ColorHTML for the next font-tag or span markup; the
    ''' document text is not changed.
    ''' </summary>
    Private Sub Tria_Color_HTML()
        ' Displays a color dialog box.
        Try

            ' The dialog opens on the colour of the current selection; because of SelectionColor,
            ' txtCodi must be a RichTextBox.
            ColorDialog1.Color = txtCodi.SelectionColor
            ColorDialog1.FullOpen = True

            If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'Individualitza el color de la font de l'editor
                ColorDeLaFuenteToolStripMenuItem.ForeColor = ColorDialog1.Color

                ' ColorTranslator.ToHtml turns the colour into an HTML colour string, such as
                ' #FF0000 for pure red.
                ColorHTML = System.Drawing.ColorTranslator.ToHtml(ColorDialog1.Color)


            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets the editor's plain text colour for both text boxes and saves it for the active mode,
    ''' then calls Engega_Color_Tags.
    ''' </summary>
    Private Sub Tria_Color_FontEditor()
        Try

            ' The inner Try covers only the seeding of the dialog, so a failure there still lets
            ' the dialog open with its previous colour.
            Try
                If VersioAccesible = 0 Then
                    ColorDialog1.Color = ColorFontEditor
                Else
                    ColorDialog1.Color = ColorFontEditorACC
                End If
            Catch
            End Try

            ColorDialog1.FullOpen = True
            If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'Individualitza el color de la font de l'editor
                ColorDeLaFuenteDelEditorToolStripMenuItem.ForeColor = ColorDialog1.Color
                ' The menu item's ForeColor, set just above, doubles as a sample of the chosen
                ' colour.
                txtCodi.ForeColor = ColorDialog1.Color
                If VersioAccesible = 0 Then
                    ColorFontEditor = ColorDialog1.Color
                Else
                    ColorFontEditorACC = ColorDialog1.Color

                End If

                txtHTML1.ForeColor = txtCodi.ForeColor
                Call Engega_Color_Tags()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the tag colour for the active mode (XColorTAG when VersioAccesible is 0, otherwise
    ''' XColorTAGACC) and calls Engega_Color_Tags after the change.
    ''' </summary>
    Private Sub Tria_Color_TAGsEditor()

        Try

            Try
                If VersioAccesible = 0 Then
                    ColorDialog1.Color = XColorTAG
                Else
                    ColorDialog1.Color = XColorTAGACC
                End If
            Catch
            End Try

            ColorDialog1.FullOpen = True
            If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'Individualitza el color de la font de l'editor
                ColorDeLosTAGsToolStripMenuItem.ForeColor = ColorDialog1.Color
                If VersioAccesible = 0 Then
                    XColorTAG = ColorDialog1.Color
                Else
                    XColorTAGACC = ColorDialog1.Color
                End If

                Call Engega_Color_Tags()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the colour for tag attributes for the active mode, in the same way as the tag colour,
    ''' and calls Engega_Color_Tags after the change.
    ''' </summary>
    Private Sub Tria_Color_TAGsAttEditor()

        Try

            Try
                If VersioAccesible = 0 Then
                    ColorDialog1.Color = XColorAttTAG
                Else
                    ColorDialog1.Color = XColorAttTAGACC
                End If
            Catch
            End Try

            ColorDialog1.FullOpen = True
            If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'Individualitza el color dels atributs dels TAGs
                ColorDeLosAtributosDeLosTAGsToolStripMenuItem.ForeColor = ColorDialog1.Color
                If VersioAccesible = 0 Then
                    XColorAttTAG = ColorDialog1.Color
                Else
                    XColorAttTAGACC = ColorDialog1.Color
                End If
                Call Engega_Color_Tags()

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        'Selecció dels tipus de lletres HTML
        Try
            Call Tria_Font_HTML()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ColorDeLaFuenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorDeLaFuenteToolStripMenuItem.Click
        Try
            Call Tria_Color_HTML()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Paints the whole control in the editor text colour, then scans for each "&lt;...&gt;" span
    ''' and gives it ColorTAG, passing the same span to Posa_Color_AttTags; the selection is left on
    ''' the last span that was coloured.
    ''' </summary>
    Private Sub Posa_Color_Tags(ByRef CTRL As System.Windows.Forms.RichTextBox, ByVal ColorTAG As Color)
        ' Any runtime error jumps to the label at the end, which ends the routine silently.
        On Error GoTo CancelaTags

        CTRL.SelectionStart = 0
        CTRL.SelectionLength = CTRL.TextLength

        Dim strText As String
        strText = CTRL.Text
        Dim nInici As Integer
        Dim nfi As Integer
        Dim controlC As Integer
        Dim nFinal As Integer
        Dim nFinalt As Integer

        ' The base colour is applied to the selection of all text set just above, which resets
        ' earlier tag colouring before the rescan.
        If VersioAccesible = 0 Then
            CTRL.SelectionColor = ColorFontEditor

        Else
            CTRL.SelectionColor = ColorFontEditorACC

        End If
        ' nInici is a 1-based InStr position; controlC counts loop passes for the exit guard
        ' below.
        nInici = 1
        nFinal = 0
        controlC = 0
Inici:
        'busca el primer "<"
        controlC = controlC + 1
        ' Stops as soon as no "<" remains at or after nInici.
        nfi = InStr(nInici, strText, "<")
        If nfi = 0 Then
            Exit Sub
        End If
        nFinalt = InStr(nInici, strText, ">")
        ' Also stops when no ">" exists anywhere from nInici, so a trailing "<" with no ">" after
        ' the scan point stays uncoloured.
        If nFinalt < 1 Then Exit Sub

        ' The ">" is searched from the "<" itself; if there is none, the span runs to the end of
        ' the text. Example: in "x>y<z" the ">" at 2 passes the check above, no ">" follows the
        ' "<" at 4, and "<z" is coloured.
        nFinal = InStr(nfi, strText, ">")
        If nFinal = 0 Then
            nFinal = Len(strText)
        End If
        ' InStr positions start at 1 but SelectionStart starts at 0, hence the minus 1. Example:
        ' in "a<b>c", nfi 2 and nFinal 4 select start 1, length 3, which is "<b>".
        CTRL.SelectionStart = nfi - 1
        CTRL.SelectionLength = nFinal - nfi + 1

        CTRL.SelectionColor = ColorTAG
        If VersioAccesible = 0 Then
            ' Posa_Color_AttTags receives the 1-based start and the span length, not the 0-based
            ' SelectionStart.
            Posa_Color_AttTags(CTRL, XColorAttTAG, nfi, nFinal - nfi + 1)
        Else
            Posa_Color_AttTags(CTRL, XColorAttTAGACC, nfi, nFinal - nfi + 1)
        End If
        ' The next search starts at the ">" just found; searching for "<" from there finds the
        ' next tag.
        nInici = nFinal
        ' Exits once the loop has run more than the text length plus 100 times.
        If controlC > Len(strText) + 100 Then Exit Sub
        GoTo Inici
CancelaTags:
    End Sub
End Class
