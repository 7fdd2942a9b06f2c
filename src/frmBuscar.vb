''' <summary>
''' Searches the text of frmApuntes.txtCodi for the text in txtTexto, case-sensitive only when
''' chkMayMin is checked, then selects the match, scrolls to it and focuses that form. One button
''' searches from the start, and the other searches from just past the current selection, so
''' repeated presses step through the matches. Any exception is silently swallowed.
''' </summary>
Public Class frmBuscar
    'Find a word in the RichTextBox
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim nPos As Integer
        Dim nComparison As CompareMethod
        'Case sensitive
        Try
            If chkMayMin.Checked = True Then
                nComparison = CompareMethod.Binary
            Else
                nComparison = CompareMethod.Text
            End If

            ' InStr counts from 1 and returns 0 when there is no match, so a hit at the first
            ' character gives 1, and the 0-based Select below then starts at nPos - 1, which is 0.
            nPos = InStr(1, frmApuntes.txtCodi.Text, txtTexto.Text, nComparison)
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

    'Find the next word in the RichTextBox
    Private Sub btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarSig.Click
        Dim nPos As Integer
        Dim nComparison As CompareMethod
        'Initial selection position
        nPos = frmApuntes.txtCodi.SelectionStart() + 2

        Try
            If chkMayMin.Checked = True Then
                nComparison = CompareMethod.Binary
            Else
                nComparison = CompareMethod.Text
            End If

            ' SelectionStart is 0-based, so adding 2 starts one character past the selected match.
            ' A match selected at index 4 is found again only from position 6 onward.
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

End Class
