<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHR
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
        Me.ComboAncho = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumSize = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.pictColor = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboAlign = New System.Windows.Forms.ComboBox
        Me.CheckNoShade = New System.Windows.Forms.CheckBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        CType(Me.NumSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(12, 150)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(218, 25)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Ancho:"
        '
        'ComboAncho
        '
        Me.ComboAncho.AccessibleName = "Ancho de la línea"
        Me.ComboAncho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAncho.FormattingEnabled = True
        Me.ComboAncho.Location = New System.Drawing.Point(90, 10)
        Me.ComboAncho.Name = "ComboAncho"
        Me.ComboAncho.Size = New System.Drawing.Size(61, 21)
        Me.ComboAncho.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Grosor:"
        '
        'NumSize
        '
        Me.NumSize.AccessibleName = "Grosor de la línea"
        Me.NumSize.Location = New System.Drawing.Point(90, 38)
        Me.NumSize.Name = "NumSize"
        Me.NumSize.Size = New System.Drawing.Size(61, 20)
        Me.NumSize.TabIndex = 3
        Me.NumSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Color:"
        '
        'pictColor
        '
        Me.pictColor.AccessibleName = "Color de la línea"
        Me.pictColor.ContextMenuStrip = Me.ContextMenuStrip1
        Me.pictColor.Location = New System.Drawing.Point(90, 66)
        Me.pictColor.Name = "pictColor"
        Me.pictColor.Size = New System.Drawing.Size(61, 19)
        Me.pictColor.TabIndex = 32
        Me.pictColor.TabStop = False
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Alineación:"
        '
        'ComboAlign
        '
        Me.ComboAlign.AccessibleName = "Alineación de la línea"
        Me.ComboAlign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAlign.FormattingEnabled = True
        Me.ComboAlign.Location = New System.Drawing.Point(90, 93)
        Me.ComboAlign.Name = "ComboAlign"
        Me.ComboAlign.Size = New System.Drawing.Size(115, 21)
        Me.ComboAlign.TabIndex = 4
        '
        'CheckNoShade
        '
        Me.CheckNoShade.AccessibleName = "Sin sombra"
        Me.CheckNoShade.AutoSize = True
        Me.CheckNoShade.Location = New System.Drawing.Point(14, 123)
        Me.CheckNoShade.Name = "CheckNoShade"
        Me.CheckNoShade.Size = New System.Drawing.Size(80, 17)
        Me.CheckNoShade.TabIndex = 5
        Me.CheckNoShade.Text = "Sin sombra"
        Me.CheckNoShade.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(193, 14)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(37, 13)
        Me.LinkLabel1.TabIndex = 46
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'frmHR
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(242, 185)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.CheckNoShade)
        Me.Controls.Add(Me.ComboAlign)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pictColor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboAncho)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmHR"
        Me.ShowInTaskbar = False
        Me.Text = "Línea horizontal"
        CType(Me.NumSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboAncho As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pictColor As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboAlign As System.Windows.Forms.ComboBox
    Friend WithEvents CheckNoShade As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
