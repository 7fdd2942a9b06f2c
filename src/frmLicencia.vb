''' <summary>
''' Shows the licence text, read as UTF-8 from the path in sEULA, and records the user's choice in
''' AceptadaLicencia: OK sets it to 1 and Cancel sets it to 0.
''' </summary>
Public Class frmLicencia

    Private Sub frmLicencia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            TextBox1.Text = My.Computer.FileSystem.ReadAllText(sEULA, System.Text.Encoding.UTF8)
            TextBox1.SelectionStart = 0
            TextBox1.SelectionLength = 0
        Catch ex As Exception
            ' A failed read only shows the message. Both buttons still record a choice.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "GarvaTia Física")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            AceptadaLicencia = 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            AceptadaLicencia = 0
        Catch ex As Exception
        End Try
    End Sub

End Class
