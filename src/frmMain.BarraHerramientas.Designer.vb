Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents AtrásToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GestiónDeUsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivosDeLosUsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpineSobreElProgramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EstiloPredefinidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstiloPredefinidoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarImagenDelUsuarioActualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctrlWEB As SelveRen.classWebFlashError
    Friend WithEvents WebChat As SelveRen.classWebFlashError
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonInicio As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonIndice As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAtras As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAdelante As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonUsuarios As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonApuntes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonChat As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonNuevoExamen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonEntregarExamen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonESTAD As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonFullScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAyuda As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonIrExamen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonForward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescripcionesParaInvidentesTotalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
End Class
