' Partial form class holding the construction and disposal logic, the designer controls and the
' editor's private state: folder and output path strings, element arrays, ten constant .est file
' names, counters and flags. The constructor builds the controls first, and Dispose releases the
' designer's component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any code touches the WithEvents controls, which are
    ''' Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose and only when a container exists; on
        ' the finalizer path managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are freed even without a
        ' container.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Ejemplo3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ejemplo4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ejemplo5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ejemplo6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ejemplo7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ejemplo8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ejemplo9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ejemplo10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents imgGrafFons As System.Windows.Forms.PictureBox
    Friend WithEvents SelectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cTextZoomCaja As System.Windows.Forms.TextBox
    Friend WithEvents LabZoom As System.Windows.Forms.Label

    Private TipusSortida As Integer
    Private DirectoriEstilos As String
    Private DirectoriEstilosUser As String
    Private DirectoriEstilosEJEMPLO As String
    Private DirectoriSortida As String
    Private NumElementos As Integer
    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until ReDim'd, and indexing
    ''' them earlier throws.
    ''' </summary>
    Private Elemento() As String
    Private ClassElemento() As String
    Private TipoElemento() As tTypeElement

    Private ArchivoSalidaCSS As String
    Private ArchivoACTCSS As String
    Private ProbaCSS As String
    Private ProbaCSS_HTM As String

    ''' <summary>
    ''' Ten fixed file names, e1.est through e10.est, differing only in their number.
    ''' </summary>
    Private Const EstiloEJ1 As String = "e1.est"
    Private Const EstiloEJ2 As String = "e2.est"
    Private Const EstiloEJ3 As String = "e3.est"
    Private Const EstiloEJ4 As String = "e4.est"
    Private Const EstiloEJ5 As String = "e5.est"
    Private Const EstiloEJ6 As String = "e6.est"
    Private Const EstiloEJ7 As String = "e7.est"
    Private Const EstiloEJ8 As String = "e8.est"
    Private Const EstiloEJ9 As String = "e9.est"
    Private Const EstiloEJ10 As String = "e10.est"

    Private Const MargePagTeo As String = "5%"

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string methods on it do not throw.
    ''' </summary>
    Private ALinkCSS As String = ""
    Private Const NumEfectos As Integer = 16
    Private iNumFondos As Integer
    Private iNumFondoAct As Integer
    Private Const iNumElementoTot As Integer = 22
    Private iNumElementoAct As Integer

    Private bAplicarIE55 As Boolean = True
    ''' <summary>
    ''' This array also stays Nothing until it is sized.
    ''' </summary>
    Private MatEstiloVB() As EstiloVB
    Private NoMostrisEstilEncara As Integer = 0

End Class
