' PLACEHOLDER until: Profiles, options, licence and messages to the author
Public Class frmLicencia
    Inherits System.Windows.Forms.Form
End Class
