Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ctrlWEB = New SelveRen.classWebFlashError()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WebChat = New SelveRen.classWebFlashError()
        Me.txtSend = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.txtTutorName = New System.Windows.Forms.Label()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.PanelFont = New System.Windows.Forms.Panel()
        Me.pictColorHTML = New System.Windows.Forms.PictureBox()
        Me.labFont = New System.Windows.Forms.Label()
        Me.ctrlText = New System.Windows.Forms.RichTextBox()
        Me.webRUN = New System.Windows.Forms.WebBrowser()
        Me.ctrlWEBContextMnuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuWebCHAT = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuUsuarios = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuTutor = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerServer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerShowChat = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.SiguienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AtrásToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdelanteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.AtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdelanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarPáginaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreviaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetenerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PantallaCompletaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChatToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InicioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GestiónDeUsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchivosDeLosUsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfigurarPaginaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IrAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaginaSiguienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaginaAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.InicioToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndiceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PáginaNºXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.AtrásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdelanteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetenerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PantallaCompletaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.VersiónAccesibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescripcionesParaInvidentesTotalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersiónParaImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.VerApuntesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarSóloLosApuntesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarElContenidoAMostrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExamenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExamenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IrAlExamenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.EntregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RetirarseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListadoDeProblemasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadísticasDeExámenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TempToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApuntesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntroducirApunteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarApunteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.CrearUnEstiloParaLosApuntesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox3 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.EstiloPredefinidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstiloPredefinidoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.VersiónAccesibleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnlacesÚtilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpineSobreElProgramaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DudasSobreLaTeoríaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.AppWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GarvaTiaSoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarChatToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertarFormulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarEcuaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarGráficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarImagenDeProblemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarImagenDelUsuarioActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarAnotaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmoticonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MásEmoticonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon13ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon14ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon15ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon17ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon18ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon19ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon21ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Emoticon24ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.NuevoExamenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinDelExamenCHATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnvíaResultadosDelExamenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.PantallaGrandeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SonidoCHATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.NavegarAtrásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavegarAdelanteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InicioToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÍndiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActivarLaVentanaPrincipalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivarLaVentanaDelChatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProbarConexionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MensajePrivadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarUsersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpulsarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformaciónToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarMensajeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButtonInicio = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonIndice = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAtras = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAdelante = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonBack = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonForward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonUsuarios = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonApuntes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonChat = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonNuevoExamen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonIrExamen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonEntregarExamen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonESTAD = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonFullScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonCalc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAyuda = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtTiempoTool = New System.Windows.Forms.ToolStripTextBox()
        Me.LabStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.WEBProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ctrlWEBContextMnuStrip1.SuspendLayout()
        Me.ContextMenuWebCHAT.SuspendLayout()
        Me.ContextMenuUsuarios.SuspendLayout()
        Me.ContextMenuTutor.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelFont.SuspendLayout()
        CType(Me.pictColorHTML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ctrlWEB)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Panel1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ctrlText)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.webRUN)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(800, 529)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(800, 600)
        Me.ToolStripContainer1.TabIndex = 0
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LabStatus, Me.ToolStripSeparator34, Me.ToolStripStatusLabel1, Me.WEBProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'LabStatus
        '
        Me.LabStatus.Name = "LabStatus"
        Me.LabStatus.Size = New System.Drawing.Size(300, 17)
        Me.LabStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabStatus.Text = "Listo"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = ""
        '
        'WEBProgressBar
        '
        Me.WEBProgressBar.Name = "WEBProgressBar"
        Me.WEBProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.WEBProgressBar.Visible = False
        '
        'ctrlWEB
        '
        Me.ctrlWEB.AccessibleName = "Ventana Principal"
        Me.ctrlWEB.AccessibleRole = System.Windows.Forms.AccessibleRole.Document
        Me.ctrlWEB.AllowWebBrowserDrop = False
        Me.ctrlWEB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ctrlWEB.ContextMenuStrip = Me.ctrlWEBContextMnuStrip1
        Me.ctrlWEB.IsWebBrowserContextMenuEnabled = False
        Me.ctrlWEB.Location = New System.Drawing.Point(0, 0)
        Me.ctrlWEB.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ctrlWEB.Name = "ctrlWEB"
        Me.ctrlWEB.ScriptErrorsSuppressed = True
        Me.ctrlWEB.Size = New System.Drawing.Size(800, 329)
        Me.ctrlWEB.TabIndex = 1
        '
        'ctrlWEBContextMnuStrip1
        '
        Me.ctrlWEBContextMnuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SiguienteToolStripMenuItem, Me.AnteriorToolStripMenuItem, Me.ToolStripSeparator1, Me.AtrásToolStripMenuItem1, Me.AdelanteToolStripMenuItem2, Me.ToolStripSeparator36, Me.AtrasToolStripMenuItem, Me.AdelanteToolStripMenuItem, Me.ToolStripSeparator49, Me.ImprimirToolStripMenuItem, Me.ConfigurarPáginaToolStripMenuItem, Me.VistaPreviaToolStripMenuItem, Me.ToolStripSeparator2, Me.ActualizarToolStripMenuItem, Me.DetenerToolStripMenuItem1, Me.PantallaCompletaToolStripMenuItem, Me.ChatToolStripMenuItem1, Me.UsuaToolStripMenuItem, Me.ToolStripSeparator10, Me.ToolStripComboBox2, Me.ToolStripSeparator11, Me.SalirToolStripMenuItem1})
        Me.ctrlWEBContextMnuStrip1.Name = "ctrlWEBContextMnuStrip1"
        Me.ctrlWEBContextMnuStrip1.Size = New System.Drawing.Size(240, 400)
        '
        'SiguienteToolStripMenuItem
        '
        Me.SiguienteToolStripMenuItem.Name = "SiguienteToolStripMenuItem"
        Me.SiguienteToolStripMenuItem.Text = "Página siguiente"
        '
        'AnteriorToolStripMenuItem
        '
        Me.AnteriorToolStripMenuItem.Name = "AnteriorToolStripMenuItem"
        Me.AnteriorToolStripMenuItem.Text = "Página anterior"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'AtrásToolStripMenuItem1
        '
        Me.AtrásToolStripMenuItem1.Name = "AtrásToolStripMenuItem1"
        Me.AtrásToolStripMenuItem1.Text = "Atrás"
        '
        'AdelanteToolStripMenuItem2
        '
        Me.AdelanteToolStripMenuItem2.Name = "AdelanteToolStripMenuItem2"
        Me.AdelanteToolStripMenuItem2.Text = "Adelante"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        '
        'AtrasToolStripMenuItem
        '
        Me.AtrasToolStripMenuItem.Enabled = False
        Me.AtrasToolStripMenuItem.Name = "AtrasToolStripMenuItem"
        Me.AtrasToolStripMenuItem.Text = "Navegador: atrás"
        '
        'AdelanteToolStripMenuItem
        '
        Me.AdelanteToolStripMenuItem.Enabled = False
        Me.AdelanteToolStripMenuItem.Name = "AdelanteToolStripMenuItem"
        Me.AdelanteToolStripMenuItem.Text = "Navegador: adelante"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Text = "Imprimir..."
        '
        'ConfigurarPáginaToolStripMenuItem
        '
        Me.ConfigurarPáginaToolStripMenuItem.Name = "ConfigurarPáginaToolStripMenuItem"
        Me.ConfigurarPáginaToolStripMenuItem.Text = "Configurar página..."
        '
        'VistaPreviaToolStripMenuItem
        '
        Me.VistaPreviaToolStripMenuItem.Name = "VistaPreviaToolStripMenuItem"
        Me.VistaPreviaToolStripMenuItem.Text = "Vista previa..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ActualizarToolStripMenuItem
        '
        Me.ActualizarToolStripMenuItem.Name = "ActualizarToolStripMenuItem"
        Me.ActualizarToolStripMenuItem.Text = "Actualizar"
        '
        'DetenerToolStripMenuItem1
        '
        Me.DetenerToolStripMenuItem1.Name = "DetenerToolStripMenuItem1"
        Me.DetenerToolStripMenuItem1.Text = "Detener"
        '
        'PantallaCompletaToolStripMenuItem
        '
        Me.PantallaCompletaToolStripMenuItem.Name = "PantallaCompletaToolStripMenuItem"
        Me.PantallaCompletaToolStripMenuItem.Text = "Pantalla completa"
        '
        'ChatToolStripMenuItem1
        '
        Me.ChatToolStripMenuItem1.Name = "ChatToolStripMenuItem1"
        Me.ChatToolStripMenuItem1.Text = "Chat"
        '
        'UsuaToolStripMenuItem
        '
        Me.UsuaToolStripMenuItem.Name = "UsuaToolStripMenuItem"
        Me.UsuaToolStripMenuItem.Text = "Usuarios..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(180, 23)
        Me.ToolStripComboBox2.ToolTipText = "Estilo predefinido"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'SalirToolStripMenuItem1
        '
        Me.SalirToolStripMenuItem1.Name = "SalirToolStripMenuItem1"
        Me.SalirToolStripMenuItem1.Text = "Salir"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.WebChat)
        Me.Panel1.Controls.Add(Me.txtSend)
        Me.Panel1.Controls.Add(Me.btnSend)
        Me.Panel1.Controls.Add(Me.btnConnect)
        Me.Panel1.Controls.Add(Me.txtTutorName)
        Me.Panel1.Controls.Add(Me.lstUsers)
        Me.Panel1.Controls.Add(Me.PanelFont)
        Me.Panel1.Location = New System.Drawing.Point(0, 329)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 200)
        Me.Panel1.TabIndex = 2
        Me.Panel1.Visible = False
        '
        'WebChat
        '
        Me.WebChat.AccessibleName = "Ventana del chat"
        Me.WebChat.AccessibleRole = System.Windows.Forms.AccessibleRole.Document
        Me.WebChat.AllowWebBrowserDrop = False
        Me.WebChat.ContextMenuStrip = Me.ContextMenuWebCHAT
        Me.WebChat.IsWebBrowserContextMenuEnabled = False
        Me.WebChat.Location = New System.Drawing.Point(5, 5)
        Me.WebChat.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebChat.Name = "WebChat"
        Me.WebChat.ScriptErrorsSuppressed = True
        Me.WebChat.Size = New System.Drawing.Size(685, 145)
        Me.WebChat.TabIndex = 0
        '
        'ContextMenuWebCHAT
        '
        Me.ContextMenuWebCHAT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BorrarToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.ActualizarChatToolStripMenuItem1, Me.ToolStripSeparator19, Me.InsertarFormulaToolStripMenuItem, Me.InsertarEcuaciónToolStripMenuItem, Me.InsertarGráficoToolStripMenuItem, Me.InsertarImagenDeProblemaToolStripMenuItem, Me.InsertarImagenDelUsuarioActualToolStripMenuItem, Me.InsertarToolStripMenuItem, Me.InsertarAnotaciónToolStripMenuItem, Me.EmoticonesToolStripMenuItem, Me.MásEmoticonesToolStripMenuItem, Me.ToolStripSeparator21, Me.NuevoExamenToolStripMenuItem, Me.FinDelExamenCHATToolStripMenuItem, Me.EnvíaResultadosDelExamenToolStripMenuItem, Me.ToolStripSeparator20, Me.PantallaGrandeToolStripMenuItem, Me.SonidoCHATToolStripMenuItem, Me.ToolStripSeparator28, Me.NavegarAtrásToolStripMenuItem, Me.NavegarAdelanteToolStripMenuItem, Me.InicioToolStripMenuItem3, Me.ÍndiceToolStripMenuItem, Me.ToolStripSeparator31, Me.ActivarLaVentanaPrincipalToolStripMenuItem, Me.ActivarLaVentanaDelChatToolStripMenuItem, Me.ToolStripSeparator33, Me.ProbarConexionesToolStripMenuItem, Me.CrashToolStripMenuItem})
        Me.ContextMenuWebCHAT.Name = "ContextMenuWebCHAT"
        Me.ContextMenuWebCHAT.Size = New System.Drawing.Size(260, 500)
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.Text = "Borrar"
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        Me.GuardarToolStripMenuItem.Text = "Guardar..."
        '
        'ActualizarChatToolStripMenuItem1
        '
        Me.ActualizarChatToolStripMenuItem1.Name = "ActualizarChatToolStripMenuItem1"
        Me.ActualizarChatToolStripMenuItem1.Text = "Actualizar"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'InsertarFormulaToolStripMenuItem
        '
        Me.InsertarFormulaToolStripMenuItem.Enabled = False
        Me.InsertarFormulaToolStripMenuItem.Name = "InsertarFormulaToolStripMenuItem"
        Me.InsertarFormulaToolStripMenuItem.Text = "Insertar fórmula..."
        '
        'InsertarEcuaciónToolStripMenuItem
        '
        Me.InsertarEcuaciónToolStripMenuItem.Enabled = False
        Me.InsertarEcuaciónToolStripMenuItem.Name = "InsertarEcuaciónToolStripMenuItem"
        Me.InsertarEcuaciónToolStripMenuItem.Text = "Insertar ecuación..."
        '
        'InsertarGráficoToolStripMenuItem
        '
        Me.InsertarGráficoToolStripMenuItem.Enabled = False
        Me.InsertarGráficoToolStripMenuItem.Name = "InsertarGráficoToolStripMenuItem"
        Me.InsertarGráficoToolStripMenuItem.Text = "Insertar gráfico..."
        '
        'InsertarImagenDeProblemaToolStripMenuItem
        '
        Me.InsertarImagenDeProblemaToolStripMenuItem.Enabled = False
        Me.InsertarImagenDeProblemaToolStripMenuItem.Name = "InsertarImagenDeProblemaToolStripMenuItem"
        Me.InsertarImagenDeProblemaToolStripMenuItem.Text = "Insertar imagen de problema..."
        '
        'InsertarImagenDelUsuarioActualToolStripMenuItem
        '
        Me.InsertarImagenDelUsuarioActualToolStripMenuItem.Enabled = False
        Me.InsertarImagenDelUsuarioActualToolStripMenuItem.Name = "InsertarImagenDelUsuarioActualToolStripMenuItem"
        Me.InsertarImagenDelUsuarioActualToolStripMenuItem.Text = "Insertar imagen del usuario actual..."
        '
        'InsertarToolStripMenuItem
        '
        Me.InsertarToolStripMenuItem.Enabled = False
        Me.InsertarToolStripMenuItem.Name = "InsertarToolStripMenuItem"
        Me.InsertarToolStripMenuItem.Text = "Insertar widget..."
        Me.InsertarToolStripMenuItem.Visible = False
        '
        'InsertarAnotaciónToolStripMenuItem
        '
        Me.InsertarAnotaciónToolStripMenuItem.Enabled = False
        Me.InsertarAnotaciónToolStripMenuItem.Name = "InsertarAnotaciónToolStripMenuItem"
        Me.InsertarAnotaciónToolStripMenuItem.Text = "Insertar anotación..."
        '
        'EmoticonesToolStripMenuItem
        '
        Me.EmoticonesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Emoticon1ToolStripMenuItem, Me.Emoticon2ToolStripMenuItem, Me.Emoticon3ToolStripMenuItem, Me.Emoticon4ToolStripMenuItem, Me.Emoticon5ToolStripMenuItem, Me.Emoticon6ToolStripMenuItem, Me.Emoticon7ToolStripMenuItem, Me.Emoticon8ToolStripMenuItem, Me.Emoticon9ToolStripMenuItem, Me.Emoticon10ToolStripMenuItem, Me.Emoticon11ToolStripMenuItem, Me.Emoticon12ToolStripMenuItem})
        Me.EmoticonesToolStripMenuItem.Enabled = False
        Me.EmoticonesToolStripMenuItem.Name = "EmoticonesToolStripMenuItem"
        Me.EmoticonesToolStripMenuItem.Text = "Emoticonos"
        '
        'Emoticon1ToolStripMenuItem
        '
        Me.Emoticon1ToolStripMenuItem.Name = "Emoticon1ToolStripMenuItem"
        Me.Emoticon1ToolStripMenuItem.Text = "Emoticono 1"
        '
        'Emoticon2ToolStripMenuItem
        '
        Me.Emoticon2ToolStripMenuItem.Name = "Emoticon2ToolStripMenuItem"
        Me.Emoticon2ToolStripMenuItem.Text = "Emoticono 2"
        '
        'Emoticon3ToolStripMenuItem
        '
        Me.Emoticon3ToolStripMenuItem.Name = "Emoticon3ToolStripMenuItem"
        Me.Emoticon3ToolStripMenuItem.Text = "Emoticono 3"
        '
        'Emoticon4ToolStripMenuItem
        '
        Me.Emoticon4ToolStripMenuItem.Name = "Emoticon4ToolStripMenuItem"
        Me.Emoticon4ToolStripMenuItem.Text = "Emoticono 4"
        '
        'Emoticon5ToolStripMenuItem
        '
        Me.Emoticon5ToolStripMenuItem.Name = "Emoticon5ToolStripMenuItem"
        Me.Emoticon5ToolStripMenuItem.Text = "Emoticono 5"
        '
        'Emoticon6ToolStripMenuItem
        '
        Me.Emoticon6ToolStripMenuItem.Name = "Emoticon6ToolStripMenuItem"
        Me.Emoticon6ToolStripMenuItem.Text = "Emoticono 6"
        '
        'Emoticon7ToolStripMenuItem
        '
        Me.Emoticon7ToolStripMenuItem.Name = "Emoticon7ToolStripMenuItem"
        Me.Emoticon7ToolStripMenuItem.Text = "Emoticono 7"
        '
        'Emoticon8ToolStripMenuItem
        '
        Me.Emoticon8ToolStripMenuItem.Name = "Emoticon8ToolStripMenuItem"
        Me.Emoticon8ToolStripMenuItem.Text = "Emoticono 8"
        '
        'Emoticon9ToolStripMenuItem
        '
        Me.Emoticon9ToolStripMenuItem.Name = "Emoticon9ToolStripMenuItem"
        Me.Emoticon9ToolStripMenuItem.Text = "Emoticono 9"
        '
        'Emoticon10ToolStripMenuItem
        '
        Me.Emoticon10ToolStripMenuItem.Name = "Emoticon10ToolStripMenuItem"
        Me.Emoticon10ToolStripMenuItem.Text = "Emoticono 10"
        '
        'Emoticon11ToolStripMenuItem
        '
        Me.Emoticon11ToolStripMenuItem.Name = "Emoticon11ToolStripMenuItem"
        Me.Emoticon11ToolStripMenuItem.Text = "Emoticono 11"
        '
        'Emoticon12ToolStripMenuItem
        '
        Me.Emoticon12ToolStripMenuItem.Name = "Emoticon12ToolStripMenuItem"
        Me.Emoticon12ToolStripMenuItem.Text = "Emoticono 12"
        '
        'MásEmoticonesToolStripMenuItem
        '
        Me.MásEmoticonesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Emoticon13ToolStripMenuItem, Me.Emoticon14ToolStripMenuItem, Me.Emoticon15ToolStripMenuItem, Me.Emoticon16ToolStripMenuItem, Me.Emoticon17ToolStripMenuItem, Me.Emoticon18ToolStripMenuItem, Me.Emoticon19ToolStripMenuItem, Me.Emoticon20ToolStripMenuItem, Me.Emoticon21ToolStripMenuItem, Me.Emoticon22ToolStripMenuItem, Me.Emoticon23ToolStripMenuItem, Me.Emoticon24ToolStripMenuItem})
        Me.MásEmoticonesToolStripMenuItem.Enabled = False
        Me.MásEmoticonesToolStripMenuItem.Name = "MásEmoticonesToolStripMenuItem"
        Me.MásEmoticonesToolStripMenuItem.Text = "Más emoticonos"
        '
        'Emoticon13ToolStripMenuItem
        '
        Me.Emoticon13ToolStripMenuItem.Name = "Emoticon13ToolStripMenuItem"
        Me.Emoticon13ToolStripMenuItem.Text = "Emoticono 13"
        '
        'Emoticon14ToolStripMenuItem
        '
        Me.Emoticon14ToolStripMenuItem.Name = "Emoticon14ToolStripMenuItem"
        Me.Emoticon14ToolStripMenuItem.Text = "Emoticono 14"
        '
        'Emoticon15ToolStripMenuItem
        '
        Me.Emoticon15ToolStripMenuItem.Name = "Emoticon15ToolStripMenuItem"
        Me.Emoticon15ToolStripMenuItem.Text = "Emoticono 15"
        '
        'Emoticon16ToolStripMenuItem
        '
        Me.Emoticon16ToolStripMenuItem.Name = "Emoticon16ToolStripMenuItem"
        Me.Emoticon16ToolStripMenuItem.Text = "Emoticono 16"
        '
        'Emoticon17ToolStripMenuItem
        '
        Me.Emoticon17ToolStripMenuItem.Name = "Emoticon17ToolStripMenuItem"
        Me.Emoticon17ToolStripMenuItem.Text = "Emoticono 17"
        '
        'Emoticon18ToolStripMenuItem
        '
        Me.Emoticon18ToolStripMenuItem.Name = "Emoticon18ToolStripMenuItem"
        Me.Emoticon18ToolStripMenuItem.Text = "Emoticono 18"
        '
        'Emoticon19ToolStripMenuItem
        '
        Me.Emoticon19ToolStripMenuItem.Name = "Emoticon19ToolStripMenuItem"
        Me.Emoticon19ToolStripMenuItem.Text = "Emoticono 19"
        '
        'Emoticon20ToolStripMenuItem
        '
        Me.Emoticon20ToolStripMenuItem.Name = "Emoticon20ToolStripMenuItem"
        Me.Emoticon20ToolStripMenuItem.Text = "Emoticono 20"
        '
        'Emoticon21ToolStripMenuItem
        '
        Me.Emoticon21ToolStripMenuItem.Name = "Emoticon21ToolStripMenuItem"
        Me.Emoticon21ToolStripMenuItem.Text = "Emoticono 21"
        '
        'Emoticon22ToolStripMenuItem
        '
        Me.Emoticon22ToolStripMenuItem.Name = "Emoticon22ToolStripMenuItem"
        Me.Emoticon22ToolStripMenuItem.Text = "Emoticono 22"
        '
        'Emoticon23ToolStripMenuItem
        '
        Me.Emoticon23ToolStripMenuItem.Name = "Emoticon23ToolStripMenuItem"
        Me.Emoticon23ToolStripMenuItem.Text = "Emoticono 23"
        '
        'Emoticon24ToolStripMenuItem
        '
        Me.Emoticon24ToolStripMenuItem.Name = "Emoticon24ToolStripMenuItem"
        Me.Emoticon24ToolStripMenuItem.Text = "Emoticono 24"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'NuevoExamenToolStripMenuItem
        '
        Me.NuevoExamenToolStripMenuItem.Name = "NuevoExamenToolStripMenuItem"
        Me.NuevoExamenToolStripMenuItem.Text = "Nuevo examen en el chat..."
        Me.NuevoExamenToolStripMenuItem.Visible = False
        '
        'FinDelExamenCHATToolStripMenuItem
        '
        Me.FinDelExamenCHATToolStripMenuItem.Name = "FinDelExamenCHATToolStripMenuItem"
        Me.FinDelExamenCHATToolStripMenuItem.Text = "Fin del examen del chat"
        Me.FinDelExamenCHATToolStripMenuItem.Visible = False
        '
        'EnvíaResultadosDelExamenToolStripMenuItem
        '
        Me.EnvíaResultadosDelExamenToolStripMenuItem.Name = "EnvíaResultadosDelExamenToolStripMenuItem"
        Me.EnvíaResultadosDelExamenToolStripMenuItem.Text = "Envía resultados del examen"
        Me.EnvíaResultadosDelExamenToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'PantallaGrandeToolStripMenuItem
        '
        Me.PantallaGrandeToolStripMenuItem.Name = "PantallaGrandeToolStripMenuItem"
        Me.PantallaGrandeToolStripMenuItem.Text = "Pantalla grande"
        '
        'SonidoCHATToolStripMenuItem
        '
        Me.SonidoCHATToolStripMenuItem.Name = "SonidoCHATToolStripMenuItem"
        Me.SonidoCHATToolStripMenuItem.Text = "Sonido"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'NavegarAtrásToolStripMenuItem
        '
        Me.NavegarAtrásToolStripMenuItem.Name = "NavegarAtrásToolStripMenuItem"
        Me.NavegarAtrásToolStripMenuItem.Text = "Navegar atrás"
        '
        'NavegarAdelanteToolStripMenuItem
        '
        Me.NavegarAdelanteToolStripMenuItem.Name = "NavegarAdelanteToolStripMenuItem"
        Me.NavegarAdelanteToolStripMenuItem.Text = "Navegar adelante"
        '
        'InicioToolStripMenuItem3
        '
        Me.InicioToolStripMenuItem3.Name = "InicioToolStripMenuItem3"
        Me.InicioToolStripMenuItem3.Text = "Inicio"
        '
        'ÍndiceToolStripMenuItem
        '
        Me.ÍndiceToolStripMenuItem.Name = "ÍndiceToolStripMenuItem"
        Me.ÍndiceToolStripMenuItem.Text = "Índice"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        '
        'ActivarLaVentanaPrincipalToolStripMenuItem
        '
        Me.ActivarLaVentanaPrincipalToolStripMenuItem.Name = "ActivarLaVentanaPrincipalToolStripMenuItem"
        Me.ActivarLaVentanaPrincipalToolStripMenuItem.Text = "Activar la ventana principal"
        '
        'ActivarLaVentanaDelChatToolStripMenuItem
        '
        Me.ActivarLaVentanaDelChatToolStripMenuItem.Name = "ActivarLaVentanaDelChatToolStripMenuItem"
        Me.ActivarLaVentanaDelChatToolStripMenuItem.Text = "Activar la ventana del chat"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        '
        'ProbarConexionesToolStripMenuItem
        '
        Me.ProbarConexionesToolStripMenuItem.Name = "ProbarConexionesToolStripMenuItem"
        Me.ProbarConexionesToolStripMenuItem.Text = "Probar conexiones"
        '
        'CrashToolStripMenuItem
        '
        Me.CrashToolStripMenuItem.Name = "CrashToolStripMenuItem"
        Me.CrashToolStripMenuItem.Text = "Crash"
        Me.CrashToolStripMenuItem.Visible = False
        '
        'txtSend
        '
        Me.txtSend.Enabled = False
        Me.txtSend.Location = New System.Drawing.Point(5, 155)
        Me.txtSend.Multiline = True
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(685, 40)
        Me.txtSend.TabIndex = 1
        '
        'btnSend
        '
        Me.btnSend.Enabled = False
        Me.btnSend.Location = New System.Drawing.Point(695, 155)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(100, 40)
        Me.btnSend.TabIndex = 2
        Me.btnSend.Text = "Enviar"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(695, 5)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(100, 25)
        Me.btnConnect.TabIndex = 3
        Me.btnConnect.Text = "Conectar"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'txtTutorName
        '
        Me.txtTutorName.BackColor = System.Drawing.Color.Tomato
        Me.txtTutorName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTutorName.ContextMenuStrip = Me.ContextMenuTutor
        Me.txtTutorName.Location = New System.Drawing.Point(695, 35)
        Me.txtTutorName.Name = "txtTutorName"
        Me.txtTutorName.Size = New System.Drawing.Size(100, 20)
        Me.txtTutorName.TabIndex = 4
        Me.txtTutorName.Text = "Desconectado"
        Me.txtTutorName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuTutor
        '
        Me.ContextMenuTutor.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnviarMensajeToolStripMenuItem, Me.InformaciónToolStripMenuItem})
        Me.ContextMenuTutor.Name = "ContextMenuTutor"
        Me.ContextMenuTutor.Size = New System.Drawing.Size(170, 48)
        '
        'EnviarMensajeToolStripMenuItem
        '
        Me.EnviarMensajeToolStripMenuItem.Enabled = False
        Me.EnviarMensajeToolStripMenuItem.Name = "EnviarMensajeToolStripMenuItem"
        Me.EnviarMensajeToolStripMenuItem.Text = "Enviar mensaje..."
        '
        'InformaciónToolStripMenuItem
        '
        Me.InformaciónToolStripMenuItem.Enabled = False
        Me.InformaciónToolStripMenuItem.Name = "InformaciónToolStripMenuItem"
        Me.InformaciónToolStripMenuItem.Text = "Información"
        '
        'lstUsers
        '
        Me.lstUsers.ContextMenuStrip = Me.ContextMenuUsuarios
        Me.lstUsers.Enabled = False
        Me.lstUsers.FormattingEnabled = True
        Me.lstUsers.IntegralHeight = False
        Me.lstUsers.Location = New System.Drawing.Point(695, 60)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstUsers.Size = New System.Drawing.Size(100, 59)
        Me.lstUsers.TabIndex = 5
        '
        'ContextMenuUsuarios
        '
        Me.ContextMenuUsuarios.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MensajePrivadoToolStripMenuItem, Me.ActualizarUsersToolStripMenuItem, Me.ToolStripSeparator29, Me.ExpulsarToolStripMenuItem, Me.PingToolStripMenuItem, Me.InformaciónToolStripMenuItem1})
        Me.ContextMenuUsuarios.Name = "ContextMenuUsuarios"
        Me.ContextMenuUsuarios.Size = New System.Drawing.Size(180, 120)
        '
        'MensajePrivadoToolStripMenuItem
        '
        Me.MensajePrivadoToolStripMenuItem.Name = "MensajePrivadoToolStripMenuItem"
        Me.MensajePrivadoToolStripMenuItem.Text = "Mensaje privado..."
        '
        'ActualizarUsersToolStripMenuItem
        '
        Me.ActualizarUsersToolStripMenuItem.Name = "ActualizarUsersToolStripMenuItem"
        Me.ActualizarUsersToolStripMenuItem.Text = "Actualizar usuarios"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        '
        'ExpulsarToolStripMenuItem
        '
        Me.ExpulsarToolStripMenuItem.Enabled = False
        Me.ExpulsarToolStripMenuItem.Name = "ExpulsarToolStripMenuItem"
        Me.ExpulsarToolStripMenuItem.Text = "Expulsar"
        '
        'PingToolStripMenuItem
        '
        Me.PingToolStripMenuItem.Enabled = False
        Me.PingToolStripMenuItem.Name = "PingToolStripMenuItem"
        Me.PingToolStripMenuItem.Text = "Ping"
        '
        'InformaciónToolStripMenuItem1
        '
        Me.InformaciónToolStripMenuItem1.Name = "InformaciónToolStripMenuItem1"
        Me.InformaciónToolStripMenuItem1.Text = "Información"
        '
        'PanelFont
        '
        Me.PanelFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFont.Controls.Add(Me.pictColorHTML)
        Me.PanelFont.Controls.Add(Me.labFont)
        Me.PanelFont.Location = New System.Drawing.Point(695, 124)
        Me.PanelFont.Name = "PanelFont"
        Me.PanelFont.Size = New System.Drawing.Size(100, 26)
        Me.PanelFont.TabIndex = 6
        '
        'pictColorHTML
        '
        Me.pictColorHTML.BackColor = System.Drawing.Color.Black
        Me.pictColorHTML.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictColorHTML.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictColorHTML.Location = New System.Drawing.Point(2, 2)
        Me.pictColorHTML.Name = "pictColorHTML"
        Me.pictColorHTML.Size = New System.Drawing.Size(20, 20)
        Me.pictColorHTML.TabIndex = 0
        Me.pictColorHTML.TabStop = False
        '
        'labFont
        '
        Me.labFont.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labFont.Location = New System.Drawing.Point(25, 2)
        Me.labFont.Name = "labFont"
        Me.labFont.Size = New System.Drawing.Size(72, 20)
        Me.labFont.TabIndex = 1
        Me.labFont.Text = "Fuente"
        Me.labFont.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctrlText
        '
        Me.ctrlText.Location = New System.Drawing.Point(0, 0)
        Me.ctrlText.Name = "ctrlText"
        Me.ctrlText.Size = New System.Drawing.Size(100, 50)
        Me.ctrlText.TabIndex = 3
        Me.ctrlText.Text = ""
        Me.ctrlText.Visible = False
        '
        'webRUN
        '
        Me.webRUN.Location = New System.Drawing.Point(0, 0)
        Me.webRUN.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webRUN.Name = "webRUN"
        Me.webRUN.ScriptErrorsSuppressed = True
        Me.webRUN.Size = New System.Drawing.Size(20, 20)
        Me.webRUN.TabIndex = 4
        Me.webRUN.TabStop = False
        Me.webRUN.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InicioToolStripMenuItem, Me.VerToolStripMenuItem, Me.ExamenesToolStripMenuItem, Me.OpcionesToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'InicioToolStripMenuItem
        '
        Me.InicioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InicioToolStripMenuItem1, Me.IndiceToolStripMenuItem, Me.ToolStripSeparator3, Me.GestiónDeUsuariosToolStripMenuItem, Me.ToolStripSeparator32, Me.ArchivosDeLosUsuariosToolStripMenuItem, Me.ToolStripSeparator22, Me.ConfigurarPaginaToolStripMenuItem1, Me.ImprimirToolStripMenuItem1, Me.VistaPreliminarToolStripMenuItem, Me.ToolStripSeparator4, Me.SalirToolStripMenuItem})
        Me.InicioToolStripMenuItem.Name = "InicioToolStripMenuItem"
        Me.InicioToolStripMenuItem.Text = "&Inicio"
        '
        'InicioToolStripMenuItem1
        '
        Me.InicioToolStripMenuItem1.Name = "InicioToolStripMenuItem1"
        Me.InicioToolStripMenuItem1.Text = "Página de inicio"
        '
        'IndiceToolStripMenuItem
        '
        Me.IndiceToolStripMenuItem.Name = "IndiceToolStripMenuItem"
        Me.IndiceToolStripMenuItem.Text = "Índice"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'GestiónDeUsuariosToolStripMenuItem
        '
        Me.GestiónDeUsuariosToolStripMenuItem.Name = "GestiónDeUsuariosToolStripMenuItem"
        Me.GestiónDeUsuariosToolStripMenuItem.Text = "Gestión de usuarios..."
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        '
        'ArchivosDeLosUsuariosToolStripMenuItem
        '
        Me.ArchivosDeLosUsuariosToolStripMenuItem.Name = "ArchivosDeLosUsuariosToolStripMenuItem"
        Me.ArchivosDeLosUsuariosToolStripMenuItem.Text = "Archivos de los usuarios"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'ConfigurarPaginaToolStripMenuItem1
        '
        Me.ConfigurarPaginaToolStripMenuItem1.Name = "ConfigurarPaginaToolStripMenuItem1"
        Me.ConfigurarPaginaToolStripMenuItem1.Text = "Configurar página..."
        '
        'ImprimirToolStripMenuItem1
        '
        Me.ImprimirToolStripMenuItem1.Name = "ImprimirToolStripMenuItem1"
        Me.ImprimirToolStripMenuItem1.Text = "Imprimir..."
        '
        'VistaPreliminarToolStripMenuItem
        '
        Me.VistaPreliminarToolStripMenuItem.Name = "VistaPreliminarToolStripMenuItem"
        Me.VistaPreliminarToolStripMenuItem.Text = "Vista preliminar..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'VerToolStripMenuItem
        '
        Me.VerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IrAToolStripMenuItem, Me.DetenerToolStripMenuItem, Me.ActualizarToolStripMenuItem1, Me.ToolStripSeparator5, Me.PantallaCompletaToolStripMenuItem1, Me.ChatToolStripMenuItem, Me.ToolStripSeparator6, Me.VersiónAccesibleToolStripMenuItem, Me.DescripcionesParaInvidentesTotalesToolStripMenuItem, Me.VersiónParaImprimirToolStripMenuItem, Me.ToolStripSeparator7, Me.VerApuntesToolStripMenuItem, Me.MostrarSóloLosApuntesToolStripMenuItem, Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem, Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem, Me.ToolStripSeparator46, Me.SeleccionarElContenidoAMostrarToolStripMenuItem})
        Me.VerToolStripMenuItem.Name = "VerToolStripMenuItem"
        Me.VerToolStripMenuItem.Text = "&Ver"
        '
        'IrAToolStripMenuItem
        '
        Me.IrAToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaginaSiguienteToolStripMenuItem, Me.PaginaAnteriorToolStripMenuItem, Me.ToolStripSeparator9, Me.InicioToolStripMenuItem2, Me.IndiceToolStripMenuItem1, Me.PáginaNºXToolStripMenuItem, Me.ToolStripSeparator35, Me.AtrásToolStripMenuItem, Me.AdelanteToolStripMenuItem1})
        Me.IrAToolStripMenuItem.Name = "IrAToolStripMenuItem"
        Me.IrAToolStripMenuItem.Text = "Ir a"
        '
        'PaginaSiguienteToolStripMenuItem
        '
        Me.PaginaSiguienteToolStripMenuItem.Name = "PaginaSiguienteToolStripMenuItem"
        Me.PaginaSiguienteToolStripMenuItem.Text = "Página siguiente"
        '
        'PaginaAnteriorToolStripMenuItem
        '
        Me.PaginaAnteriorToolStripMenuItem.Name = "PaginaAnteriorToolStripMenuItem"
        Me.PaginaAnteriorToolStripMenuItem.Text = "Página anterior"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'InicioToolStripMenuItem2
        '
        Me.InicioToolStripMenuItem2.Name = "InicioToolStripMenuItem2"
        Me.InicioToolStripMenuItem2.Text = "Inicio"
        '
        'IndiceToolStripMenuItem1
        '
        Me.IndiceToolStripMenuItem1.Name = "IndiceToolStripMenuItem1"
        Me.IndiceToolStripMenuItem1.Text = "Índice"
        '
        'PáginaNºXToolStripMenuItem
        '
        Me.PáginaNºXToolStripMenuItem.Name = "PáginaNºXToolStripMenuItem"
        Me.PáginaNºXToolStripMenuItem.Text = "Página nº..."
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        '
        'AtrásToolStripMenuItem
        '
        Me.AtrásToolStripMenuItem.Name = "AtrásToolStripMenuItem"
        Me.AtrásToolStripMenuItem.Text = "Atrás"
        '
        'AdelanteToolStripMenuItem1
        '
        Me.AdelanteToolStripMenuItem1.Name = "AdelanteToolStripMenuItem1"
        Me.AdelanteToolStripMenuItem1.Text = "Adelante"
        '
        'DetenerToolStripMenuItem
        '
        Me.DetenerToolStripMenuItem.Name = "DetenerToolStripMenuItem"
        Me.DetenerToolStripMenuItem.Text = "Detener"
        '
        'ActualizarToolStripMenuItem1
        '
        Me.ActualizarToolStripMenuItem1.Name = "ActualizarToolStripMenuItem1"
        Me.ActualizarToolStripMenuItem1.Text = "Actualizar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'PantallaCompletaToolStripMenuItem1
        '
        Me.PantallaCompletaToolStripMenuItem1.Name = "PantallaCompletaToolStripMenuItem1"
        Me.PantallaCompletaToolStripMenuItem1.Text = "Pantalla completa"
        '
        'ChatToolStripMenuItem
        '
        Me.ChatToolStripMenuItem.Name = "ChatToolStripMenuItem"
        Me.ChatToolStripMenuItem.Text = "Chat"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'VersiónAccesibleToolStripMenuItem
        '
        Me.VersiónAccesibleToolStripMenuItem.Name = "VersiónAccesibleToolStripMenuItem"
        Me.VersiónAccesibleToolStripMenuItem.Text = "Versión accesible"
        '
        'DescripcionesParaInvidentesTotalesToolStripMenuItem
        '
        Me.DescripcionesParaInvidentesTotalesToolStripMenuItem.Name = "DescripcionesParaInvidentesTotalesToolStripMenuItem"
        Me.DescripcionesParaInvidentesTotalesToolStripMenuItem.Text = "Descripciones para invidentes totales"
        '
        'VersiónParaImprimirToolStripMenuItem
        '
        Me.VersiónParaImprimirToolStripMenuItem.Name = "VersiónParaImprimirToolStripMenuItem"
        Me.VersiónParaImprimirToolStripMenuItem.Text = "Versión para imprimir"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'VerApuntesToolStripMenuItem
        '
        Me.VerApuntesToolStripMenuItem.Name = "VerApuntesToolStripMenuItem"
        Me.VerApuntesToolStripMenuItem.Text = "No mostrar los apuntes"
        '
        'MostrarSóloLosApuntesToolStripMenuItem
        '
        Me.MostrarSóloLosApuntesToolStripMenuItem.Name = "MostrarSóloLosApuntesToolStripMenuItem"
        Me.MostrarSóloLosApuntesToolStripMenuItem.Text = "Mostrar sólo los apuntes"
        '
        'NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem
        '
        Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Name = "NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem"
        Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Text = "No mostrar controles de navegación en las páginas"
        '
        'AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem
        '
        Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem.Name = "AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem"
        Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem.Text = "Abrir enlaces web en una nueva ventana del navegador"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        '
        'SeleccionarElContenidoAMostrarToolStripMenuItem
        '
        Me.SeleccionarElContenidoAMostrarToolStripMenuItem.Name = "SeleccionarElContenidoAMostrarToolStripMenuItem"
        Me.SeleccionarElContenidoAMostrarToolStripMenuItem.Text = "Seleccionar el contenido a mostrar..."
        '
        'ExamenesToolStripMenuItem
        '
        Me.ExamenesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExamenToolStripMenuItem, Me.IrAlExamenToolStripMenuItem, Me.ToolStripSeparator17, Me.EntregarToolStripMenuItem, Me.RetirarseToolStripMenuItem, Me.ToolStripSeparator18, Me.ListadoDeProblemasToolStripMenuItem, Me.EstadísticasDeExámenesToolStripMenuItem, Me.TempToolStripMenuItem})
        Me.ExamenesToolStripMenuItem.Name = "ExamenesToolStripMenuItem"
        Me.ExamenesToolStripMenuItem.Text = "&Exámenes"
        '
        'ExamenToolStripMenuItem
        '
        Me.ExamenToolStripMenuItem.Name = "ExamenToolStripMenuItem"
        Me.ExamenToolStripMenuItem.Text = "Nuevo examen..."
        '
        'IrAlExamenToolStripMenuItem
        '
        Me.IrAlExamenToolStripMenuItem.Enabled = False
        Me.IrAlExamenToolStripMenuItem.Name = "IrAlExamenToolStripMenuItem"
        Me.IrAlExamenToolStripMenuItem.Text = "Ir al examen"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'EntregarToolStripMenuItem
        '
        Me.EntregarToolStripMenuItem.Enabled = False
        Me.EntregarToolStripMenuItem.Name = "EntregarToolStripMenuItem"
        Me.EntregarToolStripMenuItem.Text = "Entregar el examen"
        '
        'RetirarseToolStripMenuItem
        '
        Me.RetirarseToolStripMenuItem.Enabled = False
        Me.RetirarseToolStripMenuItem.Name = "RetirarseToolStripMenuItem"
        Me.RetirarseToolStripMenuItem.Text = "Retirarse del examen"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'ListadoDeProblemasToolStripMenuItem
        '
        Me.ListadoDeProblemasToolStripMenuItem.Name = "ListadoDeProblemasToolStripMenuItem"
        Me.ListadoDeProblemasToolStripMenuItem.Text = "Listado de problemas"
        '
        'EstadísticasDeExámenesToolStripMenuItem
        '
        Me.EstadísticasDeExámenesToolStripMenuItem.Name = "EstadísticasDeExámenesToolStripMenuItem"
        Me.EstadísticasDeExámenesToolStripMenuItem.Text = "Estadísticas de exámenes"
        '
        'TempToolStripMenuItem
        '
        Me.TempToolStripMenuItem.Name = "TempToolStripMenuItem"
        Me.TempToolStripMenuItem.Text = "Temp"
        Me.TempToolStripMenuItem.Visible = False
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApuntesToolStripMenuItem, Me.ToolStripSeparator27, Me.ToolStripMenuItem3})
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Text = "&Opciones"
        '
        'ApuntesToolStripMenuItem
        '
        Me.ApuntesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntroducirApunteToolStripMenuItem1, Me.BorrarApunteToolStripMenuItem, Me.ToolStripSeparator24, Me.CrearUnEstiloParaLosApuntesToolStripMenuItem})
        Me.ApuntesToolStripMenuItem.Name = "ApuntesToolStripMenuItem"
        Me.ApuntesToolStripMenuItem.Text = "Apuntes"
        '
        'IntroducirApunteToolStripMenuItem1
        '
        Me.IntroducirApunteToolStripMenuItem1.Name = "IntroducirApunteToolStripMenuItem1"
        Me.IntroducirApunteToolStripMenuItem1.Text = "Introducir apunte..."
        '
        'BorrarApunteToolStripMenuItem
        '
        Me.BorrarApunteToolStripMenuItem.Name = "BorrarApunteToolStripMenuItem"
        Me.BorrarApunteToolStripMenuItem.Text = "Borrar apunte"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        '
        'CrearUnEstiloParaLosApuntesToolStripMenuItem
        '
        Me.CrearUnEstiloParaLosApuntesToolStripMenuItem.Name = "CrearUnEstiloParaLosApuntesToolStripMenuItem"
        Me.CrearUnEstiloParaLosApuntesToolStripMenuItem.Text = "Crear un estilo para los apuntes..."
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripSeparator25, Me.ToolStripComboBox3, Me.ToolStripSeparator26, Me.EstiloPredefinidoToolStripMenuItem, Me.EstiloPredefinidoToolStripMenuItem1, Me.ToolStripMenuItem5, Me.ToolStripSeparator15, Me.VersiónAccesibleToolStripMenuItem1})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Estilos"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Editor de estilos..."
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'ToolStripComboBox3
        '
        Me.ToolStripComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox3.Name = "ToolStripComboBox3"
        Me.ToolStripComboBox3.Size = New System.Drawing.Size(180, 23)
        Me.ToolStripComboBox3.ToolTipText = "Estilo predefinido"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        '
        'EstiloPredefinidoToolStripMenuItem
        '
        Me.EstiloPredefinidoToolStripMenuItem.Name = "EstiloPredefinidoToolStripMenuItem"
        Me.EstiloPredefinidoToolStripMenuItem.Text = "Estilo predefinido anterior"
        '
        'EstiloPredefinidoToolStripMenuItem1
        '
        Me.EstiloPredefinidoToolStripMenuItem1.Name = "EstiloPredefinidoToolStripMenuItem1"
        Me.EstiloPredefinidoToolStripMenuItem1.Text = "Estilo predefinido siguiente"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Estilo por defecto"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'VersiónAccesibleToolStripMenuItem1
        '
        Me.VersiónAccesibleToolStripMenuItem1.Name = "VersiónAccesibleToolStripMenuItem1"
        Me.VersiónAccesibleToolStripMenuItem1.Text = "Versión accesible"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AyudaToolStripMenuItem1, Me.AyudaToolStripMenuItem2, Me.ToolStripSeparator12, Me.EnlacesÚtilesToolStripMenuItem, Me.ToolStripSeparator37, Me.OpineSobreElProgramaToolStripMenuItem, Me.DudasSobreLaTeoríaToolStripMenuItem, Me.ToolStripSeparator13, Me.AppWebToolStripMenuItem, Me.GarvaTiaSoftwareToolStripMenuItem, Me.ToolStripSeparator14, Me.AcercaDeToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Text = "A&yuda"
        '
        'AyudaToolStripMenuItem1
        '
        Me.AyudaToolStripMenuItem1.Name = "AyudaToolStripMenuItem1"
        Me.AyudaToolStripMenuItem1.Text = "Ayuda"
        '
        'AyudaToolStripMenuItem2
        '
        Me.AyudaToolStripMenuItem2.Name = "AyudaToolStripMenuItem2"
        Me.AyudaToolStripMenuItem2.Text = "Ayuda del chat"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'EnlacesÚtilesToolStripMenuItem
        '
        Me.EnlacesÚtilesToolStripMenuItem.Name = "EnlacesÚtilesToolStripMenuItem"
        Me.EnlacesÚtilesToolStripMenuItem.Text = "Buscar en la red"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        '
        'OpineSobreElProgramaToolStripMenuItem
        '
        Me.OpineSobreElProgramaToolStripMenuItem.Name = "OpineSobreElProgramaToolStripMenuItem"
        Me.OpineSobreElProgramaToolStripMenuItem.Text = "Opine sobre el programa..."
        '
        'DudasSobreLaTeoríaToolStripMenuItem
        '
        Me.DudasSobreLaTeoríaToolStripMenuItem.Name = "DudasSobreLaTeoríaToolStripMenuItem"
        Me.DudasSobreLaTeoríaToolStripMenuItem.Text = "Dudas sobre la teoría..."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'AppWebToolStripMenuItem
        '
        Me.AppWebToolStripMenuItem.Name = "AppWebToolStripMenuItem"
        Me.AppWebToolStripMenuItem.Text = "Página web del programa"
        '
        'GarvaTiaSoftwareToolStripMenuItem
        '
        Me.GarvaTiaSoftwareToolStripMenuItem.Name = "GarvaTiaSoftwareToolStripMenuItem"
        Me.GarvaTiaSoftwareToolStripMenuItem.Text = "GarvaTia Software"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonInicio, Me.ToolStripButtonIndice, Me.ToolStripSeparator38, Me.ToolStripButtonAtras, Me.ToolStripButtonAdelante, Me.ToolStripSeparator39, Me.ToolStripButtonBack, Me.ToolStripButtonForward, Me.ToolStripSeparator45, Me.ToolStripButtonUsuarios, Me.ToolStripSeparator40, Me.ToolStripButtonApuntes, Me.ToolStripSeparator41, Me.ToolStripButtonChat, Me.ToolStripSeparator42, Me.ToolStripButtonNuevoExamen, Me.ToolStripButtonIrExamen, Me.ToolStripButtonEntregarExamen, Me.ToolStripButtonESTAD, Me.ToolStripSeparator43, Me.ToolStripButtonFullScreen, Me.ToolStripSeparator44, Me.ToolStripButtonCalc, Me.ToolStripSeparator48, Me.ToolStripButtonAyuda, Me.ToolStripButtonSalir, Me.ToolStripSeparator47, Me.txtTiempoTool})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(797, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonInicio
        '
        Me.ToolStripButtonInicio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonInicio.Name = "ToolStripButtonInicio"
        Me.ToolStripButtonInicio.Text = "Inicio"
        Me.ToolStripButtonInicio.ToolTipText = "Página de inicio"
        '
        'ToolStripButtonIndice
        '
        Me.ToolStripButtonIndice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonIndice.Name = "ToolStripButtonIndice"
        Me.ToolStripButtonIndice.Text = "Índice"
        Me.ToolStripButtonIndice.ToolTipText = "Índice"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        '
        'ToolStripButtonAtras
        '
        Me.ToolStripButtonAtras.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAtras.Name = "ToolStripButtonAtras"
        Me.ToolStripButtonAtras.Text = "Anterior"
        Me.ToolStripButtonAtras.ToolTipText = "Página anterior"
        '
        'ToolStripButtonAdelante
        '
        Me.ToolStripButtonAdelante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAdelante.Name = "ToolStripButtonAdelante"
        Me.ToolStripButtonAdelante.Text = "Siguiente"
        Me.ToolStripButtonAdelante.ToolTipText = "Página siguiente"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        '
        'ToolStripButtonBack
        '
        Me.ToolStripButtonBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonBack.Name = "ToolStripButtonBack"
        Me.ToolStripButtonBack.Text = "Atrás"
        Me.ToolStripButtonBack.ToolTipText = "Atrás en el historial"
        '
        'ToolStripButtonForward
        '
        Me.ToolStripButtonForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonForward.Name = "ToolStripButtonForward"
        Me.ToolStripButtonForward.Text = "Adelante"
        Me.ToolStripButtonForward.ToolTipText = "Adelante en el historial"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        '
        'ToolStripButtonUsuarios
        '
        Me.ToolStripButtonUsuarios.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonUsuarios.Name = "ToolStripButtonUsuarios"
        Me.ToolStripButtonUsuarios.Text = "Usuarios"
        Me.ToolStripButtonUsuarios.ToolTipText = "Gestión de usuarios"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        '
        'ToolStripButtonApuntes
        '
        Me.ToolStripButtonApuntes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonApuntes.Name = "ToolStripButtonApuntes"
        Me.ToolStripButtonApuntes.Text = "Apunte"
        Me.ToolStripButtonApuntes.ToolTipText = "Introducir apunte"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        '
        'ToolStripButtonChat
        '
        Me.ToolStripButtonChat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonChat.Name = "ToolStripButtonChat"
        Me.ToolStripButtonChat.Text = "Chat"
        Me.ToolStripButtonChat.ToolTipText = "Mostrar u ocultar el chat"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        '
        'ToolStripButtonNuevoExamen
        '
        Me.ToolStripButtonNuevoExamen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonNuevoExamen.Name = "ToolStripButtonNuevoExamen"
        Me.ToolStripButtonNuevoExamen.Text = "Examen"
        Me.ToolStripButtonNuevoExamen.ToolTipText = "Nuevo examen"
        '
        'ToolStripButtonIrExamen
        '
        Me.ToolStripButtonIrExamen.Enabled = False
        Me.ToolStripButtonIrExamen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonIrExamen.Name = "ToolStripButtonIrExamen"
        Me.ToolStripButtonIrExamen.Text = "Ir"
        Me.ToolStripButtonIrExamen.ToolTipText = "Ir al examen"
        '
        'ToolStripButtonEntregarExamen
        '
        Me.ToolStripButtonEntregarExamen.Enabled = False
        Me.ToolStripButtonEntregarExamen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonEntregarExamen.Name = "ToolStripButtonEntregarExamen"
        Me.ToolStripButtonEntregarExamen.Text = "Entregar"
        Me.ToolStripButtonEntregarExamen.ToolTipText = "Entregar el examen"
        '
        'ToolStripButtonESTAD
        '
        Me.ToolStripButtonESTAD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonESTAD.Name = "ToolStripButtonESTAD"
        Me.ToolStripButtonESTAD.Text = "Estad."
        Me.ToolStripButtonESTAD.ToolTipText = "Estadísticas de exámenes"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        '
        'ToolStripButtonFullScreen
        '
        Me.ToolStripButtonFullScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonFullScreen.Name = "ToolStripButtonFullScreen"
        Me.ToolStripButtonFullScreen.Text = "Pantalla"
        Me.ToolStripButtonFullScreen.ToolTipText = "Pantalla completa"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        '
        'ToolStripButtonCalc
        '
        Me.ToolStripButtonCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCalc.Name = "ToolStripButtonCalc"
        Me.ToolStripButtonCalc.Text = "Calc."
        Me.ToolStripButtonCalc.ToolTipText = "Calculadora"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        '
        'ToolStripButtonAyuda
        '
        Me.ToolStripButtonAyuda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAyuda.Name = "ToolStripButtonAyuda"
        Me.ToolStripButtonAyuda.Text = "Ayuda"
        Me.ToolStripButtonAyuda.ToolTipText = "Ayuda"
        '
        'ToolStripButtonSalir
        '
        Me.ToolStripButtonSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSalir.Name = "ToolStripButtonSalir"
        Me.ToolStripButtonSalir.Text = "Salir"
        Me.ToolStripButtonSalir.ToolTipText = "Salir"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        '
        'txtTiempoTool
        '
        Me.txtTiempoTool.BackColor = System.Drawing.Color.Black
        Me.txtTiempoTool.ForeColor = System.Drawing.Color.White
        Me.txtTiempoTool.Name = "txtTiempoTool"
        Me.txtTiempoTool.ReadOnly = True
        Me.txtTiempoTool.Size = New System.Drawing.Size(70, 25)
        Me.txtTiempoTool.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTiempoTool.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TimerServer
        '
        Me.TimerServer.Interval = 5000
        '
        'TimerShowChat
        '
        Me.TimerShowChat.Interval = 500
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowColor = False
        Me.FontDialog1.ShowEffects = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarvaTia Física - Cinemática 2D"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ctrlWEBContextMnuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuWebCHAT.ResumeLayout(False)
        Me.ContextMenuTutor.ResumeLayout(False)
        Me.ContextMenuUsuarios.ResumeLayout(False)
        Me.PanelFont.ResumeLayout(False)
        CType(Me.pictColorHTML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
