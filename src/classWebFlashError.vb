' PLACEHOLDER until: Main window: its layout, its browser class and its menus' jobs
Public Class classWebFlashError
    Inherits System.Windows.Forms.WebBrowser
End Class
