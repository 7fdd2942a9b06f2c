' Form handlers that edit the HTML source held in the txtCodi text box. They wrap the current
' selection in span, div, h1, font or comment tags, append list type attributes, Greek letters and
' Symbol-font operators, and pass other toolbar buttons on to the form's redo, file, image, link
' and font routines. Almost every editing handler runs the same steps: call SaveUndoRedo, store
' the selection in the form fields SelT and SelL, assign SelectedText, rebuild the selection from
' the stored values, then call SaveUndoRedo again. The two combo boxes are filled in an order that
' the 1-based Select Case tables depend on, so each item list and its table must change together.
' Exceptions are caught and discarded throughout, so a failing step shows no message to the user.
Option Strict Off
Option Explicit On
Imports System.Text.Encoding

Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes straight to GoToRedo. Any exception it throws is swallowed, so the button never
    ''' reports an error.
    ''' </summary>
    Private Sub ToolStripButton26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton26.Click
        Try
            GoToRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on a right-button press, which wraps the selection in a span with an empty class
    ''' attribute. A press with any other button does nothing in this handler.
    ''' </summary>
    Private Sub ToolStripButton3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButton3.MouseDown
        Try
            If e.Button = MouseButtons.Right Then
                Try
                    SaveUndoRedo()
                    SelT = txtCodi.SelectionStart
                    SelL = txtCodi.SelectionLength
                    ' Assigning SelectedText replaces the selection with the wrapped text. With
                    ' nothing selected, an empty span is inserted at the caret.
                    txtCodi.SelectedText = "<span class=""" & """>" & txtCodi.SelectedText & "</span>"
                    ' This reselects the original text inside the new tags. The opening tag <span
                    ' class=""> is 15 characters long, so a selection at 10 with length 5 becomes
                    ' start 25, length 5.
                    txtCodi.SelectionStart = SelT + Len("<span class=""" & """>")
                    txtCodi.SelectionLength = SelL
                    SaveUndoRedo()
                Catch
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A click wraps the selection in a div with an empty style attribute. A right-button press on
    ''' the same button is handled separately below and uses a class attribute instead.
    ''' </summary>
    Private Sub ToolStripButton27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton27.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<div style=""" & """>" & txtCodi.SelectedText & "</div>"
            ' The opening tag <div style=""> is 14 characters long. A selection at 10 with length
            ' 5 is therefore reselected at 24 with length 5, which is the same text now sitting
            ' between the tags.
            txtCodi.SelectionStart = SelT + Len("<div style=""" & """>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is the right-button variant of the button above, wrapping the selection in a div with
    ''' an empty class attribute.
    ''' </summary>
    Private Sub ToolStripButton27_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButton27.MouseDown
        Try
            If e.Button = MouseButtons.Right Then
                Try
                    SaveUndoRedo()
                    SelT = txtCodi.SelectionStart
                    SelL = txtCodi.SelectionLength
                    txtCodi.SelectedText = "<div class=""" & """>" & txtCodi.SelectedText & "</div>"
                    ' <div class=""> is also 14 characters long, so the offset here matches the
                    ' style variant. For a selection at 0 with length 3, the result selects
                    ' 14..17.
                    txtCodi.SelectionStart = SelT + Len("<div class=""" & """>")
                    txtCodi.SelectionLength = SelL
                    SaveUndoRedo()
                Catch
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Like the other one-line toolbar handlers that follow, this only forwards to a form routine
    ''' and discards any exception that routine throws.
    ''' </summary>
    Private Sub ToolStripButton28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton28.Click
        Try
            AñadirArchivo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton29.Click
        Try
            Listar_Archivos_de_Usuario()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton30.Click
        Try
            InsertarImagenApp()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton31.Click
        Try
            InsertarEnlaceaPagina()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the HTML font routine. The CSS font routine is reached from a menu item further
    ''' down.
    ''' </summary>
    Private Sub ToolStripButton32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton32.Click
        Try
            Tria_Font_HTML()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in an h1 element and keeps the original text selected inside it.
    ''' </summary>
    Private Sub ToolStripButton33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton33.Click
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<h1>" & txtCodi.SelectedText & "</h1>"
            ' The offset uses the length of "<xx>", which is 4. That works only because "<h1>" is
            ' also 4 characters long, so a selection at 7 becomes 11.
            txtCodi.SelectionStart = SelT + Len("<xx>")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the paragraph dialog and inserts the opening markup it returns through the form field
    ''' TAGInsertarIMG, followed by the selection and a closing &lt;/div&gt;. A unique xcssN name is
    ''' substituted for the xParrafo placeholder first, so each inserted paragraph gets its own
    ''' class name.
    ''' </summary>
    Private Sub InsertarParrafo()
        Dim xcss As String = ""
        Dim cont As Integer = 0

        Try
            ' The field is cleared before the dialog opens. Only a value set during this dialog
            ' session then leads to an insertion, and a dialog that leaves it empty inserts
            ' nothing.
            TAGInsertarIMG = ""
            frmParrafo.StartPosition = FormStartPosition.CenterParent
            frmParrafo.ShowDialog(Me)
            ' The dialog is disposed right after ShowDialog returns. Its result is still readable
            ' afterwards because it lives in a field of this form.
            frmParrafo.Dispose()
        Catch
        End Try

        Try
            ' Nothing is changed and no undo snapshot is taken unless the dialog left a non-empty
            ' string.
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                ' This tries xcss1, xcss2 and so on until no "." plus that name occurs anywhere in
                ' the text.
                Do
                    cont = cont + 1
                    xcss = "xcss" & cont
                Loop Until (InStr(txtCodi.Text, "." & xcss, CompareMethod.Text) <= 0 Or cont >= 100)
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                ' Every occurrence of the placeholder xParrafo in the dialog's markup is replaced
                ' by the chosen name. The match here is case-sensitive.
                TAGInsertarIMG = Replace(TAGInsertarIMG, "xParrafo", xcss)
                txtCodi.SelectedText = TAGInsertarIMG & txtCodi.SelectedText & "</div>"
                ' The restored selection starts six characters before the end of the inserted
                ' prefix, not right after it. With SelT 10 and a 40-character prefix, the new
                ' start is 44.
                txtCodi.SelectionStart = SelT + Len(TAGInsertarIMG) - 6
                txtCodi.SelectionLength = SelL
                SaveUndoRedo()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This menu item and the toolbar button below both open the same paragraph dialog flow.
    ''' </summary>
    Private Sub PárrafoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PárrafoToolStripMenuItem.Click
        InsertarParrafo()
    End Sub

    Private Sub ToolStripButton34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton34.Click
        InsertarParrafo()
    End Sub

    ''' <summary>
    ''' Appends a circle list type attribute after the selection instead of wrapping it. This is
    ''' meant to be used with the caret inside an opening list tag.
    ''' </summary>
    Private Sub CírculoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CírculoToolStripMenuItem.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""circle"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            ' The caret moves to the end of the appended text and nothing stays selected. With
            ' SelT 3 and SelL 2, the 14-character string  type="circle" puts the caret at 19.
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same append pattern with the square list type. The 14-character attribute moves the caret 14
    ''' past the end of the selection.
    ''' </summary>
    Private Sub CuadradoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuadradoToolStripMenuItem.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""square"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same append pattern with the disc list type. The attribute is 12 characters long.
    ''' </summary>
    Private Sub DiscoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscoToolStripMenuItem.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""disc"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends an ordered-list type of 1, meaning decimal numbering. The attribute  type="1" is 9
    ''' characters, so with an empty selection at 0 the caret ends at 9.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""1"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lowercase a selects lowercase letter numbering. HTML treats a and A as different type
    ''' values, so this handler and the next one are not duplicates.
    ''' </summary>
    Private Sub AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""a"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uppercase A selects uppercase letter numbering.
    ''' </summary>
    Private Sub AToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem1.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""A"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lowercase i selects lowercase roman numerals.
    ''' </summary>
    Private Sub IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IToolStripMenuItem.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""i"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub IToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IToolStripMenuItem1.Click
        Dim Tag As String = ""
        Try
            SaveUndoRedo()
            Tag = " type=""I"""
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends Greek letter number Index, where 1..24 are lowercase and 25..48 are uppercase in the
    ''' same order. With Tipo 1 it writes the Latin letter inside a Symbol font element. With any
    ''' other Tipo it writes the named HTML entity.
    ''' </summary>
    Private Sub LletraGregaHTML(ByVal Index As Integer, ByVal Tipo As Integer)
        Dim Tag As String = ""
        Dim lletra As String = ""
        Try
            ' This branch's letter table has the same order as the items added in
            ' FillMenuLetrasGriegas, so a combo position maps straight to a case here.
            If Tipo = 1 Then
                Select Case Index
                    Case 1
                        lletra = "a"
                    Case 2
                        lletra = "b"
                    Case 3
                        lletra = "g"
                    Case 4
                        lletra = "d"
                    Case 5
                        lletra = "e"
                    Case 6
                        lletra = "z"
                    Case 7
                        lletra = "h"
                    Case 8
                        lletra = "q"
                    Case 9
                        lletra = "i"
                    Case 10
                        lletra = "k"
                    Case 11
                        lletra = "l"
                    Case 12
                        lletra = "m"
                    Case 13
                        lletra = "n"
                    Case 14
                        lletra = "x"
                    Case 15
                        lletra = "o"
                    Case 16
                        lletra = "p"
                    Case 17
                        lletra = "r"
                    Case 18
                        lletra = "s"
                    Case 19
                        lletra = "t"
                    Case 20
                        lletra = "u"
                    Case 21
                        lletra = "j"
                    Case 22
                        lletra = "c"
                    Case 23
                        lletra = "y"
                    Case 24
                        lletra = "w"
                    Case 25
                        lletra = "A"
                    Case 26
                        lletra = "B"
                    Case 27
                        lletra = "G"
                    Case 28
                        lletra = "D"
                    Case 29
                        lletra = "E"
                    Case 30
                        lletra = "Z"
                    Case 31
                        lletra = "H"
                    Case 32
                        lletra = "Q"
                    Case 33
                        lletra = "I"
                    Case 34
                        lletra = "K"
                    Case 35
                        lletra = "L"
                    Case 36
                        lletra = "M"
                    Case 37
                        lletra = "N"
                    Case 38
                        lletra = "X"
                    Case 39
                        lletra = "O"
                    Case 40
                        lletra = "P"
                    Case 41
                        lletra = "R"
                    Case 42
                        lletra = "S"
                    Case 43
                        lletra = "T"
                    Case 44
                        lletra = "U"
                    Case 45
                        lletra = "F"
                    Case 46
                        lletra = "C"
                    Case 47
                        lletra = "Y"
                    Case 48
                        lletra = "W"
                End Select
                ' An Index outside 1..48 leaves lletra empty and still inserts an empty Symbol
                ' font element.
                Tag = "<FONT FACE=""Symbol"">" & lletra & "</FONT>"
            Else
                ' Every Tipo other than 1 lands here, and the combo handler always passes 0. An
                ' Index outside 1..48 gives an empty Tag, so the text is unchanged but two undo
                ' snapshots are still taken.
                Select Case Index
                    Case 1
                        lletra = "&alpha;"
                    Case 2
                        lletra = "&beta;"
                    Case 3
                        lletra = "&gamma;"
                    Case 4
                        lletra = "&delta;"
                    Case 5
                        lletra = "&epsilon;"
                    Case 6
                        lletra = "&zeta;"
                    Case 7
                        lletra = "&eta;"
                    Case 8
                        lletra = "&theta;"
                    Case 9
                        lletra = "&iota;"
                    Case 10
                        lletra = "&kappa;"
                    Case 11
                        lletra = "&lambda;"
                    Case 12
                        lletra = "&mu;"
                    Case 13
                        lletra = "&nu;"
                    Case 14
                        lletra = "&xi;"
                    Case 15
                        lletra = "&omicron;"
                    Case 16
                        lletra = "&pi;"
                    Case 17
                        lletra = "&rho;"
                    Case 18
                        lletra = "&sigma;"
                    Case 19
                        lletra = "&tau;"
                    Case 20
                        lletra = "&upsilon;"
                    Case 21
                        lletra = "&phi;"
                    Case 22
                        lletra = "&chi;"
                    Case 23
                        lletra = "&psi;"
                    Case 24
                        lletra = "&omega;"
                    Case 25
                        lletra = "&Alpha;"
                    Case 26
                        lletra = "&Beta;"
                    Case 27
                        lletra = "&Gamma;"
                    Case 28
                        lletra = "&Delta;"
                    Case 29
                        lletra = "&Epsilon;"
                    Case 30
                        lletra = "&Zeta;"
                    Case 31
                        lletra = "&Eta;"
                    Case 32
                        lletra = "&Theta;"
                    Case 33
                        lletra = "&Iota;"
                    Case 34
                        lletra = "&Kappa;"
                    Case 35
                        lletra = "&Lambda;"
                    Case 36
                        lletra = "&Mu;"
                    Case 37
                        lletra = "&Nu;"
                    Case 38
                        lletra = "&Xi;"
                    Case 39
                        lletra = "&Omicron;"
                    Case 40
                        lletra = "&Pi;"
                    Case 41
                        lletra = "&Rho;"
                    Case 42
                        lletra = "&Sigma;"
                    Case 43
                        lletra = "&Tau;"
                    Case 44
                        lletra = "&Upsilon;"
                    Case 45
                        lletra = "&Phi;"
                    Case 46
                        lletra = "&Chi;"
                    Case 47
                        lletra = "&Psi;"
                    Case 48
                        lletra = "&Omega;"
                End Select
                Tag = lletra
            End If
            ' Both branches share the append step. The caret ends after the inserted tag and
            ' nothing stays selected.
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Appends a single character wrapped in a Symbol font element. MAY = 1 forces it to uppercase
    ''' first, and any other value leaves it as given.
    ''' </summary>
    Private Sub LletraSymboltoHTML(ByVal Lletra As String, ByVal MAY As Integer)
        Dim Tag As String = ""
        Try
            If MAY = 1 Then Lletra = UCase(Lletra)
            Tag = "<FONT FACE=""Symbol"">" & Lletra & "</FONT>"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns the selection into an HTML comment and keeps the original text selected inside the
    ''' markers.
    ''' </summary>
    Private Sub InsertarComent()
        Try
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = "<!-- " & txtCodi.SelectedText & " -->"
            ' The opening marker "<!-- " is 5 characters, so a selection at 20 becomes 25. The
            ' trailing space before --> is not part of the selection.
            txtCodi.SelectionStart = SelT + Len("<!-- ")
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Item order is significant because combo position N+1 is used as the Index for
    ''' LletraGregaHTML. The 24 lowercase letters come first, then the 24 uppercase ones, matching
    ''' that method's case order.
    ''' </summary>
    Private Sub FillMenuLetrasGriegas()
        Try
            ToolStripComboBox1.Items.Add("a")
            ToolStripComboBox1.Items.Add("b")
            ToolStripComboBox1.Items.Add("g")
            ToolStripComboBox1.Items.Add("d")
            ToolStripComboBox1.Items.Add("e")
            ToolStripComboBox1.Items.Add("z")
            ToolStripComboBox1.Items.Add("h")
            ToolStripComboBox1.Items.Add("q")
            ToolStripComboBox1.Items.Add("i")
            ToolStripComboBox1.Items.Add("k")
            ToolStripComboBox1.Items.Add("l")
            ToolStripComboBox1.Items.Add("m")
            ToolStripComboBox1.Items.Add("n")
            ToolStripComboBox1.Items.Add("x")
            ToolStripComboBox1.Items.Add("o")
            ToolStripComboBox1.Items.Add("p")
            ToolStripComboBox1.Items.Add("r")
            ToolStripComboBox1.Items.Add("s")
            ToolStripComboBox1.Items.Add("t")
            ToolStripComboBox1.Items.Add("u")
            ToolStripComboBox1.Items.Add("j")
            ToolStripComboBox1.Items.Add("c")
            ToolStripComboBox1.Items.Add("y")
            ToolStripComboBox1.Items.Add("w")
            ToolStripComboBox1.Items.Add("A")
            ToolStripComboBox1.Items.Add("B")
            ToolStripComboBox1.Items.Add("G")
            ToolStripComboBox1.Items.Add("D")
            ToolStripComboBox1.Items.Add("E")
            ToolStripComboBox1.Items.Add("Z")
            ToolStripComboBox1.Items.Add("H")
            ToolStripComboBox1.Items.Add("Q")
            ToolStripComboBox1.Items.Add("I")
            ToolStripComboBox1.Items.Add("K")
            ToolStripComboBox1.Items.Add("L")
            ToolStripComboBox1.Items.Add("M")
            ToolStripComboBox1.Items.Add("N")
            ToolStripComboBox1.Items.Add("X")
            ToolStripComboBox1.Items.Add("O")
            ToolStripComboBox1.Items.Add("P")
            ToolStripComboBox1.Items.Add("R")
            ToolStripComboBox1.Items.Add("S")
            ToolStripComboBox1.Items.Add("T")
            ToolStripComboBox1.Items.Add("U")
            ToolStripComboBox1.Items.Add("F")
            ToolStripComboBox1.Items.Add("C")
            ToolStripComboBox1.Items.Add("Y")
            ToolStripComboBox1.Items.Add("W")
            ' Preselecting the first item keeps SelectedIndex at 0 or above, so the click
            ' handler's Index starts at 1 and not 0.
            ToolStripComboBox1.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The 19 items are in the same order as cases 1..19 of OperadorMathtoHTML. Adding, removing or
    ''' reordering an item must be matched in that Select Case.
    ''' </summary>
    Private Sub FillMenuOperadoresMath()
        Try
            ' The doubled quote inside the literal yields a single double-quote character as the
            ' first item.
            ToolStripComboOperMath.Items.Add("""")
            ToolStripComboOperMath.Items.Add("$")
            ToolStripComboOperMath.Items.Add("Ø")
            ToolStripComboOperMath.Items.Add("Ù")
            ToolStripComboOperMath.Items.Add("Ú")
            ToolStripComboOperMath.Items.Add("Ç")
            ToolStripComboOperMath.Items.Add("È")
            ToolStripComboOperMath.Items.Add("±")
            ToolStripComboOperMath.Items.Add("´")
            ToolStripComboOperMath.Items.Add("¸")
            ToolStripComboOperMath.Items.Add("·")
            ToolStripComboOperMath.Items.Add("×")
            ToolStripComboOperMath.Items.Add("Ä")
            ToolStripComboOperMath.Items.Add("Å")
            ToolStripComboOperMath.Items.Add("Õ")
            ToolStripComboOperMath.Items.Add("å")
            ToolStripComboOperMath.Items.Add("Ö")
            ToolStripComboOperMath.Items.Add("¶")
            ToolStripComboOperMath.Items.Add("ò")
            ToolStripComboOperMath.SelectedIndex = 0
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each click on the combo appends the letter at the current selection, not only a change of
    ''' selection.
    ''' </summary>
    Private Sub ToolStripComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.Click
        Try
            ' The 0-based SelectedIndex is shifted to the 1-based case numbers. Tipo 0 selects the
            ' named-entity branch, so the inserted text is the entity, not the Latin letter shown
            ' in the list.
            LletraGregaHTML(ToolStripComboBox1.SelectedIndex + 1, 0)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Appends the numeric character reference for operator number Index inside a Symbol font
    ''' element. The case order follows the item order of FillMenuOperadoresMath.
    ''' </summary>
    Private Sub OperadorMathtoHTML(ByVal Index As Integer)
        Dim Tag As String = ""
        Dim Operador As String = ""
        Try
            Select Case Index
                Case 1
                    Operador = "&#34;"
                Case 2
                    Operador = "&#36;"
                Case 3
                    Operador = "&#216;"
                Case 4
                    Operador = "&#217;"
                Case 5
                    Operador = "&#218;"
                Case 6
                    Operador = "&#199;"
                Case 7
                    Operador = "&#200;"
                Case 8
                    Operador = "&#177;"
                Case 9
                    Operador = "&#180;"
                Case 10
                    Operador = "&#184;"
                Case 11
                    Operador = "&#183;"
                Case 12
                    Operador = "&#215;"
                Case 13
                    Operador = "&#196;"
                Case 14
                    Operador = "&#197;"
                Case 15
                    Operador = "&#213;"
                Case 16
                    Operador = "&#229;"
                Case 17
                    Operador = "&#214;"
                Case 18
                    Operador = "&#182;"
                Case 19
                    Operador = "&#242;"
            End Select
            ' An Index outside 1..19 leaves Operador empty, so an empty Symbol font element is
            ' still inserted.
            Tag = "<FONT FACE=""Symbol"">" & Operador & "</FONT>"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & Tag
            txtCodi.SelectionStart = SelT + SelL + Len(Tag)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try block here. Errors are caught inside OperadorMathtoHTML, and as with the
    ''' Greek combo, each click inserts the current item.
    ''' </summary>
    Private Sub ToolStripComboOperMath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboOperMath.Click
        OperadorMathtoHTML(ToolStripComboOperMath.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' Forwards to the CSS font routine and discards any exception it throws.
    ''' </summary>
    Private Sub FuenteCSSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuenteCSSToolStripMenuItem.Click
        Try
            Tria_Font_CSS()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a font element one size larger and keeps the original text selected.
    ''' The opening tag &lt;font size="+1"&gt; is 16 characters, so a selection at 4 with length 6
    ''' becomes 20 with length 6.
    ''' </summary>
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Dim Tag As String = ""
        Try
            Tag = "<font size=""+1"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = Tag & txtCodi.SelectedText & "</font>"
            txtCodi.SelectionStart = SelT + Len(Tag)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is the +2 variant. Its opening tag is also 16 characters, so the reselection offset is
    ''' the same.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Dim Tag As String = ""
        Try
            Tag = "<font size=""+2"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = Tag & txtCodi.SelectedText & "</font>"
            txtCodi.SelectionStart = SelT + Len(Tag)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

End Class
