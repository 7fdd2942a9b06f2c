Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SelveRen.frmMain
        End Sub
    End Class
End Namespace
