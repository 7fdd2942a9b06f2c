<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscar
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
        Me.btnBuscarSig = New System.Windows.Forms.Button
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.chkMayMin = New System.Windows.Forms.CheckBox
        Me.txtTexto = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnBuscarSig
        '
        Me.btnBuscarSig.Location = New System.Drawing.Point(296, 31)
        Me.btnBuscarSig.Name = "btnBuscarSig"
        Me.btnBuscarSig.Size = New System.Drawing.Size(111, 21)
        Me.btnBuscarSig.TabIndex = 3
        Me.btnBuscarSig.Text = "Buscar &Siguiente"
        Me.btnBuscarSig.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(296, 5)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(111, 21)
        Me.btnBuscar.TabIndex = 2
        Me.btnBuscar.Text = "&Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'chkMayMin
        '
        Me.chkMayMin.AutoSize = True
        Me.chkMayMin.Location = New System.Drawing.Point(30, 35)
        Me.chkMayMin.Name = "chkMayMin"
        Me.chkMayMin.Size = New System.Drawing.Size(187, 17)
        Me.chkMayMin.TabIndex = 4
        Me.chkMayMin.Text = "Coincidir mayúsculas y minúsculas"
        Me.chkMayMin.UseVisualStyleBackColor = True
        '
        'txtTexto
        '
        Me.txtTexto.AccessibleName = "Texto a buscar"
        Me.txtTexto.Location = New System.Drawing.Point(84, 5)
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(194, 20)
        Me.txtTexto.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Buscar:"
        '
        'frmBuscar
        '
        Me.AcceptButton = Me.btnBuscar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 61)
        Me.Controls.Add(Me.btnBuscarSig)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.chkMayMin)
        Me.Controls.Add(Me.txtTexto)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBuscar"
        Me.ShowInTaskbar = False
        Me.Text = "Buscar"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBuscarSig As System.Windows.Forms.Button
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents chkMayMin As System.Windows.Forms.CheckBox
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
