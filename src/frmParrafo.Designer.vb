<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParrafo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboAlign = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboSangriaDer = New System.Windows.Forms.ComboBox
        Me.txtSangriaDer = New System.Windows.Forms.TextBox
        Me.ComboSangriaIzq = New System.Windows.Forms.ComboBox
        Me.txtSangriaIzq = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboIndent = New System.Windows.Forms.ComboBox
        Me.txtIndent = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboWhiteSP = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboWordSpacing = New System.Windows.Forms.ComboBox
        Me.txtWordSpacing = New System.Windows.Forms.TextBox
        Me.ComboLetterSpacing = New System.Windows.Forms.ComboBox
        Me.txtLetterSpacing = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboInterLinea = New System.Windows.Forms.ComboBox
        Me.txtInterLineado = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboSPPosterior = New System.Windows.Forms.ComboBox
        Me.txtSPPosterior = New System.Windows.Forms.TextBox
        Me.ComboSPAnterior = New System.Windows.Forms.ComboBox
        Me.txtSPAnterior = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ComboPageBreakAfter = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ComboPageBreakBefore = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.webVista = New System.Windows.Forms.WebBrowser
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VistaPreviaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Button3 = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ComboTransforma = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.pictColor = New System.Windows.Forms.PictureBox
        Me.txtColorFont = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ComboFontMida = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ComboFontPeso = New System.Windows.Forms.ComboBox
        Me.ComboFontStyle = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdFuente = New System.Windows.Forms.Button
        Me.txtSizeFont = New System.Windows.Forms.TextBox
        Me.txtFuente = New System.Windows.Forms.TextBox
        Me.ComboSizeFont = New System.Windows.Forms.ComboBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.pictColor1L = New System.Windows.Forms.PictureBox
        Me.txtColorFont1L = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.ComboFontMida1L = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboFontPeso1L = New System.Windows.Forms.ComboBox
        Me.ComboFontStyle1L = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmdFuente1L = New System.Windows.Forms.Button
        Me.txtSizeFont1L = New System.Windows.Forms.TextBox
        Me.txtFuente1L = New System.Windows.Forms.TextBox
        Me.ComboSizeFont1L = New System.Windows.Forms.ComboBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.pictColor2L = New System.Windows.Forms.PictureBox
        Me.txtColorFont2L = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboFontMida2L = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboFontPeso2L = New System.Windows.Forms.ComboBox
        Me.ComboFontStyle2L = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmdFuente2L = New System.Windows.Forms.Button
        Me.txtSizeFont2L = New System.Windows.Forms.TextBox
        Me.txtFuente2L = New System.Windows.Forms.TextBox
        Me.ComboSizeFont2L = New System.Windows.Forms.ComboBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.ComboFloat = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pictColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.pictColor1L, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.pictColor2L, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Alineación:"
        '
        'ComboAlign
        '
        Me.ComboAlign.AccessibleName = "Alineación del párrafo"
        Me.ComboAlign.FormattingEnabled = True
        Me.ComboAlign.Location = New System.Drawing.Point(90, 12)
        Me.ComboAlign.Name = "ComboAlign"
        Me.ComboAlign.Size = New System.Drawing.Size(87, 21)
        Me.ComboAlign.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboSangriaDer)
        Me.GroupBox1.Controls.Add(Me.txtSangriaDer)
        Me.GroupBox1.Controls.Add(Me.ComboSangriaIzq)
        Me.GroupBox1.Controls.Add(Me.txtSangriaIzq)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboIndent)
        Me.GroupBox1.Controls.Add(Me.txtIndent)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 109)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sangría"
        '
        'ComboSangriaDer
        '
        Me.ComboSangriaDer.AccessibleName = "unidades"
        Me.ComboSangriaDer.FormattingEnabled = True
        Me.ComboSangriaDer.Location = New System.Drawing.Point(131, 80)
        Me.ComboSangriaDer.Name = "ComboSangriaDer"
        Me.ComboSangriaDer.Size = New System.Drawing.Size(48, 21)
        Me.ComboSangriaDer.TabIndex = 8
        '
        'txtSangriaDer
        '
        Me.txtSangriaDer.AccessibleName = "Margen de la derecha"
        Me.txtSangriaDer.Location = New System.Drawing.Point(76, 81)
        Me.txtSangriaDer.Name = "txtSangriaDer"
        Me.txtSangriaDer.Size = New System.Drawing.Size(49, 20)
        Me.txtSangriaDer.TabIndex = 7
        '
        'ComboSangriaIzq
        '
        Me.ComboSangriaIzq.AccessibleName = "unidades"
        Me.ComboSangriaIzq.FormattingEnabled = True
        Me.ComboSangriaIzq.Location = New System.Drawing.Point(131, 53)
        Me.ComboSangriaIzq.Name = "ComboSangriaIzq"
        Me.ComboSangriaIzq.Size = New System.Drawing.Size(48, 21)
        Me.ComboSangriaIzq.TabIndex = 6
        '
        'txtSangriaIzq
        '
        Me.txtSangriaIzq.AccessibleName = "Margen de la izquierda"
        Me.txtSangriaIzq.Location = New System.Drawing.Point(76, 54)
        Me.txtSangriaIzq.Name = "txtSangriaIzq"
        Me.txtSangriaIzq.Size = New System.Drawing.Size(49, 20)
        Me.txtSangriaIzq.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Derecha:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Izquierda:"
        '
        'ComboIndent
        '
        Me.ComboIndent.AccessibleName = "unidades"
        Me.ComboIndent.FormattingEnabled = True
        Me.ComboIndent.Location = New System.Drawing.Point(154, 19)
        Me.ComboIndent.Name = "ComboIndent"
        Me.ComboIndent.Size = New System.Drawing.Size(48, 21)
        Me.ComboIndent.TabIndex = 2
        '
        'txtIndent
        '
        Me.txtIndent.AccessibleName = "Sangría de la primera línea"
        Me.txtIndent.Location = New System.Drawing.Point(99, 20)
        Me.txtIndent.Name = "txtIndent"
        Me.txtIndent.Size = New System.Drawing.Size(49, 20)
        Me.txtIndent.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Primera Línea:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboWhiteSP)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ComboWordSpacing)
        Me.GroupBox2.Controls.Add(Me.txtWordSpacing)
        Me.GroupBox2.Controls.Add(Me.ComboLetterSpacing)
        Me.GroupBox2.Controls.Add(Me.txtLetterSpacing)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.ComboInterLinea)
        Me.GroupBox2.Controls.Add(Me.txtInterLineado)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ComboSPPosterior)
        Me.GroupBox2.Controls.Add(Me.txtSPPosterior)
        Me.GroupBox2.Controls.Add(Me.ComboSPAnterior)
        Me.GroupBox2.Controls.Add(Me.txtSPAnterior)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 227)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Espaciado"
        '
        'ComboWhiteSP
        '
        Me.ComboWhiteSP.AccessibleName = "Como tratar los espacios en blanco"
        Me.ComboWhiteSP.FormattingEnabled = True
        Me.ComboWhiteSP.Location = New System.Drawing.Point(131, 197)
        Me.ComboWhiteSP.Name = "ComboWhiteSP"
        Me.ComboWhiteSP.Size = New System.Drawing.Size(74, 21)
        Me.ComboWhiteSP.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Espacios en blanco:"
        '
        'ComboWordSpacing
        '
        Me.ComboWordSpacing.AccessibleName = "Unidades"
        Me.ComboWordSpacing.FormattingEnabled = True
        Me.ComboWordSpacing.Location = New System.Drawing.Point(199, 161)
        Me.ComboWordSpacing.Name = "ComboWordSpacing"
        Me.ComboWordSpacing.Size = New System.Drawing.Size(48, 21)
        Me.ComboWordSpacing.TabIndex = 17
        '
        'txtWordSpacing
        '
        Me.txtWordSpacing.AccessibleName = "Espacio entre palabras"
        Me.txtWordSpacing.Location = New System.Drawing.Point(144, 162)
        Me.txtWordSpacing.Name = "txtWordSpacing"
        Me.txtWordSpacing.Size = New System.Drawing.Size(49, 20)
        Me.txtWordSpacing.TabIndex = 16
        '
        'ComboLetterSpacing
        '
        Me.ComboLetterSpacing.AccessibleName = "Unidades"
        Me.ComboLetterSpacing.FormattingEnabled = True
        Me.ComboLetterSpacing.Location = New System.Drawing.Point(199, 134)
        Me.ComboLetterSpacing.Name = "ComboLetterSpacing"
        Me.ComboLetterSpacing.Size = New System.Drawing.Size(48, 21)
        Me.ComboLetterSpacing.TabIndex = 15
        '
        'txtLetterSpacing
        '
        Me.txtLetterSpacing.AccessibleName = "Espacio entre letras"
        Me.txtLetterSpacing.Location = New System.Drawing.Point(144, 135)
        Me.txtLetterSpacing.Name = "txtLetterSpacing"
        Me.txtLetterSpacing.Size = New System.Drawing.Size(49, 20)
        Me.txtLetterSpacing.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 165)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(119, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Espacio entre Palabras:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Espacio entre Letras:"
        '
        'ComboInterLinea
        '
        Me.ComboInterLinea.AccessibleName = "Valores de Interlineado"
        Me.ComboInterLinea.FormattingEnabled = True
        Me.ComboInterLinea.Location = New System.Drawing.Point(145, 96)
        Me.ComboInterLinea.Name = "ComboInterLinea"
        Me.ComboInterLinea.Size = New System.Drawing.Size(74, 21)
        Me.ComboInterLinea.TabIndex = 11
        '
        'txtInterLineado
        '
        Me.txtInterLineado.AccessibleName = "Interlineado"
        Me.txtInterLineado.Location = New System.Drawing.Point(90, 97)
        Me.txtInterLineado.Name = "txtInterLineado"
        Me.txtInterLineado.Size = New System.Drawing.Size(49, 20)
        Me.txtInterLineado.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Interlineado:"
        '
        'ComboSPPosterior
        '
        Me.ComboSPPosterior.AccessibleName = "unidades"
        Me.ComboSPPosterior.FormattingEnabled = True
        Me.ComboSPPosterior.Location = New System.Drawing.Point(131, 55)
        Me.ComboSPPosterior.Name = "ComboSPPosterior"
        Me.ComboSPPosterior.Size = New System.Drawing.Size(48, 21)
        Me.ComboSPPosterior.TabIndex = 8
        '
        'txtSPPosterior
        '
        Me.txtSPPosterior.AccessibleName = "Margen posterior al párrafo"
        Me.txtSPPosterior.Location = New System.Drawing.Point(76, 56)
        Me.txtSPPosterior.Name = "txtSPPosterior"
        Me.txtSPPosterior.Size = New System.Drawing.Size(49, 20)
        Me.txtSPPosterior.TabIndex = 7
        '
        'ComboSPAnterior
        '
        Me.ComboSPAnterior.AccessibleName = "unidades"
        Me.ComboSPAnterior.FormattingEnabled = True
        Me.ComboSPAnterior.Location = New System.Drawing.Point(131, 28)
        Me.ComboSPAnterior.Name = "ComboSPAnterior"
        Me.ComboSPAnterior.Size = New System.Drawing.Size(48, 21)
        Me.ComboSPAnterior.TabIndex = 6
        '
        'txtSPAnterior
        '
        Me.txtSPAnterior.AccessibleName = "Margen anterior al párrafo"
        Me.txtSPAnterior.Location = New System.Drawing.Point(76, 29)
        Me.txtSPAnterior.Name = "txtSPAnterior"
        Me.txtSPAnterior.Size = New System.Drawing.Size(49, 20)
        Me.txtSPAnterior.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Posterior:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Anterior:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboPageBreakAfter)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.ComboPageBreakBefore)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 394)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(259, 94)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Imprimir"
        '
        'ComboPageBreakAfter
        '
        Me.ComboPageBreakAfter.AccessibleName = "Salto de página al imprimir. Después."
        Me.ComboPageBreakAfter.FormattingEnabled = True
        Me.ComboPageBreakAfter.Location = New System.Drawing.Point(145, 61)
        Me.ComboPageBreakAfter.Name = "ComboPageBreakAfter"
        Me.ComboPageBreakAfter.Size = New System.Drawing.Size(73, 21)
        Me.ComboPageBreakAfter.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Salto de página después:"
        '
        'ComboPageBreakBefore
        '
        Me.ComboPageBreakBefore.AccessibleName = "Salto de página al imprimir. Antes."
        Me.ComboPageBreakBefore.FormattingEnabled = True
        Me.ComboPageBreakBefore.Location = New System.Drawing.Point(145, 33)
        Me.ComboPageBreakBefore.Name = "ComboPageBreakBefore"
        Me.ComboPageBreakBefore.Size = New System.Drawing.Size(73, 21)
        Me.ComboPageBreakBefore.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Salto de página antes:"
        '
        'Button1
        '
        Me.Button1.AccessibleName = "Aceptar. Salir e insertar el código."
        Me.Button1.Location = New System.Drawing.Point(689, 494)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 22)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 494)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 22)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'webVista
        '
        Me.webVista.AccessibleName = "Vista de Ejempo"
        Me.webVista.ContextMenuStrip = Me.ContextMenuStrip1
        Me.webVista.IsWebBrowserContextMenuEnabled = False
        Me.webVista.Location = New System.Drawing.Point(279, 9)
        Me.webVista.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webVista.Name = "webVista"
        Me.webVista.Size = New System.Drawing.Size(484, 241)
        Me.webVista.TabIndex = 7
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VistaPreviaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(142, 26)
        '
        'VistaPreviaToolStripMenuItem
        '
        Me.VistaPreviaToolStripMenuItem.Name = "VistaPreviaToolStripMenuItem"
        Me.VistaPreviaToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.VistaPreviaToolStripMenuItem.Text = "Vista Previa"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(611, 494)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 22)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Vista Previa"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboTransforma)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.pictColor)
        Me.GroupBox4.Controls.Add(Me.txtColorFont)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.ComboFontMida)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.ComboFontPeso)
        Me.GroupBox4.Controls.Add(Me.ComboFontStyle)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.cmdFuente)
        Me.GroupBox4.Controls.Add(Me.txtSizeFont)
        Me.GroupBox4.Controls.Add(Me.txtFuente)
        Me.GroupBox4.Controls.Add(Me.ComboSizeFont)
        Me.GroupBox4.Location = New System.Drawing.Point(279, 256)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(239, 139)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Fuente"
        '
        'ComboTransforma
        '
        Me.ComboTransforma.AccessibleName = "Transformar la fuente"
        Me.ComboTransforma.FormattingEnabled = True
        Me.ComboTransforma.Location = New System.Drawing.Point(81, 112)
        Me.ComboTransforma.Name = "ComboTransforma"
        Me.ComboTransforma.Size = New System.Drawing.Size(80, 21)
        Me.ComboTransforma.TabIndex = 26
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 114)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 13)
        Me.Label25.TabIndex = 25
        Me.Label25.Text = "Transforma:"
        '
        'pictColor
        '
        Me.pictColor.AccessibleName = "Seleccionar Color de la fuente"
        Me.pictColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictColor.Location = New System.Drawing.Point(38, 54)
        Me.pictColor.Name = "pictColor"
        Me.pictColor.Size = New System.Drawing.Size(19, 18)
        Me.pictColor.TabIndex = 24
        Me.pictColor.TabStop = False
        '
        'txtColorFont
        '
        Me.txtColorFont.AccessibleName = "Código RGB del coor de la fuente"
        Me.txtColorFont.Location = New System.Drawing.Point(64, 53)
        Me.txtColorFont.Name = "txtColorFont"
        Me.txtColorFont.Size = New System.Drawing.Size(48, 20)
        Me.txtColorFont.TabIndex = 23
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Color:"
        '
        'ComboFontMida
        '
        Me.ComboFontMida.AccessibleName = "Tamaño de la fuente"
        Me.ComboFontMida.FormattingEnabled = True
        Me.ComboFontMida.Location = New System.Drawing.Point(167, 53)
        Me.ComboFontMida.Name = "ComboFontMida"
        Me.ComboFontMida.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontMida.TabIndex = 21
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(118, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Tamaño:"
        '
        'ComboFontPeso
        '
        Me.ComboFontPeso.AccessibleName = "Peso de la fuente"
        Me.ComboFontPeso.FormattingEnabled = True
        Me.ComboFontPeso.Location = New System.Drawing.Point(167, 79)
        Me.ComboFontPeso.Name = "ComboFontPeso"
        Me.ComboFontPeso.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontPeso.TabIndex = 19
        '
        'ComboFontStyle
        '
        Me.ComboFontStyle.AccessibleName = "Estilo de la fuente"
        Me.ComboFontStyle.FormattingEnabled = True
        Me.ComboFontStyle.Location = New System.Drawing.Point(48, 79)
        Me.ComboFontStyle.Name = "ComboFontStyle"
        Me.ComboFontStyle.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontStyle.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(127, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Peso:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Estilo:"
        '
        'cmdFuente
        '
        Me.cmdFuente.AccessibleName = "Fuente del párrafo"
        Me.cmdFuente.Location = New System.Drawing.Point(6, 25)
        Me.cmdFuente.Name = "cmdFuente"
        Me.cmdFuente.Size = New System.Drawing.Size(52, 22)
        Me.cmdFuente.TabIndex = 15
        Me.cmdFuente.Text = "Fuente"
        Me.cmdFuente.UseVisualStyleBackColor = True
        '
        'txtSizeFont
        '
        Me.txtSizeFont.AccessibleName = "Font Size"
        Me.txtSizeFont.Location = New System.Drawing.Point(152, 27)
        Me.txtSizeFont.Name = "txtSizeFont"
        Me.txtSizeFont.Size = New System.Drawing.Size(25, 20)
        Me.txtSizeFont.TabIndex = 14
        '
        'txtFuente
        '
        Me.txtFuente.AccessibleName = "Font Family"
        Me.txtFuente.Location = New System.Drawing.Point(64, 27)
        Me.txtFuente.Name = "txtFuente"
        Me.txtFuente.Size = New System.Drawing.Size(82, 20)
        Me.txtFuente.TabIndex = 13
        '
        'ComboSizeFont
        '
        Me.ComboSizeFont.AccessibleName = "Units"
        Me.ComboSizeFont.FormattingEnabled = True
        Me.ComboSizeFont.Location = New System.Drawing.Point(183, 27)
        Me.ComboSizeFont.Name = "ComboSizeFont"
        Me.ComboSizeFont.Size = New System.Drawing.Size(48, 21)
        Me.ComboSizeFont.TabIndex = 12
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.pictColor1L)
        Me.GroupBox5.Controls.Add(Me.txtColorFont1L)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.ComboFontMida1L)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.ComboFontPeso1L)
        Me.GroupBox5.Controls.Add(Me.ComboFontStyle1L)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.cmdFuente1L)
        Me.GroupBox5.Controls.Add(Me.txtSizeFont1L)
        Me.GroupBox5.Controls.Add(Me.txtFuente1L)
        Me.GroupBox5.Controls.Add(Me.ComboSizeFont1L)
        Me.GroupBox5.Location = New System.Drawing.Point(279, 401)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(239, 108)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Primera Línea"
        '
        'pictColor1L
        '
        Me.pictColor1L.AccessibleName = "Seleccionar Color de la fuente"
        Me.pictColor1L.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictColor1L.Location = New System.Drawing.Point(38, 53)
        Me.pictColor1L.Name = "pictColor1L"
        Me.pictColor1L.Size = New System.Drawing.Size(19, 18)
        Me.pictColor1L.TabIndex = 24
        Me.pictColor1L.TabStop = False
        '
        'txtColorFont1L
        '
        Me.txtColorFont1L.AccessibleName = "Código RGB del coor de la fuente"
        Me.txtColorFont1L.Location = New System.Drawing.Point(64, 52)
        Me.txtColorFont1L.Name = "txtColorFont1L"
        Me.txtColorFont1L.Size = New System.Drawing.Size(48, 20)
        Me.txtColorFont1L.TabIndex = 23
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Color:"
        '
        'ComboFontMida1L
        '
        Me.ComboFontMida1L.AccessibleName = "Tamaño de la fuente"
        Me.ComboFontMida1L.FormattingEnabled = True
        Me.ComboFontMida1L.Location = New System.Drawing.Point(167, 52)
        Me.ComboFontMida1L.Name = "ComboFontMida1L"
        Me.ComboFontMida1L.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontMida1L.TabIndex = 21
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(118, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "Tamaño:"
        '
        'ComboFontPeso1L
        '
        Me.ComboFontPeso1L.AccessibleName = "Peso de la fuente"
        Me.ComboFontPeso1L.FormattingEnabled = True
        Me.ComboFontPeso1L.Location = New System.Drawing.Point(167, 78)
        Me.ComboFontPeso1L.Name = "ComboFontPeso1L"
        Me.ComboFontPeso1L.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontPeso1L.TabIndex = 19
        '
        'ComboFontStyle1L
        '
        Me.ComboFontStyle1L.AccessibleName = "Estilo de la fuente"
        Me.ComboFontStyle1L.FormattingEnabled = True
        Me.ComboFontStyle1L.Location = New System.Drawing.Point(48, 78)
        Me.ComboFontStyle1L.Name = "ComboFontStyle1L"
        Me.ComboFontStyle1L.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontStyle1L.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(127, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Peso:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 82)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Estilo:"
        '
        'cmdFuente1L
        '
        Me.cmdFuente1L.AccessibleName = "Fuente de la primera línea"
        Me.cmdFuente1L.Location = New System.Drawing.Point(6, 24)
        Me.cmdFuente1L.Name = "cmdFuente1L"
        Me.cmdFuente1L.Size = New System.Drawing.Size(52, 22)
        Me.cmdFuente1L.TabIndex = 15
        Me.cmdFuente1L.Text = "Fuente"
        Me.cmdFuente1L.UseVisualStyleBackColor = True
        '
        'txtSizeFont1L
        '
        Me.txtSizeFont1L.AccessibleName = "Font Size"
        Me.txtSizeFont1L.Location = New System.Drawing.Point(152, 26)
        Me.txtSizeFont1L.Name = "txtSizeFont1L"
        Me.txtSizeFont1L.Size = New System.Drawing.Size(25, 20)
        Me.txtSizeFont1L.TabIndex = 14
        '
        'txtFuente1L
        '
        Me.txtFuente1L.AccessibleName = "Font Family"
        Me.txtFuente1L.Location = New System.Drawing.Point(64, 26)
        Me.txtFuente1L.Name = "txtFuente1L"
        Me.txtFuente1L.Size = New System.Drawing.Size(82, 20)
        Me.txtFuente1L.TabIndex = 13
        '
        'ComboSizeFont1L
        '
        Me.ComboSizeFont1L.AccessibleName = "Units"
        Me.ComboSizeFont1L.FormattingEnabled = True
        Me.ComboSizeFont1L.Location = New System.Drawing.Point(183, 26)
        Me.ComboSizeFont1L.Name = "ComboSizeFont1L"
        Me.ComboSizeFont1L.Size = New System.Drawing.Size(48, 21)
        Me.ComboSizeFont1L.TabIndex = 12
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboFloat)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.pictColor2L)
        Me.GroupBox6.Controls.Add(Me.txtColorFont2L)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.ComboFontMida2L)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.ComboFontPeso2L)
        Me.GroupBox6.Controls.Add(Me.ComboFontStyle2L)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.cmdFuente2L)
        Me.GroupBox6.Controls.Add(Me.txtSizeFont2L)
        Me.GroupBox6.Controls.Add(Me.txtFuente2L)
        Me.GroupBox6.Controls.Add(Me.ComboSizeFont2L)
        Me.GroupBox6.Location = New System.Drawing.Point(524, 298)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(239, 150)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Primera Letra"
        '
        'pictColor2L
        '
        Me.pictColor2L.AccessibleName = "Seleccionar Color de la fuente"
        Me.pictColor2L.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pictColor2L.Location = New System.Drawing.Point(38, 52)
        Me.pictColor2L.Name = "pictColor2L"
        Me.pictColor2L.Size = New System.Drawing.Size(19, 18)
        Me.pictColor2L.TabIndex = 24
        Me.pictColor2L.TabStop = False
        '
        'txtColorFont2L
        '
        Me.txtColorFont2L.AccessibleName = "Código RGB del coor de la fuente"
        Me.txtColorFont2L.Location = New System.Drawing.Point(64, 51)
        Me.txtColorFont2L.Name = "txtColorFont2L"
        Me.txtColorFont2L.Size = New System.Drawing.Size(48, 20)
        Me.txtColorFont2L.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 55)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Color:"
        '
        'ComboFontMida2L
        '
        Me.ComboFontMida2L.AccessibleName = "Tamaño de la fuente"
        Me.ComboFontMida2L.FormattingEnabled = True
        Me.ComboFontMida2L.Location = New System.Drawing.Point(167, 51)
        Me.ComboFontMida2L.Name = "ComboFontMida2L"
        Me.ComboFontMida2L.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontMida2L.TabIndex = 21
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(118, 55)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Tamaño:"
        '
        'ComboFontPeso2L
        '
        Me.ComboFontPeso2L.AccessibleName = "Peso de la fuente"
        Me.ComboFontPeso2L.FormattingEnabled = True
        Me.ComboFontPeso2L.Location = New System.Drawing.Point(167, 77)
        Me.ComboFontPeso2L.Name = "ComboFontPeso2L"
        Me.ComboFontPeso2L.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontPeso2L.TabIndex = 19
        '
        'ComboFontStyle2L
        '
        Me.ComboFontStyle2L.AccessibleName = "Estilo de la fuente"
        Me.ComboFontStyle2L.FormattingEnabled = True
        Me.ComboFontStyle2L.Location = New System.Drawing.Point(48, 77)
        Me.ComboFontStyle2L.Name = "ComboFontStyle2L"
        Me.ComboFontStyle2L.Size = New System.Drawing.Size(64, 21)
        Me.ComboFontStyle2L.TabIndex = 18
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(127, 81)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Peso:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 81)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 13)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Estilo:"
        '
        'cmdFuente2L
        '
        Me.cmdFuente2L.AccessibleName = "Fuente de la primera letra"
        Me.cmdFuente2L.Location = New System.Drawing.Point(6, 23)
        Me.cmdFuente2L.Name = "cmdFuente2L"
        Me.cmdFuente2L.Size = New System.Drawing.Size(52, 22)
        Me.cmdFuente2L.TabIndex = 15
        Me.cmdFuente2L.Text = "Fuente"
        Me.cmdFuente2L.UseVisualStyleBackColor = True
        '
        'txtSizeFont2L
        '
        Me.txtSizeFont2L.AccessibleName = "Font Size"
        Me.txtSizeFont2L.Location = New System.Drawing.Point(152, 25)
        Me.txtSizeFont2L.Name = "txtSizeFont2L"
        Me.txtSizeFont2L.Size = New System.Drawing.Size(25, 20)
        Me.txtSizeFont2L.TabIndex = 14
        '
        'txtFuente2L
        '
        Me.txtFuente2L.AccessibleName = "Font Family"
        Me.txtFuente2L.Location = New System.Drawing.Point(64, 25)
        Me.txtFuente2L.Name = "txtFuente2L"
        Me.txtFuente2L.Size = New System.Drawing.Size(82, 20)
        Me.txtFuente2L.TabIndex = 13
        '
        'ComboSizeFont2L
        '
        Me.ComboSizeFont2L.AccessibleName = "Units"
        Me.ComboSizeFont2L.FormattingEnabled = True
        Me.ComboSizeFont2L.Location = New System.Drawing.Point(183, 25)
        Me.ComboSizeFont2L.Name = "ComboSizeFont2L"
        Me.ComboSizeFont2L.Size = New System.Drawing.Size(48, 21)
        Me.ComboSizeFont2L.TabIndex = 12
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(545, 499)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(37, 13)
        Me.LinkLabel1.TabIndex = 47
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'ComboFloat
        '
        Me.ComboFloat.AccessibleName = "Peso de la fuente"
        Me.ComboFloat.FormattingEnabled = True
        Me.ComboFloat.Location = New System.Drawing.Point(97, 114)
        Me.ComboFloat.Name = "ComboFloat"
        Me.ComboFloat.Size = New System.Drawing.Size(80, 21)
        Me.ComboFloat.TabIndex = 26
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(21, 117)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 13)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Letra Flotante:"
        '
        'frmParrafo
        '
        Me.AccessibleName = "Ventana de formato de párrafo"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 521)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.webVista)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComboAlign)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmParrafo"
        Me.ShowInTaskbar = False
        Me.Text = "Párrafo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pictColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.pictColor1L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.pictColor2L, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboAlign As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIndent As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboIndent As System.Windows.Forms.ComboBox
    Friend WithEvents ComboSangriaDer As System.Windows.Forms.ComboBox
    Friend WithEvents txtSangriaDer As System.Windows.Forms.TextBox
    Friend WithEvents ComboSangriaIzq As System.Windows.Forms.ComboBox
    Friend WithEvents txtSangriaIzq As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboSPPosterior As System.Windows.Forms.ComboBox
    Friend WithEvents txtSPPosterior As System.Windows.Forms.TextBox
    Friend WithEvents ComboSPAnterior As System.Windows.Forms.ComboBox
    Friend WithEvents txtSPAnterior As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboInterLinea As System.Windows.Forms.ComboBox
    Friend WithEvents txtInterLineado As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboWordSpacing As System.Windows.Forms.ComboBox
    Friend WithEvents txtWordSpacing As System.Windows.Forms.TextBox
    Friend WithEvents ComboLetterSpacing As System.Windows.Forms.ComboBox
    Friend WithEvents txtLetterSpacing As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboPageBreakAfter As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboPageBreakBefore As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboWhiteSP As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents webVista As System.Windows.Forms.WebBrowser
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFuente As System.Windows.Forms.Button
    Friend WithEvents txtSizeFont As System.Windows.Forms.TextBox
    Friend WithEvents txtFuente As System.Windows.Forms.TextBox
    Friend WithEvents ComboSizeFont As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFontPeso As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFontStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboFontMida As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pictColor As System.Windows.Forms.PictureBox
    Friend WithEvents txtColorFont As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents pictColor1L As System.Windows.Forms.PictureBox
    Friend WithEvents txtColorFont1L As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboFontMida1L As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboFontPeso1L As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFontStyle1L As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmdFuente1L As System.Windows.Forms.Button
    Friend WithEvents txtSizeFont1L As System.Windows.Forms.TextBox
    Friend WithEvents txtFuente1L As System.Windows.Forms.TextBox
    Friend WithEvents ComboSizeFont1L As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents pictColor2L As System.Windows.Forms.PictureBox
    Friend WithEvents txtColorFont2L As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboFontMida2L As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboFontPeso2L As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFontStyle2L As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmdFuente2L As System.Windows.Forms.Button
    Friend WithEvents txtSizeFont2L As System.Windows.Forms.TextBox
    Friend WithEvents txtFuente2L As System.Windows.Forms.TextBox
    Friend WithEvents ComboSizeFont2L As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTransforma As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VistaPreviaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboFloat As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
