' PLACEHOLDER until: Notes editor and style editors: the missing dialogs and handlers
Public Class frmInsertarIMGApp
    Inherits System.Windows.Forms.Form
End Class
