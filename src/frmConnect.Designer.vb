<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnect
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxTServerPort = New System.Windows.Forms.TextBox
        Me.LabServerPort = New System.Windows.Forms.Label
        Me.txtMyIP = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.MaskedTextBox
        Me.chkPassword = New System.Windows.Forms.CheckBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.labIP = New System.Windows.Forms.Label
        Me.btnServidor = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TxTClientPort = New System.Windows.Forms.TextBox
        Me.LabClientPort = New System.Windows.Forms.Label
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.labIPServer = New System.Windows.Forms.Label
        Me.txtIPServer = New System.Windows.Forms.TextBox
        Me.btnCliente = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.txtUserLogin = New System.Windows.Forms.TextBox
        Me.txtPresentacion = New System.Windows.Forms.TextBox
        Me.labPresentacion = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxTServerPort)
        Me.GroupBox1.Controls.Add(Me.LabServerPort)
        Me.GroupBox1.Controls.Add(Me.txtMyIP)
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.chkPassword)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.labIP)
        Me.GroupBox1.Controls.Add(Me.btnServidor)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 128)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(344, 283)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connectar como tutor (servidor)"
        '
        'TxTServerPort
        '
        Me.TxTServerPort.AccessibleDescription = "Introduzca el puerto"
        Me.TxTServerPort.AccessibleName = "Introduzca el puerto"
        Me.TxTServerPort.Location = New System.Drawing.Point(222, 75)
        Me.TxTServerPort.Margin = New System.Windows.Forms.Padding(4)
        Me.TxTServerPort.MaxLength = 0
        Me.TxTServerPort.Name = "TxTServerPort"
        Me.TxTServerPort.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxTServerPort.Size = New System.Drawing.Size(64, 22)
        Me.TxTServerPort.TabIndex = 19
        Me.TxTServerPort.Text = "5507"
        Me.TxTServerPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabServerPort
        '
        Me.LabServerPort.AutoSize = True
        Me.LabServerPort.Location = New System.Drawing.Point(219, 54)
        Me.LabServerPort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabServerPort.Name = "LabServerPort"
        Me.LabServerPort.Size = New System.Drawing.Size(54, 17)
        Me.LabServerPort.TabIndex = 18
        Me.LabServerPort.Text = "Puerto:"
        '
        'txtMyIP
        '
        Me.txtMyIP.AccessibleDescription = "IP del servidor"
        Me.txtMyIP.AccessibleName = "IP del servidor"
        Me.txtMyIP.AccessibleRole = System.Windows.Forms.AccessibleRole.IpAddress
        Me.txtMyIP.BackColor = System.Drawing.Color.White
        Me.txtMyIP.Location = New System.Drawing.Point(20, 55)
        Me.txtMyIP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMyIP.MaxLength = 0
        Me.txtMyIP.Multiline = True
        Me.txtMyIP.Name = "txtMyIP"
        Me.txtMyIP.ReadOnly = True
        Me.txtMyIP.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMyIP.Size = New System.Drawing.Size(178, 53)
        Me.txtMyIP.TabIndex = 17
        Me.txtMyIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPassword
        '
        Me.txtPassword.AccessibleDescription = "Introduzac aquí la contraseña de acceso que deberán escribir los alumnos que quie" & _
            "ran conectarse"
        Me.txtPassword.AccessibleName = "Contraseña de servidor"
        Me.txtPassword.AsciiOnly = True
        Me.txtPassword.BeepOnError = True
        Me.txtPassword.Location = New System.Drawing.Point(237, 199)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPassword.Mask = "aaaa"
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(72, 22)
        Me.txtPassword.TabIndex = 10
        Me.txtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkPassword
        '
        Me.chkPassword.AccessibleDescription = "Para entrar deben introducir la contraseña correcta"
        Me.chkPassword.AccessibleName = "Como servidor proteger el ingreso con una contraseña"
        Me.chkPassword.AutoSize = True
        Me.chkPassword.Location = New System.Drawing.Point(20, 202)
        Me.chkPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPassword.Name = "chkPassword"
        Me.chkPassword.Size = New System.Drawing.Size(191, 21)
        Me.chkPassword.TabIndex = 9
        Me.chkPassword.Text = "Proteger con contrasenya"
        Me.chkPassword.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AccessibleDescription = "Con esta opción cuendo un alumo intente entrar se le pedirá si acepta su ingreso"
        Me.RadioButton2.AccessibleName = "Como servidor confirmar el ingreso de los alumnos"
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(20, 174)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(252, 21)
        Me.RadioButton2.TabIndex = 8
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Confirmar el ingreso de los alumnos"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AccessibleDescription = "Con esta opción activa los alumno entran directamente sin que se pregunte si los" & _
            " acepta"
        Me.RadioButton1.AccessibleName = "Como servidor aceptar los alumnos automáticamente"
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(20, 145)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(266, 21)
        Me.RadioButton1.TabIndex = 7
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Aceptar los alumnos automáticamente"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'labIP
        '
        Me.labIP.AutoSize = True
        Me.labIP.Location = New System.Drawing.Point(17, 34)
        Me.labIP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labIP.Name = "labIP"
        Me.labIP.Size = New System.Drawing.Size(120, 17)
        Me.labIP.TabIndex = 6
        Me.labIP.Text = "Su IP de servidor:"
        '
        'btnServidor
        '
        Me.btnServidor.AccessibleDescription = "Botón para iniciar la conexión como servidor o profesor"
        Me.btnServidor.AccessibleName = "Conectar como servidor"
        Me.btnServidor.Location = New System.Drawing.Point(111, 247)
        Me.btnServidor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnServidor.Name = "btnServidor"
        Me.btnServidor.Size = New System.Drawing.Size(121, 28)
        Me.btnServidor.TabIndex = 11
        Me.btnServidor.Text = My.Resources.Chat01
        Me.btnServidor.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxTClientPort)
        Me.GroupBox2.Controls.Add(Me.LabClientPort)
        Me.GroupBox2.Controls.Add(Me.MaskedTextBox1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.labIPServer)
        Me.GroupBox2.Controls.Add(Me.txtIPServer)
        Me.GroupBox2.Controls.Add(Me.btnCliente)
        Me.GroupBox2.Location = New System.Drawing.Point(368, 128)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(344, 283)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Connectar como alumno (cliente)"
        '
        'TxTClientPort
        '
        Me.TxTClientPort.AccessibleDescription = "Introduzca el puerto"
        Me.TxTClientPort.AccessibleName = "Introduzca el puerto"
        Me.TxTClientPort.Location = New System.Drawing.Point(114, 110)
        Me.TxTClientPort.Margin = New System.Windows.Forms.Padding(4)
        Me.TxTClientPort.MaxLength = 0
        Me.TxTClientPort.Name = "TxTClientPort"
        Me.TxTClientPort.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxTClientPort.Size = New System.Drawing.Size(64, 22)
        Me.TxTClientPort.TabIndex = 21
        Me.TxTClientPort.Text = "5507"
        Me.TxTClientPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabClientPort
        '
        Me.LabClientPort.AutoSize = True
        Me.LabClientPort.Location = New System.Drawing.Point(52, 110)
        Me.LabClientPort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabClientPort.Name = "LabClientPort"
        Me.LabClientPort.Size = New System.Drawing.Size(54, 17)
        Me.LabClientPort.TabIndex = 20
        Me.LabClientPort.Text = "Puerto:"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.AccessibleDescription = "Introduzca la contraseña correcta si el servidor está protegido"
        Me.MaskedTextBox1.AccessibleName = "Introduzca la contraseña correcta si el servidor está protegido"
        Me.MaskedTextBox1.AsciiOnly = True
        Me.MaskedTextBox1.BeepOnError = True
        Me.MaskedTextBox1.Location = New System.Drawing.Point(138, 183)
        Me.MaskedTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.MaskedTextBox1.Mask = "aaaa"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(72, 22)
        Me.MaskedTextBox1.TabIndex = 18
        Me.MaskedTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(52, 162)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(248, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Introduzca la contrasenya de entrada:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(52, 54)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Introduzca la IP del tutor (servidor):"
        '
        'labIPServer
        '
        Me.labIPServer.AutoSize = True
        Me.labIPServer.ForeColor = System.Drawing.Color.Black
        Me.labIPServer.Location = New System.Drawing.Point(52, 55)
        Me.labIPServer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labIPServer.Name = "labIPServer"
        Me.labIPServer.Size = New System.Drawing.Size(230, 17)
        Me.labIPServer.TabIndex = 15
        Me.labIPServer.Text = "Introduzca la IP del tutor (servidor):"
        '
        'txtIPServer
        '
        Me.txtIPServer.AccessibleDescription = "Introduzca aquí la dirección IP del servidor"
        Me.txtIPServer.AccessibleName = "Introduzca aquí la dirección IP del servidor"
        Me.txtIPServer.AccessibleRole = System.Windows.Forms.AccessibleRole.IpAddress
        Me.txtIPServer.Location = New System.Drawing.Point(55, 75)
        Me.txtIPServer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIPServer.MaxLength = 15
        Me.txtIPServer.Name = "txtIPServer"
        Me.txtIPServer.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtIPServer.Size = New System.Drawing.Size(213, 22)
        Me.txtIPServer.TabIndex = 16
        Me.txtIPServer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCliente
        '
        Me.btnCliente.AccessibleDescription = "Botón para conectarse como cliente o alumno"
        Me.btnCliente.AccessibleName = "Conectar como cliente"
        Me.btnCliente.Location = New System.Drawing.Point(114, 247)
        Me.btnCliente.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(121, 28)
        Me.btnCliente.TabIndex = 19
        Me.btnCliente.Text = My.Resources.Chat01
        Me.btnCliente.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AccessibleDescription = "Cerrar la ventana de conexión"
        Me.Button1.AccessibleName = "Cerrar la ventana de conexión"
        Me.Button1.Location = New System.Drawing.Point(16, 419)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(696, 33)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Nombre:"
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.ForeColor = System.Drawing.Color.Navy
        Me.lblInstructions.Location = New System.Drawing.Point(19, 11)
        Me.lblInstructions.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(305, 69)
        Me.lblInstructions.TabIndex = 2
        Me.lblInstructions.Text = "Por favor introduzca su nombre.  Si el nombre ya existe deberá volver a intentarl" & _
            "o con otro."
        '
        'txtUserLogin
        '
        Me.txtUserLogin.AccessibleDescription = "Introduzca aquí su nombre"
        Me.txtUserLogin.AccessibleName = "Introduzca aquí su nombre"
        Me.txtUserLogin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserLogin.Location = New System.Drawing.Point(95, 84)
        Me.txtUserLogin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserLogin.MaxLength = 24
        Me.txtUserLogin.Name = "txtUserLogin"
        Me.txtUserLogin.Size = New System.Drawing.Size(228, 26)
        Me.txtUserLogin.TabIndex = 4
        '
        'txtPresentacion
        '
        Me.txtPresentacion.AccessibleDescription = "Introduzca aquí una breve descripción para que puedan verla los otros alumnos"
        Me.txtPresentacion.AccessibleName = "Introduzca aquí una breve descripción para que puedan verla los otros alumnos"
        Me.txtPresentacion.Location = New System.Drawing.Point(392, 33)
        Me.txtPresentacion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPresentacion.MaxLength = 180
        Me.txtPresentacion.Multiline = True
        Me.txtPresentacion.Name = "txtPresentacion"
        Me.txtPresentacion.Size = New System.Drawing.Size(300, 74)
        Me.txtPresentacion.TabIndex = 13
        '
        'labPresentacion
        '
        Me.labPresentacion.AutoSize = True
        Me.labPresentacion.Location = New System.Drawing.Point(388, 14)
        Me.labPresentacion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labPresentacion.Name = "labPresentacion"
        Me.labPresentacion.Size = New System.Drawing.Size(305, 17)
        Me.labPresentacion.TabIndex = 12
        Me.labPresentacion.Text = "Introduzca un texto de presentación (opcional):"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(335, 48)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(48, 17)
        Me.LinkLabel1.TabIndex = 42
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'frmConnect
        '
        Me.AcceptButton = Me.Button1
        Me.AccessibleName = "Ventana para conectarse con otros usuarios"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 455)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.txtPresentacion)
        Me.Controls.Add(Me.labPresentacion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.txtUserLogin)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnect"
        Me.ShowInTaskbar = False
        Me.Text = "Conexión..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnServidor As System.Windows.Forms.Button
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents labIP As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkPassword As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labIPServer As System.Windows.Forms.Label
    Friend WithEvents txtIPServer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents txtUserLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtPresentacion As System.Windows.Forms.TextBox
    Friend WithEvents labPresentacion As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtMyIP As System.Windows.Forms.TextBox
    Friend WithEvents LabServerPort As System.Windows.Forms.Label
    Friend WithEvents TxTServerPort As System.Windows.Forms.TextBox
    Friend WithEvents TxTClientPort As System.Windows.Forms.TextBox
    Friend WithEvents LabClientPort As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
