<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowIMGUser
    Inherits System.Windows.Forms.Form

    'Form reemplaza a sobreescribir a eliminar para limpiar la lista de componentes.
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
        Me.pictIMG = New System.Windows.Forms.PictureBox
        CType(Me.pictIMG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictIMG
        '
        Me.pictIMG.AccessibleName = "Vista previa de la imagen"
        Me.pictIMG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pictIMG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pictIMG.Location = New System.Drawing.Point(2, 3)
        Me.pictIMG.Name = "pictIMG"
        Me.pictIMG.Size = New System.Drawing.Size(288, 267)
        Me.pictIMG.TabIndex = 1
        Me.pictIMG.TabStop = False
        '
        'frmShowIMGUser
        '
        Me.AccessibleName = "Vista de una imagen"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.Add(Me.pictIMG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmShowIMGUser"
        Me.ShowInTaskbar = False
        CType(Me.pictIMG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pictIMG As System.Windows.Forms.PictureBox

End Class
