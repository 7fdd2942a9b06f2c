Partial Class frmApuntes
    Inherits System.Windows.Forms.Form

    Friend WithEvents W3CRecommendationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents webCodi As SelveRen.classWebFlashError
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripSeparator69 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonComentario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButtonCrear As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents VerInsertarQuitarLosArchivosDeEsteUsuarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AñadirUnArchivoAEsteUsuarioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator71 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MisEstilosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator72 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertarUnaImagenDelProgramaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator73 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertarUnEnlaceAOtraPáginaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator74 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BloqueSóloVisibleParaElModoAccesibleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloqueSóloVisibleParaElModoNormalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator75 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertarUnaEcuaciónDelProgramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarUnaFórmulaDelProgramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator76 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BloqueOcultoSINConexiónAInternetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloqueVisibleSINConexiónAInternetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimularQueNoHayConexiónAInternetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As ToolStripSeparator
    Friend WithEvents EstilosTeoríaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TítuloToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CajaTextoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ResalteTextoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImágenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EcuaciónToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResalteEcuaciónToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnlaceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EspacioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator30 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents EjercicioDeOpcionesToolStripMenuItem As ToolStripMenuItem
End Class
