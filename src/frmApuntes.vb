Imports System.Runtime.InteropServices

''' <summary>
'''  Editor de apuntes de la web
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from anywhere in the assembly. Assigning a
    ''' new object to one of these fields moves its Handles-bound event handlers to the new object
    ''' and detaches them from the old one.
    ''' </summary>
    Friend WithEvents txtCodi As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Like every reference field, btnCancel is Nothing until it is assigned, so any code that
    ''' reads it before the form's controls are created throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolStrip1 and ToolStrip2 are separate ToolStrip controls, each with its own Items
    ''' collection. A ToolStripItem has a single Owner, so adding an item to one strip's Items
    ''' removes it from the other strip.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel9 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel10 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripDropDownButton opens its DropDownItems when it is clicked. Each ToolStripMenuItem
    ''' in that list raises its own Click event, so actions are attached to the items, not to the
    ''' button that shows them.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IzquierdaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentradoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SangríaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextoConPreformatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EncabezadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' H1 to H6 are six separate fields, so a Handles clause must name each one it serves. Renaming
    ''' any of these fields breaks every Handles clause that refers to it, and the error shows at
    ''' compile time.
    ''' </summary>
    Friend WithEvents H1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NegritaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CursivaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubrayadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TachadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' FontDialog1 is a component, not a visible control. ShowDialog returns DialogResult.OK only
    ''' when the user accepts the dialog, and only then does the Font property hold the chosen font.
    ''' On Cancel, Font keeps the value it had before.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuerteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDeLaFuenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ColorDialog1 works the same way: its Color property is meaningful only after ShowDialog
    ''' returns DialogResult.OK. Otherwise it keeps the last value it held.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' txtHTML1 is a second RichTextBox alongside txtCodi. Each one keeps its own Text, Rtf,
    ''' selection and undo history, so a change in one never shows in the other unless code copies
    ''' it across.
    ''' </summary>
    Friend WithEvents txtHTML1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BuscarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListaOrdenadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaDesordenadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListaDeDefinicionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemDefiniciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuerteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmfasisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TeletipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefiniciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EjemploToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CódigoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TecladoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TablaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tabla2ColumnasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tabla2x2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaltoDePáginaAlImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeforeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeleccionarTodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CortarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopiarComoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TextoToolStripMenuItem and TextoToolStripMenuItem3 are distinct fields whose names differ
    ''' only by the suffix. A handler bound to one of them with Handles does not fire for the other.
    ''' </summary>
    Friend WithEvents TextoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripButton raises Click on each press. While CheckOnClick is False, pressing it does
    ''' not change its Checked state.
    ''' </summary>
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VerCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerCódigoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistaPreliminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SuperÍndiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubÍndiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton22 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AplicarElColorDeFuenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton23 As System.Windows.Forms.ToolStripButton
    Friend WithEvents EfectosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SombraToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContornoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelieveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EscalarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton25 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton26 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton27 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton28 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton29 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton30 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton31 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton32 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BloqueOcultoConLaOpciónVersiónParaImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloqueVisibleConLaOpciónVersiónParaImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimularOpciónVersiónParaImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloqueVisibleConLaOpciónParaInvidentesTotalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimularOpciónParaInvidentesTotalesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SliderShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImágenesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextoToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem

    'Color del texto que sale en el documento en HTML, para ver (en el documento HTML)
    'font-family
    'font-size 

    ''' <summary>
    ''' SelT and SelL are plain Integer fields and start at 0.
    ''' </summary>
    Private SelT As Integer
    ''' <summary>
    ''' SelL is an Integer like SelT, so it ranges from Integer.MinValue to Integer.MaxValue.
    ''' Because Visual Basic checks integer overflow by default, arithmetic that goes past that
    ''' range throws an OverflowException instead of wrapping around.
    ''' </summary>
    Private SelL As Integer

    ''' <summary>
    ''' SBusca starts as Nothing, not as an empty String. Len(SBusca) and the comparison SBusca = ""
    ''' both treat Nothing as empty, but SBusca.Length or any instance method called on it throws a
    ''' NullReferenceException until it is assigned.
    ''' </summary>
    Private SBusca As String
    '----PER FER UNDO i REDO

    ''' <summary>
    ''' This is a Private Const, so it is fixed at build time and cannot be changed while the form
    ''' runs. As a ReDim bound it is an upper index, not a count: ReDim x(MaxUndoRedo) gives 1001
    ''' slots, from 0 to 1000.
    ''' </summary>
    Private Const MaxUndoRedo As Integer = 1000

End Class
