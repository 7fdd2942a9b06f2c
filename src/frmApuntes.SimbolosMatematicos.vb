' Editing commands for the HTML source held in txtCodi: they wrap the selection in size tags,
' append symbol markup chosen from toolbar combo boxes, insert a horizontal rule returned by a
' dialog, start the calculator or Notepad, and cut, copy and paste through the clipboard. The Fill
' routines load each combo with display characters and select the first one. Each combo's Click
' handler passes SelectedIndex + 1 to a MathtoHTML routine whose Select Case holds the markup for
' that position, so each list and its cases must stay in the same order. Most edits save the
' selection into the non-local SelT and SelL, rewrite SelectedText, move the caret from those
' saved values, and call SaveUndoRedo before and after the change. Exceptions inside the edits are
' caught by empty Catch blocks, so a failed step leaves the text and selection as far as the edit
' got.
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

#Region " DATA MEMBERs "


#End Region

#Region " Click Tools Top"

    ''' <summary>
    ''' Wraps the selection in a font size "-1" element and then reselects the original text inside
    ''' the new tags. With no selection, an empty element is inserted and the caret lands between
    ''' the opening and closing tags.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Dim novaFuente As String = ""
        Try
            novaFuente = "<font size=""-1"">"
            SaveUndoRedo()
            ' SelT and SelL are read before SelectedText is assigned, because that assignment
            ' moves the caret and would lose the original position. Every insertion in this form
            ' overwrites these two shared values.
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</font>"
            ' The opening tag is 16 characters, so a selection at 5 of length 4 becomes a
            ' selection at 21 of length 4, covering the same text now inside the element.
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same wrap-and-reselect as the "-1" handler, using size "-2". The opening tag is again 16
    ''' characters, so the selection shifts right by 16.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Dim novaFuente As String = ""
        Try
            novaFuente = "<font size=""-2"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</font>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same wrap-and-reselect with size "-3", and again a 16-character shift.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        Dim novaFuente As String = ""
        Try
            novaFuente = "<font size=""-3"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</font>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Wraps the selection in big tags. The 5-character opening tag moves a selection at 5 to 10,
    ''' with its length kept.
    ''' </summary>
    Private Sub FuenteBig()
        Dim novaFuente As String = ""
        Try
            novaFuente = "<big>"
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</big>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Wraps the selection in small tags. The opening tag is 7 characters, so a selection at 5
    ''' moves to 12.
    ''' </summary>
    Private Sub FuenteSmall()
        Dim novaFuente As String = ""
        Try
            novaFuente = "<small>"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</small>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in a font size "+3" element. The 16-character opening tag moves the
    ''' reselected text right by 16.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        Dim novaFuente As String = ""
        Try
            novaFuente = "<font size=""+3"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</font>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same wrap-and-reselect with size "+4".
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Dim novaFuente As String = ""
        Try
            novaFuente = "<font size=""+4"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</font>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same wrap-and-reselect with size "+5".
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Dim novaFuente As String = ""
        Try
            novaFuente = "<font size=""+5"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</font>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same wrap-and-reselect with size "+6".
    ''' </summary>
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Dim novaFuente As String = ""
        Try
            novaFuente = "<font size=""+6"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente + txtCodi.SelectedText + "</font>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Wraps the selection in a span with a CSS keyword font size. Caso 0 to 4 give medium, large,
    ''' x-large, xx-large and larger; -1 to -4 give small, x-small, xx-small and smaller. Caso 2
    ''' builds a 34-character opening tag with "x-large", so a selection at 5 is reselected at 39.
    ''' </summary>
    Private Sub FontSizeRelativoCSS(ByVal Caso As Integer)
        Dim Campar As String
        Dim novaFuente As String = ""
        ' Any Caso outside the listed cases matches no branch and keeps this "medium" default.
        Campar = "medium"

        Try
            Select Case Caso
                Case 0
                    Campar = "medium"
                Case 1
                    Campar = "large"
                Case 2
                    Campar = "x-large"
                Case 3
                    Campar = "xx-large"
                Case 4
                    Campar = "larger"
                Case -1
                    Campar = "small"
                Case -2
                    Campar = "x-small"
                Case -3
                    Campar = "xx-small"
                Case -4
                    Campar = "smaller"
            End Select
            novaFuente = "<span style=""font-size: " + Campar + ";"">"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = novaFuente & txtCodi.SelectedText & "</span>"
            txtCodi.SelectionStart = SelT + Len(novaFuente)
            txtCodi.SelectionLength = SelL
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads 21 display characters into the relations combo. The n-th item added must correspond to
    ''' Case n in RelacionesMathtoHTML, because the Click handler passes SelectedIndex + 1. Items
    ''' are appended rather than replaced.
    ''' </summary>
    Private Sub FillMenuRelacionesMath()
        Try
            Me.ToolStripComboRelMath.Items.Add("'")
            Me.ToolStripComboRelMath.Items.Add("Î")
            Me.ToolStripComboRelMath.Items.Add("Ï")
            Me.ToolStripComboRelMath.Items.Add("<")
            Me.ToolStripComboRelMath.Items.Add(">")
            Me.ToolStripComboRelMath.Items.Add("@")
            Me.ToolStripComboRelMath.Items.Add("^")
            Me.ToolStripComboRelMath.Items.Add("|")
            Me.ToolStripComboRelMath.Items.Add("½")
            Me.ToolStripComboRelMath.Items.Add("<=")
            Me.ToolStripComboRelMath.Items.Add("³")
            Me.ToolStripComboRelMath.Items.Add("¹")
            Me.ToolStripComboRelMath.Items.Add("º")
            Me.ToolStripComboRelMath.Items.Add("»")
            Me.ToolStripComboRelMath.Items.Add("~")
            Me.ToolStripComboRelMath.Items.Add("Æ")
            Me.ToolStripComboRelMath.Items.Add("É")
            Me.ToolStripComboRelMath.Items.Add("Ê")
            Me.ToolStripComboRelMath.Items.Add("Ë")
            Me.ToolStripComboRelMath.Items.Add("Ì")
            Me.ToolStripComboRelMath.Items.Add("Í")
            ' Starts the combo on the first entry, so a Click with no choice made inserts item 1.
            ' On an empty list this assignment throws, and the empty Catch ignores it.
            Me.ToolStripComboRelMath.SelectedIndex = 0
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Loads 16 display characters for the arrows combo. Their order must match Cases 1 to 16 in
    ''' FlechasMathtoHTML.
    ''' </summary>
    Private Sub FillMenuFlechasMath()
        Try

            Me.ToolStripComboFlechas.Items.Add("[")
            Me.ToolStripComboFlechas.Items.Add("]")
            Me.ToolStripComboFlechas.Items.Add("<")
            Me.ToolStripComboFlechas.Items.Add(">")
            Me.ToolStripComboFlechas.Items.Add("{")
            Me.ToolStripComboFlechas.Items.Add("}")

            Me.ToolStripComboFlechas.Items.Add("«")
            Me.ToolStripComboFlechas.Items.Add("¬")
            Me.ToolStripComboFlechas.Items.Add("­")
            Me.ToolStripComboFlechas.Items.Add("®")
            Me.ToolStripComboFlechas.Items.Add("¯")
            Me.ToolStripComboFlechas.Items.Add("Û")
            Me.ToolStripComboFlechas.Items.Add("Ü")
            Me.ToolStripComboFlechas.Items.Add("Ý")
            Me.ToolStripComboFlechas.Items.Add("Þ")
            Me.ToolStripComboFlechas.Items.Add("ß")
            Me.ToolStripComboFlechas.SelectedIndex = 0

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Appends the markup for the relation symbol at position Index of the combo. Cases 4 and 5
    ''' yield raw angle brackets, which are escaped below; every other case is a numeric character
    ''' reference that is wrapped in a Symbol FONT element. An Index outside 1 to 21, such as 0 when
    ''' the combo has no selection, leaves Campar empty and inserts an empty Symbol FONT element.
    ''' </summary>
    Private Sub RelacionesMathtoHTML(ByVal Index As Integer)
        Dim Campar As String
        Dim HTMLchar As String = ""
        Campar = ""
        Try
            Select Case Index
                Case 1
                    Campar = "&#39;"
                Case 2
                    Campar = "&#206;"
                Case 3
                    Campar = "&#207;"
                Case 4
                    Campar = "<"
                Case 5
                    Campar = ">"
                Case 6
                    Campar = "&#64;"
                Case 7
                    Campar = "&#94;"
                Case 8
                    Campar = "&#124;"
                Case 9
                    Campar = "&#189;"
                Case 10
                    Campar = "&#163;"
                Case 11
                    Campar = "&#179;"
                Case 12
                    Campar = "&#185;"
                Case 13
                    Campar = "&#186;"
                Case 14
                    Campar = "&#187;"
                Case 15
                    Campar = "&#126;"
                Case 16
                    Campar = "&#198;"
                Case 17
                    Campar = "&#201;"
                Case 18
                    Campar = "&#202;"
                Case 19
                    Campar = "&#203;"
                Case 20
                    Campar = "&#204;"
                Case 21
                    Campar = "&#205;"
            End Select
            ' Only "<" and ">" are escaped as &lt; and &gt;. Put inside the Symbol FONT element
            ' raw, they would be read as markup.
            If Campar = "<" Then
                HTMLchar = "&lt;"
            ElseIf Campar = ">" Then
                HTMLchar = "&gt;"
            Else
                HTMLchar = "<FONT FACE=""Symbol"">" + Campar + "</FONT>"
            End If

            SaveUndoRedo()
            SelT = txtCodi.SelectionStart

            SelL = txtCodi.SelectionLength

            ' Concatenating the selected text with HTMLchar keeps whatever was selected and places
            ' the symbol after it, instead of replacing the selection.
            txtCodi.SelectedText = txtCodi.SelectedText & HTMLchar
            ' Puts the caret just after the inserted symbol, with nothing selected. For example, a
            ' selection at 10 of length 3 plus "&lt;" (4 characters) leaves the caret at 17.
            txtCodi.SelectionStart = SelT + SelL + Len(HTMLchar)
            txtCodi.SelectionLength = 0
            ' The second SaveUndoRedo runs only if every earlier step succeeded, because an
            ' exception jumps straight to the empty Catch.
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends the arrow-combo symbol for position Index. Unlike the relations routine, there is no
    ''' escaping branch: all 16 cases are wrapped in a Symbol FONT element. An unmatched Index
    ''' produces an empty element.
    ''' </summary>
    Private Sub FlechasMathtoHTML(ByVal Index As Integer)
        Dim Campar As String
        Dim HTMLchar As String = ""
        Campar = ""
        Try
            Select Case Index
                Case 1
                    Campar = "&#91;"
                Case 2
                    Campar = "&#93;"
                Case 3
                    Campar = "&#225;"
                Case 4
                    Campar = "&#241;"
                Case 5
                    Campar = "&#123;"
                Case 6
                    Campar = "&#125;"
                Case 7
                    Campar = "&#171;"
                Case 8
                    Campar = "&#172;"
                Case 9
                    Campar = "&#173;"
                Case 10
                    Campar = "&#174;"
                Case 11
                    Campar = "&#175;"
                Case 12
                    Campar = "&#219;"
                Case 13
                    Campar = "&#220;"
                Case 14
                    Campar = "&#221;"
                Case 15
                    Campar = "&#222;"
                Case 16
                    Campar = "&#223;"
            End Select
            ' For Index 1 this builds a 32-character string: a 20-character opening tag, a
            ' 5-character reference and a 7-character closing tag.
            HTMLchar = "<FONT FACE=""Symbol"">" + Campar + "</FONT>"
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart

            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = txtCodi.SelectedText & HTMLchar
            ' The caret moves past the kept selection and the symbol. With the caret at 0 and
            ' nothing selected, Index 1 leaves it at 32 and collapses the selection.
            txtCodi.SelectionStart = SelT + SelL + Len(HTMLchar)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs on Click, not on a selection change, so each click inserts whichever item is currently
    ''' selected. With no selection, SelectedIndex is -1 and Index 0 matches no case.
    ''' </summary>
    Private Sub ToolStripComboRelMath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboRelMath.Click
        RelacionesMathtoHTML(Me.ToolStripComboRelMath.SelectedIndex + 1)
    End Sub

    ''' <summary>
    ''' Passes the one-based position of the current item in the arrows combo, which matches the
    ''' Case numbers in FlechasMathtoHTML.
    ''' </summary>
    Private Sub ToolStripComboFlechas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboFlechas.Click

        FlechasMathtoHTML(Me.ToolStripComboFlechas.SelectedIndex + 1)
    End Sub


    ''' <summary>
    ''' Loads 22 display characters for the extra-symbols combo. Their order must match Cases 1 to
    ''' 22 in PlusMathtoHTML.
    ''' </summary>
    Private Sub FillMenuFPlusMath()
        Try
            Me.ToolStripComboPlusMath.Items.Add("¥")
            Me.ToolStripComboPlusMath.Items.Add("°")
            Me.ToolStripComboPlusMath.Items.Add("Ð")
            Me.ToolStripComboPlusMath.Items.Add("Ñ")
            Me.ToolStripComboPlusMath.Items.Add("¼")
            Me.ToolStripComboPlusMath.Items.Add("\")
            Me.ToolStripComboPlusMath.Items.Add("À")
            Me.ToolStripComboPlusMath.Items.Add("Á")
            Me.ToolStripComboPlusMath.Items.Add("Â")
            Me.ToolStripComboPlusMath.Items.Add("Ã")
            Me.ToolStripComboPlusMath.Items.Add("à")
            Me.ToolStripComboPlusMath.Items.Add("_")
            Me.ToolStripComboPlusMath.Items.Add("`")
            Me.ToolStripComboPlusMath.Items.Add("¡")
            Me.ToolStripComboPlusMath.Items.Add("¦")
            Me.ToolStripComboPlusMath.Items.Add("½")
            Me.ToolStripComboPlusMath.Items.Add("¾")
            Me.ToolStripComboPlusMath.Items.Add("¿")
            Me.ToolStripComboPlusMath.Items.Add("&")
            Me.ToolStripComboPlusMath.Items.Add("%")
            Me.ToolStripComboPlusMath.Items.Add("í")
            Me.ToolStripComboPlusMath.Items.Add("ý")
            Me.ToolStripComboPlusMath.SelectedIndex = 0
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same append pattern as the arrows routine, with 22 cases. Every result is wrapped in a
    ''' Symbol FONT element, and an unmatched Index inserts an empty element.
    ''' </summary>
    Private Sub PlusMathtoHTML(ByVal Index As Integer)
        Dim Campar As String
        Dim HTMLchar As String = ""
        Campar = ""
        Try
            Select Case Index
                Case 1
                    Campar = "&#165;"
                Case 2
                    Campar = "&#176;"
                Case 3
                    Campar = "&#208;"
                Case 4
                    Campar = "&#209;"
                Case 5
                    Campar = "&#188;"
                Case 6
                    Campar = "&#92;"
                Case 7
                    Campar = "&#192;"
                Case 8
                    Campar = "&#193;"
                Case 9
                    Campar = "&#194;"
                Case 10
                    Campar = "&#195;"
                Case 11
                    Campar = "&#224;"
                Case 12
                    Campar = "&#95;"
                Case 13
                    Campar = "&#96;"
                Case 14
                    Campar = "&#161;"
                Case 15
                    Campar = "&#166;"
                Case 16
                    Campar = "&#189;"
                Case 17
                    Campar = "&#190;"
                Case 18
                    Campar = "&#191;"
                Case 19
                    Campar = "&#38;"
                Case 20
                    Campar = "&#37;"
                Case 21
                    Campar = "&#237;"
                Case 22
                    Campar = "&#253;"
            End Select
            ' There is no escaping branch here, so each case's reference goes straight into the
            ' Symbol FONT element.
            HTMLchar = "<FONT FACE=""Symbol"">" + Campar + "</FONT>"
            SaveUndoRedo()

            SelT = txtCodi.SelectionStart

            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = txtCodi.SelectedText & HTMLchar
            ' The caret ends just after the appended markup and the selection collapses to zero
            ' length.
            txtCodi.SelectionStart = SelT + SelL + Len(HTMLchar)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Passes the one-based position of the current item in the extra-symbols combo to
    ''' PlusMathtoHTML.
    ''' </summary>
    Private Sub ToolStripComboPlusMath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboPlusMath.Click
        PlusMathtoHTML(Me.ToolStripComboPlusMath.SelectedIndex + 1)
    End Sub

#End Region

#Region "Inserts"
    ''' <summary>
    ''' Any exception thrown by InsertarImagen is swallowed here, so the menu item fails silently.
    ''' </summary>
    Private Sub ImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageToolStripMenuItem.Click
        Try
            InsertarImagen()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Exceptions from InsertarLink are swallowed.
    ''' </summary>
    Private Sub EnlaceToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnlaceToolStripMenuItem1.Click
        Try
            InsertarLink()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exceptions from Insertar_EstiloCSS are swallowed.
    ''' </summary>
    Private Sub EstiloCSSToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstiloCSSToolStripMenuItem1.Click
        Try
            Insertar_EstiloCSS()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exceptions from InsertarMarquee are swallowed.
    ''' </summary>
    Private Sub MarqueeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarqueeToolStripMenuItem1.Click
        Try
            InsertarMarquee()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exceptions from InsertarComent are swallowed.
    ''' </summary>
    Private Sub ComentarioToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComentarioToolStripMenuItem1.Click
        Try
            InsertarComent()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The CSS size menu items map to the Caso values of FontSizeRelativoCSS: 0 for medium, 1 to 3
    ''' for large through xx-large, 4 for larger, -1 to -3 for small through xx-small, and -4 for
    ''' smaller.
    ''' </summary>
    Private Sub MediumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediumToolStripMenuItem.Click
        FontSizeRelativoCSS(0)
    End Sub
    Private Sub LargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeToolStripMenuItem.Click
        FontSizeRelativoCSS(1)
    End Sub
    Private Sub XlargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XlargeToolStripMenuItem.Click
        FontSizeRelativoCSS(2)
    End Sub

    Private Sub XxlargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XxlargeToolStripMenuItem.Click
        FontSizeRelativoCSS(3)
    End Sub
    Private Sub LargerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargerToolStripMenuItem.Click
        FontSizeRelativoCSS(4)
    End Sub
    Private Sub SmallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallToolStripMenuItem.Click
        FontSizeRelativoCSS(-1)
    End Sub
    Private Sub XsmallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XsmallToolStripMenuItem.Click
        FontSizeRelativoCSS(-2)
    End Sub

    Private Sub XxsmallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XxsmallToolStripMenuItem.Click
        FontSizeRelativoCSS(-3)
    End Sub
    Private Sub SmallerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallerToolStripMenuItem.Click
        FontSizeRelativoCSS(-4)
    End Sub
#End Region
#Region " Otros Simbolos "
    ' para otros simbolos matematicos
    Private Sub FillMenuOtrosMath()
        ' Loads 15 labels whose order must match Cases 1 to 15 in OtrosMathtoHTML.
        Try
            Me.ToolStripComboOtrosSimbolos.Items.Add("©")
            Me.ToolStripComboOtrosSimbolos.Items.Add("®")
            Me.ToolStripComboOtrosSimbolos.Items.Add("TM")
            Me.ToolStripComboOtrosSimbolos.Items.Add("Euro")
            Me.ToolStripComboOtrosSimbolos.Items.Add("¢")
            Me.ToolStripComboOtrosSimbolos.Items.Add("#")
            Me.ToolStripComboOtrosSimbolos.Items.Add("¼")
            Me.ToolStripComboOtrosSimbolos.Items.Add("½")
            Me.ToolStripComboOtrosSimbolos.Items.Add("¾")
            Me.ToolStripComboOtrosSimbolos.Items.Add("¹")
            Me.ToolStripComboOtrosSimbolos.Items.Add("²")
            Me.ToolStripComboOtrosSimbolos.Items.Add("³")
            Me.ToolStripComboOtrosSimbolos.Items.Add("‰")
            Me.ToolStripComboOtrosSimbolos.Items.Add("§")
            Me.ToolStripComboOtrosSimbolos.Items.Add("¶")
            Me.ToolStripComboOtrosSimbolos.SelectedIndex = 0
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Appends an HTML entity for the chosen symbol. Unlike the other symbol routines, this one
    ''' uses named entities or plain references with no Symbol FONT wrapper. Index 3 gives
    ''' "&amp;trade;", 7 characters, so the caret ends at SelT + SelL + 7. An unmatched Index
    ''' appends nothing, but SaveUndoRedo still runs twice and the selection still collapses to its
    ''' end.
    ''' </summary>
    Private Sub OtrosMathtoHTML(ByVal Index As Integer)
        Dim Campar As String
        Dim HTMLchar As String = ""
        Campar = ""
        Try
            Select Case Index
                Case 1
                    Campar = "&copy;"
                Case 2
                    Campar = "&reg;"
                Case 3
                    Campar = "&trade;"
                Case 4
                    Campar = "&euro;"
                Case 5
                    Campar = "&cent;"
                Case 6
                    Campar = "&#35;"
                Case 7
                    Campar = "&frac14;"
                Case 8
                    Campar = "&frac12;"
                Case 9
                    Campar = "&frac34;"
                Case 10
                    Campar = "&sup1;"
                Case 11
                    Campar = "&sup2;"
                Case 12
                    Campar = "&sup3;"
                Case 13
                    Campar = "&permil;"
                Case 14
                    Campar = "&sect;"
                Case 15
                    Campar = "&para;"
            End Select
            ' The entity is used as is, so the symbol renders in the surrounding font.
            HTMLchar = Campar
            SaveUndoRedo()
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText & HTMLchar
            txtCodi.SelectionStart = SelT + SelL + Len(HTMLchar)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Starts the calculator by file name with no path, so the system's search rules locate it. A
    ''' failure to start is ignored.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            System.Diagnostics.Process.Start("calc.exe")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Starts Notepad the same way, and any failure is likewise ignored.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            System.Diagnostics.Process.Start("notepad.exe")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes the one-based position of the current item in the other-symbols combo, so it inserts
    ''' the current selection on each click.
    ''' </summary>
    Private Sub ToolStripComboOtrosSimbolos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboOtrosSimbolos.Click
        OtrosMathtoHTML(Me.ToolStripComboOtrosSimbolos.SelectedIndex + 1)

    End Sub


#End Region
#Region " Otros Inserts "
    ''' <summary>
    ''' Only a right-button press inserts the simple rule through HRSimple; other buttons do nothing
    ''' here.
    ''' </summary>
    Private Sub ToolStripLabel5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripLabel5.MouseDown
        Try

            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                HRSimple()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' This handler has no Try of its own, so any exception handling depends on
    ''' InsertarEspacioBlanco.
    ''' </summary>
    Private Sub EspacioEnBlancoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EspacioEnBlancoToolStripMenuItem.Click
        InsertarEspacioBlanco()
    End Sub

    ''' <summary>
    ''' This handler has no Try of its own, so any exception handling depends on InsertarSaltoLinea.
    ''' </summary>
    Private Sub SaltoDeLíneaBRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaltoDeLíneaBRToolStripMenuItem.Click
        InsertarSaltoLinea()
    End Sub

    ''' <summary>
    ''' Shows the horizontal-rule dialog and inserts the tag it leaves in TAGInsertarIMG. The dialog
    ''' step and the insert step use separate Try blocks, so a failure while showing the dialog
    ''' still lets the insert step run.
    ''' </summary>
    Private Sub InsertarHR()
        Try
            ' Cleared first, so that a value left over from an earlier dialog is not inserted when
            ' this dialog returns nothing.
            TAGInsertarIMG = ""
            frmHR.StartPosition = FormStartPosition.CenterParent
            ' Shown modally with this form as owner, so execution waits here until the dialog
            ' closes.
            frmHR.ShowDialog(Me)
            frmHR.Dispose()
        Catch ex As Exception
        End Try
        Try
            ' An empty TAGInsertarIMG after the dialog means nothing is inserted and no undo state
            ' is saved.
            If TAGInsertarIMG <> "" Then
                SaveUndoRedo()
                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength
                ' Unlike the symbol inserts, this replaces the selected text with the tag instead
                ' of appending to it.
                txtCodi.SelectedText = TAGInsertarIMG
                ' The caret is placed just after the inserted tag. A 10-character tag inserted at
                ' 4 leaves the caret at 14 with nothing selected.
                txtCodi.SelectionStart = SelT + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A left click opens the rule dialog through InsertarHR.
    ''' </summary>
    Private Sub LíneaHorizontalHRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LíneaHorizontalHRToolStripMenuItem.Click
        InsertarHR()
    End Sub

    ''' <summary>
    ''' A right-button press on the same menu item inserts the simple rule through HRSimple, without
    ''' opening the dialog.
    ''' </summary>
    Private Sub LíneaHorizontalHRToolStripMenuItem_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LíneaHorizontalHRToolStripMenuItem.MouseDown
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                HRSimple()
            End If
        Catch ex As Exception
        End Try



    End Sub
#End Region
#Region " Edit "
    ''' <summary>
    ''' Cut copies the selected text to the clipboard, clears it from the editor, and calls
    ''' SaveUndoRedo on both sides of the change.
    ''' </summary>
    Private Sub CortarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CortarToolStripMenuItem1.Click
        Try
            SaveUndoRedo()
            ' The copy flag keeps the clipboard data once the application exits.
            ' Copy, at 720, passes True so it is kept.
            Clipboard.SetDataObject(txtCodi.SelectedText, True)
            ' Assigning an empty string deletes the selected text and leaves the caret where the
            ' selection started.
            txtCodi.SelectedText = ""
            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copy leaves the text unchanged, so SaveUndoRedo is called only once, before the copy.
    ''' </summary>
    Private Sub CopiarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem1.Click
        Try
            SaveUndoRedo()
            Clipboard.SetDataObject(txtCodi.SelectedText, True)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Pastes only plain text; clipboard content that has no Text format is ignored.
    ''' </summary>
    Private Sub PegarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PegarToolStripMenuItem1.Click
        Try
            ' Taken inside the Try, so an exception here is caught by this handler.
            Dim iData As IDataObject = Clipboard.GetDataObject()
            If iData.GetDataPresent(DataFormats.Text) Then
                ' The pasted text replaces the current selection. With nothing selected, it is
                ' inserted at the caret.
                txtCodi.SelectedText = CType(iData.GetData(DataFormats.Text), [String])
                ' Paste calls SaveUndoRedo only after the change, not before it as the other edits
                ' do.
                SaveUndoRedo()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
