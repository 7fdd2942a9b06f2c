Partial Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorEstilosCSS))
        Me.WebProba = New System.Windows.Forms.WebBrowser()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirEstiloToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarEstiloToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.EstiloVacíoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrameFiltros = New System.Windows.Forms.GroupBox()
        Me.listEfectos = New System.Windows.Forms.CheckedListBox()
        Me.picShadow = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.labShadow02b = New System.Windows.Forms.Label()
        Me.labShadow02 = New System.Windows.Forms.Label()
        Me.labShadow01b = New System.Windows.Forms.Label()
        Me.labShadow01 = New System.Windows.Forms.Label()
        Me.HScrollShadowb = New System.Windows.Forms.HScrollBar()
        Me.picColorShadow = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HScrollShadow = New System.Windows.Forms.HScrollBar()
        Me.picGradiente = New System.Windows.Forms.Panel()
        Me.picColorGradFin = New System.Windows.Forms.PictureBox()
        Me.labColor2Grad = New System.Windows.Forms.Label()
        Me.picColorGradIni = New System.Windows.Forms.PictureBox()
        Me.labColor1Grad = New System.Windows.Forms.Label()
        Me.labNomGradient = New System.Windows.Forms.Label()
        Me.comboTipoGrad = New System.Windows.Forms.ComboBox()
        Me.labTipoGrad = New System.Windows.Forms.Label()
        Me.picGlow = New System.Windows.Forms.Panel()
        Me.LabGlow = New System.Windows.Forms.Label()
        Me.labGlow02 = New System.Windows.Forms.Label()
        Me.labGlow01 = New System.Windows.Forms.Label()
        Me.picColorGlow = New System.Windows.Forms.PictureBox()
        Me.labColorGlow = New System.Windows.Forms.Label()
        Me.HScrollGlow = New System.Windows.Forms.HScrollBar()
        Me.picDropShadow = New System.Windows.Forms.Panel()
        Me.LabDropSh = New System.Windows.Forms.Label()
        Me.picColorDropShadow = New System.Windows.Forms.PictureBox()
        Me.labColorDropShadow = New System.Windows.Forms.Label()
        Me.checkDropShadowPositive = New System.Windows.Forms.CheckBox()
        Me.HScrollDropShadow = New System.Windows.Forms.HScrollBar()
        Me.HScrollDropShadowb = New System.Windows.Forms.HScrollBar()
        Me.labDropShadow01b = New System.Windows.Forms.Label()
        Me.labDropShadow01 = New System.Windows.Forms.Label()
        Me.labDropShadow02b = New System.Windows.Forms.Label()
        Me.labDropShadow02 = New System.Windows.Forms.Label()
        Me.picBlur40 = New System.Windows.Forms.Panel()
        Me.labBlur4002b = New System.Windows.Forms.Label()
        Me.labBlur4002 = New System.Windows.Forms.Label()
        Me.labBlur4001b = New System.Windows.Forms.Label()
        Me.labBlur4001 = New System.Windows.Forms.Label()
        Me.labNomBlur40 = New System.Windows.Forms.Label()
        Me.HScrollBlur40b = New System.Windows.Forms.HScrollBar()
        Me.HScrollBlur40 = New System.Windows.Forms.HScrollBar()
        Me.picBlur55 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.labBlur5502b = New System.Windows.Forms.Label()
        Me.labBlur5502 = New System.Windows.Forms.Label()
        Me.checkSombraBlur55 = New System.Windows.Forms.CheckBox()
        Me.HScrollBlur55b = New System.Windows.Forms.HScrollBar()
        Me.labBlur5501b = New System.Windows.Forms.Label()
        Me.HScrollBlur55 = New System.Windows.Forms.HScrollBar()
        Me.labBlur5501 = New System.Windows.Forms.Label()
        Me.picAlpha = New System.Windows.Forms.Panel()
        Me.LabelAlpha = New System.Windows.Forms.Label()
        Me.labAlphab = New System.Windows.Forms.Label()
        Me.labAlphac = New System.Windows.Forms.Label()
        Me.labAlphag = New System.Windows.Forms.Label()
        Me.labAlphaf = New System.Windows.Forms.Label()
        Me.labAlphae = New System.Windows.Forms.Label()
        Me.labAlphad = New System.Windows.Forms.Label()
        Me.comboAlphag = New System.Windows.Forms.ComboBox()
        Me.comboAlphaf = New System.Windows.Forms.ComboBox()
        Me.comboAlphae = New System.Windows.Forms.ComboBox()
        Me.comboAlphad = New System.Windows.Forms.ComboBox()
        Me.comboAlphac = New System.Windows.Forms.ComboBox()
        Me.comboAlphab = New System.Windows.Forms.ComboBox()
        Me.comboAlpha = New System.Windows.Forms.ComboBox()
        Me.labAlpha = New System.Windows.Forms.Label()
        Me.picChroma = New System.Windows.Forms.Panel()
        Me.picColorChroma = New System.Windows.Forms.PictureBox()
        Me.labChroma02 = New System.Windows.Forms.Label()
        Me.labNomChroma = New System.Windows.Forms.Label()
        Me.picWave = New System.Windows.Forms.Panel()
        Me.labWave02d = New System.Windows.Forms.Label()
        Me.labWave02c = New System.Windows.Forms.Label()
        Me.labWave02b = New System.Windows.Forms.Label()
        Me.labWave02 = New System.Windows.Forms.Label()
        Me.labWave01d = New System.Windows.Forms.Label()
        Me.labWave01c = New System.Windows.Forms.Label()
        Me.labWave01b = New System.Windows.Forms.Label()
        Me.labWave01 = New System.Windows.Forms.Label()
        Me.HScrollWaved = New System.Windows.Forms.HScrollBar()
        Me.HScrollWavec = New System.Windows.Forms.HScrollBar()
        Me.HScrollWaveb = New System.Windows.Forms.HScrollBar()
        Me.HScrollWave = New System.Windows.Forms.HScrollBar()
        Me.comboElemento = New System.Windows.Forms.ComboBox()
        Me.FrameImgFondo = New System.Windows.Forms.GroupBox()
        Me.LabNomGrafFons = New System.Windows.Forms.Label()
        Me.ComboEstilBodyMov = New System.Windows.Forms.ComboBox()
        Me.labEstilBodyMov = New System.Windows.Forms.Label()
        Me.cmdObrirGrafFons = New System.Windows.Forms.PictureBox()
        Me.cmdObrirGrafUser = New System.Windows.Forms.PictureBox()
        Me.labColorFons = New System.Windows.Forms.Label()
        Me.CheckColorFondoNADA = New System.Windows.Forms.CheckBox()
        Me.CheckColorFondoNO = New System.Windows.Forms.CheckBox()
        Me.pictColorFons = New System.Windows.Forms.PictureBox()
        Me.HScrollImgProg = New System.Windows.Forms.HScrollBar()
        Me.optImgFondoc = New System.Windows.Forms.RadioButton()
        Me.optImgFondob = New System.Windows.Forms.RadioButton()
        Me.optImgFondo = New System.Windows.Forms.RadioButton()
        Me.picGrafFons = New System.Windows.Forms.Panel()
        Me.imgGrafFons = New System.Windows.Forms.PictureBox()
        Me.picFondoProg = New System.Windows.Forms.Panel()
        Me.labFondoSel = New System.Windows.Forms.Label()
        Me.imgFondoc = New System.Windows.Forms.PictureBox()
        Me.imgFondo = New System.Windows.Forms.PictureBox()
        Me.imgFondob = New System.Windows.Forms.PictureBox()
        Me.FrameTexto = New System.Windows.Forms.GroupBox()
        Me.cmdFuentes = New System.Windows.Forms.Button()
        Me.labPxFuente = New System.Windows.Forms.Label()
        Me.labColorTexto = New System.Windows.Forms.Label()
        Me.pictColorTexto = New System.Windows.Forms.PictureBox()
        Me.labTamañoFuente = New System.Windows.Forms.Label()
        Me.labNombreFuente = New System.Windows.Forms.Label()
        Me.optTipoFuenteb = New System.Windows.Forms.RadioButton()
        Me.optTipoFuente = New System.Windows.Forms.RadioButton()
        Me.cTextSizeFuente = New System.Windows.Forms.TextBox()
        Me.cTextFuente = New System.Windows.Forms.TextBox()
        Me.ComboFontHTML = New System.Windows.Forms.ComboBox()
        Me.ComboSizeFontHTML = New System.Windows.Forms.ComboBox()
        Me.FrameCaja = New System.Windows.Forms.GroupBox()
        Me.cTextZoomCaja = New System.Windows.Forms.TextBox()
        Me.LabZoom = New System.Windows.Forms.Label()
        Me.cTextMargenCaja = New System.Windows.Forms.TextBox()
        Me.comboAlinParrafo = New System.Windows.Forms.ComboBox()
        Me.labParrafoCaja = New System.Windows.Forms.Label()
        Me.labPixMargen = New System.Windows.Forms.Label()
        Me.labMargenCaja = New System.Windows.Forms.Label()
        Me.comboEstiloRecuadro = New System.Windows.Forms.ComboBox()
        Me.comboAnchoRecuadro = New System.Windows.Forms.ComboBox()
        Me.labColorRecuadro = New System.Windows.Forms.Label()
        Me.labEstiloRecuadro = New System.Windows.Forms.Label()
        Me.labAnchoRecuadro = New System.Windows.Forms.Label()
        Me.pictColorRecuadro = New System.Windows.Forms.PictureBox()
        Me.OptRequadre = New System.Windows.Forms.CheckBox()
        Me.cmdSortir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SombraWEB = New System.Windows.Forms.PictureBox()
        Me.ctrlText = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirEstiloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarEstiloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EstiloVacíoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.UtilizarEfectosParaIE55ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EjemplosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ejemplo10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.FrameFiltros.SuspendLayout()
        Me.picShadow.SuspendLayout()
        CType(Me.picColorShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picGradiente.SuspendLayout()
        CType(Me.picColorGradFin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picColorGradIni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picGlow.SuspendLayout()
        CType(Me.picColorGlow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picDropShadow.SuspendLayout()
        CType(Me.picColorDropShadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picBlur40.SuspendLayout()
        Me.picBlur55.SuspendLayout()
        Me.picAlpha.SuspendLayout()
        Me.picChroma.SuspendLayout()
        CType(Me.picColorChroma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picWave.SuspendLayout()
        Me.FrameImgFondo.SuspendLayout()
        CType(Me.cmdObrirGrafFons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdObrirGrafUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictColorFons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picGrafFons.SuspendLayout()
        CType(Me.imgGrafFons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picFondoProg.SuspendLayout()
        CType(Me.imgFondoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFondo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFondob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameTexto.SuspendLayout()
        CType(Me.pictColorTexto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameCaja.SuspendLayout()
        CType(Me.pictColorRecuadro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SombraWEB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebProba
        '
        Me.WebProba.ContextMenuStrip = Me.ContextMenuStrip1
        Me.WebProba.IsWebBrowserContextMenuEnabled = False
        Me.WebProba.Location = New System.Drawing.Point(9, 43)
        Me.WebProba.Margin = New System.Windows.Forms.Padding(4)
        Me.WebProba.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebProba.Name = "WebProba"
        Me.WebProba.Size = New System.Drawing.Size(640, 447)
        Me.WebProba.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirEstiloToolStripMenuItem1, Me.GuardarEstiloToolStripMenuItem1, Me.ToolStripSeparator4, Me.EstiloVacíoToolStripMenuItem1, Me.ToolStripSeparator5, Me.ActualizarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(196, 104)
        '
        'AbrirEstiloToolStripMenuItem1
        '
        Me.AbrirEstiloToolStripMenuItem1.Name = "AbrirEstiloToolStripMenuItem1"
        Me.AbrirEstiloToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.AbrirEstiloToolStripMenuItem1.Text = "Abrir Estilo..."
        '
        'GuardarEstiloToolStripMenuItem1
        '
        Me.GuardarEstiloToolStripMenuItem1.Name = "GuardarEstiloToolStripMenuItem1"
        Me.GuardarEstiloToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.GuardarEstiloToolStripMenuItem1.Text = "Guardar Estilo..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(192, 6)
        '
        'EstiloVacíoToolStripMenuItem1
        '
        Me.EstiloVacíoToolStripMenuItem1.Name = "EstiloVacíoToolStripMenuItem1"
        Me.EstiloVacíoToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.EstiloVacíoToolStripMenuItem1.Text = "Estilo Vacío"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(192, 6)
        '
        'ActualizarToolStripMenuItem
        '
        Me.ActualizarToolStripMenuItem.Name = "ActualizarToolStripMenuItem"
        Me.ActualizarToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ActualizarToolStripMenuItem.Text = "Actualizar"
        '
        'FrameFiltros
        '
        Me.FrameFiltros.Controls.Add(Me.listEfectos)
        Me.FrameFiltros.Controls.Add(Me.picShadow)
        Me.FrameFiltros.Controls.Add(Me.picGradiente)
        Me.FrameFiltros.Controls.Add(Me.picGlow)
        Me.FrameFiltros.Controls.Add(Me.picDropShadow)
        Me.FrameFiltros.Controls.Add(Me.picBlur40)
        Me.FrameFiltros.Controls.Add(Me.picBlur55)
        Me.FrameFiltros.Controls.Add(Me.picAlpha)
        Me.FrameFiltros.Controls.Add(Me.picChroma)
        Me.FrameFiltros.Controls.Add(Me.picWave)
        Me.FrameFiltros.Location = New System.Drawing.Point(9, 502)
        Me.FrameFiltros.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameFiltros.Name = "FrameFiltros"
        Me.FrameFiltros.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameFiltros.Size = New System.Drawing.Size(635, 119)
        Me.FrameFiltros.TabIndex = 1
        Me.FrameFiltros.TabStop = False
        Me.FrameFiltros.Text = "Efectos"
        '
        'listEfectos
        '
        Me.listEfectos.FormattingEnabled = True
        Me.listEfectos.Location = New System.Drawing.Point(11, 28)
        Me.listEfectos.Margin = New System.Windows.Forms.Padding(4)
        Me.listEfectos.Name = "listEfectos"
        Me.listEfectos.Size = New System.Drawing.Size(167, 72)
        Me.listEfectos.TabIndex = 0
        '
        'picShadow
        '
        Me.picShadow.Controls.Add(Me.Label3)
        Me.picShadow.Controls.Add(Me.labShadow02b)
        Me.picShadow.Controls.Add(Me.labShadow02)
        Me.picShadow.Controls.Add(Me.labShadow01b)
        Me.picShadow.Controls.Add(Me.labShadow01)
        Me.picShadow.Controls.Add(Me.HScrollShadowb)
        Me.picShadow.Controls.Add(Me.picColorShadow)
        Me.picShadow.Controls.Add(Me.Label1)
        Me.picShadow.Controls.Add(Me.HScrollShadow)
        Me.picShadow.Location = New System.Drawing.Point(28, 44)
        Me.picShadow.Margin = New System.Windows.Forms.Padding(4)
        Me.picShadow.Name = "picShadow"
        Me.picShadow.Size = New System.Drawing.Size(433, 92)
        Me.picShadow.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(53, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 17)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Shadow"
        '
        'labShadow02b
        '
        Me.labShadow02b.AutoSize = True
        Me.labShadow02b.Location = New System.Drawing.Point(392, 32)
        Me.labShadow02b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labShadow02b.Name = "labShadow02b"
        Me.labShadow02b.Size = New System.Drawing.Size(16, 17)
        Me.labShadow02b.TabIndex = 25
        Me.labShadow02b.Text = "0"
        '
        'labShadow02
        '
        Me.labShadow02.AutoSize = True
        Me.labShadow02.Location = New System.Drawing.Point(392, 9)
        Me.labShadow02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labShadow02.Name = "labShadow02"
        Me.labShadow02.Size = New System.Drawing.Size(16, 17)
        Me.labShadow02.TabIndex = 24
        Me.labShadow02.Text = "0"
        '
        'labShadow01b
        '
        Me.labShadow01b.AutoSize = True
        Me.labShadow01b.Location = New System.Drawing.Point(21, 32)
        Me.labShadow01b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labShadow01b.Name = "labShadow01b"
        Me.labShadow01b.Size = New System.Drawing.Size(52, 17)
        Me.labShadow01b.TabIndex = 23
        Me.labShadow01b.Text = "Fuerza"
        '
        'labShadow01
        '
        Me.labShadow01.AutoSize = True
        Me.labShadow01.Location = New System.Drawing.Point(21, 9)
        Me.labShadow01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labShadow01.Name = "labShadow01"
        Me.labShadow01.Size = New System.Drawing.Size(45, 17)
        Me.labShadow01.TabIndex = 22
        Me.labShadow01.Text = "Direc."
        '
        'HScrollShadowb
        '
        Me.HScrollShadowb.LargeChange = 1
        Me.HScrollShadowb.Location = New System.Drawing.Point(79, 33)
        Me.HScrollShadowb.Name = "HScrollShadowb"
        Me.HScrollShadowb.Size = New System.Drawing.Size(300, 10)
        Me.HScrollShadowb.TabIndex = 21
        '
        'picColorShadow
        '
        Me.picColorShadow.BackColor = System.Drawing.Color.White
        Me.picColorShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColorShadow.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picColorShadow.Location = New System.Drawing.Point(216, 59)
        Me.picColorShadow.Margin = New System.Windows.Forms.Padding(4)
        Me.picColorShadow.Name = "picColorShadow"
        Me.picColorShadow.Size = New System.Drawing.Size(50, 24)
        Me.picColorShadow.TabIndex = 20
        Me.picColorShadow.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(163, 64)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Color:"
        '
        'HScrollShadow
        '
        Me.HScrollShadow.LargeChange = 1
        Me.HScrollShadow.Location = New System.Drawing.Point(79, 10)
        Me.HScrollShadow.Maximum = 359
        Me.HScrollShadow.Name = "HScrollShadow"
        Me.HScrollShadow.Size = New System.Drawing.Size(300, 10)
        Me.HScrollShadow.TabIndex = 18
        '
        'picGradiente
        '
        Me.picGradiente.Controls.Add(Me.picColorGradFin)
        Me.picGradiente.Controls.Add(Me.labColor2Grad)
        Me.picGradiente.Controls.Add(Me.picColorGradIni)
        Me.picGradiente.Controls.Add(Me.labColor1Grad)
        Me.picGradiente.Controls.Add(Me.labNomGradient)
        Me.picGradiente.Controls.Add(Me.comboTipoGrad)
        Me.picGradiente.Controls.Add(Me.labTipoGrad)
        Me.picGradiente.Location = New System.Drawing.Point(77, 58)
        Me.picGradiente.Margin = New System.Windows.Forms.Padding(4)
        Me.picGradiente.Name = "picGradiente"
        Me.picGradiente.Size = New System.Drawing.Size(419, 96)
        Me.picGradiente.TabIndex = 6
        '
        'picColorGradFin
        '
        Me.picColorGradFin.BackColor = System.Drawing.Color.White
        Me.picColorGradFin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColorGradFin.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picColorGradFin.Location = New System.Drawing.Point(291, 48)
        Me.picColorGradFin.Margin = New System.Windows.Forms.Padding(4)
        Me.picColorGradFin.Name = "picColorGradFin"
        Me.picColorGradFin.Size = New System.Drawing.Size(50, 24)
        Me.picColorGradFin.TabIndex = 6
        Me.picColorGradFin.TabStop = False
        '
        'labColor2Grad
        '
        Me.labColor2Grad.AutoSize = True
        Me.labColor2Grad.Location = New System.Drawing.Point(197, 53)
        Me.labColor2Grad.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labColor2Grad.Name = "labColor2Grad"
        Me.labColor2Grad.Size = New System.Drawing.Size(79, 17)
        Me.labColor2Grad.TabIndex = 5
        Me.labColor2Grad.Text = "Color Final:"
        '
        'picColorGradIni
        '
        Me.picColorGradIni.BackColor = System.Drawing.Color.White
        Me.picColorGradIni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColorGradIni.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picColorGradIni.Location = New System.Drawing.Point(120, 48)
        Me.picColorGradIni.Margin = New System.Windows.Forms.Padding(4)
        Me.picColorGradIni.Name = "picColorGradIni"
        Me.picColorGradIni.Size = New System.Drawing.Size(50, 24)
        Me.picColorGradIni.TabIndex = 4
        Me.picColorGradIni.TabStop = False
        '
        'labColor1Grad
        '
        Me.labColor1Grad.AutoSize = True
        Me.labColor1Grad.Location = New System.Drawing.Point(27, 53)
        Me.labColor1Grad.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labColor1Grad.Name = "labColor1Grad"
        Me.labColor1Grad.Size = New System.Drawing.Size(84, 17)
        Me.labColor1Grad.TabIndex = 3
        Me.labColor1Grad.Text = "Color Inicial:"
        '
        'labNomGradient
        '
        Me.labNomGradient.AutoSize = True
        Me.labNomGradient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNomGradient.Location = New System.Drawing.Point(27, 14)
        Me.labNomGradient.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labNomGradient.Name = "labNomGradient"
        Me.labNomGradient.Size = New System.Drawing.Size(80, 17)
        Me.labNomGradient.TabIndex = 2
        Me.labNomGradient.Text = "Gradiente"
        '
        'comboTipoGrad
        '
        Me.comboTipoGrad.FormattingEnabled = True
        Me.comboTipoGrad.Location = New System.Drawing.Point(200, 10)
        Me.comboTipoGrad.Margin = New System.Windows.Forms.Padding(4)
        Me.comboTipoGrad.Name = "comboTipoGrad"
        Me.comboTipoGrad.Size = New System.Drawing.Size(64, 24)
        Me.comboTipoGrad.TabIndex = 1
        '
        'labTipoGrad
        '
        Me.labTipoGrad.AutoSize = True
        Me.labTipoGrad.Location = New System.Drawing.Point(151, 14)
        Me.labTipoGrad.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTipoGrad.Name = "labTipoGrad"
        Me.labTipoGrad.Size = New System.Drawing.Size(40, 17)
        Me.labTipoGrad.TabIndex = 0
        Me.labTipoGrad.Text = "Tipo:"
        '
        'picGlow
        '
        Me.picGlow.Controls.Add(Me.LabGlow)
        Me.picGlow.Controls.Add(Me.labGlow02)
        Me.picGlow.Controls.Add(Me.labGlow01)
        Me.picGlow.Controls.Add(Me.picColorGlow)
        Me.picGlow.Controls.Add(Me.labColorGlow)
        Me.picGlow.Controls.Add(Me.HScrollGlow)
        Me.picGlow.Location = New System.Drawing.Point(28, 41)
        Me.picGlow.Margin = New System.Windows.Forms.Padding(4)
        Me.picGlow.Name = "picGlow"
        Me.picGlow.Size = New System.Drawing.Size(437, 92)
        Me.picGlow.TabIndex = 3
        '
        'LabGlow
        '
        Me.LabGlow.AutoSize = True
        Me.LabGlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGlow.Location = New System.Drawing.Point(212, 12)
        Me.LabGlow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabGlow.Name = "LabGlow"
        Me.LabGlow.Size = New System.Drawing.Size(43, 17)
        Me.LabGlow.TabIndex = 20
        Me.LabGlow.Text = "Glow"
        '
        'labGlow02
        '
        Me.labGlow02.AutoSize = True
        Me.labGlow02.Location = New System.Drawing.Point(392, 33)
        Me.labGlow02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labGlow02.Name = "labGlow02"
        Me.labGlow02.Size = New System.Drawing.Size(16, 17)
        Me.labGlow02.TabIndex = 19
        Me.labGlow02.Text = "0"
        '
        'labGlow01
        '
        Me.labGlow01.AutoSize = True
        Me.labGlow01.Location = New System.Drawing.Point(21, 33)
        Me.labGlow01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labGlow01.Name = "labGlow01"
        Me.labGlow01.Size = New System.Drawing.Size(52, 17)
        Me.labGlow01.TabIndex = 18
        Me.labGlow01.Text = "Fuerza"
        '
        'picColorGlow
        '
        Me.picColorGlow.BackColor = System.Drawing.Color.White
        Me.picColorGlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColorGlow.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picColorGlow.Location = New System.Drawing.Point(229, 55)
        Me.picColorGlow.Margin = New System.Windows.Forms.Padding(4)
        Me.picColorGlow.Name = "picColorGlow"
        Me.picColorGlow.Size = New System.Drawing.Size(50, 24)
        Me.picColorGlow.TabIndex = 17
        Me.picColorGlow.TabStop = False
        '
        'labColorGlow
        '
        Me.labColorGlow.AutoSize = True
        Me.labColorGlow.Location = New System.Drawing.Point(176, 59)
        Me.labColorGlow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labColorGlow.Name = "labColorGlow"
        Me.labColorGlow.Size = New System.Drawing.Size(45, 17)
        Me.labColorGlow.TabIndex = 16
        Me.labColorGlow.Text = "Color:"
        '
        'HScrollGlow
        '
        Me.HScrollGlow.LargeChange = 1
        Me.HScrollGlow.Location = New System.Drawing.Point(77, 34)
        Me.HScrollGlow.Name = "HScrollGlow"
        Me.HScrollGlow.Size = New System.Drawing.Size(304, 10)
        Me.HScrollGlow.TabIndex = 12
        '
        'picDropShadow
        '
        Me.picDropShadow.Controls.Add(Me.LabDropSh)
        Me.picDropShadow.Controls.Add(Me.picColorDropShadow)
        Me.picDropShadow.Controls.Add(Me.labColorDropShadow)
        Me.picDropShadow.Controls.Add(Me.checkDropShadowPositive)
        Me.picDropShadow.Controls.Add(Me.HScrollDropShadow)
        Me.picDropShadow.Controls.Add(Me.HScrollDropShadowb)
        Me.picDropShadow.Controls.Add(Me.labDropShadow01b)
        Me.picDropShadow.Controls.Add(Me.labDropShadow01)
        Me.picDropShadow.Controls.Add(Me.labDropShadow02b)
        Me.picDropShadow.Controls.Add(Me.labDropShadow02)
        Me.picDropShadow.Location = New System.Drawing.Point(240, 9)
        Me.picDropShadow.Margin = New System.Windows.Forms.Padding(4)
        Me.picDropShadow.Name = "picDropShadow"
        Me.picDropShadow.Size = New System.Drawing.Size(443, 87)
        Me.picDropShadow.TabIndex = 3
        '
        'LabDropSh
        '
        Me.LabDropSh.AutoSize = True
        Me.LabDropSh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDropSh.Location = New System.Drawing.Point(33, 59)
        Me.LabDropSh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabDropSh.Name = "LabDropSh"
        Me.LabDropSh.Size = New System.Drawing.Size(99, 17)
        Me.LabDropSh.TabIndex = 15
        Me.LabDropSh.Text = "DropShadow"
        '
        'picColorDropShadow
        '
        Me.picColorDropShadow.BackColor = System.Drawing.Color.White
        Me.picColorDropShadow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColorDropShadow.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picColorDropShadow.Location = New System.Drawing.Point(221, 54)
        Me.picColorDropShadow.Margin = New System.Windows.Forms.Padding(4)
        Me.picColorDropShadow.Name = "picColorDropShadow"
        Me.picColorDropShadow.Size = New System.Drawing.Size(50, 24)
        Me.picColorDropShadow.TabIndex = 14
        Me.picColorDropShadow.TabStop = False
        '
        'labColorDropShadow
        '
        Me.labColorDropShadow.AutoSize = True
        Me.labColorDropShadow.Location = New System.Drawing.Point(168, 59)
        Me.labColorDropShadow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labColorDropShadow.Name = "labColorDropShadow"
        Me.labColorDropShadow.Size = New System.Drawing.Size(45, 17)
        Me.labColorDropShadow.TabIndex = 13
        Me.labColorDropShadow.Text = "Color:"
        '
        'checkDropShadowPositive
        '
        Me.checkDropShadowPositive.AutoSize = True
        Me.checkDropShadowPositive.Location = New System.Drawing.Point(296, 58)
        Me.checkDropShadowPositive.Margin = New System.Windows.Forms.Padding(4)
        Me.checkDropShadowPositive.Name = "checkDropShadowPositive"
        Me.checkDropShadowPositive.Size = New System.Drawing.Size(76, 21)
        Me.checkDropShadowPositive.TabIndex = 12
        Me.checkDropShadowPositive.Text = "Positivo"
        Me.checkDropShadowPositive.UseVisualStyleBackColor = True
        '
        'HScrollDropShadow
        '
        Me.HScrollDropShadow.LargeChange = 1
        Me.HScrollDropShadow.Location = New System.Drawing.Point(55, 14)
        Me.HScrollDropShadow.Maximum = 20
        Me.HScrollDropShadow.Minimum = -20
        Me.HScrollDropShadow.Name = "HScrollDropShadow"
        Me.HScrollDropShadow.Size = New System.Drawing.Size(340, 10)
        Me.HScrollDropShadow.TabIndex = 11
        '
        'HScrollDropShadowb
        '
        Me.HScrollDropShadowb.LargeChange = 1
        Me.HScrollDropShadowb.Location = New System.Drawing.Point(55, 33)
        Me.HScrollDropShadowb.Maximum = 20
        Me.HScrollDropShadowb.Minimum = -20
        Me.HScrollDropShadowb.Name = "HScrollDropShadowb"
        Me.HScrollDropShadowb.Size = New System.Drawing.Size(341, 10)
        Me.HScrollDropShadowb.TabIndex = 10
        '
        'labDropShadow01b
        '
        Me.labDropShadow01b.AutoSize = True
        Me.labDropShadow01b.Location = New System.Drawing.Point(13, 30)
        Me.labDropShadow01b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labDropShadow01b.Name = "labDropShadow01b"
        Me.labDropShadow01b.Size = New System.Drawing.Size(36, 17)
        Me.labDropShadow01b.TabIndex = 9
        Me.labDropShadow01b.Text = "OffY"
        '
        'labDropShadow01
        '
        Me.labDropShadow01.AutoSize = True
        Me.labDropShadow01.Location = New System.Drawing.Point(13, 14)
        Me.labDropShadow01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labDropShadow01.Name = "labDropShadow01"
        Me.labDropShadow01.Size = New System.Drawing.Size(36, 17)
        Me.labDropShadow01.TabIndex = 8
        Me.labDropShadow01.Text = "OffX"
        '
        'labDropShadow02b
        '
        Me.labDropShadow02b.AutoSize = True
        Me.labDropShadow02b.Location = New System.Drawing.Point(401, 33)
        Me.labDropShadow02b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labDropShadow02b.Name = "labDropShadow02b"
        Me.labDropShadow02b.Size = New System.Drawing.Size(16, 17)
        Me.labDropShadow02b.TabIndex = 7
        Me.labDropShadow02b.Text = "0"
        '
        'labDropShadow02
        '
        Me.labDropShadow02.AutoSize = True
        Me.labDropShadow02.Location = New System.Drawing.Point(401, 14)
        Me.labDropShadow02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labDropShadow02.Name = "labDropShadow02"
        Me.labDropShadow02.Size = New System.Drawing.Size(16, 17)
        Me.labDropShadow02.TabIndex = 6
        Me.labDropShadow02.Text = "0"
        '
        'picBlur40
        '
        Me.picBlur40.Controls.Add(Me.labBlur4002b)
        Me.picBlur40.Controls.Add(Me.labBlur4002)
        Me.picBlur40.Controls.Add(Me.labBlur4001b)
        Me.picBlur40.Controls.Add(Me.labBlur4001)
        Me.picBlur40.Controls.Add(Me.labNomBlur40)
        Me.picBlur40.Controls.Add(Me.HScrollBlur40b)
        Me.picBlur40.Controls.Add(Me.HScrollBlur40)
        Me.picBlur40.Location = New System.Drawing.Point(111, 38)
        Me.picBlur40.Margin = New System.Windows.Forms.Padding(4)
        Me.picBlur40.Name = "picBlur40"
        Me.picBlur40.Size = New System.Drawing.Size(432, 87)
        Me.picBlur40.TabIndex = 4
        '
        'labBlur4002b
        '
        Me.labBlur4002b.AutoSize = True
        Me.labBlur4002b.Location = New System.Drawing.Point(393, 59)
        Me.labBlur4002b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur4002b.Name = "labBlur4002b"
        Me.labBlur4002b.Size = New System.Drawing.Size(16, 17)
        Me.labBlur4002b.TabIndex = 26
        Me.labBlur4002b.Text = "0"
        '
        'labBlur4002
        '
        Me.labBlur4002.AutoSize = True
        Me.labBlur4002.Location = New System.Drawing.Point(393, 36)
        Me.labBlur4002.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur4002.Name = "labBlur4002"
        Me.labBlur4002.Size = New System.Drawing.Size(16, 17)
        Me.labBlur4002.TabIndex = 25
        Me.labBlur4002.Text = "0"
        '
        'labBlur4001b
        '
        Me.labBlur4001b.AutoSize = True
        Me.labBlur4001b.Location = New System.Drawing.Point(15, 59)
        Me.labBlur4001b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur4001b.Name = "labBlur4001b"
        Me.labBlur4001b.Size = New System.Drawing.Size(52, 17)
        Me.labBlur4001b.TabIndex = 24
        Me.labBlur4001b.Text = "Fuerza"
        '
        'labBlur4001
        '
        Me.labBlur4001.AutoSize = True
        Me.labBlur4001.Location = New System.Drawing.Point(15, 36)
        Me.labBlur4001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur4001.Name = "labBlur4001"
        Me.labBlur4001.Size = New System.Drawing.Size(45, 17)
        Me.labBlur4001.TabIndex = 23
        Me.labBlur4001.Text = "Direc."
        '
        'labNomBlur40
        '
        Me.labNomBlur40.AutoSize = True
        Me.labNomBlur40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNomBlur40.Location = New System.Drawing.Point(200, 10)
        Me.labNomBlur40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labNomBlur40.Name = "labNomBlur40"
        Me.labNomBlur40.Size = New System.Drawing.Size(90, 17)
        Me.labNomBlur40.TabIndex = 22
        Me.labNomBlur40.Text = "Motion Blur"
        '
        'HScrollBlur40b
        '
        Me.HScrollBlur40b.LargeChange = 1
        Me.HScrollBlur40b.Location = New System.Drawing.Point(91, 60)
        Me.HScrollBlur40b.Name = "HScrollBlur40b"
        Me.HScrollBlur40b.Size = New System.Drawing.Size(292, 10)
        Me.HScrollBlur40b.TabIndex = 21
        '
        'HScrollBlur40
        '
        Me.HScrollBlur40.LargeChange = 1
        Me.HScrollBlur40.Location = New System.Drawing.Point(91, 37)
        Me.HScrollBlur40.Maximum = 359
        Me.HScrollBlur40.Name = "HScrollBlur40"
        Me.HScrollBlur40.Size = New System.Drawing.Size(292, 10)
        Me.HScrollBlur40.TabIndex = 20
        '
        'picBlur55
        '
        Me.picBlur55.Controls.Add(Me.Label2)
        Me.picBlur55.Controls.Add(Me.labBlur5502b)
        Me.picBlur55.Controls.Add(Me.labBlur5502)
        Me.picBlur55.Controls.Add(Me.checkSombraBlur55)
        Me.picBlur55.Controls.Add(Me.HScrollBlur55b)
        Me.picBlur55.Controls.Add(Me.labBlur5501b)
        Me.picBlur55.Controls.Add(Me.HScrollBlur55)
        Me.picBlur55.Controls.Add(Me.labBlur5501)
        Me.picBlur55.Location = New System.Drawing.Point(81, 38)
        Me.picBlur55.Margin = New System.Windows.Forms.Padding(4)
        Me.picBlur55.Name = "picBlur55"
        Me.picBlur55.Size = New System.Drawing.Size(407, 87)
        Me.picBlur55.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Blur"
        '
        'labBlur5502b
        '
        Me.labBlur5502b.AutoSize = True
        Me.labBlur5502b.Location = New System.Drawing.Point(367, 65)
        Me.labBlur5502b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur5502b.Name = "labBlur5502b"
        Me.labBlur5502b.Size = New System.Drawing.Size(16, 17)
        Me.labBlur5502b.TabIndex = 6
        Me.labBlur5502b.Text = "0"
        Me.labBlur5502b.Visible = False
        '
        'labBlur5502
        '
        Me.labBlur5502.AutoSize = True
        Me.labBlur5502.Location = New System.Drawing.Point(367, 16)
        Me.labBlur5502.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur5502.Name = "labBlur5502"
        Me.labBlur5502.Size = New System.Drawing.Size(16, 17)
        Me.labBlur5502.TabIndex = 5
        Me.labBlur5502.Text = "0"
        '
        'checkSombraBlur55
        '
        Me.checkSombraBlur55.AutoSize = True
        Me.checkSombraBlur55.Location = New System.Drawing.Point(179, 38)
        Me.checkSombraBlur55.Margin = New System.Windows.Forms.Padding(4)
        Me.checkSombraBlur55.Name = "checkSombraBlur55"
        Me.checkSombraBlur55.Size = New System.Drawing.Size(76, 21)
        Me.checkSombraBlur55.TabIndex = 4
        Me.checkSombraBlur55.Text = "Sombra"
        Me.checkSombraBlur55.UseVisualStyleBackColor = True
        '
        'HScrollBlur55b
        '
        Me.HScrollBlur55b.LargeChange = 1
        Me.HScrollBlur55b.Location = New System.Drawing.Point(179, 66)
        Me.HScrollBlur55b.Name = "HScrollBlur55b"
        Me.HScrollBlur55b.Size = New System.Drawing.Size(177, 10)
        Me.HScrollBlur55b.TabIndex = 3
        Me.HScrollBlur55b.Visible = False
        '
        'labBlur5501b
        '
        Me.labBlur5501b.AutoSize = True
        Me.labBlur5501b.Location = New System.Drawing.Point(13, 63)
        Me.labBlur5501b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur5501b.Name = "labBlur5501b"
        Me.labBlur5501b.Size = New System.Drawing.Size(162, 17)
        Me.labBlur5501b.TabIndex = 2
        Me.labBlur5501b.Text = "Opacidad Sombra (x10):"
        Me.labBlur5501b.Visible = False
        '
        'HScrollBlur55
        '
        Me.HScrollBlur55.LargeChange = 1
        Me.HScrollBlur55.Location = New System.Drawing.Point(100, 18)
        Me.HScrollBlur55.Maximum = 30
        Me.HScrollBlur55.Name = "HScrollBlur55"
        Me.HScrollBlur55.Size = New System.Drawing.Size(256, 10)
        Me.HScrollBlur55.TabIndex = 1
        '
        'labBlur5501
        '
        Me.labBlur5501.AutoSize = True
        Me.labBlur5501.Location = New System.Drawing.Point(13, 18)
        Me.labBlur5501.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBlur5501.Name = "labBlur5501"
        Me.labBlur5501.Size = New System.Drawing.Size(77, 17)
        Me.labBlur5501.TabIndex = 0
        Me.labBlur5501.Text = "Radio (px):"
        '
        'picAlpha
        '
        Me.picAlpha.Controls.Add(Me.LabelAlpha)
        Me.picAlpha.Controls.Add(Me.labAlphab)
        Me.picAlpha.Controls.Add(Me.labAlphac)
        Me.picAlpha.Controls.Add(Me.labAlphag)
        Me.picAlpha.Controls.Add(Me.labAlphaf)
        Me.picAlpha.Controls.Add(Me.labAlphae)
        Me.picAlpha.Controls.Add(Me.labAlphad)
        Me.picAlpha.Controls.Add(Me.comboAlphag)
        Me.picAlpha.Controls.Add(Me.comboAlphaf)
        Me.picAlpha.Controls.Add(Me.comboAlphae)
        Me.picAlpha.Controls.Add(Me.comboAlphad)
        Me.picAlpha.Controls.Add(Me.comboAlphac)
        Me.picAlpha.Controls.Add(Me.comboAlphab)
        Me.picAlpha.Controls.Add(Me.comboAlpha)
        Me.picAlpha.Controls.Add(Me.labAlpha)
        Me.picAlpha.Location = New System.Drawing.Point(180, 10)
        Me.picAlpha.Margin = New System.Windows.Forms.Padding(4)
        Me.picAlpha.Name = "picAlpha"
        Me.picAlpha.Size = New System.Drawing.Size(429, 91)
        Me.picAlpha.TabIndex = 4
        '
        'LabelAlpha
        '
        Me.LabelAlpha.AutoSize = True
        Me.LabelAlpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlpha.Location = New System.Drawing.Point(25, 9)
        Me.LabelAlpha.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelAlpha.Name = "LabelAlpha"
        Me.LabelAlpha.Size = New System.Drawing.Size(49, 17)
        Me.LabelAlpha.TabIndex = 14
        Me.LabelAlpha.Text = "Alpha"
        '
        'labAlphab
        '
        Me.labAlphab.AutoSize = True
        Me.labAlphab.BackColor = System.Drawing.Color.Transparent
        Me.labAlphab.Location = New System.Drawing.Point(17, 38)
        Me.labAlphab.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAlphab.Name = "labAlphab"
        Me.labAlphab.Size = New System.Drawing.Size(73, 17)
        Me.labAlphab.TabIndex = 13
        Me.labAlphab.Text = "Opacidad:"
        '
        'labAlphac
        '
        Me.labAlphac.AutoSize = True
        Me.labAlphac.BackColor = System.Drawing.Color.Transparent
        Me.labAlphac.Location = New System.Drawing.Point(7, 66)
        Me.labAlphac.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAlphac.Name = "labAlphac"
        Me.labAlphac.Size = New System.Drawing.Size(84, 17)
        Me.labAlphac.TabIndex = 12
        Me.labAlphac.Text = "Opac. Final:"
        '
        'labAlphag
        '
        Me.labAlphag.AutoSize = True
        Me.labAlphag.Location = New System.Drawing.Point(303, 66)
        Me.labAlphag.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAlphag.Name = "labAlphag"
        Me.labAlphag.Size = New System.Drawing.Size(55, 17)
        Me.labAlphag.TabIndex = 11
        Me.labAlphag.Text = "Y Final:"
        '
        'labAlphaf
        '
        Me.labAlphaf.AutoSize = True
        Me.labAlphaf.Location = New System.Drawing.Point(303, 38)
        Me.labAlphaf.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAlphaf.Name = "labAlphaf"
        Me.labAlphaf.Size = New System.Drawing.Size(55, 17)
        Me.labAlphaf.TabIndex = 10
        Me.labAlphaf.Text = "X Final:"
        '
        'labAlphae
        '
        Me.labAlphae.AutoSize = True
        Me.labAlphae.Location = New System.Drawing.Point(163, 65)
        Me.labAlphae.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAlphae.Name = "labAlphae"
        Me.labAlphae.Size = New System.Drawing.Size(60, 17)
        Me.labAlphae.TabIndex = 9
        Me.labAlphae.Text = "Y Inicial:"
        '
        'labAlphad
        '
        Me.labAlphad.AutoSize = True
        Me.labAlphad.Location = New System.Drawing.Point(163, 37)
        Me.labAlphad.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAlphad.Name = "labAlphad"
        Me.labAlphad.Size = New System.Drawing.Size(60, 17)
        Me.labAlphad.TabIndex = 8
        Me.labAlphad.Text = "X Inicial:"
        '
        'comboAlphag
        '
        Me.comboAlphag.FormattingEnabled = True
        Me.comboAlphag.Location = New System.Drawing.Point(367, 62)
        Me.comboAlphag.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlphag.Name = "comboAlphag"
        Me.comboAlphag.Size = New System.Drawing.Size(60, 24)
        Me.comboAlphag.TabIndex = 7
        '
        'comboAlphaf
        '
        Me.comboAlphaf.FormattingEnabled = True
        Me.comboAlphaf.Location = New System.Drawing.Point(367, 33)
        Me.comboAlphaf.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlphaf.Name = "comboAlphaf"
        Me.comboAlphaf.Size = New System.Drawing.Size(60, 24)
        Me.comboAlphaf.TabIndex = 6
        '
        'comboAlphae
        '
        Me.comboAlphae.FormattingEnabled = True
        Me.comboAlphae.Location = New System.Drawing.Point(233, 62)
        Me.comboAlphae.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlphae.Name = "comboAlphae"
        Me.comboAlphae.Size = New System.Drawing.Size(60, 24)
        Me.comboAlphae.TabIndex = 5
        '
        'comboAlphad
        '
        Me.comboAlphad.FormattingEnabled = True
        Me.comboAlphad.Location = New System.Drawing.Point(233, 34)
        Me.comboAlphad.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlphad.Name = "comboAlphad"
        Me.comboAlphad.Size = New System.Drawing.Size(60, 24)
        Me.comboAlphad.TabIndex = 4
        '
        'comboAlphac
        '
        Me.comboAlphac.FormattingEnabled = True
        Me.comboAlphac.Location = New System.Drawing.Point(93, 62)
        Me.comboAlphac.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlphac.Name = "comboAlphac"
        Me.comboAlphac.Size = New System.Drawing.Size(60, 24)
        Me.comboAlphac.TabIndex = 3
        '
        'comboAlphab
        '
        Me.comboAlphab.FormattingEnabled = True
        Me.comboAlphab.Location = New System.Drawing.Point(93, 33)
        Me.comboAlphab.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlphab.Name = "comboAlphab"
        Me.comboAlphab.Size = New System.Drawing.Size(60, 24)
        Me.comboAlphab.TabIndex = 2
        '
        'comboAlpha
        '
        Me.comboAlpha.FormattingEnabled = True
        Me.comboAlpha.Location = New System.Drawing.Point(163, 5)
        Me.comboAlpha.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlpha.Name = "comboAlpha"
        Me.comboAlpha.Size = New System.Drawing.Size(177, 24)
        Me.comboAlpha.TabIndex = 1
        '
        'labAlpha
        '
        Me.labAlpha.AutoSize = True
        Me.labAlpha.Location = New System.Drawing.Point(116, 10)
        Me.labAlpha.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAlpha.Name = "labAlpha"
        Me.labAlpha.Size = New System.Drawing.Size(46, 17)
        Me.labAlpha.TabIndex = 0
        Me.labAlpha.Text = "Estilo:"
        '
        'picChroma
        '
        Me.picChroma.Controls.Add(Me.picColorChroma)
        Me.picChroma.Controls.Add(Me.labChroma02)
        Me.picChroma.Controls.Add(Me.labNomChroma)
        Me.picChroma.Location = New System.Drawing.Point(7, 12)
        Me.picChroma.Margin = New System.Windows.Forms.Padding(4)
        Me.picChroma.Name = "picChroma"
        Me.picChroma.Size = New System.Drawing.Size(444, 87)
        Me.picChroma.TabIndex = 4
        '
        'picColorChroma
        '
        Me.picColorChroma.BackColor = System.Drawing.Color.White
        Me.picColorChroma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picColorChroma.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picColorChroma.Location = New System.Drawing.Point(192, 41)
        Me.picColorChroma.Margin = New System.Windows.Forms.Padding(4)
        Me.picColorChroma.Name = "picColorChroma"
        Me.picColorChroma.Size = New System.Drawing.Size(50, 24)
        Me.picColorChroma.TabIndex = 15
        Me.picColorChroma.TabStop = False
        '
        'labChroma02
        '
        Me.labChroma02.AutoSize = True
        Me.labChroma02.Location = New System.Drawing.Point(139, 44)
        Me.labChroma02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labChroma02.Name = "labChroma02"
        Me.labChroma02.Size = New System.Drawing.Size(45, 17)
        Me.labChroma02.TabIndex = 1
        Me.labChroma02.Text = "Color:"
        '
        'labNomChroma
        '
        Me.labNomChroma.AutoSize = True
        Me.labNomChroma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNomChroma.Location = New System.Drawing.Point(40, 18)
        Me.labNomChroma.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labNomChroma.Name = "labNomChroma"
        Me.labNomChroma.Size = New System.Drawing.Size(63, 17)
        Me.labNomChroma.TabIndex = 0
        Me.labNomChroma.Text = "Chroma"
        '
        'picWave
        '
        Me.picWave.Controls.Add(Me.labWave02d)
        Me.picWave.Controls.Add(Me.labWave02c)
        Me.picWave.Controls.Add(Me.labWave02b)
        Me.picWave.Controls.Add(Me.labWave02)
        Me.picWave.Controls.Add(Me.labWave01d)
        Me.picWave.Controls.Add(Me.labWave01c)
        Me.picWave.Controls.Add(Me.labWave01b)
        Me.picWave.Controls.Add(Me.labWave01)
        Me.picWave.Controls.Add(Me.HScrollWaved)
        Me.picWave.Controls.Add(Me.HScrollWavec)
        Me.picWave.Controls.Add(Me.HScrollWaveb)
        Me.picWave.Controls.Add(Me.HScrollWave)
        Me.picWave.Location = New System.Drawing.Point(11, 15)
        Me.picWave.Margin = New System.Windows.Forms.Padding(4)
        Me.picWave.Name = "picWave"
        Me.picWave.Size = New System.Drawing.Size(436, 96)
        Me.picWave.TabIndex = 4
        '
        'labWave02d
        '
        Me.labWave02d.AutoSize = True
        Me.labWave02d.Location = New System.Drawing.Point(396, 73)
        Me.labWave02d.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave02d.Name = "labWave02d"
        Me.labWave02d.Size = New System.Drawing.Size(16, 17)
        Me.labWave02d.TabIndex = 30
        Me.labWave02d.Text = "0"
        '
        'labWave02c
        '
        Me.labWave02c.AutoSize = True
        Me.labWave02c.Location = New System.Drawing.Point(396, 52)
        Me.labWave02c.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave02c.Name = "labWave02c"
        Me.labWave02c.Size = New System.Drawing.Size(16, 17)
        Me.labWave02c.TabIndex = 29
        Me.labWave02c.Text = "0"
        '
        'labWave02b
        '
        Me.labWave02b.AutoSize = True
        Me.labWave02b.Location = New System.Drawing.Point(396, 31)
        Me.labWave02b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave02b.Name = "labWave02b"
        Me.labWave02b.Size = New System.Drawing.Size(16, 17)
        Me.labWave02b.TabIndex = 28
        Me.labWave02b.Text = "0"
        '
        'labWave02
        '
        Me.labWave02.AutoSize = True
        Me.labWave02.Location = New System.Drawing.Point(396, 10)
        Me.labWave02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave02.Name = "labWave02"
        Me.labWave02.Size = New System.Drawing.Size(16, 17)
        Me.labWave02.TabIndex = 27
        Me.labWave02.Text = "0"
        '
        'labWave01d
        '
        Me.labWave01d.AutoSize = True
        Me.labWave01d.Location = New System.Drawing.Point(8, 73)
        Me.labWave01d.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave01d.Name = "labWave01d"
        Me.labWave01d.Size = New System.Drawing.Size(52, 17)
        Me.labWave01d.TabIndex = 26
        Me.labWave01d.Text = "Fuerza"
        '
        'labWave01c
        '
        Me.labWave01c.AutoSize = True
        Me.labWave01c.Location = New System.Drawing.Point(8, 52)
        Me.labWave01c.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave01c.Name = "labWave01c"
        Me.labWave01c.Size = New System.Drawing.Size(39, 17)
        Me.labWave01c.TabIndex = 25
        Me.labWave01c.Text = "Fase"
        '
        'labWave01b
        '
        Me.labWave01b.AutoSize = True
        Me.labWave01b.Location = New System.Drawing.Point(8, 31)
        Me.labWave01b.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave01b.Name = "labWave01b"
        Me.labWave01b.Size = New System.Drawing.Size(31, 17)
        Me.labWave01b.TabIndex = 24
        Me.labWave01b.Text = "Luz"
        '
        'labWave01
        '
        Me.labWave01.AutoSize = True
        Me.labWave01.Location = New System.Drawing.Point(8, 10)
        Me.labWave01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWave01.Name = "labWave01"
        Me.labWave01.Size = New System.Drawing.Size(40, 17)
        Me.labWave01.TabIndex = 23
        Me.labWave01.Text = "Frec."
        '
        'HScrollWaved
        '
        Me.HScrollWaved.Location = New System.Drawing.Point(71, 74)
        Me.HScrollWaved.Maximum = 359
        Me.HScrollWaved.Name = "HScrollWaved"
        Me.HScrollWaved.Size = New System.Drawing.Size(312, 10)
        Me.HScrollWaved.TabIndex = 22
        '
        'HScrollWavec
        '
        Me.HScrollWavec.Location = New System.Drawing.Point(71, 53)
        Me.HScrollWavec.Maximum = 359
        Me.HScrollWavec.Name = "HScrollWavec"
        Me.HScrollWavec.Size = New System.Drawing.Size(312, 10)
        Me.HScrollWavec.TabIndex = 21
        '
        'HScrollWaveb
        '
        Me.HScrollWaveb.Location = New System.Drawing.Point(71, 32)
        Me.HScrollWaveb.Maximum = 359
        Me.HScrollWaveb.Name = "HScrollWaveb"
        Me.HScrollWaveb.Size = New System.Drawing.Size(311, 10)
        Me.HScrollWaveb.TabIndex = 20
        '
        'HScrollWave
        '
        Me.HScrollWave.Location = New System.Drawing.Point(71, 11)
        Me.HScrollWave.Maximum = 359
        Me.HScrollWave.Name = "HScrollWave"
        Me.HScrollWave.Size = New System.Drawing.Size(311, 10)
        Me.HScrollWave.TabIndex = 19
        '
        'comboElemento
        '
        Me.comboElemento.AccessibleName = "Seleccionar el elemento a editar"
        Me.comboElemento.FormattingEnabled = True
        Me.comboElemento.Location = New System.Drawing.Point(669, 44)
        Me.comboElemento.Margin = New System.Windows.Forms.Padding(4)
        Me.comboElemento.Name = "comboElemento"
        Me.comboElemento.Size = New System.Drawing.Size(351, 24)
        Me.comboElemento.TabIndex = 2
        '
        'FrameImgFondo
        '
        Me.FrameImgFondo.Controls.Add(Me.LabNomGrafFons)
        Me.FrameImgFondo.Controls.Add(Me.ComboEstilBodyMov)
        Me.FrameImgFondo.Controls.Add(Me.labEstilBodyMov)
        Me.FrameImgFondo.Controls.Add(Me.cmdObrirGrafFons)
        Me.FrameImgFondo.Controls.Add(Me.cmdObrirGrafUser)
        Me.FrameImgFondo.Controls.Add(Me.labColorFons)
        Me.FrameImgFondo.Controls.Add(Me.CheckColorFondoNADA)
        Me.FrameImgFondo.Controls.Add(Me.CheckColorFondoNO)
        Me.FrameImgFondo.Controls.Add(Me.pictColorFons)
        Me.FrameImgFondo.Controls.Add(Me.HScrollImgProg)
        Me.FrameImgFondo.Controls.Add(Me.optImgFondoc)
        Me.FrameImgFondo.Controls.Add(Me.optImgFondob)
        Me.FrameImgFondo.Controls.Add(Me.optImgFondo)
        Me.FrameImgFondo.Controls.Add(Me.picGrafFons)
        Me.FrameImgFondo.Controls.Add(Me.picFondoProg)
        Me.FrameImgFondo.Location = New System.Drawing.Point(668, 76)
        Me.FrameImgFondo.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImgFondo.Name = "FrameImgFondo"
        Me.FrameImgFondo.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameImgFondo.Size = New System.Drawing.Size(355, 223)
        Me.FrameImgFondo.TabIndex = 3
        Me.FrameImgFondo.TabStop = False
        Me.FrameImgFondo.Text = "Fondo"
        '
        'LabNomGrafFons
        '
        Me.LabNomGrafFons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNomGrafFons.Location = New System.Drawing.Point(227, 31)
        Me.LabNomGrafFons.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabNomGrafFons.Name = "LabNomGrafFons"
        Me.LabNomGrafFons.Size = New System.Drawing.Size(120, 16)
        Me.LabNomGrafFons.TabIndex = 130
        Me.LabNomGrafFons.Text = "'Sin fondo'"
        '
        'ComboEstilBodyMov
        '
        Me.ComboEstilBodyMov.FormattingEnabled = True
        Me.ComboEstilBodyMov.Location = New System.Drawing.Point(252, 186)
        Me.ComboEstilBodyMov.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboEstilBodyMov.Name = "ComboEstilBodyMov"
        Me.ComboEstilBodyMov.Size = New System.Drawing.Size(84, 24)
        Me.ComboEstilBodyMov.TabIndex = 20
        '
        'labEstilBodyMov
        '
        Me.labEstilBodyMov.AutoSize = True
        Me.labEstilBodyMov.Location = New System.Drawing.Point(203, 191)
        Me.labEstilBodyMov.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labEstilBodyMov.Name = "labEstilBodyMov"
        Me.labEstilBodyMov.Size = New System.Drawing.Size(38, 17)
        Me.labEstilBodyMov.TabIndex = 19
        Me.labEstilBodyMov.Text = "Mov:"
        '
        'cmdObrirGrafFons
        '
        Me.cmdObrirGrafFons.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdObrirGrafFons.Image = CType(resources.GetObject("cmdObrirGrafFons.Image"), System.Drawing.Image)
        Me.cmdObrirGrafFons.Location = New System.Drawing.Point(161, 28)
        Me.cmdObrirGrafFons.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdObrirGrafFons.Name = "cmdObrirGrafFons"
        Me.cmdObrirGrafFons.Size = New System.Drawing.Size(24, 22)
        Me.cmdObrirGrafFons.TabIndex = 131
        Me.cmdObrirGrafFons.TabStop = False
        '
        'cmdObrirGrafUser
        '
        Me.cmdObrirGrafUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cmdObrirGrafUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdObrirGrafUser.Image = CType(resources.GetObject("cmdObrirGrafUser.Image"), System.Drawing.Image)
        Me.cmdObrirGrafUser.Location = New System.Drawing.Point(200, 30)
        Me.cmdObrirGrafUser.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdObrirGrafUser.Name = "cmdObrirGrafUser"
        Me.cmdObrirGrafUser.Size = New System.Drawing.Size(18, 18)
        Me.cmdObrirGrafUser.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.cmdObrirGrafUser.TabIndex = 132
        Me.cmdObrirGrafUser.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdObrirGrafUser, "Imágenes del usuario")
        '
        'labColorFons
        '
        Me.labColorFons.AutoSize = True
        Me.labColorFons.Location = New System.Drawing.Point(8, 191)
        Me.labColorFons.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labColorFons.Name = "labColorFons"
        Me.labColorFons.Size = New System.Drawing.Size(45, 17)
        Me.labColorFons.TabIndex = 18
        Me.labColorFons.Text = "Color:"
        '
        'CheckColorFondoNADA
        '
        Me.CheckColorFondoNADA.AutoSize = True
        Me.CheckColorFondoNADA.Location = New System.Drawing.Point(167, 190)
        Me.CheckColorFondoNADA.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckColorFondoNADA.Name = "CheckColorFondoNADA"
        Me.CheckColorFondoNADA.Size = New System.Drawing.Size(15, 14)
        Me.CheckColorFondoNADA.TabIndex = 17
        Me.CheckColorFondoNADA.UseVisualStyleBackColor = True
        '
        'CheckColorFondoNO
        '
        Me.CheckColorFondoNO.AutoSize = True
        Me.CheckColorFondoNO.Location = New System.Drawing.Point(137, 190)
        Me.CheckColorFondoNO.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckColorFondoNO.Name = "CheckColorFondoNO"
        Me.CheckColorFondoNO.Size = New System.Drawing.Size(15, 14)
        Me.CheckColorFondoNO.TabIndex = 16
        Me.CheckColorFondoNO.UseVisualStyleBackColor = True
        '
        'pictColorFons
        '
        Me.pictColorFons.BackColor = System.Drawing.Color.White
        Me.pictColorFons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictColorFons.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pictColorFons.Location = New System.Drawing.Point(61, 186)
        Me.pictColorFons.Margin = New System.Windows.Forms.Padding(4)
        Me.pictColorFons.Name = "pictColorFons"
        Me.pictColorFons.Size = New System.Drawing.Size(50, 24)
        Me.pictColorFons.TabIndex = 15
        Me.pictColorFons.TabStop = False
        '
        'HScrollImgProg
        '
        Me.HScrollImgProg.LargeChange = 1
        Me.HScrollImgProg.Location = New System.Drawing.Point(161, 145)
        Me.HScrollImgProg.Maximum = 32767
        Me.HScrollImgProg.Name = "HScrollImgProg"
        Me.HScrollImgProg.Size = New System.Drawing.Size(180, 13)
        Me.HScrollImgProg.TabIndex = 9
        '
        'optImgFondoc
        '
        Me.optImgFondoc.AutoSize = True
        Me.optImgFondoc.Location = New System.Drawing.Point(17, 140)
        Me.optImgFondoc.Margin = New System.Windows.Forms.Padding(4)
        Me.optImgFondoc.Name = "optImgFondoc"
        Me.optImgFondoc.Size = New System.Drawing.Size(131, 21)
        Me.optImgFondoc.TabIndex = 2
        Me.optImgFondoc.TabStop = True
        Me.optImgFondoc.Text = "Imagen de Disco"
        Me.optImgFondoc.UseVisualStyleBackColor = True
        '
        'optImgFondob
        '
        Me.optImgFondob.AutoSize = True
        Me.optImgFondob.Location = New System.Drawing.Point(17, 96)
        Me.optImgFondob.Margin = New System.Windows.Forms.Padding(4)
        Me.optImgFondob.Name = "optImgFondob"
        Me.optImgFondob.Size = New System.Drawing.Size(72, 21)
        Me.optImgFondob.TabIndex = 1
        Me.optImgFondob.TabStop = True
        Me.optImgFondob.Text = "Galería"
        Me.optImgFondob.UseVisualStyleBackColor = True
        '
        'optImgFondo
        '
        Me.optImgFondo.AutoSize = True
        Me.optImgFondo.Location = New System.Drawing.Point(20, 46)
        Me.optImgFondo.Margin = New System.Windows.Forms.Padding(4)
        Me.optImgFondo.Name = "optImgFondo"
        Me.optImgFondo.Size = New System.Drawing.Size(96, 21)
        Me.optImgFondo.TabIndex = 0
        Me.optImgFondo.TabStop = True
        Me.optImgFondo.Text = "Sin Imagen"
        Me.optImgFondo.UseVisualStyleBackColor = True
        '
        'picGrafFons
        '
        Me.picGrafFons.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGrafFons.Controls.Add(Me.imgGrafFons)
        Me.picGrafFons.Location = New System.Drawing.Point(161, 60)
        Me.picGrafFons.Margin = New System.Windows.Forms.Padding(4)
        Me.picGrafFons.Name = "picGrafFons"
        Me.picGrafFons.Size = New System.Drawing.Size(179, 101)
        Me.picGrafFons.TabIndex = 5
        '
        'imgGrafFons
        '
        Me.imgGrafFons.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgGrafFons.Location = New System.Drawing.Point(21, 18)
        Me.imgGrafFons.Margin = New System.Windows.Forms.Padding(4)
        Me.imgGrafFons.Name = "imgGrafFons"
        Me.imgGrafFons.Size = New System.Drawing.Size(132, 59)
        Me.imgGrafFons.TabIndex = 1
        Me.imgGrafFons.TabStop = False
        '
        'picFondoProg
        '
        Me.picFondoProg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFondoProg.Controls.Add(Me.labFondoSel)
        Me.picFondoProg.Controls.Add(Me.imgFondoc)
        Me.picFondoProg.Controls.Add(Me.imgFondo)
        Me.picFondoProg.Controls.Add(Me.imgFondob)
        Me.picFondoProg.Location = New System.Drawing.Point(161, 23)
        Me.picFondoProg.Margin = New System.Windows.Forms.Padding(4)
        Me.picFondoProg.Name = "picFondoProg"
        Me.picFondoProg.Size = New System.Drawing.Size(179, 117)
        Me.picFondoProg.TabIndex = 6
        '
        'labFondoSel
        '
        Me.labFondoSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFondoSel.Location = New System.Drawing.Point(4, 89)
        Me.labFondoSel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labFondoSel.Name = "labFondoSel"
        Me.labFondoSel.Size = New System.Drawing.Size(167, 20)
        Me.labFondoSel.TabIndex = 3
        Me.labFondoSel.Text = "Fondo"
        Me.labFondoSel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgFondoc
        '
        Me.imgFondoc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgFondoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFondoc.Location = New System.Drawing.Point(143, 12)
        Me.imgFondoc.Margin = New System.Windows.Forms.Padding(4)
        Me.imgFondoc.Name = "imgFondoc"
        Me.imgFondoc.Size = New System.Drawing.Size(91, 72)
        Me.imgFondoc.TabIndex = 2
        Me.imgFondoc.TabStop = False
        '
        'imgFondo
        '
        Me.imgFondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgFondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFondo.Location = New System.Drawing.Point(-61, 12)
        Me.imgFondo.Margin = New System.Windows.Forms.Padding(4)
        Me.imgFondo.Name = "imgFondo"
        Me.imgFondo.Size = New System.Drawing.Size(93, 72)
        Me.imgFondo.TabIndex = 1
        Me.imgFondo.TabStop = False
        '
        'imgFondob
        '
        Me.imgFondob.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.imgFondob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgFondob.Location = New System.Drawing.Point(44, 12)
        Me.imgFondob.Margin = New System.Windows.Forms.Padding(4)
        Me.imgFondob.Name = "imgFondob"
        Me.imgFondob.Size = New System.Drawing.Size(86, 72)
        Me.imgFondob.TabIndex = 0
        Me.imgFondob.TabStop = False
        '
        'FrameTexto
        '
        Me.FrameTexto.Controls.Add(Me.cmdFuentes)
        Me.FrameTexto.Controls.Add(Me.labPxFuente)
        Me.FrameTexto.Controls.Add(Me.labColorTexto)
        Me.FrameTexto.Controls.Add(Me.pictColorTexto)
        Me.FrameTexto.Controls.Add(Me.labTamañoFuente)
        Me.FrameTexto.Controls.Add(Me.labNombreFuente)
        Me.FrameTexto.Controls.Add(Me.optTipoFuenteb)
        Me.FrameTexto.Controls.Add(Me.optTipoFuente)
        Me.FrameTexto.Controls.Add(Me.cTextSizeFuente)
        Me.FrameTexto.Controls.Add(Me.cTextFuente)
        Me.FrameTexto.Controls.Add(Me.ComboFontHTML)
        Me.FrameTexto.Controls.Add(Me.ComboSizeFontHTML)
        Me.FrameTexto.Location = New System.Drawing.Point(669, 307)
        Me.FrameTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameTexto.Name = "FrameTexto"
        Me.FrameTexto.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameTexto.Size = New System.Drawing.Size(355, 140)
        Me.FrameTexto.TabIndex = 4
        Me.FrameTexto.TabStop = False
        Me.FrameTexto.Text = "Texto"
        '
        'cmdFuentes
        '
        Me.cmdFuentes.Location = New System.Drawing.Point(257, 54)
        Me.cmdFuentes.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFuentes.Name = "cmdFuentes"
        Me.cmdFuentes.Size = New System.Drawing.Size(84, 25)
        Me.cmdFuentes.TabIndex = 22
        Me.cmdFuentes.Text = "Fuentes"
        Me.cmdFuentes.UseVisualStyleBackColor = True
        '
        'labPxFuente
        '
        Me.labPxFuente.AutoSize = True
        Me.labPxFuente.Location = New System.Drawing.Point(164, 98)
        Me.labPxFuente.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labPxFuente.Name = "labPxFuente"
        Me.labPxFuente.Size = New System.Drawing.Size(22, 17)
        Me.labPxFuente.TabIndex = 21
        Me.labPxFuente.Text = "px"
        '
        'labColorTexto
        '
        Me.labColorTexto.AutoSize = True
        Me.labColorTexto.Location = New System.Drawing.Point(223, 98)
        Me.labColorTexto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labColorTexto.Name = "labColorTexto"
        Me.labColorTexto.Size = New System.Drawing.Size(45, 17)
        Me.labColorTexto.TabIndex = 18
        Me.labColorTexto.Text = "Color:"
        '
        'pictColorTexto
        '
        Me.pictColorTexto.BackColor = System.Drawing.Color.Black
        Me.pictColorTexto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictColorTexto.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pictColorTexto.Location = New System.Drawing.Point(276, 95)
        Me.pictColorTexto.Margin = New System.Windows.Forms.Padding(4)
        Me.pictColorTexto.Name = "pictColorTexto"
        Me.pictColorTexto.Size = New System.Drawing.Size(58, 23)
        Me.pictColorTexto.TabIndex = 16
        Me.pictColorTexto.TabStop = False
        '
        'labTamañoFuente
        '
        Me.labTamañoFuente.AutoSize = True
        Me.labTamañoFuente.Location = New System.Drawing.Point(20, 98)
        Me.labTamañoFuente.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTamañoFuente.Name = "labTamañoFuente"
        Me.labTamañoFuente.Size = New System.Drawing.Size(64, 17)
        Me.labTamañoFuente.TabIndex = 3
        Me.labTamañoFuente.Text = "Tamaño:"
        '
        'labNombreFuente
        '
        Me.labNombreFuente.AutoSize = True
        Me.labNombreFuente.Location = New System.Drawing.Point(24, 59)
        Me.labNombreFuente.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labNombreFuente.Name = "labNombreFuente"
        Me.labNombreFuente.Size = New System.Drawing.Size(56, 17)
        Me.labNombreFuente.TabIndex = 2
        Me.labNombreFuente.Text = "Fuente:"
        '
        'optTipoFuenteb
        '
        Me.optTipoFuenteb.AutoSize = True
        Me.optTipoFuenteb.Location = New System.Drawing.Point(199, 26)
        Me.optTipoFuenteb.Margin = New System.Windows.Forms.Padding(4)
        Me.optTipoFuenteb.Name = "optTipoFuenteb"
        Me.optTipoFuenteb.Size = New System.Drawing.Size(113, 21)
        Me.optTipoFuenteb.TabIndex = 1
        Me.optTipoFuenteb.TabStop = True
        Me.optTipoFuenteb.Text = "Entrar Fuente"
        Me.optTipoFuenteb.UseVisualStyleBackColor = True
        '
        'optTipoFuente
        '
        Me.optTipoFuente.AutoSize = True
        Me.optTipoFuente.Location = New System.Drawing.Point(24, 26)
        Me.optTipoFuente.Margin = New System.Windows.Forms.Padding(4)
        Me.optTipoFuente.Name = "optTipoFuente"
        Me.optTipoFuente.Size = New System.Drawing.Size(137, 21)
        Me.optTipoFuente.TabIndex = 0
        Me.optTipoFuente.TabStop = True
        Me.optTipoFuente.Text = "Fuentes Windows"
        Me.optTipoFuente.UseVisualStyleBackColor = True
        '
        'cTextSizeFuente
        '
        Me.cTextSizeFuente.Location = New System.Drawing.Point(89, 94)
        Me.cTextSizeFuente.Margin = New System.Windows.Forms.Padding(4)
        Me.cTextSizeFuente.Name = "cTextSizeFuente"
        Me.cTextSizeFuente.Size = New System.Drawing.Size(64, 22)
        Me.cTextSizeFuente.TabIndex = 20
        '
        'cTextFuente
        '
        Me.cTextFuente.Location = New System.Drawing.Point(91, 54)
        Me.cTextFuente.Margin = New System.Windows.Forms.Padding(4)
        Me.cTextFuente.Name = "cTextFuente"
        Me.cTextFuente.Size = New System.Drawing.Size(157, 22)
        Me.cTextFuente.TabIndex = 4
        '
        'ComboFontHTML
        '
        Me.ComboFontHTML.FormattingEnabled = True
        Me.ComboFontHTML.Location = New System.Drawing.Point(91, 54)
        Me.ComboFontHTML.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboFontHTML.Name = "ComboFontHTML"
        Me.ComboFontHTML.Size = New System.Drawing.Size(243, 24)
        Me.ComboFontHTML.TabIndex = 19
        '
        'ComboSizeFontHTML
        '
        Me.ComboSizeFontHTML.FormattingEnabled = True
        Me.ComboSizeFontHTML.Location = New System.Drawing.Point(91, 91)
        Me.ComboSizeFontHTML.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboSizeFontHTML.Name = "ComboSizeFontHTML"
        Me.ComboSizeFontHTML.Size = New System.Drawing.Size(88, 24)
        Me.ComboSizeFontHTML.TabIndex = 17
        '
        'FrameCaja
        '
        Me.FrameCaja.Controls.Add(Me.cTextZoomCaja)
        Me.FrameCaja.Controls.Add(Me.LabZoom)
        Me.FrameCaja.Controls.Add(Me.cTextMargenCaja)
        Me.FrameCaja.Controls.Add(Me.comboAlinParrafo)
        Me.FrameCaja.Controls.Add(Me.labParrafoCaja)
        Me.FrameCaja.Controls.Add(Me.labPixMargen)
        Me.FrameCaja.Controls.Add(Me.labMargenCaja)
        Me.FrameCaja.Controls.Add(Me.comboEstiloRecuadro)
        Me.FrameCaja.Controls.Add(Me.comboAnchoRecuadro)
        Me.FrameCaja.Controls.Add(Me.labColorRecuadro)
        Me.FrameCaja.Controls.Add(Me.labEstiloRecuadro)
        Me.FrameCaja.Controls.Add(Me.labAnchoRecuadro)
        Me.FrameCaja.Controls.Add(Me.pictColorRecuadro)
        Me.FrameCaja.Controls.Add(Me.OptRequadre)
        Me.FrameCaja.Location = New System.Drawing.Point(669, 454)
        Me.FrameCaja.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameCaja.Name = "FrameCaja"
        Me.FrameCaja.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameCaja.Size = New System.Drawing.Size(355, 132)
        Me.FrameCaja.TabIndex = 5
        Me.FrameCaja.TabStop = False
        Me.FrameCaja.Text = "Caja"
        '
        'cTextZoomCaja
        '
        Me.cTextZoomCaja.Location = New System.Drawing.Point(256, 97)
        Me.cTextZoomCaja.Margin = New System.Windows.Forms.Padding(4)
        Me.cTextZoomCaja.Name = "cTextZoomCaja"
        Me.cTextZoomCaja.Size = New System.Drawing.Size(55, 22)
        Me.cTextZoomCaja.TabIndex = 27
        '
        'LabZoom
        '
        Me.LabZoom.AutoSize = True
        Me.LabZoom.Location = New System.Drawing.Point(199, 100)
        Me.LabZoom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabZoom.Name = "LabZoom"
        Me.LabZoom.Size = New System.Drawing.Size(48, 17)
        Me.LabZoom.TabIndex = 26
        Me.LabZoom.Text = "Zoom:"
        '
        'cTextMargenCaja
        '
        Me.cTextMargenCaja.Location = New System.Drawing.Point(253, 21)
        Me.cTextMargenCaja.Margin = New System.Windows.Forms.Padding(4)
        Me.cTextMargenCaja.Name = "cTextMargenCaja"
        Me.cTextMargenCaja.Size = New System.Drawing.Size(55, 22)
        Me.cTextMargenCaja.TabIndex = 25
        '
        'comboAlinParrafo
        '
        Me.comboAlinParrafo.FormattingEnabled = True
        Me.comboAlinParrafo.Location = New System.Drawing.Point(201, 66)
        Me.comboAlinParrafo.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAlinParrafo.Name = "comboAlinParrafo"
        Me.comboAlinParrafo.Size = New System.Drawing.Size(129, 24)
        Me.comboAlinParrafo.TabIndex = 24
        '
        'labParrafoCaja
        '
        Me.labParrafoCaja.AutoSize = True
        Me.labParrafoCaja.Location = New System.Drawing.Point(197, 47)
        Me.labParrafoCaja.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labParrafoCaja.Name = "labParrafoCaja"
        Me.labParrafoCaja.Size = New System.Drawing.Size(93, 17)
        Me.labParrafoCaja.TabIndex = 23
        Me.labParrafoCaja.Text = "Alineamiento:"
        '
        'labPixMargen
        '
        Me.labPixMargen.AutoSize = True
        Me.labPixMargen.Location = New System.Drawing.Point(311, 25)
        Me.labPixMargen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labPixMargen.Name = "labPixMargen"
        Me.labPixMargen.Size = New System.Drawing.Size(22, 17)
        Me.labPixMargen.TabIndex = 22
        Me.labPixMargen.Text = "px"
        '
        'labMargenCaja
        '
        Me.labMargenCaja.AutoSize = True
        Me.labMargenCaja.Location = New System.Drawing.Point(197, 25)
        Me.labMargenCaja.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labMargenCaja.Name = "labMargenCaja"
        Me.labMargenCaja.Size = New System.Drawing.Size(60, 17)
        Me.labMargenCaja.TabIndex = 21
        Me.labMargenCaja.Text = "Margen:"
        '
        'comboEstiloRecuadro
        '
        Me.comboEstiloRecuadro.FormattingEnabled = True
        Me.comboEstiloRecuadro.Location = New System.Drawing.Point(81, 69)
        Me.comboEstiloRecuadro.Margin = New System.Windows.Forms.Padding(4)
        Me.comboEstiloRecuadro.Name = "comboEstiloRecuadro"
        Me.comboEstiloRecuadro.Size = New System.Drawing.Size(97, 24)
        Me.comboEstiloRecuadro.TabIndex = 20
        '
        'comboAnchoRecuadro
        '
        Me.comboAnchoRecuadro.FormattingEnabled = True
        Me.comboAnchoRecuadro.Location = New System.Drawing.Point(81, 43)
        Me.comboAnchoRecuadro.Margin = New System.Windows.Forms.Padding(4)
        Me.comboAnchoRecuadro.Name = "comboAnchoRecuadro"
        Me.comboAnchoRecuadro.Size = New System.Drawing.Size(97, 24)
        Me.comboAnchoRecuadro.TabIndex = 19
        '
        'labColorRecuadro
        '
        Me.labColorRecuadro.AutoSize = True
        Me.labColorRecuadro.Location = New System.Drawing.Point(28, 102)
        Me.labColorRecuadro.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labColorRecuadro.Name = "labColorRecuadro"
        Me.labColorRecuadro.Size = New System.Drawing.Size(45, 17)
        Me.labColorRecuadro.TabIndex = 18
        Me.labColorRecuadro.Text = "Color:"
        '
        'labEstiloRecuadro
        '
        Me.labEstiloRecuadro.AutoSize = True
        Me.labEstiloRecuadro.Location = New System.Drawing.Point(27, 74)
        Me.labEstiloRecuadro.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labEstiloRecuadro.Name = "labEstiloRecuadro"
        Me.labEstiloRecuadro.Size = New System.Drawing.Size(46, 17)
        Me.labEstiloRecuadro.TabIndex = 17
        Me.labEstiloRecuadro.Text = "Estilo:"
        '
        'labAnchoRecuadro
        '
        Me.labAnchoRecuadro.AutoSize = True
        Me.labAnchoRecuadro.Location = New System.Drawing.Point(24, 48)
        Me.labAnchoRecuadro.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAnchoRecuadro.Name = "labAnchoRecuadro"
        Me.labAnchoRecuadro.Size = New System.Drawing.Size(52, 17)
        Me.labAnchoRecuadro.TabIndex = 16
        Me.labAnchoRecuadro.Text = "Ancho:"
        '
        'pictColorRecuadro
        '
        Me.pictColorRecuadro.BackColor = System.Drawing.Color.White
        Me.pictColorRecuadro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictColorRecuadro.Cursor = System.Windows.Forms.Cursors.Cross
        Me.pictColorRecuadro.Location = New System.Drawing.Point(81, 101)
        Me.pictColorRecuadro.Margin = New System.Windows.Forms.Padding(4)
        Me.pictColorRecuadro.Name = "pictColorRecuadro"
        Me.pictColorRecuadro.Size = New System.Drawing.Size(98, 18)
        Me.pictColorRecuadro.TabIndex = 15
        Me.pictColorRecuadro.TabStop = False
        '
        'OptRequadre
        '
        Me.OptRequadre.AutoSize = True
        Me.OptRequadre.Location = New System.Drawing.Point(17, 23)
        Me.OptRequadre.Margin = New System.Windows.Forms.Padding(4)
        Me.OptRequadre.Name = "OptRequadre"
        Me.OptRequadre.Size = New System.Drawing.Size(65, 21)
        Me.OptRequadre.TabIndex = 0
        Me.OptRequadre.Text = "Borde"
        Me.OptRequadre.UseVisualStyleBackColor = True
        '
        'cmdSortir
        '
        Me.cmdSortir.Location = New System.Drawing.Point(935, 594)
        Me.cmdSortir.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSortir.Name = "cmdSortir"
        Me.cmdSortir.Size = New System.Drawing.Size(88, 31)
        Me.cmdSortir.TabIndex = 6
        Me.cmdSortir.Text = "Cerrar"
        Me.cmdSortir.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(840, 594)
        Me.cmdCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 31)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'SombraWEB
        '
        Me.SombraWEB.BackColor = System.Drawing.Color.Gray
        Me.SombraWEB.Location = New System.Drawing.Point(613, 76)
        Me.SombraWEB.Margin = New System.Windows.Forms.Padding(4)
        Me.SombraWEB.Name = "SombraWEB"
        Me.SombraWEB.Size = New System.Drawing.Size(85, 70)
        Me.SombraWEB.TabIndex = 8
        Me.SombraWEB.TabStop = False
        '
        'ctrlText
        '
        Me.ctrlText.Location = New System.Drawing.Point(68, 82)
        Me.ctrlText.Margin = New System.Windows.Forms.Padding(4)
        Me.ctrlText.Name = "ctrlText"
        Me.ctrlText.Size = New System.Drawing.Size(317, 121)
        Me.ctrlText.TabIndex = 9
        Me.ctrlText.Text = My.Resources.Resources.Examen01
        Me.ctrlText.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.OpcionesToolStripMenuItem, Me.EjemplosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1030, 26)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirEstiloToolStripMenuItem, Me.GuardarEstiloToolStripMenuItem, Me.ToolStripSeparator1, Me.EstiloVacíoToolStripMenuItem, Me.ToolStripSeparator2, Me.CancelarToolStripMenuItem, Me.ToolStripSeparator3, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'AbrirEstiloToolStripMenuItem
        '
        Me.AbrirEstiloToolStripMenuItem.Name = "AbrirEstiloToolStripMenuItem"
        Me.AbrirEstiloToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.AbrirEstiloToolStripMenuItem.Text = "Abrir Estilo..."
        '
        'GuardarEstiloToolStripMenuItem
        '
        Me.GuardarEstiloToolStripMenuItem.Name = "GuardarEstiloToolStripMenuItem"
        Me.GuardarEstiloToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.GuardarEstiloToolStripMenuItem.Text = "Guardar Estilo..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(192, 6)
        '
        'EstiloVacíoToolStripMenuItem
        '
        Me.EstiloVacíoToolStripMenuItem.Name = "EstiloVacíoToolStripMenuItem"
        Me.EstiloVacíoToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.EstiloVacíoToolStripMenuItem.Text = "Estilo Vacío"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(192, 6)
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.CancelarToolStripMenuItem.Text = "Cancelar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(192, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SalirToolStripMenuItem.Text = "Cerrar"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectorToolStripMenuItem, Me.ToolStripSeparator6, Me.UtilizarEfectosParaIE55ToolStripMenuItem})
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Size = New System.Drawing.Size(79, 22)
        Me.OpcionesToolStripMenuItem.Text = "&Opciones"
        '
        'SelectorToolStripMenuItem
        '
        Me.SelectorToolStripMenuItem.Name = "SelectorToolStripMenuItem"
        Me.SelectorToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.SelectorToolStripMenuItem.Text = "Selector"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(256, 6)
        '
        'UtilizarEfectosParaIE55ToolStripMenuItem
        '
        Me.UtilizarEfectosParaIE55ToolStripMenuItem.Checked = True
        Me.UtilizarEfectosParaIE55ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UtilizarEfectosParaIE55ToolStripMenuItem.Name = "UtilizarEfectosParaIE55ToolStripMenuItem"
        Me.UtilizarEfectosParaIE55ToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.UtilizarEfectosParaIE55ToolStripMenuItem.Text = "Utilizar efectos para IE5.5"
        '
        'EjemplosToolStripMenuItem
        '
        Me.EjemplosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ejemplo1ToolStripMenuItem, Me.Ejemplo2ToolStripMenuItem, Me.Ejemplo3ToolStripMenuItem, Me.Ejemplo4ToolStripMenuItem, Me.Ejemplo5ToolStripMenuItem, Me.Ejemplo6ToolStripMenuItem, Me.Ejemplo7ToolStripMenuItem, Me.Ejemplo8ToolStripMenuItem, Me.Ejemplo9ToolStripMenuItem, Me.Ejemplo10ToolStripMenuItem})
        Me.EjemplosToolStripMenuItem.Name = "EjemplosToolStripMenuItem"
        Me.EjemplosToolStripMenuItem.Size = New System.Drawing.Size(78, 22)
        Me.EjemplosToolStripMenuItem.Text = "&Ejemplos"
        '
        'Ejemplo1ToolStripMenuItem
        '
        Me.Ejemplo1ToolStripMenuItem.Name = "Ejemplo1ToolStripMenuItem"
        Me.Ejemplo1ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo1ToolStripMenuItem.Text = "Ejemplo 1"
        '
        'Ejemplo2ToolStripMenuItem
        '
        Me.Ejemplo2ToolStripMenuItem.Name = "Ejemplo2ToolStripMenuItem"
        Me.Ejemplo2ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo2ToolStripMenuItem.Text = "Ejemplo 2"
        '
        'Ejemplo3ToolStripMenuItem
        '
        Me.Ejemplo3ToolStripMenuItem.Name = "Ejemplo3ToolStripMenuItem"
        Me.Ejemplo3ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo3ToolStripMenuItem.Text = "Ejemplo 3"
        '
        'Ejemplo4ToolStripMenuItem
        '
        Me.Ejemplo4ToolStripMenuItem.Name = "Ejemplo4ToolStripMenuItem"
        Me.Ejemplo4ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo4ToolStripMenuItem.Text = "Ejemplo 4"
        '
        'Ejemplo5ToolStripMenuItem
        '
        Me.Ejemplo5ToolStripMenuItem.Name = "Ejemplo5ToolStripMenuItem"
        Me.Ejemplo5ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo5ToolStripMenuItem.Text = "Ejemplo 5"
        '
        'Ejemplo6ToolStripMenuItem
        '
        Me.Ejemplo6ToolStripMenuItem.Name = "Ejemplo6ToolStripMenuItem"
        Me.Ejemplo6ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo6ToolStripMenuItem.Text = "Ejemplo 6"
        '
        'Ejemplo7ToolStripMenuItem
        '
        Me.Ejemplo7ToolStripMenuItem.Name = "Ejemplo7ToolStripMenuItem"
        Me.Ejemplo7ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo7ToolStripMenuItem.Text = "Ejemplo 7"
        '
        'Ejemplo8ToolStripMenuItem
        '
        Me.Ejemplo8ToolStripMenuItem.Name = "Ejemplo8ToolStripMenuItem"
        Me.Ejemplo8ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo8ToolStripMenuItem.Text = "Ejemplo 8"
        '
        'Ejemplo9ToolStripMenuItem
        '
        Me.Ejemplo9ToolStripMenuItem.Name = "Ejemplo9ToolStripMenuItem"
        Me.Ejemplo9ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo9ToolStripMenuItem.Text = "Ejemplo 9"
        '
        'Ejemplo10ToolStripMenuItem
        '
        Me.Ejemplo10ToolStripMenuItem.Name = "Ejemplo10ToolStripMenuItem"
        Me.Ejemplo10ToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.Ejemplo10ToolStripMenuItem.Text = "Ejemplo 10"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(741, 602)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(48, 17)
        Me.LinkLabel1.TabIndex = 41
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'frmEditorEstilosCSS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 631)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ctrlText)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdSortir)
        Me.Controls.Add(Me.FrameImgFondo)
        Me.Controls.Add(Me.FrameCaja)
        Me.Controls.Add(Me.FrameFiltros)
        Me.Controls.Add(Me.FrameTexto)
        Me.Controls.Add(Me.comboElemento)
        Me.Controls.Add(Me.WebProba)
        Me.Controls.Add(Me.SombraWEB)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditorEstilosCSS"
        Me.ShowInTaskbar = False
        Me.Text = "Editor Estilos"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.FrameFiltros.ResumeLayout(False)
        Me.picShadow.ResumeLayout(False)
        Me.picShadow.PerformLayout()
        CType(Me.picColorShadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picGradiente.ResumeLayout(False)
        Me.picGradiente.PerformLayout()
        CType(Me.picColorGradFin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picColorGradIni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picGlow.ResumeLayout(False)
        Me.picGlow.PerformLayout()
        CType(Me.picColorGlow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picDropShadow.ResumeLayout(False)
        Me.picDropShadow.PerformLayout()
        CType(Me.picColorDropShadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picBlur40.ResumeLayout(False)
        Me.picBlur40.PerformLayout()
        Me.picBlur55.ResumeLayout(False)
        Me.picBlur55.PerformLayout()
        Me.picAlpha.ResumeLayout(False)
        Me.picAlpha.PerformLayout()
        Me.picChroma.ResumeLayout(False)
        Me.picChroma.PerformLayout()
        CType(Me.picColorChroma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picWave.ResumeLayout(False)
        Me.picWave.PerformLayout()
        Me.FrameImgFondo.ResumeLayout(False)
        Me.FrameImgFondo.PerformLayout()
        CType(Me.cmdObrirGrafFons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdObrirGrafUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictColorFons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picGrafFons.ResumeLayout(False)
        CType(Me.imgGrafFons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picFondoProg.ResumeLayout(False)
        CType(Me.imgFondoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFondo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFondob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameTexto.ResumeLayout(False)
        Me.FrameTexto.PerformLayout()
        CType(Me.pictColorTexto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameCaja.ResumeLayout(False)
        Me.FrameCaja.PerformLayout()
        CType(Me.pictColorRecuadro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SombraWEB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
