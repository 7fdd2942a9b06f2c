' PLACEHOLDER until: Main window: its layout, its browser class and its menus' jobs
Partial Class frmMain
    Private Sub InitializeComponent()
    End Sub
End Class
