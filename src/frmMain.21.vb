' PLACEHOLDER until: Chat: the tutor's server side and the connection class
Partial Class frmMain
    Private Sub OnLineReceived(ByVal sender As UserConnection, ByVal Data As String)
    End Sub
End Class
