''' <summary>
''' Dialog that finds and replaces text in frmApuntes.txtCodi; every action ends by returning focus
''' to the notes form.
''' </summary>
Public Class frmReemplaza
    'Find a word in the RichTextBox
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim nPos As Integer
        Dim nComparison As CompareMethod
        'Case sensitive
        Try
            ' Binary compares exact character codes, so case must match; Text ignores case.
            If chkMayMin.Checked = True Then
                nComparison = CompareMethod.Binary
            Else
                nComparison = CompareMethod.Text
            End If

            ' InStr is 1-based and returns 0 when there is no match, while Select below is
            ' 0-based, hence nPos - 1. Example: a match at the very start gives 1 and selects from
            ' index 0.
            nPos = InStr(1, frmApuntes.txtCodi.Text, txtTexto.Text, nComparison)
            If nPos = 0 Then
                MessageBox.Show(My.Resources.Resources.Texte110 & "'" & txtTexto.Text.ToString & "'" & My.Resources.Resources.Texte111, My.Resources.Resources.Texte112, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            'Select the word in RichTextBox
            frmApuntes.txtCodi.Select(nPos - 1, txtTexto.Text.Length)
            ' ScrollToCaret brings the new selection into view before focus goes back to the notes
            ' form.
            frmApuntes.txtCodi.ScrollToCaret()
            frmApuntes.Focus()

        Catch ex As Exception
        End Try
    End Sub

    'Find the next word in the RichTextBox
    Private Sub btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarSig.Click
        Dim nPos As Integer
        Dim nComparison As CompareMethod
        'Initial selection position
        nPos = frmApuntes.txtCodi.SelectionStart() + If(frmApuntes.txtCodi.SelectionLength = 0, 1, 2)

        'Ignore selected word or compare case
        Try
            If chkMayMin.Checked = True Then
                nComparison = CompareMethod.Binary
            Else
                nComparison = CompareMethod.Text
            End If

            ' SelectionStart is 0-based, so +1 would be the 1-based start of the current
            ' selection; +2 starts one character later so the current match is not found again,
            ' while with no selection +1 keeps a match at the caret. Example: a selection at index
            ' 4 searches from position 6.
            nPos = InStr(nPos, frmApuntes.txtCodi.Text, txtTexto.Text, nComparison)
            If nPos = 0 Then
                MessageBox.Show(My.Resources.Resources.Texte110 & "'" & txtTexto.Text.ToString & "'" & My.Resources.Resources.Texte111, My.Resources.Resources.Texte112, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            'Select the word in RichTextBox
            frmApuntes.txtCodi.Select(nPos - 1, txtTexto.Text.Length)
            frmApuntes.txtCodi.ScrollToCaret()
            frmApuntes.Focus()
        Catch ex As Exception
        End Try

    End Sub

    'Replace one selected word with a new one
    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReemplazar.Click
        Dim nPos As Integer
        Dim nComparison As CompareMethod
        ' A non-zero selection length converts to True, so only an existing selection that matches
        ' the search term is replaced; otherwise this only moves to the next match.
        Try
            'Replace actually selected word
            If frmApuntes.txtCodi.SelectedText.Length AndAlso StrComp(frmApuntes.txtCodi.SelectedText, txtTexto.Text, CompareMethod.Text) = 0 Then
                frmApuntes.txtCodi.SelectedText = txTextoNuevo.Text
            End If
            'Find next word
            nPos = frmApuntes.txtCodi.SelectionStart() + 1
            If chkMayMin.Checked = True Then
                nComparison = CompareMethod.Binary
            Else
                nComparison = CompareMethod.Text
            End If
            ' Searches from the caret left after the replacement, so a match starting right there
            ' is found.
            nPos = InStr(nPos, frmApuntes.txtCodi.Text, txtTexto.Text, nComparison)
            If nPos = 0 Then
                MessageBox.Show(My.Resources.Resources.Texte110 & "'" & txtTexto.Text.ToString & _
                                "'" & My.Resources.Resources.Texte111, My.Resources.Resources.Texte112, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            'Select the word in RichTextBox
            frmApuntes.txtCodi.Select(nPos - 1, txtTexto.Text.Length)
            frmApuntes.txtCodi.ScrollToCaret()
            frmApuntes.Focus()
        Catch ex As Exception
        End Try


    End Sub

    'Replace all the words
    Private Sub btnReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReemplazarTodo.Click
        Dim nPosActual As Integer
        Dim nLongSel As Integer
        ' Replacing moves the selection, so the selection is saved here and restored by
        ' offset afterwards.
        nPosActual = frmApuntes.txtCodi.SelectionStart
        nLongSel = frmApuntes.txtCodi.SelectionLength
        ' Replacement runs on the visible text from the start, every occurrence, case-sensitive
        ' only when the checkbox is checked, with both strings trimmed.
        Try
            'Replace all the words
            Dim sBuscar As String = Trim(txtTexto.Text)
            Dim sNuevo As String = Trim(txTextoNuevo.Text)
            Dim nOpciones As RichTextBoxFinds = If(chkMayMin.Checked, RichTextBoxFinds.MatchCase, RichTextBoxFinds.None)
            If sBuscar.Length > 0 Then
                Dim nIdx As Integer = frmApuntes.txtCodi.Find(sBuscar, 0, nOpciones)
                Do While nIdx >= 0
                    frmApuntes.txtCodi.Select(nIdx, sBuscar.Length)
                    frmApuntes.txtCodi.SelectedText = sNuevo
                    If nIdx + sNuevo.Length >= frmApuntes.txtCodi.TextLength Then Exit Do
                    nIdx = frmApuntes.txtCodi.Find(sBuscar, nIdx + sNuevo.Length, nOpciones)
                Loop
            End If
            frmApuntes.txtCodi.SelectionStart = nPosActual
            frmApuntes.txtCodi.SelectionLength = nLongSel
            frmApuntes.Focus()
        Catch ex As Exception
        End Try

    End Sub

End Class
