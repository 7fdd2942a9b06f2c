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
        nPos = frmApuntes.txtCodi.SelectionStart() + 2

        'Ignore selected word or compare case
        Try
            If chkMayMin.Checked = True Then
                nComparison = CompareMethod.Binary
            Else
                nComparison = CompareMethod.Text
            End If

            ' SelectionStart is 0-based, so +1 would be the 1-based start of the current
            ' selection; +2 starts one character later so the current match is not found again.
            ' Example: a selection at index 4 searches from position 6.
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
        ' A non-zero selection length converts to True, so only an existing selection is replaced;
        ' with nothing selected this only moves to the next match.
        Try
            'Replace actually selected word
            If frmApuntes.txtCodi.SelectedText.Length Then
                frmApuntes.txtCodi.SelectedText = txTextoNuevo.Text
            End If
            'Find next word
            nPos = frmApuntes.txtCodi.SelectionStart() + 2
            If chkMayMin.Checked = True Then
                nComparison = CompareMethod.Binary
            Else
                nComparison = CompareMethod.Text
            End If
            ' Searches from two past the selection start left after the replacement, with the same
            ' offset rule as Find Next.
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
        ' Assigning Rtf replaces the whole content, so the selection is saved here and restored by
        ' offset afterwards.
        nPosActual = frmApuntes.txtCodi.SelectionStart
        nLongSel = frmApuntes.txtCodi.SelectionLength
        ' Replacement runs on the RTF markup from position 1 with count -1 (every occurrence),
        ' always case-sensitive whatever the checkbox says, with both strings trimmed.
        Try
            'Replace all the words
            frmApuntes.txtCodi.Rtf = Replace(frmApuntes.txtCodi.Rtf, Trim(txtTexto.Text), Trim(txTextoNuevo.Text), 1, -1, CompareMethod.Binary)
            frmApuntes.txtCodi.SelectionStart = nPosActual
            frmApuntes.txtCodi.SelectionLength = nLongSel
            frmApuntes.Focus()
        Catch ex As Exception
        End Try

    End Sub

End Class
