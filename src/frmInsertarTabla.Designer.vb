<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertarTabla
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.NumFil = New System.Windows.Forms.NumericUpDown
        Me.NumCol = New System.Windows.Forms.NumericUpDown
        Me.NumPad = New System.Windows.Forms.NumericUpDown
        Me.NumSpa = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboAncho = New System.Windows.Forms.ComboBox
        Me.pictColorFondo = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pictColorBorde = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.NumAnchoBorde = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ComboAlign = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        CType(Me.NumFil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumPad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumSpa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictColorFondo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pictColorBorde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.NumAnchoBorde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(12, 253)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(254, 25)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Filas:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Columnas:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(136, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Margen Celda:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(136, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(69, 29)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Espacio entre Celdas:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(63, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Color de Fondo:"
        '
        'NumFil
        '
        Me.NumFil.AccessibleName = "Número de filas"
        Me.NumFil.Location = New System.Drawing.Point(70, 8)
        Me.NumFil.Name = "NumFil"
        Me.NumFil.Size = New System.Drawing.Size(55, 20)
        Me.NumFil.TabIndex = 2
        Me.NumFil.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumCol
        '
        Me.NumCol.AccessibleName = "Número de columnas"
        Me.NumCol.Location = New System.Drawing.Point(70, 31)
        Me.NumCol.Name = "NumCol"
        Me.NumCol.Size = New System.Drawing.Size(55, 20)
        Me.NumCol.TabIndex = 3
        Me.NumCol.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumPad
        '
        Me.NumPad.AccessibleName = "Margen de la celda"
        Me.NumPad.Location = New System.Drawing.Point(211, 8)
        Me.NumPad.Name = "NumPad"
        Me.NumPad.Size = New System.Drawing.Size(55, 20)
        Me.NumPad.TabIndex = 4
        '
        'NumSpa
        '
        Me.NumSpa.AccessibleName = "Espacio entre celdas"
        Me.NumSpa.Location = New System.Drawing.Point(211, 31)
        Me.NumSpa.Name = "NumSpa"
        Me.NumSpa.Size = New System.Drawing.Size(55, 20)
        Me.NumSpa.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(48, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Ancho de la Tabla:"
        '
        'ComboAncho
        '
        Me.ComboAncho.AccessibleName = "Ancho de la tabla"
        Me.ComboAncho.FormattingEnabled = True
        Me.ComboAncho.Location = New System.Drawing.Point(151, 95)
        Me.ComboAncho.Name = "ComboAncho"
        Me.ComboAncho.Size = New System.Drawing.Size(61, 21)
        Me.ComboAncho.TabIndex = 6
        '
        'pictColorFondo
        '
        Me.pictColorFondo.AccessibleName = "Color de fondo"
        Me.pictColorFondo.ContextMenuStrip = Me.ContextMenuStrip1
        Me.pictColorFondo.Location = New System.Drawing.Point(151, 67)
        Me.pictColorFondo.Name = "pictColorFondo"
        Me.pictColorFondo.Size = New System.Drawing.Size(61, 19)
        Me.pictColorFondo.TabIndex = 32
        Me.pictColorFondo.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(116, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripMenuItem1.Text = "Borrar"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pictColorBorde)
        Me.GroupBox1.Controls.Add(Me.NumAnchoBorde)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 156)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(254, 91)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Borde"
        '
        'pictColorBorde
        '
        Me.pictColorBorde.AccessibleName = "Color del borde"
        Me.pictColorBorde.ContextMenuStrip = Me.ContextMenuStrip2
        Me.pictColorBorde.Location = New System.Drawing.Point(99, 56)
        Me.pictColorBorde.Name = "pictColorBorde"
        Me.pictColorBorde.Size = New System.Drawing.Size(61, 19)
        Me.pictColorBorde.TabIndex = 35
        Me.pictColorBorde.TabStop = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(116, 26)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(115, 22)
        Me.ToolStripMenuItem2.Text = "Borrar"
        '
        'NumAnchoBorde
        '
        Me.NumAnchoBorde.AccessibleName = "Ancho del borde"
        Me.NumAnchoBorde.Location = New System.Drawing.Point(106, 27)
        Me.NumAnchoBorde.Name = "NumAnchoBorde"
        Me.NumAnchoBorde.Size = New System.Drawing.Size(55, 20)
        Me.NumAnchoBorde.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Color del Borde:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Ancho del Borde:"
        '
        'ComboAlign
        '
        Me.ComboAlign.AccessibleName = "Contenido de las celdas"
        Me.ComboAlign.FormattingEnabled = True
        Me.ComboAlign.Location = New System.Drawing.Point(151, 129)
        Me.ComboAlign.Name = "ComboAlign"
        Me.ComboAlign.Size = New System.Drawing.Size(115, 21)
        Me.ComboAlign.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Contenido de las Celdas:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(229, 84)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(37, 13)
        Me.LinkLabel1.TabIndex = 46
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'frmInsertarTabla
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 290)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ComboAlign)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.pictColorFondo)
        Me.Controls.Add(Me.ComboAncho)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NumSpa)
        Me.Controls.Add(Me.NumPad)
        Me.Controls.Add(Me.NumCol)
        Me.Controls.Add(Me.NumFil)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInsertarTabla"
        Me.ShowInTaskbar = False
        Me.Text = "Insertar Tabla"
        CType(Me.NumFil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumPad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumSpa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictColorFondo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pictColorBorde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.NumAnchoBorde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumFil As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumCol As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumPad As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumSpa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboAncho As System.Windows.Forms.ComboBox
    Friend WithEvents pictColorFondo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pictColorBorde As System.Windows.Forms.PictureBox
    Friend WithEvents NumAnchoBorde As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboAlign As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
