<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSombra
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
        Me.picShadow = New System.Windows.Forms.Panel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Button1 = New System.Windows.Forms.Button
        Me.labShadow02b = New System.Windows.Forms.Label
        Me.labShadow02 = New System.Windows.Forms.Label
        Me.labShadow01b = New System.Windows.Forms.Label
        Me.labShadow01 = New System.Windows.Forms.Label
        Me.HScrollShadowb = New System.Windows.Forms.HScrollBar
        Me.picColorShadow = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.HScrollShadow = New System.Windows.Forms.HScrollBar
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.picShadow.SuspendLayout()
        CType(Me.picColorShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'picShadow
        '
        Me.picShadow.Controls.Add(Me.LinkLabel1)
        Me.picShadow.Controls.Add(Me.Button1)
        Me.picShadow.Controls.Add(Me.labShadow02b)
        Me.picShadow.Controls.Add(Me.labShadow02)
        Me.picShadow.Controls.Add(Me.labShadow01b)
        Me.picShadow.Controls.Add(Me.labShadow01)
        Me.picShadow.Controls.Add(Me.HScrollShadowb)
        Me.picShadow.Controls.Add(Me.picColorShadow)
        Me.picShadow.Controls.Add(Me.Label1)
        Me.picShadow.Controls.Add(Me.HScrollShadow)
        Me.picShadow.Location = New System.Drawing.Point(8, 12)
        Me.picShadow.Name = "picShadow"
        Me.picShadow.Size = New System.Drawing.Size(325, 85)
        Me.picShadow.TabIndex = 5
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(172, 58)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(37, 13)
        Me.LinkLabel1.TabIndex = 48
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(230, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 25)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'labShadow02b
        '
        Me.labShadow02b.AutoSize = True
        Me.labShadow02b.Location = New System.Drawing.Point(294, 26)
        Me.labShadow02b.Name = "labShadow02b"
        Me.labShadow02b.Size = New System.Drawing.Size(13, 13)
        Me.labShadow02b.TabIndex = 25
        Me.labShadow02b.Text = "0"
        '
        'labShadow02
        '
        Me.labShadow02.AutoSize = True
        Me.labShadow02.Location = New System.Drawing.Point(294, 7)
        Me.labShadow02.Name = "labShadow02"
        Me.labShadow02.Size = New System.Drawing.Size(13, 13)
        Me.labShadow02.TabIndex = 24
        Me.labShadow02.Text = "0"
        '
        'labShadow01b
        '
        Me.labShadow01b.AutoSize = True
        Me.labShadow01b.Location = New System.Drawing.Point(16, 26)
        Me.labShadow01b.Name = "labShadow01b"
        Me.labShadow01b.Size = New System.Drawing.Size(39, 13)
        Me.labShadow01b.TabIndex = 23
        Me.labShadow01b.Text = "Fuerza"
        '
        'labShadow01
        '
        Me.labShadow01.AutoSize = True
        Me.labShadow01.Location = New System.Drawing.Point(16, 7)
        Me.labShadow01.Name = "labShadow01"
        Me.labShadow01.Size = New System.Drawing.Size(35, 13)
        Me.labShadow01.TabIndex = 22
        Me.labShadow01.Text = "Direc."
        '
        'HScrollShadowb
        '
        Me.HScrollShadowb.AccessibleName = "Fuerza de la sombra"
        Me.HScrollShadowb.LargeChange = 1
        Me.HScrollShadowb.Location = New System.Drawing.Point(59, 27)
        Me.HScrollShadowb.Name = "HScrollShadowb"
        Me.HScrollShadowb.Size = New System.Drawing.Size(225, 10)
        Me.HScrollShadowb.TabIndex = 21
        '
        'picColorShadow
        '
        Me.picColorShadow.AccessibleName = "Seleccionar color"
        Me.picColorShadow.BackColor = System.Drawing.Color.White
        Me.picColorShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColorShadow.ContextMenuStrip = Me.ContextMenuStrip1
        Me.picColorShadow.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picColorShadow.Location = New System.Drawing.Point(102, 54)
        Me.picColorShadow.Name = "picColorShadow"
        Me.picColorShadow.Size = New System.Drawing.Size(38, 20)
        Me.picColorShadow.TabIndex = 20
        Me.picColorShadow.TabStop = False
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(62, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Color:"
        '
        'HScrollShadow
        '
        Me.HScrollShadow.AccessibleName = "Dirección de la sombra"
        Me.HScrollShadow.LargeChange = 1
        Me.HScrollShadow.Location = New System.Drawing.Point(59, 8)
        Me.HScrollShadow.Maximum = 359
        Me.HScrollShadow.Name = "HScrollShadow"
        Me.HScrollShadow.Size = New System.Drawing.Size(225, 10)
        Me.HScrollShadow.TabIndex = 18
        '
        'frmSombra
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 98)
        Me.Controls.Add(Me.picShadow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSombra"
        Me.ShowInTaskbar = False
        Me.Text = "Sombra"
        Me.picShadow.ResumeLayout(False)
        Me.picShadow.PerformLayout()
        CType(Me.picColorShadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picShadow As System.Windows.Forms.Panel
    Friend WithEvents labShadow02b As System.Windows.Forms.Label
    Friend WithEvents labShadow02 As System.Windows.Forms.Label
    Friend WithEvents labShadow01b As System.Windows.Forms.Label
    Friend WithEvents labShadow01 As System.Windows.Forms.Label
    Friend WithEvents HScrollShadowb As System.Windows.Forms.HScrollBar
    Friend WithEvents picColorShadow As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HScrollShadow As System.Windows.Forms.HScrollBar
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
