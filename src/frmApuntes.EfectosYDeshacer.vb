' Implements the formatting commands of the txtCodi editor. Each command wraps or prefixes the
' current selection with HTML/CSS markup and then reselects the original text inside the new
' markup, using the shared fields SelT and SelL to hold the old selection. Every edit is bracketed
' by two SaveUndoRedo calls, which add snapshots to the MatUndoRedo arrays. GoToUndo and GoToRedo
' move PosUndoRedo through those snapshots and enable or disable the undo and redo buttons and
' menu items. Some commands take their markup from a modal dialog through shared fields
' (TAGInsertarIMG, XEstilCSS) that are cleared before the dialog opens and checked for empty
' afterwards, others from InputBox prompts. Exceptions are caught by empty Catch blocks
' throughout, so a failing step silently stops the command.
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

#Region " Declaracions "

    'Funcio General : Editor

#End Region


#Region " Ruby al CODI  (Anglés a català) "

    'Insertem caràcters en codi visual basic
    Private Sub InsertarVector(ByVal Tipo As Integer)

        Dim Incremento As Integer
        Dim Exe1 As Exception
        Dim Exe2 As Exception

        Try

            ' Tipo 1 builds the ruby with a bold base (<b>); any other value builds it with an
            ' <rb> base. Both variants append the same Symbol-font annotation after the selected
            ' text.
            Select Case Tipo

                Case 1

                    Try

                        Incremento = 0

                        ' Incremento is the length of the opening markup, here 9, so the original
                        ' text can be reselected after it.
                        Incremento = Len("<ruby><b>")

                        ' This first snapshot records the state before the edit, if it differs
                        ' from the current slot. The second snapshot after the edit records the
                        ' result, so one undo returns to the unformatted text.
                        SaveUndoRedo()

                        SelT = txtCodi.SelectionStart
                        SelL = txtCodi.SelectionLength

                        txtCodi.SelectedText = "<ruby><b>" + txtCodi.SelectedText + "</b><rt><FONT FACE=" & Chr(34) & "Symbol" & Chr(34) & ">&#174;</FONT></ruby>"

                        ' Example: a selection at 5 with length 3 becomes a selection at 14 with
                        ' length 3, the same three characters now inside the ruby markup.
                        txtCodi.SelectionStart = SelT + Incremento
                        txtCodi.SelectionLength = SelL

                        SaveUndoRedo()

                    Catch Exe1

                    End Try

                Case Else

                    Try

                        Incremento = 0

                        ' "<ruby><rb>" is 10 characters, one more than the Tipo 1 opener, so the
                        ' reselection offset differs per branch.
                        Incremento = Len("<ruby><rb>")

                        SaveUndoRedo()

                        SelT = txtCodi.SelectionStart
                        SelL = txtCodi.SelectionLength

                        txtCodi.SelectedText = "<ruby><rb>" + txtCodi.SelectedText + "</rb><rt><FONT FACE=" & Chr(34) & "Symbol" & Chr(34) & ">&#174;</FONT></rt></ruby>"

                        txtCodi.SelectionStart = SelT + Incremento
                        txtCodi.SelectionLength = SelL

                        SaveUndoRedo()

                    Catch Exe2

                    End Try

            End Select

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Inserir Superindex / Inferindex  (Anglés a català) "

    ''' <summary>
    ''' Wraps the selection in superscript tags and keeps the original text selected between them.
    ''' </summary>
    Private Sub ToolStripButton21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton21.Click

        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "<sup>" + txtCodi.SelectedText + "</sup>"

            ' Len("<xxx>") is 5, the same length as "<sup>", so the offset lands just past the
            ' opening tag.
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch Exe As Exception

        End Try

    End Sub
    Private Sub ToolStripButton22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton22.Click

        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "<sub>" + txtCodi.SelectedText + "</sub>"

            ' "<sub>" is also 5 characters, so the same placeholder length applies.
            txtCodi.SelectionStart = SelT + Len("<xxx>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Relleu I Ombra  (Anglés a català) "

    ''' <summary>
    ''' Shows the frmSombra dialog, then wraps the selection in whatever opening tag the dialog
    ''' leaves in TAGInsertarIMG, closing it with &lt;/span&gt;.
    ''' </summary>
    Private Sub InsertarSombra()

        Try

            ' Clearing the field first means an empty value after the dialog closes leads to no
            ' insertion.
            TAGInsertarIMG = ""

            frmSombra.StartPosition = FormStartPosition.CenterParent
            frmSombra.ShowDialog(Me)
            ' The default instance is disposed after each use, so every call shows a fresh dialog.
            frmSombra.Dispose()

        Catch Exe As Exception

        End Try

        Try

            ' Empty means no markup came back from the dialog, and no snapshot or edit is made.
            If TAGInsertarIMG <> "" Then

                SaveUndoRedo()

                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength

                txtCodi.SelectedText = TAGInsertarIMG + txtCodi.SelectedText + "</span>"

                ' The offset is the full length of the returned tag, whatever its contents.
                txtCodi.SelectionStart = SelT + Len(TAGInsertarIMG)
                txtCodi.SelectionLength = SelL

                SaveUndoRedo()

            End If

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Borrar Text Seleccionat / Fi de Línia  (Anglés a català) "

    ''' <summary>
    ''' Deletes the selection between two snapshots so the deletion can be undone as one step.
    ''' </summary>
    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem.Click

        Try

            SaveUndoRedo()

            txtCodi.SelectedText = ""

            SaveUndoRedo()

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Color Text  (Anglés a català) "

    ''' <summary>
    ''' Wraps the selection in a span whose color is the shared ColorHTML value, then reselects the
    ''' original text.
    ''' </summary>
    Private Sub Aplicar_Color_de_Fuente()

        Dim Cadena As String = ""
        Dim Inc As Integer = 0

        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            Cadena = Cadena + "<span style='color: " + ColorHTML + ";'>"

            ' Example: with ColorHTML "#FF0000" the opener is "<span style='color: #FF0000;'>", 30
            ' characters, so Inc is 30.
            Inc = Inc + Len("<span style='color: " + ColorHTML + ";'>")

            Cadena = Cadena + txtCodi.SelectedText

            Cadena = Cadena + "</span>"

            txtCodi.SelectedText = Cadena

            txtCodi.SelectionStart = SelT + Inc
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch

        End Try

    End Sub
    ''' <summary>
    ''' The menu item and ToolStripButton23's left click both go through Aplicar_Color_de_Fuente.
    ''' </summary>
    Private Sub AplicarElColorDeFuenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicarElColorDeFuenteToolStripMenuItem.Click

        Try

            Aplicar_Color_de_Fuente()

        Catch Exe As Exception

        End Try

    End Sub
    Private Sub ToolStripButton23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton23.Click

        Try

            Aplicar_Color_de_Fuente()

        Catch Exe As Exception

        End Try

    End Sub
    ''' <summary>
    ''' A right click inserts only the bare declaration "color: ...;" before the selection, without
    ''' a span. This allows building a style attribute by hand.
    ''' </summary>
    Private Sub ToolStripButton23_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButton23.MouseDown

        Dim Cadena As String = ""
        Dim Inc As Integer = 0

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Try

                    SaveUndoRedo()

                    SelT = txtCodi.SelectionStart
                    SelL = txtCodi.SelectionLength

                    Cadena = Cadena + "color: " + ColorHTML + ";"

                    Inc = Inc + Len("color: " + ColorHTML + ";")

                    Cadena = Cadena + txtCodi.SelectedText

                    txtCodi.SelectedText = Cadena

                    ' The selection moves past the inserted declaration. With "#FF0000" the text
                    ' "color: #FF0000;" is 15 characters, so start 10 becomes 25.
                    txtCodi.SelectionStart = SelT + Inc
                    txtCodi.SelectionLength = SelL

                    SaveUndoRedo()

                Catch

                End Try

            End If

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Negreta  (Anglés a català) "

    ''' <summary>
    ''' Right click inserts the bare declaration "font-weight: bold;" before the selection, for use
    ''' inside a style attribute.
    ''' </summary>
    Private Sub ToolStripLabel6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripLabel6.MouseDown

        Dim Cadena As String = ""
        Dim Inc As Integer = 0

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Try

                    SaveUndoRedo()

                    SelT = txtCodi.SelectionStart
                    SelL = txtCodi.SelectionLength

                    Cadena = Cadena + "font-weight: bold;"
                    Inc = Inc + Len("font-weight: bold;")

                    Cadena = Cadena + txtCodi.SelectedText

                    txtCodi.SelectedText = Cadena

                    ' "font-weight: bold;" is 18 characters, so a selection starting at 10 is
                    ' moved to 28 with its length kept.
                    txtCodi.SelectionStart = SelT + Inc
                    txtCodi.SelectionLength = SelL

                    SaveUndoRedo()

                Catch

                End Try

            End If

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Cursiva  (Anglés a català) "

    ''' <summary>
    ''' Same pattern with "font-style: italic;", which is 19 characters long.
    ''' </summary>
    Private Sub ToolStripLabel7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripLabel7.MouseDown

        Dim Cadena As String = ""
        Dim Inc As Integer = 0

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Try

                    SaveUndoRedo()

                    SelT = txtCodi.SelectionStart
                    SelL = txtCodi.SelectionLength

                    Cadena = Cadena + "font-style: italic;"
                    Inc = Inc + Len("font-style: italic;")

                    Cadena = Cadena + txtCodi.SelectedText

                    txtCodi.SelectedText = Cadena

                    txtCodi.SelectionStart = SelT + Inc
                    txtCodi.SelectionLength = SelL

                    SaveUndoRedo()

                Catch

                End Try

            End If

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Subratllat  (Anglés a català) "

    ''' <summary>
    ''' Same pattern with "text-decoration: underline;", which is 27 characters long.
    ''' </summary>
    Private Sub ToolStripLabel8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripLabel8.MouseDown

        Dim Cadena As String = ""
        Dim Inc As Integer = 0

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Try

                    SaveUndoRedo()

                    SelT = txtCodi.SelectionStart
                    SelL = txtCodi.SelectionLength

                    Cadena = Cadena + "text-decoration: underline;"
                    Inc = Inc + Len("text-decoration: underline;")

                    Cadena = Cadena + txtCodi.SelectedText

                    txtCodi.SelectedText = Cadena

                    txtCodi.SelectionStart = SelT + Inc
                    txtCodi.SelectionLength = SelL

                    SaveUndoRedo()

                Catch

                End Try

            End If

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Fonts CSS  (Anglés a català) "

    ''' <summary>
    ''' Only the right button runs Posa_Font_CSS here.
    ''' </summary>
    Private Sub ToolStripButton4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripButton4.MouseDown

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Posa_Font_CSS()

            End If

        Catch Exe As Exception

        End Try

    End Sub

#Region " Insertar Estil CSS "

    ''' <summary>
    ''' Gets a style from the CSS editor dialog, defines it as a new class in a &lt;style&gt; block
    ''' and wraps the selection in a div using that class.
    ''' </summary>
    Private Sub Insertar_EstiloCSS()

        Dim CadenaCodi As String = ""
        Dim i As Integer = 0
        Dim NomClasseCSS As String = ""

        Try

            Entrar_Editor_Estils_CSS()

            ' Finds the first name xcss1, xcss2, … whose ".name" does not appear in the text.
            ' InStr with CompareMethod.Text ignores case. The search gives up at i = 100 and uses
            ' xcss100.
            Do

                i = i + 1

                NomClasseCSS = "xcss" & i

            Loop Until InStr(txtCodi.Text, "." + NomClasseCSS, CompareMethod.Text) <= 0 Or i >= 100

            If XEstilCSS <> "" Then

                SaveUndoRedo()

                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength

                CadenaCodi = Trim(XEstilCSS)

                ' XEstilCSS is placed right after the selector, so the editor's text has to carry
                ' its own braces. ToolStripButton24_MouseDown strips those same braces for inline
                ' use.
                CadenaCodi = vbCrLf + "<style type='text/css'>" + vbCrLf + "." + NomClasseCSS + " " + CadenaCodi + vbCrLf + "</style>" + "<div class='" + NomClasseCSS + "'>"

                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength

                txtCodi.SelectedText = CadenaCodi + txtCodi.SelectedText + "</div>"

                txtCodi.SelectionStart = SelT + Len(CadenaCodi) - 3
                txtCodi.SelectionLength = SelL

                SaveUndoRedo()

            End If

        Catch exe As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens the CSS style editor as a modal dialog. XEstilCSS is cleared first, so callers see an
    ''' empty string unless the dialog sets one.
    ''' </summary>
    Private Sub Entrar_Editor_Estils_CSS()

        Dim frmEEScssCtrl As New frmEditorEstilosCSS

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            XEstilCSS = ""

            QUIEditorEstils = 3

            ' The shared default instance of frmEditorEstilosCSS is the one shown and disposed.
            frmEditorEstilosCSS.StartPosition = FormStartPosition.CenterScreen

            frmEditorEstilosCSS.ShowDialog(Me)

            frmEditorEstilosCSS.Dispose()

        Catch Exe As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Right click variant: turns the editor's rule into an inline style attribute on a div instead
    ''' of a class.
    ''' </summary>
    Private Sub ToolStripButton24_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim CadenaCodi As String = ""

        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                Entrar_Editor_Estils_CSS()

                'Ompli la casella d'insercio d'estils CSS

                Try

                    If XEstilCSS <> "" Then

                        SaveUndoRedo()

                        CadenaCodi = XEstilCSS

                        ' Removing both braces leaves only the declarations. For example, "{
                        ' color: red; }" trimmed becomes "color: red;".
                        CadenaCodi = Replace(CadenaCodi, "{", "")
                        CadenaCodi = Replace(CadenaCodi, "}", "")

                        CadenaCodi = Trim(CadenaCodi)

                        CadenaCodi = "<div style='" + CadenaCodi + "'>"

                        SelT = txtCodi.SelectionStart
                        SelL = txtCodi.SelectionLength

                        txtCodi.SelectedText = CadenaCodi + txtCodi.SelectedText + "</div>"

                        ' The offset is the length of the whole opening div tag, so the original
                        ' text stays selected inside it.
                        txtCodi.SelectionStart = SelT + Len(CadenaCodi)
                        txtCodi.SelectionLength = SelL

                        SaveUndoRedo()

                    End If

                Catch exe As Exception

                End Try

            End If

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#End Region

#Region " Sombra  (Anglés a català) "

    Private Sub SombraToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SombraToolStripMenuItem1.Click

        Try

            InsertarSombra()

        Catch Exe As Exception

        End Try

    End Sub
    Private Sub ContornoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContornoToolStripMenuItem1.Click

        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            ' Wraps the selection in a span carrying the Internet Explorer Emboss filter. The
            ' offset is that opener's full length.
            txtCodi.SelectedText = "<span style='width: 100%; height: 100%; filter: progid:DXImageTransform.Microsoft.Emboss();'>" + txtCodi.SelectedText + "</span>"

            txtCodi.SelectionStart = SelT + Len("<span style='width: 100%; height: 100%; filter: progid:DXImageTransform.Microsoft.Emboss();'>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch Exe As Exception

        End Try

    End Sub
    Private Sub RelieveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelieveToolStripMenuItem1.Click

        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            ' Same as the contour item but with the Engrave filter.
            txtCodi.SelectedText = "<span style='width: 100%; height: 100%; filter: progid:DXImageTransform.Microsoft.Engrave();'>" + txtCodi.SelectedText + "</span>"

            txtCodi.SelectionStart = SelT + Len("<span style='width: 100%; height: 100%; filter: progid:DXImageTransform.Microsoft.Engrave();'>")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Rotar Objeto  (Anglés a català) "

    Private Sub RotarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotarToolStripMenuItem.Click

        Try

            RotarXGrados()

        Catch Exe As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Asks for an angle in degrees and wraps the selection in a div whose Matrix filter holds the
    ''' 2×2 rotation matrix for that angle.
    ''' </summary>
    Private Sub RotarXGrados()

        Dim GrandsNum As Integer = 30

        Dim RadianNum As Double = 0

        Dim GrandsTxt As String = ""
        Dim CadenaCodi As String = ""

        Dim cnsVal1 As Double = 0
        Dim snVal2 As Double = 0
        Dim sVal3 As Double = 0
        Dim cnVal4 As Double = 0

        Dim cnsVal1X As String = ""
        Dim snVal2X As String = ""
        Dim sVal3X As String = ""
        Dim cnVal4X As String = ""

        Try

            GrandsTxt = InputBox(My.Resources.Texte147, My.Resources.Texte148, "30")

            ' A cancelled InputBox returns an empty string, which IsNumeric rejects, so nothing
            ' happens. CInt rounds fractional input, for example "30.6" gives 31.
            If IsNumeric(GrandsTxt) Then

                GrandsNum = CInt(GrandsTxt)

            Else

                Exit Sub

            End If

            ' Only 0 to 360 is accepted. The snapshot comes after this check, so rejected input
            ' leaves no history entry.
            If GrandsNum < 0 Or GrandsNum > 360 Then Exit Sub

            SaveUndoRedo()

            ' Degrees to radians. For 30 this gives about 0.5236.
            RadianNum = GrandsNum * ((2 * Math.PI) / 360)

            cnsVal1 = Math.Cos(RadianNum)
            snVal2 = -Math.Sin(RadianNum)
            sVal3 = Math.Sin(RadianNum)
            cnVal4 = Math.Cos(RadianNum)

            ' For 30 degrees the rounded values are M11=0.866, M12=-0.5, M21=0.5, M22=0.866. For
            ' 90 degrees the cosine's tiny residue rounds to 0.
            cnsVal1 = Math.Round(cnsVal1, 4)
            snVal2 = Math.Round(snVal2, 4)
            sVal3 = Math.Round(sVal3, 4)
            cnVal4 = Math.Round(cnVal4, 4)

            ' CStr uses the current culture, which may write a comma as the decimal separator. The
            ' filter syntax needs a dot, so commas are replaced.
            cnsVal1X = Replace(CStr(cnsVal1), ",", ".")
            snVal2X = Replace(CStr(snVal2), ",", ".")
            sVal3X = Replace(CStr(sVal3), ",", ".")
            cnVal4X = Replace(CStr(cnVal4), ",", ".")

            CadenaCodi = "<DIV STYLE=" & Chr(34) & "width='0%'; filter:progid:DXImageTransform.Microsoft.Matrix(M11=" + cnsVal1X + ",M12=" + snVal2X + ",M21=" + sVal3X + ",M22=" + cnVal4X + ",sizingMethod='auto expand')" & Chr(34) & ">"

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = CadenaCodi + txtCodi.SelectedText + "</DIV>"

            txtCodi.SelectionStart = SelT + Len(CadenaCodi)
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch Exe As Exception

        End Try

    End Sub

#Region " ROTACIÓ Animada "

    ''' <summary>
    ''' Builds an animated rotation: a script template from resources with the speed and turn count
    ''' filled in, plus a class with a Matrix filter and a div that calls FuncionRotar when its
    ''' filter changes.
    ''' </summary>
    Private Sub Rotación()

        Dim Velocidad As Integer = 4   'Velocidad de Animación
        Dim cdLoop As Integer = 3        'Nombre de veces que girará
        Dim Velocid As String = "4"
        Dim CLoops As String = "3"
        Dim Cadena As String = ""

        Dim cadena1 As String = ""

        Dim i As Integer = 0

        Try

            Velocid = InputBox(My.Resources.Texte150, My.Resources.Texte151, Velocid)

            If IsNumeric(Velocid) Then

                Velocidad = CInt(Velocid)

                ' Speeds outside 1 to 10 are not rejected but forced to 10.
                If Velocidad < 1 Or Velocidad > 10 Then Velocidad = 10

            Else

                Exit Sub

            End If

            CLoops = InputBox(My.Resources.Texte152, My.Resources.Texte151, CLoops)

            If IsNumeric(CLoops) Then

                cdLoop = CInt(CLoops)

                ' A negative turn count becomes 0. Non-numeric input for either prompt exits
                ' before any edit.
                If cdLoop < 0 Then cdLoop = 0

            Else

                Exit Sub

            End If

            ' Same unused class name search as Insertar_EstiloCSS, again capped at xcss100.
            Do

                i = i + 1

                cadena1 = "xcss" & i

            Loop Until InStr(txtCodi.Text, "." + cadena1, CompareMethod.Text) <= 0 Or i >= 100

            SaveUndoRedo()

            Cadena = My.Resources.Texte149

            ' The template's literal placeholders "cdSpeed" and "cdLoop" are replaced textually,
            ' so every occurrence of each is filled.
            Cadena = Replace(Cadena, "cdSpeed", CStr(Velocidad))
            Cadena = Replace(Cadena, "cdLoop", CStr(cdLoop))

            Cadena = Cadena + "<style type='text/css'>." + cadena1 + " { width=0; filter:progid:DXImageTransform.Microsoft.Matrix(sizingMethod=" & Chr(34) & "auto expand" & Chr(34) & "); }</style>" + "<div onFilterChange=" & Chr(34) & "FuncionRotar(this)" & Chr(34) + " class='" + cadena1 + "'>"

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = Cadena + txtCodi.SelectedText + "</DIV>"

            ' Unlike the other commands, this leaves a caret at the start of the inserted block
            ' rather than reselecting the wrapped text.
            txtCodi.SelectionStart = SelT
            txtCodi.SelectionLength = 0

            SaveUndoRedo()

        Catch Exe As Exception

        End Try

    End Sub

#End Region

    Private Sub RotaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotaciónToolStripMenuItem.Click

        Try

            Rotación()

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Escalar Objeto  (Anglés a català) "

    Private Sub EscalarObjeto()
    End Sub
    Private Sub EscalarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscalarToolStripMenuItem.Click

        Try

            EscalarObjeto()

        Catch Exe As Exception

        End Try

    End Sub

#End Region

#Region " Bottoms Desfer I Rehacer Codi  (Anglés a català) "

    ''' <summary>
    ''' Steps back one snapshot and restores its text and selection. Slot 1 is the oldest reachable
    ''' state.
    ''' </summary>
    Private Sub GoToUndo()

        'TORNAR

        Try

            ' Unsaved changes, such as typing since the last snapshot, are saved first. Otherwise
            ' undo would discard them with no way to redo back. Example: Pos 3 plus typing becomes
            ' Pos 4, and the undo then returns to slot 3.
            If txtCodi.Text <> MatUndoRedoText(PosUndoRedo) Then SaveUndoRedo()

            If PosUndoRedo = 1 Then Exit Sub

            ' The flag is raised only while the stored text and selection are written back, and
            ' lowered afterwards.
            bFetUndoRedo = True

            PosUndoRedo = PosUndoRedo - 1
            txtCodi.Text = MatUndoRedoText(PosUndoRedo)
            txtCodi.SelectionStart = MatUndoRedoSelStart(PosUndoRedo)
            txtCodi.SelectionLength = MatUndoRedoSelLen(PosUndoRedo)

            ToolStripButton26.Enabled = True
            RehacerToolStripMenuItem.Enabled = True

            ' Undo is disabled once slot 1 is reached. Redo was enabled just above because a later
            ' slot now exists.
            If PosUndoRedo <= 1 Then

                ToolStripButton25.Enabled = False
                DeshacerToolStripMenuItem.Enabled = False

            End If

            bFetUndoRedo = False

        Catch exe As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Moves forward one snapshot. It only runs while PosUndoRedo is below NumUndoRedo, the newest
    ''' recorded slot.
    ''' </summary>
    Private Sub GoToRedo()

        'REHACER

        Try

            If PosUndoRedo = NumUndoRedo Then Exit Sub

            bFetUndoRedo = True

            PosUndoRedo = PosUndoRedo + 1
            txtCodi.Text = MatUndoRedoText(PosUndoRedo)
            txtCodi.SelectionStart = MatUndoRedoSelStart(PosUndoRedo)
            txtCodi.SelectionLength = MatUndoRedoSelLen(PosUndoRedo)

            ToolStripButton25.Enabled = True
            DeshacerToolStripMenuItem.Enabled = True

            ' Reaching the newest slot disables redo again.
            If PosUndoRedo >= NumUndoRedo Then

                ToolStripButton26.Enabled = False
                RehacerToolStripMenuItem.Enabled = False

            End If

            bFetUndoRedo = False

        Catch exe As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Appends the current text and selection as a new snapshot, but only when they differ from the
    ''' slot at PosUndoRedo. This makes the paired before and after calls in each command harmless
    ''' when nothing changed.
    ''' </summary>
    Private Sub SaveUndoRedo()

        Dim i As Integer = 0

        Try

            If MatUndoRedoText(PosUndoRedo) <> txtCodi.Text Or MatUndoRedoSelStart(PosUndoRedo) <> txtCodi.SelectionStart Or MatUndoRedoSelLen(PosUndoRedo) <> txtCodi.SelectionLength Then

                ' At the cap the history is full, so it slides instead of growing.
                If PosUndoRedo = MaxUndoRedo Then

                    'Moure 1 lloc cap a l'esquerra

                    For i = 1 To 999

                        ' Copies slots 2..1000 down to 1..999, dropping the oldest snapshot in
                        ' slot 1. The new one then goes into slot NumUndoRedo.
                        MatUndoRedoText(i) = MatUndoRedoText(i + 1)
                        MatUndoRedoSelStart(i) = MatUndoRedoSelStart(i + 1)
                        MatUndoRedoSelLen(i) = MatUndoRedoSelLen(i + 1)

                    Next

                Else

                    ' Any redo branch past the current position is cut off. Example: Pos 2 with
                    ' Num 5 gives Num 3, the arrays shrink to index 3, and the old slots 4 and 5
                    ' are lost.
                    NumUndoRedo = PosUndoRedo + 1

                    ReDim Preserve MatUndoRedoText(NumUndoRedo)
                    ReDim Preserve MatUndoRedoSelStart(NumUndoRedo)
                    ReDim Preserve MatUndoRedoSelLen(NumUndoRedo)

                End If

                PosUndoRedo = NumUndoRedo

                MatUndoRedoText(PosUndoRedo) = txtCodi.Text
                MatUndoRedoSelStart(PosUndoRedo) = txtCodi.SelectionStart
                MatUndoRedoSelLen(PosUndoRedo) = txtCodi.SelectionLength

                ' A fresh snapshot is always the newest, so redo is disabled and undo enabled.
                ToolStripButton26.Enabled = False
                RehacerToolStripMenuItem.Enabled = False

                ToolStripButton25.Enabled = True
                DeshacerToolStripMenuItem.Enabled = True

            End If

        Catch Exe As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Undo button, routed through GoToUndo so pending typing is saved before stepping back.
    ''' </summary>
    Private Sub ToolStripButton25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton25.Click

        Try

            GoToUndo()

        Catch exe As Exception
        End Try

    End Sub

#End Region

End Class
