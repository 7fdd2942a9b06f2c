Partial Class frmApuntes
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator59 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProblemasSuplementariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GuardarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarUnaImagenDeLosProblemasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EcuacionesMovimientoEnHTMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NormalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompletasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubceroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator65 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigurarPáginaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistaPreliminarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestYEjerciciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestRespuestaÚnicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestVariasPreguntasRespÚnicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerdaderoOFalsoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VectorialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WidgetsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearWidgetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarWidgetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarWidgetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator70 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonVector As System.Windows.Forms.ToolStripButton
    Friend WithEvents PresentaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuadroDeTextoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuméricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator77 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpciónInvidentesTotalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloqueOcultoConLaOpciónParaInvidentesTotalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpciónVersiónParaImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
