''' <summary>
''' A web browser control that hides script error dialogs when it is created.
''' </summary>
Public Class classWebFlashError
    Inherits System.Windows.Forms.WebBrowser

    Public Sub New()
        MyBase.New()
        Try
            Me.ScriptErrorsSuppressed = True
        Catch ex As Exception
        End Try
    End Sub

End Class
