Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form


#Region "Menú Contextual - Rich Text Box"

#Region "HTML"
#End Region

#End Region


End Class
