''' <summary>
''' Edits the shared text SHAREfrmIntroTXT. Load copies it into the box with the caret at the start.
''' Button1 writes the edited text back and closes, while Button2 closes without changing the shared
''' value.
''' </summary>
Public Class frmIntroTXT

    Private Sub frmIntroTXT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.TextBox1.Text = SHAREfrmIntroTXT
            Me.TextBox1.SelectionStart = 0
            Me.TextBox1.SelectionLength = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            SHAREfrmIntroTXT = Me.TextBox1.Text
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

End Class
