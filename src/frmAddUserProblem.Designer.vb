<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddUserProblem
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.labIMGComent = New System.Windows.Forms.Label
        Me.labIMG = New System.Windows.Forms.Label
        Me.txtIMGComent = New System.Windows.Forms.TextBox
        Me.labQuestion = New System.Windows.Forms.Label
        Me.ComboIMG = New System.Windows.Forms.ComboBox
        Me.txtQuestion = New System.Windows.Forms.TextBox
        Me.labTitulo = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.labTypeq = New System.Windows.Forms.Label
        Me.ComboTypeq = New System.Windows.Forms.ComboBox
        Me.labtxtOPT = New System.Windows.Forms.Label
        Me.txtOPT = New System.Windows.Forms.TextBox
        Me.PanelInputBox = New System.Windows.Forms.Panel
        Me.txtNumDec = New System.Windows.Forms.TextBox
        Me.txtUnits = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRespOK = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelOPT = New System.Windows.Forms.Panel
        Me.txtAnswerC = New System.Windows.Forms.TextBox
        Me.labAnswerD = New System.Windows.Forms.Label
        Me.txtAnswerB = New System.Windows.Forms.TextBox
        Me.labAnswerC = New System.Windows.Forms.Label
        Me.txtAnswerD = New System.Windows.Forms.TextBox
        Me.labAnswerB = New System.Windows.Forms.Label
        Me.txtAnswerA = New System.Windows.Forms.TextBox
        Me.labAnswerA = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.labNoHTMLComent = New System.Windows.Forms.Label
        Me.btnWidgetSolDetallada = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAuthor = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSolHTML = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtError = New System.Windows.Forms.TextBox
        Me.btnGenId = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtId = New System.Windows.Forms.TextBox
        Me.btnCrear = New System.Windows.Forms.Button
        Me.btnFor = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelInputBox.SuspendLayout()
        Me.PanelOPT.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.labIMGComent)
        Me.Panel1.Controls.Add(Me.labIMG)
        Me.Panel1.Controls.Add(Me.txtIMGComent)
        Me.Panel1.Controls.Add(Me.labQuestion)
        Me.Panel1.Controls.Add(Me.ComboIMG)
        Me.Panel1.Controls.Add(Me.txtQuestion)
        Me.Panel1.Controls.Add(Me.labTitulo)
        Me.Panel1.Controls.Add(Me.txtTitle)
        Me.Panel1.Location = New System.Drawing.Point(8, 11)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(613, 382)
        Me.Panel1.TabIndex = 0
        '
        'labIMGComent
        '
        Me.labIMGComent.AutoSize = True
        Me.labIMGComent.Location = New System.Drawing.Point(32, 286)
        Me.labIMGComent.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labIMGComent.Name = "labIMGComent"
        Me.labIMGComent.Size = New System.Drawing.Size(169, 17)
        Me.labIMGComent.TabIndex = 7
        Me.labIMGComent.Text = "Comentario de la imagen:"
        '
        'labIMG
        '
        Me.labIMG.AutoSize = True
        Me.labIMG.Location = New System.Drawing.Point(33, 257)
        Me.labIMG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labIMG.Name = "labIMG"
        Me.labIMG.Size = New System.Drawing.Size(58, 17)
        Me.labIMG.TabIndex = 6
        Me.labIMG.Text = "Imagen:"
        '
        'txtIMGComent
        '
        Me.txtIMGComent.Location = New System.Drawing.Point(28, 306)
        Me.txtIMGComent.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIMGComent.Multiline = True
        Me.txtIMGComent.Name = "txtIMGComent"
        Me.txtIMGComent.Size = New System.Drawing.Size(564, 59)
        Me.txtIMGComent.TabIndex = 5
        '
        'labQuestion
        '
        Me.labQuestion.AutoSize = True
        Me.labQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labQuestion.Location = New System.Drawing.Point(24, 69)
        Me.labQuestion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labQuestion.Name = "labQuestion"
        Me.labQuestion.Size = New System.Drawing.Size(89, 17)
        Me.labQuestion.TabIndex = 4
        Me.labQuestion.Text = "Enunciado:"
        '
        'ComboIMG
        '
        Me.ComboIMG.FormattingEnabled = True
        Me.ComboIMG.Location = New System.Drawing.Point(101, 254)
        Me.ComboIMG.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboIMG.Name = "ComboIMG"
        Me.ComboIMG.Size = New System.Drawing.Size(491, 24)
        Me.ComboIMG.TabIndex = 3
        '
        'txtQuestion
        '
        Me.txtQuestion.Location = New System.Drawing.Point(28, 89)
        Me.txtQuestion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtQuestion.Multiline = True
        Me.txtQuestion.Name = "txtQuestion"
        Me.txtQuestion.Size = New System.Drawing.Size(564, 157)
        Me.txtQuestion.TabIndex = 2
        '
        'labTitulo
        '
        Me.labTitulo.AutoSize = True
        Me.labTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTitulo.Location = New System.Drawing.Point(24, 5)
        Me.labTitulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTitulo.Name = "labTitulo"
        Me.labTitulo.Size = New System.Drawing.Size(54, 17)
        Me.labTitulo.TabIndex = 1
        Me.labTitulo.Text = "Título:"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(28, 26)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(564, 22)
        Me.txtTitle.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtTime)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtValue)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.labTypeq)
        Me.Panel2.Controls.Add(Me.ComboTypeq)
        Me.Panel2.Controls.Add(Me.labtxtOPT)
        Me.Panel2.Controls.Add(Me.txtOPT)
        Me.Panel2.Controls.Add(Me.PanelInputBox)
        Me.Panel2.Controls.Add(Me.PanelOPT)
        Me.Panel2.Location = New System.Drawing.Point(20, 1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(609, 380)
        Me.Panel2.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(331, 348)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "segundos"
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(275, 345)
        Me.txtTime.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTime.MaxLength = 4
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(47, 22)
        Me.txtTime.TabIndex = 24
        Me.txtTime.Text = "300"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(108, 348)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(161, 17)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Tiempo para responder:"
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(275, 310)
        Me.txtValue.Margin = New System.Windows.Forms.Padding(4)
        Me.txtValue.MaxLength = 2
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(35, 22)
        Me.txtValue.TabIndex = 22
        Me.txtValue.Text = "10"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(137, 314)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 17)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Valor del problema:"
        '
        'labTypeq
        '
        Me.labTypeq.AutoSize = True
        Me.labTypeq.Location = New System.Drawing.Point(83, 124)
        Me.labTypeq.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTypeq.Name = "labTypeq"
        Me.labTypeq.Size = New System.Drawing.Size(121, 17)
        Me.labTypeq.TabIndex = 20
        Me.labTypeq.Text = "Tipo de pregunta:"
        '
        'ComboTypeq
        '
        Me.ComboTypeq.FormattingEnabled = True
        Me.ComboTypeq.Location = New System.Drawing.Point(212, 121)
        Me.ComboTypeq.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboTypeq.Name = "ComboTypeq"
        Me.ComboTypeq.Size = New System.Drawing.Size(204, 24)
        Me.ComboTypeq.TabIndex = 19
        '
        'labtxtOPT
        '
        Me.labtxtOPT.AutoSize = True
        Me.labtxtOPT.Location = New System.Drawing.Point(21, 28)
        Me.labtxtOPT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labtxtOPT.Name = "labtxtOPT"
        Me.labtxtOPT.Size = New System.Drawing.Size(257, 17)
        Me.labtxtOPT.TabIndex = 9
        Me.labtxtOPT.Text = "Texto para las opciones de respuestas:"
        '
        'txtOPT
        '
        Me.txtOPT.Location = New System.Drawing.Point(17, 49)
        Me.txtOPT.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOPT.Multiline = True
        Me.txtOPT.Name = "txtOPT"
        Me.txtOPT.Size = New System.Drawing.Size(564, 59)
        Me.txtOPT.TabIndex = 8
        '
        'PanelInputBox
        '
        Me.PanelInputBox.Controls.Add(Me.txtNumDec)
        Me.PanelInputBox.Controls.Add(Me.txtUnits)
        Me.PanelInputBox.Controls.Add(Me.Label1)
        Me.PanelInputBox.Controls.Add(Me.Label2)
        Me.PanelInputBox.Controls.Add(Me.txtRespOK)
        Me.PanelInputBox.Controls.Add(Me.Label3)
        Me.PanelInputBox.Location = New System.Drawing.Point(17, 158)
        Me.PanelInputBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelInputBox.Name = "PanelInputBox"
        Me.PanelInputBox.Size = New System.Drawing.Size(527, 132)
        Me.PanelInputBox.TabIndex = 21
        Me.PanelInputBox.Visible = False
        '
        'txtNumDec
        '
        Me.txtNumDec.Location = New System.Drawing.Point(436, 85)
        Me.txtNumDec.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumDec.MaxLength = 1
        Me.txtNumDec.Name = "txtNumDec"
        Me.txtNumDec.Size = New System.Drawing.Size(35, 22)
        Me.txtNumDec.TabIndex = 20
        Me.txtNumDec.Text = "2"
        '
        'txtUnits
        '
        Me.txtUnits.Location = New System.Drawing.Point(352, 53)
        Me.txtUnits.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.Size = New System.Drawing.Size(119, 22)
        Me.txtUnits.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(305, 89)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 17)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Precisión decimal:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(171, 57)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 17)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Unidades de la respuesta:"
        '
        'txtRespOK
        '
        Me.txtRespOK.Location = New System.Drawing.Point(217, 21)
        Me.txtRespOK.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRespOK.Name = "txtRespOK"
        Me.txtRespOK.Size = New System.Drawing.Size(253, 22)
        Me.txtRespOK.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(47, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(155, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Respuesta correcta:"
        '
        'PanelOPT
        '
        Me.PanelOPT.Controls.Add(Me.txtAnswerC)
        Me.PanelOPT.Controls.Add(Me.labAnswerD)
        Me.PanelOPT.Controls.Add(Me.txtAnswerB)
        Me.PanelOPT.Controls.Add(Me.labAnswerC)
        Me.PanelOPT.Controls.Add(Me.txtAnswerD)
        Me.PanelOPT.Controls.Add(Me.labAnswerB)
        Me.PanelOPT.Controls.Add(Me.txtAnswerA)
        Me.PanelOPT.Controls.Add(Me.labAnswerA)
        Me.PanelOPT.Location = New System.Drawing.Point(25, 154)
        Me.PanelOPT.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelOPT.Name = "PanelOPT"
        Me.PanelOPT.Size = New System.Drawing.Size(537, 150)
        Me.PanelOPT.TabIndex = 18
        '
        'txtAnswerC
        '
        Me.txtAnswerC.Location = New System.Drawing.Point(185, 75)
        Me.txtAnswerC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnswerC.Name = "txtAnswerC"
        Me.txtAnswerC.Size = New System.Drawing.Size(333, 22)
        Me.txtAnswerC.TabIndex = 14
        '
        'labAnswerD
        '
        Me.labAnswerD.AutoSize = True
        Me.labAnswerD.Location = New System.Drawing.Point(15, 111)
        Me.labAnswerD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAnswerD.Name = "labAnswerD"
        Me.labAnswerD.Size = New System.Drawing.Size(159, 17)
        Me.labAnswerD.TabIndex = 17
        Me.labAnswerD.Text = "Respuesta incorrecta 3:"
        '
        'txtAnswerB
        '
        Me.txtAnswerB.Location = New System.Drawing.Point(185, 43)
        Me.txtAnswerB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnswerB.Name = "txtAnswerB"
        Me.txtAnswerB.Size = New System.Drawing.Size(333, 22)
        Me.txtAnswerB.TabIndex = 12
        '
        'labAnswerC
        '
        Me.labAnswerC.AutoSize = True
        Me.labAnswerC.Location = New System.Drawing.Point(15, 79)
        Me.labAnswerC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAnswerC.Name = "labAnswerC"
        Me.labAnswerC.Size = New System.Drawing.Size(159, 17)
        Me.labAnswerC.TabIndex = 15
        Me.labAnswerC.Text = "Respuesta incorrecta 2:"
        '
        'txtAnswerD
        '
        Me.txtAnswerD.Location = New System.Drawing.Point(185, 107)
        Me.txtAnswerD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnswerD.Name = "txtAnswerD"
        Me.txtAnswerD.Size = New System.Drawing.Size(333, 22)
        Me.txtAnswerD.TabIndex = 16
        '
        'labAnswerB
        '
        Me.labAnswerB.AutoSize = True
        Me.labAnswerB.Location = New System.Drawing.Point(15, 47)
        Me.labAnswerB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAnswerB.Name = "labAnswerB"
        Me.labAnswerB.Size = New System.Drawing.Size(159, 17)
        Me.labAnswerB.TabIndex = 13
        Me.labAnswerB.Text = "Respuesta incorrecta 1:"
        '
        'txtAnswerA
        '
        Me.txtAnswerA.Location = New System.Drawing.Point(185, 11)
        Me.txtAnswerA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnswerA.Name = "txtAnswerA"
        Me.txtAnswerA.Size = New System.Drawing.Size(333, 22)
        Me.txtAnswerA.TabIndex = 10
        '
        'labAnswerA
        '
        Me.labAnswerA.AutoSize = True
        Me.labAnswerA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAnswerA.Location = New System.Drawing.Point(15, 15)
        Me.labAnswerA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labAnswerA.Name = "labAnswerA"
        Me.labAnswerA.Size = New System.Drawing.Size(155, 17)
        Me.labAnswerA.TabIndex = 11
        Me.labAnswerA.Text = "Respuesta correcta:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.labNoHTMLComent)
        Me.Panel3.Controls.Add(Me.btnWidgetSolDetallada)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.txtEmail)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtAuthor)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.txtSolHTML)
        Me.Panel3.Location = New System.Drawing.Point(4, 1)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(613, 369)
        Me.Panel3.TabIndex = 2
        '
        'labNoHTMLComent
        '
        Me.labNoHTMLComent.AutoSize = True
        Me.labNoHTMLComent.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNoHTMLComent.Location = New System.Drawing.Point(77, 269)
        Me.labNoHTMLComent.Name = "labNoHTMLComent"
        Me.labNoHTMLComent.Size = New System.Drawing.Size(421, 17)
        Me.labNoHTMLComent.TabIndex = 16
        Me.labNoHTMLComent.Text = "NOTA: No incluya comentarios en HTML en la solución detallada."
        '
        'btnWidgetSolDetallada
        '
        Me.btnWidgetSolDetallada.Location = New System.Drawing.Point(340, 17)
        Me.btnWidgetSolDetallada.Name = "btnWidgetSolDetallada"
        Me.btnWidgetSolDetallada.Size = New System.Drawing.Size(249, 28)
        Me.btnWidgetSolDetallada.TabIndex = 15
        Me.btnWidgetSolDetallada.Text = "Insertar widget"
        Me.btnWidgetSolDetallada.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(66, 335)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 17)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Email:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(118, 332)
        Me.txtEmail.MaxLength = 560
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(313, 22)
        Me.txtEmail.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(66, 307)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 17)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Autor:"
        '
        'txtAuthor
        '
        Me.txtAuthor.Location = New System.Drawing.Point(118, 304)
        Me.txtAuthor.MaxLength = 255
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(313, 22)
        Me.txtAuthor.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 28)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 17)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Solución detallada:"
        '
        'txtSolHTML
        '
        Me.txtSolHTML.Location = New System.Drawing.Point(12, 49)
        Me.txtSolHTML.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSolHTML.Multiline = True
        Me.txtSolHTML.Name = "txtSolHTML"
        Me.txtSolHTML.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSolHTML.Size = New System.Drawing.Size(577, 216)
        Me.txtSolHTML.TabIndex = 9
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtError)
        Me.Panel4.Controls.Add(Me.btnGenId)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.txtId)
        Me.Panel4.Controls.Add(Me.btnCrear)
        Me.Panel4.Location = New System.Drawing.Point(8, 18)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(613, 405)
        Me.Panel4.TabIndex = 3
        '
        'txtError
        '
        Me.txtError.Location = New System.Drawing.Point(18, 141)
        Me.txtError.Multiline = True
        Me.txtError.Name = "txtError"
        Me.txtError.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtError.Size = New System.Drawing.Size(577, 250)
        Me.txtError.TabIndex = 15
        '
        'btnGenId
        '
        Me.btnGenId.Location = New System.Drawing.Point(354, 39)
        Me.btnGenId.Name = "btnGenId"
        Me.btnGenId.Size = New System.Drawing.Size(16, 17)
        Me.btnGenId.TabIndex = 14
        Me.btnGenId.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(192, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 17)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "id="
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(225, 36)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(123, 22)
        Me.txtId.TabIndex = 12
        '
        'btnCrear
        '
        Me.btnCrear.Location = New System.Drawing.Point(152, 75)
        Me.btnCrear.Name = "btnCrear"
        Me.btnCrear.Size = New System.Drawing.Size(268, 37)
        Me.btnCrear.TabIndex = 11
        Me.btnCrear.Text = "Crear problema"
        Me.btnCrear.UseVisualStyleBackColor = True
        '
        'btnFor
        '
        Me.btnFor.Location = New System.Drawing.Point(516, 431)
        Me.btnFor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFor.Name = "btnFor"
        Me.btnFor.Size = New System.Drawing.Size(113, 28)
        Me.btnFor.TabIndex = 4
        Me.btnFor.Text = "----->"
        Me.btnFor.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(389, 431)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(113, 28)
        Me.btnBack.TabIndex = 5
        Me.btnBack.Text = "<-----"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "Ayuda"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(227, 437)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(48, 17)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ayuda"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 431)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(113, 28)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmAddUserProblem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 470)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnFor)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAddUserProblem"
        Me.ShowInTaskbar = False
        Me.Text = "Añadir problemas suplementarios"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelInputBox.ResumeLayout(False)
        Me.PanelInputBox.PerformLayout()
        Me.PanelOPT.ResumeLayout(False)
        Me.PanelOPT.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtQuestion As System.Windows.Forms.TextBox
    Friend WithEvents labTitulo As System.Windows.Forms.Label
    Friend WithEvents labIMGComent As System.Windows.Forms.Label
    Friend WithEvents labIMG As System.Windows.Forms.Label
    Friend WithEvents txtIMGComent As System.Windows.Forms.TextBox
    Friend WithEvents labQuestion As System.Windows.Forms.Label
    Friend WithEvents ComboIMG As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents labAnswerD As System.Windows.Forms.Label
    Friend WithEvents txtAnswerD As System.Windows.Forms.TextBox
    Friend WithEvents labAnswerC As System.Windows.Forms.Label
    Friend WithEvents txtAnswerC As System.Windows.Forms.TextBox
    Friend WithEvents labAnswerB As System.Windows.Forms.Label
    Friend WithEvents txtAnswerB As System.Windows.Forms.TextBox
    Friend WithEvents labAnswerA As System.Windows.Forms.Label
    Friend WithEvents txtAnswerA As System.Windows.Forms.TextBox
    Friend WithEvents labtxtOPT As System.Windows.Forms.Label
    Friend WithEvents txtOPT As System.Windows.Forms.TextBox
    Friend WithEvents PanelOPT As System.Windows.Forms.Panel
    Friend WithEvents PanelInputBox As System.Windows.Forms.Panel
    Friend WithEvents txtNumDec As System.Windows.Forms.TextBox
    Friend WithEvents txtUnits As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRespOK As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents labTypeq As System.Windows.Forms.Label
    Friend WithEvents ComboTypeq As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtSolHTML As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btnFor As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents btnCrear As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents btnWidgetSolDetallada As System.Windows.Forms.Button
    Friend WithEvents btnGenId As System.Windows.Forms.Button
    Friend WithEvents txtError As System.Windows.Forms.TextBox
    Friend WithEvents labNoHTMLComent As System.Windows.Forms.Label
End Class
