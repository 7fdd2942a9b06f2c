<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExamen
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
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.GroupBoxTipoTest = New System.Windows.Forms.GroupBox
        Me.CheckTipoSol3 = New System.Windows.Forms.CheckBox
        Me.CheckTipoSol2 = New System.Windows.Forms.CheckBox
        Me.CheckTipoSol1 = New System.Windows.Forms.CheckBox
        Me.ComboProblemaX = New System.Windows.Forms.ComboBox
        Me.ComboNumProb = New System.Windows.Forms.ComboBox
        Me.LabNumProb = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBoxPComp = New System.Windows.Forms.CheckBox
        Me.ComboPComp = New System.Windows.Forms.ComboBox
        Me.GroupBoxTipoTest.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.AccessibleName = "Cancelar. Cerrar la ventana sin empezar el examen."
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(288, 47)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(92, 27)
        Me.btnCancelar.TabIndex = 12
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.AccessibleName = "Cierra la ventana y empieza el examen"
        Me.btnAceptar.Location = New System.Drawing.Point(288, 12)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(92, 27)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'GroupBoxTipoTest
        '
        Me.GroupBoxTipoTest.Controls.Add(Me.CheckTipoSol3)
        Me.GroupBoxTipoTest.Controls.Add(Me.CheckTipoSol2)
        Me.GroupBoxTipoTest.Controls.Add(Me.CheckTipoSol1)
        Me.GroupBoxTipoTest.Location = New System.Drawing.Point(177, 224)
        Me.GroupBoxTipoTest.Name = "GroupBoxTipoTest"
        Me.GroupBoxTipoTest.Size = New System.Drawing.Size(202, 96)
        Me.GroupBoxTipoTest.TabIndex = 2
        Me.GroupBoxTipoTest.TabStop = False
        Me.GroupBoxTipoTest.Text = "Opciones de soluciones"
        '
        'CheckTipoSol3
        '
        Me.CheckTipoSol3.AutoSize = True
        Me.CheckTipoSol3.Location = New System.Drawing.Point(22, 68)
        Me.CheckTipoSol3.Name = "CheckTipoSol3"
        Me.CheckTipoSol3.Size = New System.Drawing.Size(163, 17)
        Me.CheckTipoSol3.TabIndex = 11
        Me.CheckTipoSol3.Text = "No utilizar listas desplegables"
        Me.CheckTipoSol3.UseVisualStyleBackColor = True
        '
        'CheckTipoSol2
        '
        Me.CheckTipoSol2.AutoSize = True
        Me.CheckTipoSol2.Location = New System.Drawing.Point(22, 45)
        Me.CheckTipoSol2.Name = "CheckTipoSol2"
        Me.CheckTipoSol2.Size = New System.Drawing.Size(154, 17)
        Me.CheckTipoSol2.TabIndex = 10
        Me.CheckTipoSol2.Text = "No utilizar botones de radio"
        Me.CheckTipoSol2.UseVisualStyleBackColor = True
        '
        'CheckTipoSol1
        '
        Me.CheckTipoSol1.AccessibleName = "No utilizar cuadros de texto para entrar la solución"
        Me.CheckTipoSol1.AutoSize = True
        Me.CheckTipoSol1.Location = New System.Drawing.Point(22, 22)
        Me.CheckTipoSol1.Name = "CheckTipoSol1"
        Me.CheckTipoSol1.Size = New System.Drawing.Size(154, 17)
        Me.CheckTipoSol1.TabIndex = 9
        Me.CheckTipoSol1.Text = "No utilizar cuadros de texto"
        Me.CheckTipoSol1.UseVisualStyleBackColor = True
        '
        'ComboProblemaX
        '
        Me.ComboProblemaX.AccessibleName = "Escoger el número de problema que queremos realizar"
        Me.ComboProblemaX.FormattingEnabled = True
        Me.ComboProblemaX.Location = New System.Drawing.Point(144, 135)
        Me.ComboProblemaX.Name = "ComboProblemaX"
        Me.ComboProblemaX.Size = New System.Drawing.Size(104, 21)
        Me.ComboProblemaX.TabIndex = 6
        '
        'ComboNumProb
        '
        Me.ComboNumProb.AccessibleName = "Escoger el número de problemas que tendrá el examen"
        Me.ComboNumProb.FormattingEnabled = True
        Me.ComboNumProb.Location = New System.Drawing.Point(158, 36)
        Me.ComboNumProb.Name = "ComboNumProb"
        Me.ComboNumProb.Size = New System.Drawing.Size(60, 21)
        Me.ComboNumProb.TabIndex = 4
        '
        'LabNumProb
        '
        Me.LabNumProb.AutoSize = True
        Me.LabNumProb.Location = New System.Drawing.Point(39, 39)
        Me.LabNumProb.Name = "LabNumProb"
        Me.LabNumProb.Size = New System.Drawing.Size(113, 13)
        Me.LabNumProb.TabIndex = 5
        Me.LabNumProb.Text = "Número de problemas:"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(7, 14)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(152, 17)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Realizar un examen normal"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(7, 112)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(169, 17)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Realizar un problema concreto"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Problema a realizar:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 224)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(159, 95)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones de tiempo"
        '
        'RadioButton4
        '
        Me.RadioButton4.AccessibleName = "El examen será sin límite de tiempo"
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(20, 62)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(117, 17)
        Me.RadioButton4.TabIndex = 8
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Sin límite de tiempo"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AccessibleName = "El examen tendrá un tiempo limitado para finalizarlo"
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(20, 29)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(98, 17)
        Me.RadioButton3.TabIndex = 7
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Tiempo limitado"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AccessibleName = "Al crear los problemas, no considerar estadísticas anteriores"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(42, 69)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(194, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "NO considerar resultados anteriores"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(316, 115)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(37, 13)
        Me.LinkLabel1.TabIndex = 13
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxPComp)
        Me.GroupBox2.Controls.Add(Me.ComboPComp)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.ComboProblemaX)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.LabNumProb)
        Me.GroupBox2.Controls.Add(Me.ComboNumProb)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(263, 215)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        '
        'CheckBoxPComp
        '
        Me.CheckBoxPComp.AutoSize = True
        Me.CheckBoxPComp.Location = New System.Drawing.Point(43, 163)
        Me.CheckBoxPComp.Name = "CheckBoxPComp"
        Me.CheckBoxPComp.Size = New System.Drawing.Size(148, 17)
        Me.CheckBoxPComp.TabIndex = 11
        Me.CheckBoxPComp.Text = "Problemas suplementarios"
        Me.CheckBoxPComp.UseVisualStyleBackColor = True
        Me.CheckBoxPComp.Visible = False
        '
        'ComboPComp
        '
        Me.ComboPComp.AccessibleName = "Escoger el número de problema que queremos realizar"
        Me.ComboPComp.FormattingEnabled = True
        Me.ComboPComp.Location = New System.Drawing.Point(43, 185)
        Me.ComboPComp.Name = "ComboPComp"
        Me.ComboPComp.Size = New System.Drawing.Size(204, 21)
        Me.ComboPComp.TabIndex = 9
        Me.ComboPComp.Visible = False
        '
        'frmExamen
        '
        Me.AccessibleName = "Ventana de opciones del examen"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(391, 332)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxTipoTest)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExamen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opciones del examen"
        Me.GroupBoxTipoTest.ResumeLayout(False)
        Me.GroupBoxTipoTest.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTipoTest As System.Windows.Forms.GroupBox
    Friend WithEvents CheckTipoSol1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTipoSol3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTipoSol2 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboProblemaX As System.Windows.Forms.ComboBox
    Friend WithEvents ComboNumProb As System.Windows.Forms.ComboBox
    Friend WithEvents LabNumProb As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxPComp As System.Windows.Forms.CheckBox
    Friend WithEvents ComboPComp As System.Windows.Forms.ComboBox
End Class
