<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsers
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
        Me.listUsers = New System.Windows.Forms.CheckedListBox()
        Me.btnCambiar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnCambiarNombre = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labUserActual = New System.Windows.Forms.Label()
        Me.btnDelAll = New System.Windows.Forms.Button()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CheckLastUser = New System.Windows.Forms.CheckBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'listUsers
        '
        Me.listUsers.AccessibleDescription = "Listado de Usuarios"
        Me.listUsers.AccessibleName = "Listado de Usuarios"
        Me.listUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listUsers.FormattingEnabled = True
        Me.listUsers.HorizontalScrollbar = True
        Me.listUsers.Location = New System.Drawing.Point(3, 33)
        Me.listUsers.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.listUsers.Name = "listUsers"
        Me.listUsers.Size = New System.Drawing.Size(319, 327)
        Me.listUsers.TabIndex = 0
        '
        'btnCambiar
        '
        Me.btnCambiar.AccessibleDescription = "Cambiar de Usuario"
        Me.btnCambiar.AccessibleName = "Cambiar de Usuario"
        Me.btnCambiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCambiar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCambiar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambiar.Location = New System.Drawing.Point(331, 32)
        Me.btnCambiar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCambiar.Name = "btnCambiar"
        Me.btnCambiar.Size = New System.Drawing.Size(128, 30)
        Me.btnCambiar.TabIndex = 1
        Me.btnCambiar.Text = "Cambiar"
        Me.btnCambiar.UseVisualStyleBackColor = False
        '
        'btnNuevo
        '
        Me.btnNuevo.AccessibleDescription = "Crear un Nuevo Usuario"
        Me.btnNuevo.AccessibleName = "Crear un Nuevo Usuario"
        Me.btnNuevo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNuevo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.ForeColor = System.Drawing.Color.Black
        Me.btnNuevo.Location = New System.Drawing.Point(331, 69)
        Me.btnNuevo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(128, 30)
        Me.btnNuevo.TabIndex = 2
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnEliminar
        '
        Me.btnEliminar.AccessibleDescription = "Eliminar Usuario"
        Me.btnEliminar.AccessibleName = "Eliminar al Usuario"
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminar.Location = New System.Drawing.Point(331, 162)
        Me.btnEliminar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(128, 30)
        Me.btnEliminar.TabIndex = 4
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnCambiarNombre
        '
        Me.btnCambiarNombre.AccessibleDescription = "Cambiar el Nombre"
        Me.btnCambiarNombre.AccessibleName = "Cambiar el Nombre del Usuario"
        Me.btnCambiarNombre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCambiarNombre.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCambiarNombre.Location = New System.Drawing.Point(331, 106)
        Me.btnCambiarNombre.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCambiarNombre.Name = "btnCambiarNombre"
        Me.btnCambiarNombre.Size = New System.Drawing.Size(128, 30)
        Me.btnCambiarNombre.TabIndex = 3
        Me.btnCambiarNombre.Text = "Cambiar Nombre"
        Me.btnCambiarNombre.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = "Cerrar Ventana de Usuarios"
        Me.btnOK.AccessibleName = "Cerrar la Ventana de Usuarios"
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(331, 378)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(128, 30)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "Cerrar"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Usuario Actual: "
        '
        'labUserActual
        '
        Me.labUserActual.AccessibleDescription = "Usuario Actual"
        Me.labUserActual.AccessibleName = "Usuario Actual"
        Me.labUserActual.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.labUserActual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labUserActual.BackColor = System.Drawing.Color.Transparent
        Me.labUserActual.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUserActual.Location = New System.Drawing.Point(107, 9)
        Me.labUserActual.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labUserActual.Name = "labUserActual"
        Me.labUserActual.Size = New System.Drawing.Size(352, 18)
        Me.labUserActual.TabIndex = 10
        Me.labUserActual.Text = "Guest"
        '
        'btnDelAll
        '
        Me.btnDelAll.AccessibleDescription = "Eliminar a Todos los Usuarios"
        Me.btnDelAll.AccessibleName = "Eliminar a Todos los Usuarios"
        Me.btnDelAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelAll.Enabled = False
        Me.btnDelAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAll.Location = New System.Drawing.Point(331, 199)
        Me.btnDelAll.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(128, 30)
        Me.btnDelAll.TabIndex = 5
        Me.btnDelAll.Text = "Eliminar Todos"
        Me.btnDelAll.UseVisualStyleBackColor = True
        '
        'btnExportar
        '
        Me.btnExportar.AccessibleDescription = "Exportar Usuario"
        Me.btnExportar.AccessibleName = "Exportar al  Usuario Seleccionado"
        Me.btnExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportar.Location = New System.Drawing.Point(331, 252)
        Me.btnExportar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(128, 30)
        Me.btnExportar.TabIndex = 6
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'btnImportar
        '
        Me.btnImportar.AccessibleDescription = "Importar Usuario"
        Me.btnImportar.AccessibleName = "Importar un Usuario al programa"
        Me.btnImportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportar.Location = New System.Drawing.Point(331, 289)
        Me.btnImportar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(128, 30)
        Me.btnImportar.TabIndex = 7
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'CheckLastUser
        '
        Me.CheckLastUser.AccessibleName = "Abre el programa con el usuario utilizado en la última sesión"
        Me.CheckLastUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckLastUser.Location = New System.Drawing.Point(3, 382)
        Me.CheckLastUser.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckLastUser.Name = "CheckLastUser"
        Me.CheckLastUser.Size = New System.Drawing.Size(316, 26)
        Me.CheckLastUser.TabIndex = 11
        Me.CheckLastUser.Text = "Abrir el programa con el último usuario"
        Me.CheckLastUser.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(377, 343)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(48, 17)
        Me.LinkLabel1.TabIndex = 48
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'frmUsers
        '
        Me.AccessibleDescription = "Ventana para la Gestión de Usuarios"
        Me.AccessibleName = "Ventana para la Gestión de Usuarios"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(464, 411)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.CheckLastUser)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.btnDelAll)
        Me.Controls.Add(Me.labUserActual)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCambiarNombre)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnCambiar)
        Me.Controls.Add(Me.listUsers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Users"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listUsers As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnCambiar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnCambiarNombre As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labUserActual As System.Windows.Forms.Label
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CheckLastUser As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
