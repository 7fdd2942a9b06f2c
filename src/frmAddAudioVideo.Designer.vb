<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddAudioVideo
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
        Me.btnAccept = New System.Windows.Forms.Button
        Me.ComboReproductor = New System.Windows.Forms.ComboBox
        Me.LabReproductor = New System.Windows.Forms.Label
        Me.TextURI = New System.Windows.Forms.TextBox
        Me.LabURL = New System.Windows.Forms.Label
        Me.TextHeight = New System.Windows.Forms.TextBox
        Me.TextWidth = New System.Windows.Forms.TextBox
        Me.LabAncho = New System.Windows.Forms.Label
        Me.LabAlto = New System.Windows.Forms.Label
        Me.CheckAutoStart = New System.Windows.Forms.CheckBox
        Me.CheckShowControls = New System.Windows.Forms.CheckBox
        Me.CheckShowDisplay = New System.Windows.Forms.CheckBox
        Me.CheckShowStatusBar = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioTipoVideo = New System.Windows.Forms.RadioButton
        Me.RadioTipoAudio = New System.Windows.Forms.RadioButton
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.CheckHideNoINet = New System.Windows.Forms.CheckBox
        Me.CheckAutoSize = New System.Windows.Forms.CheckBox
        Me.CheckCentrar = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAccept
        '
        Me.btnAccept.AccessibleName = "Salir e insertar la línea"
        Me.btnAccept.Location = New System.Drawing.Point(78, 374)
        Me.btnAccept.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.Size = New System.Drawing.Size(239, 31)
        Me.btnAccept.TabIndex = 2
        Me.btnAccept.Text = "Aceptar"
        Me.btnAccept.UseVisualStyleBackColor = True
        '
        'ComboReproductor
        '
        Me.ComboReproductor.AccessibleName = "Seleccionar el reproductor"
        Me.ComboReproductor.FormattingEnabled = True
        Me.ComboReproductor.Location = New System.Drawing.Point(110, 50)
        Me.ComboReproductor.Name = "ComboReproductor"
        Me.ComboReproductor.Size = New System.Drawing.Size(176, 24)
        Me.ComboReproductor.TabIndex = 3
        '
        'LabReproductor
        '
        Me.LabReproductor.AutoSize = True
        Me.LabReproductor.Location = New System.Drawing.Point(13, 53)
        Me.LabReproductor.Name = "LabReproductor"
        Me.LabReproductor.Size = New System.Drawing.Size(91, 17)
        Me.LabReproductor.TabIndex = 4
        Me.LabReproductor.Text = "Reproductor:"
        '
        'TextURI
        '
        Me.TextURI.AccessibleName = "Entrar la dirección del medio en Internet"
        Me.TextURI.Location = New System.Drawing.Point(56, 12)
        Me.TextURI.Name = "TextURI"
        Me.TextURI.Size = New System.Drawing.Size(337, 22)
        Me.TextURI.TabIndex = 5
        '
        'LabURL
        '
        Me.LabURL.AutoSize = True
        Me.LabURL.Location = New System.Drawing.Point(15, 12)
        Me.LabURL.Name = "LabURL"
        Me.LabURL.Size = New System.Drawing.Size(35, 17)
        Me.LabURL.TabIndex = 6
        Me.LabURL.Text = "URI:"
        '
        'TextHeight
        '
        Me.TextHeight.AccessibleName = "Alto"
        Me.TextHeight.Enabled = False
        Me.TextHeight.Location = New System.Drawing.Point(205, 120)
        Me.TextHeight.Name = "TextHeight"
        Me.TextHeight.Size = New System.Drawing.Size(62, 22)
        Me.TextHeight.TabIndex = 7
        '
        'TextWidth
        '
        Me.TextWidth.AccessibleName = "Ancho"
        Me.TextWidth.Enabled = False
        Me.TextWidth.Location = New System.Drawing.Point(78, 120)
        Me.TextWidth.Name = "TextWidth"
        Me.TextWidth.Size = New System.Drawing.Size(62, 22)
        Me.TextWidth.TabIndex = 8
        '
        'LabAncho
        '
        Me.LabAncho.AutoSize = True
        Me.LabAncho.Location = New System.Drawing.Point(20, 123)
        Me.LabAncho.Name = "LabAncho"
        Me.LabAncho.Size = New System.Drawing.Size(52, 17)
        Me.LabAncho.TabIndex = 9
        Me.LabAncho.Text = "Ancho:"
        '
        'LabAlto
        '
        Me.LabAlto.AutoSize = True
        Me.LabAlto.Location = New System.Drawing.Point(163, 123)
        Me.LabAlto.Name = "LabAlto"
        Me.LabAlto.Size = New System.Drawing.Size(36, 17)
        Me.LabAlto.TabIndex = 10
        Me.LabAlto.Text = "Alto:"
        '
        'CheckAutoStart
        '
        Me.CheckAutoStart.AutoSize = True
        Me.CheckAutoStart.Checked = True
        Me.CheckAutoStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckAutoStart.Location = New System.Drawing.Point(18, 155)
        Me.CheckAutoStart.Name = "CheckAutoStart"
        Me.CheckAutoStart.Size = New System.Drawing.Size(188, 21)
        Me.CheckAutoStart.TabIndex = 11
        Me.CheckAutoStart.Text = "Reproducción automática"
        Me.CheckAutoStart.UseVisualStyleBackColor = True
        '
        'CheckShowControls
        '
        Me.CheckShowControls.AutoSize = True
        Me.CheckShowControls.Checked = True
        Me.CheckShowControls.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckShowControls.Location = New System.Drawing.Point(18, 182)
        Me.CheckShowControls.Name = "CheckShowControls"
        Me.CheckShowControls.Size = New System.Drawing.Size(137, 21)
        Me.CheckShowControls.TabIndex = 12
        Me.CheckShowControls.Text = "Mostrar controles"
        Me.CheckShowControls.UseVisualStyleBackColor = True
        '
        'CheckShowDisplay
        '
        Me.CheckShowDisplay.AutoSize = True
        Me.CheckShowDisplay.Location = New System.Drawing.Point(18, 209)
        Me.CheckShowDisplay.Name = "CheckShowDisplay"
        Me.CheckShowDisplay.Size = New System.Drawing.Size(123, 21)
        Me.CheckShowDisplay.TabIndex = 13
        Me.CheckShowDisplay.Text = "Mostrar display"
        Me.CheckShowDisplay.UseVisualStyleBackColor = True
        '
        'CheckShowStatusBar
        '
        Me.CheckShowStatusBar.AutoSize = True
        Me.CheckShowStatusBar.Location = New System.Drawing.Point(18, 236)
        Me.CheckShowStatusBar.Name = "CheckShowStatusBar"
        Me.CheckShowStatusBar.Size = New System.Drawing.Size(180, 21)
        Me.CheckShowStatusBar.TabIndex = 14
        Me.CheckShowStatusBar.Text = "Mostrar barra de estado"
        Me.CheckShowStatusBar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioTipoVideo)
        Me.GroupBox1.Controls.Add(Me.RadioTipoAudio)
        Me.GroupBox1.Location = New System.Drawing.Point(269, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(115, 88)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tipo"
        '
        'RadioTipoVideo
        '
        Me.RadioTipoVideo.AutoSize = True
        Me.RadioTipoVideo.Location = New System.Drawing.Point(27, 53)
        Me.RadioTipoVideo.Name = "RadioTipoVideo"
        Me.RadioTipoVideo.Size = New System.Drawing.Size(62, 21)
        Me.RadioTipoVideo.TabIndex = 1
        Me.RadioTipoVideo.TabStop = True
        Me.RadioTipoVideo.Text = "Video"
        Me.RadioTipoVideo.UseVisualStyleBackColor = True
        '
        'RadioTipoAudio
        '
        Me.RadioTipoAudio.AutoSize = True
        Me.RadioTipoAudio.Checked = True
        Me.RadioTipoAudio.Location = New System.Drawing.Point(27, 26)
        Me.RadioTipoAudio.Name = "RadioTipoAudio"
        Me.RadioTipoAudio.Size = New System.Drawing.Size(62, 21)
        Me.RadioTipoAudio.TabIndex = 0
        Me.RadioTipoAudio.TabStop = True
        Me.RadioTipoAudio.Text = "Audio"
        Me.RadioTipoAudio.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(174, 337)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(48, 17)
        Me.LinkLabel1.TabIndex = 44
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'CheckHideNoINet
        '
        Me.CheckHideNoINet.AutoSize = True
        Me.CheckHideNoINet.Location = New System.Drawing.Point(18, 273)
        Me.CheckHideNoINet.Name = "CheckHideNoINet"
        Me.CheckHideNoINet.Size = New System.Drawing.Size(258, 21)
        Me.CheckHideNoINet.TabIndex = 45
        Me.CheckHideNoINet.Text = "Ocultar si no hay conexión a Internet"
        Me.CheckHideNoINet.UseVisualStyleBackColor = True
        '
        'CheckAutoSize
        '
        Me.CheckAutoSize.AutoSize = True
        Me.CheckAutoSize.Checked = True
        Me.CheckAutoSize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckAutoSize.Location = New System.Drawing.Point(18, 93)
        Me.CheckAutoSize.Name = "CheckAutoSize"
        Me.CheckAutoSize.Size = New System.Drawing.Size(83, 21)
        Me.CheckAutoSize.TabIndex = 46
        Me.CheckAutoSize.Text = "AutoSize"
        Me.CheckAutoSize.UseVisualStyleBackColor = True
        '
        'CheckCentrar
        '
        Me.CheckCentrar.AutoSize = True
        Me.CheckCentrar.Checked = True
        Me.CheckCentrar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCentrar.Location = New System.Drawing.Point(18, 300)
        Me.CheckCentrar.Name = "CheckCentrar"
        Me.CheckCentrar.Size = New System.Drawing.Size(156, 21)
        Me.CheckCentrar.TabIndex = 47
        Me.CheckCentrar.Text = "Centrar en la página"
        Me.CheckCentrar.UseVisualStyleBackColor = True
        '
        'frmAddAudioVideo
        '
        Me.AcceptButton = Me.btnAccept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 410)
        Me.Controls.Add(Me.CheckCentrar)
        Me.Controls.Add(Me.CheckAutoSize)
        Me.Controls.Add(Me.CheckHideNoINet)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckShowStatusBar)
        Me.Controls.Add(Me.CheckShowDisplay)
        Me.Controls.Add(Me.CheckShowControls)
        Me.Controls.Add(Me.CheckAutoStart)
        Me.Controls.Add(Me.LabAlto)
        Me.Controls.Add(Me.LabAncho)
        Me.Controls.Add(Me.TextWidth)
        Me.Controls.Add(Me.TextHeight)
        Me.Controls.Add(Me.LabURL)
        Me.Controls.Add(Me.TextURI)
        Me.Controls.Add(Me.LabReproductor)
        Me.Controls.Add(Me.ComboReproductor)
        Me.Controls.Add(Me.btnAccept)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAddAudioVideo"
        Me.ShowInTaskbar = False
        Me.Text = "Añadir audio/video..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAccept As System.Windows.Forms.Button
    Friend WithEvents ComboReproductor As System.Windows.Forms.ComboBox
    Friend WithEvents LabReproductor As System.Windows.Forms.Label
    Friend WithEvents TextURI As System.Windows.Forms.TextBox
    Friend WithEvents LabURL As System.Windows.Forms.Label
    Friend WithEvents TextHeight As System.Windows.Forms.TextBox
    Friend WithEvents TextWidth As System.Windows.Forms.TextBox
    Friend WithEvents LabAncho As System.Windows.Forms.Label
    Friend WithEvents LabAlto As System.Windows.Forms.Label
    Friend WithEvents CheckAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents CheckShowControls As System.Windows.Forms.CheckBox
    Friend WithEvents CheckShowDisplay As System.Windows.Forms.CheckBox
    Friend WithEvents CheckShowStatusBar As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioTipoVideo As System.Windows.Forms.RadioButton
    Friend WithEvents RadioTipoAudio As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckHideNoINet As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAutoSize As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCentrar As System.Windows.Forms.CheckBox
End Class
