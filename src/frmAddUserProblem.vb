' A four-step form for entering a supplementary problem: it loads the shared PSup_ values into its
' fields, walks the user through four stacked panels, checks the input and builds an XML fragment
' that is then saved for the current user. iPas holds the current step and iTypeEq the question
' type; both are read by the checking routines. Reaching step 4 runs CreaCodi, which enables or
' disables btnCrear. btnCrear then checks for an existing id, runs CreaCodi again and passes the
' fragment to PROBSUPLE_Crear. Button1 copies the fields back into the PSup_ globals, so the next
' time the form opens it is refilled with them.
Imports System.Windows.Forms

Public Class frmAddUserProblem

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Current step, from 1 to 4. btnFor and btnBack change it, and MostrarPanels shows the
    ''' matching panel. It stays in range because btnFor is disabled at 4 and btnBack is disabled at
    ''' 1.
    ''' </summary>
    Private iPas As Integer = 1
    ''' <summary>
    ''' Set by ComboTypeq_SelectedIndexChanged. It decides which answer fields the checks require
    ''' and is written into &lt;typeq&gt;. It runs from 1 to 3, while the combo index saved in
    ''' PSup_typeq runs from 0 to 2.
    ''' </summary>
    Private iTypeEq As Integer = 1 'Q. Simple = 1, Test = 2, Input = 3
    Private sId As String = ""

    '############################################
    Private tmpWidgetArxiuXML As String = ArxiuXML
    Private tmpWidgetArxiuXML_BackUp As String = ArxiuXML_BackUp


#Region "Carga del Formulario"
    ''' <summary>
    ''' Handles the form's own Load event. It fills the fields from the PSup_ globals, stacks the
    ''' panels, fills both combos and points the help link at its page.
    ''' </summary>
    Private Sub txtSolHTML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Each step has its own empty Try, so a failure inside one block skips only the rest of
        ' that block and loading continues.
        Try
            'Carga datos si es que hay datos
            txtId.Text = PSup_id
            txtTitle.Text = PSup_title
            txtQuestion.Text = PSup_question
            txtIMGComent.Text = PSup_imgcoment
            txtOPT.Text = PSup_txtopt
            txtAnswerA.Text = PSup_answerA
            txtAnswerB.Text = PSup_answerB
            txtAnswerC.Text = PSup_answerC
            txtAnswerD.Text = PSup_answerD
            txtRespOK.Text = PSup_inputanswer
            txtUnits.Text = PSup_inputanswerunit
            txtNumDec.Text = PSup_inputanswernumdec
            txtSolHTML.Text = PSup_solution
            txtValue.Text = PSup_value
            txtTime.Text = PSup_time
            txtAuthor.Text = PSup_author
            txtEmail.Text = PSup_email

        Catch ex As Exception

        End Try

        Try

            ' All four panels get the same 10-pixel top-left offset, so they overlap. Only their
            ' visibility tells the steps apart.
            Dim x As Integer = 10
            'Posciona Paneles
            Panel1.Top = x
            Panel1.Left = x
            Panel2.Top = x
            Panel2.Left = x
            Panel3.Top = x
            Panel3.Left = x
            Panel4.Top = x
            Panel4.Left = x

            '---------------------
            '1.1 Carga lista de opciones disponible
            Try
                ' Items are added in this order so that indexes 0, 1 and 2 mean simple, test and
                ' input answer. GuardaValorsPSup stores that index and the Select below reads it.
                ' Setting SelectedIndex raises SelectedIndexChanged, so iTypeEq and the answer
                ' panels are set even when PSup_typeq is empty.
                ComboTypeq.Items.Add(My.Resources.Texte267) 'Pregunta simple
                ComboTypeq.Items.Add(My.Resources.Texte268) 'Test
                ComboTypeq.Items.Add(My.Resources.Texte269) 'Respuesta semiabierta
                ComboTypeq.SelectedIndex = 0 'Selecciona por defecto la primera opción
            Catch ex As Exception

            End Try
            '1.2 Comprobación del tipo de pregunta
            Try
                ' PSup_typeq holds the combo index saved as text. Any non-empty value other than
                ' "0" or "1", for example "5", selects index 2, the input-answer type.
                If PSup_typeq <> "" Then
                    Select Case PSup_typeq
                        Case "0"
                            ComboTypeq.SelectedIndex = 0
                        Case "1"
                            ComboTypeq.SelectedIndex = 1
                        Case Else
                            ComboTypeq.SelectedIndex = 2
                    End Select
                End If
            Catch ex As Exception

            End Try

            '---------------------
            'Mostrar Paneles
            MostrarPanels(iPas)

            '---------------------
            '2.Carga ComboBox con imagenes
            Try

                ' The blank first item stands for no image. Because it sits at index 0, the
                ' fallback below selects it.
                ComboIMG.Items.Add("") 'Elección de no imagen

                Dim strFile, strName As String
                ' GetFiles without a search option lists only the files directly inside
                ' DirectoriIMGUser, not those in subfolders.
                For Each strFile In My.Computer.FileSystem.GetFiles(DirectoriIMGUser)

                    ' Keeps only the file name by cutting at the last slash of either kind. If
                    ' there is no slash, iPos is -1 and Substring(0) keeps the whole string.
                    Dim iPos As Integer = strFile.LastIndexOfAny(New Char() {"\"c, "/"c})
                    strName = strFile.Substring(iPos + 1) 'strName posee el nombre de la imagen

                    ' The extension test ignores case through UCase, and .JPEG needs the last five
                    ' characters. For example, "Foto.Jpeg" gives ".Jpeg", which becomes ".JPEG"
                    ' and matches, while "x.gif.txt" is skipped.
                    If UCase(Microsoft.VisualBasic.Right(strName, 4)) = ".GIF" Or _
                        UCase(Microsoft.VisualBasic.Right(strName, 4)) = ".JPG" Or _
                        UCase(Microsoft.VisualBasic.Right(strName, 4)) = ".PNG" Or _
                        UCase(Microsoft.VisualBasic.Right(strName, 5)) = ".JPEG" Or _
                        UCase(Microsoft.VisualBasic.Right(strName, 4)) = ".BMP" Or _
                        UCase(Microsoft.VisualBasic.Right(strName, 4)) = ".SWF" Then

                        ComboIMG.Items.Add(strName) 'Los archivos gráficos tienen una extensión admitida (GIF,JPG,PNG,BMP,SWF)

                    End If
                Next

                ' Reselects the image saved earlier by an exact, case-sensitive name match. If the
                ' saved name is no longer in the folder, the selection is left unchanged.
                If PSup_img <> "" Then
                    For i = 1 To ComboIMG.Items.Count
                        If ComboIMG.Items(i - 1).ToString = PSup_img Then
                            ComboIMG.SelectedIndex = i - 1
                            Exit For
                        End If
                    Next

                Else
                    'Si no hay almacenado en la variable elegimos la primera opción que será vacio ""
                    ComboIMG.SelectedIndex = 0
                End If

            Catch ex As Exception

            End Try

            '-ayuda------------------
            Try
                ' Replaces the label's first link with one that spans the whole label text and
                ' holds the help page URL. LinkLabel1_LinkClicked later opens that LinkData.
                LinkLabel1.Links.Remove(LinkLabel1.Links.Item(0))
                LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage + "help_probsuple.htm")
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows only the panel for steps 1 to 4. Any other value leaves the panels' visibility as it
    ''' was.
    ''' </summary>
    Private Sub MostrarPanels(ByVal Pas As Integer)
        Try
            Select Case Pas
                Case 1
                    Panel1.Visible = True
                    Panel2.Visible = False
                    Panel3.Visible = False
                    Panel4.Visible = False
                Case 2
                    Panel1.Visible = False
                    Panel2.Visible = True
                    Panel3.Visible = False
                    Panel4.Visible = False
                Case 3
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = True
                    Panel4.Visible = False
                Case 4
                    Panel1.Visible = False
                    Panel2.Visible = False
                    Panel3.Visible = False
                    Panel4.Visible = True
            End Select

        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Order matters here: the step is advanced and shown first, and only then, on reaching step 4,
    ''' are the id and the fields checked.
    ''' </summary>
    Private Sub btnFor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFor.Click
        Try

            iPas += 1
            MostrarPanels(iPas)

            Dim iERR As Integer = 0
            Dim sERR As String = ""
            ' On the last step an empty id is filled in first, since CreaPROBSUPLE uses it.
            ' CreaCodi's result then decides whether the error box is shown and whether btnCrear
            ' can be used.
            If iPas = 4 Then
                btnFor.Enabled = False
                If txtId.Text = "" Then
                    txtId.Text = GenerateIdProblemSup()
                End If

                sERR = CreaCodi(iERR)
                If iERR = 1 Then
                    txtError.Text = sERR
                    txtError.Visible = True
                    btnCrear.Enabled = False
                Else
                    txtError.Text = ""
                    txtError.Visible = False
                    btnCrear.Enabled = True
                End If

            End If

            ' After any forward move there is a step to go back to.
            btnBack.Enabled = True

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Moves back one step. Back is disabled at step 1, and Forward is enabled again because the
    ''' form is no longer on step 4.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Try

            iPas -= 1
            MostrarPanels(iPas)

            If iPas = 1 Then btnBack.Enabled = False
            btnFor.Enabled = True

        Catch ex As System.Exception

        End Try
    End Sub

#Region "Events"

    ''' <summary>
    ''' Chooses the type by comparing the displayed text with the resource strings, not by index.
    ''' Test and simple questions both show PanelOPT; only the input type (3) shows PanelInputBox.
    ''' </summary>
    Private Sub ComboTypeq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTypeq.SelectedIndexChanged
        Try

            Dim sTypeQ As String = ""
            sTypeQ = ComboTypeq.Text
            Select Case sTypeQ
                Case My.Resources.Texte269 'Entrada respuesta
                    iTypeEq = 3
                    PanelInputBox.Visible = True
                    PanelOPT.Visible = False

                Case My.Resources.Texte268 'Test
                    iTypeEq = 2
                    PanelInputBox.Visible = False
                    PanelOPT.Visible = True

                Case Else 'Pregunta simple
                    iTypeEq = 1
                    PanelInputBox.Visible = False
                    PanelOPT.Visible = True

            End Select

        Catch ex As System.Exception

        End Try
    End Sub
    '###########################################################################################################
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' LinkData is the URL set in the Load handler, and it is passed to Process.Start to be
            ' opened.
            Dim psi As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString())
            System.Diagnostics.Process.Start(psi)
        Catch ex As System.Exception

        End Try
    End Sub
    'Genera Generate Id Problemsuple
    Public Function GenerateIdProblemSup() As String
        ' Builds a six-character string of random decimal digits, for example "042917". Leading
        ' zeros are kept because the result is a string. Uniqueness is not checked here;
        ' CreaPROBSUPLE checks for an existing id before saving.
        Dim Generate_id As String
        Dim arrCaracters(9) As String
        arrCaracters(0) = "0"
        arrCaracters(1) = "1"
        arrCaracters(2) = "2"
        arrCaracters(3) = "3"
        arrCaracters(4) = "4"
        arrCaracters(5) = "5"
        arrCaracters(6) = "6"
        arrCaracters(7) = "7"
        arrCaracters(8) = "8"
        arrCaracters(9) = "9"

        Dim x, y, j As Integer
        ' With six digits there are 10^6 possible ids.
        Dim z As Integer = 6 'tamaño de la cadena ramdon
        Dim iselected As Integer = 0
        j = UBound(arrCaracters)
        iselected = 0
        Generate_id = ""
        Try
            ' Randomize seeds Rnd from the system timer, so separate runs give different
            ' sequences.
            Randomize()
            For x = 1 To z
                ' Rnd() returns a value in [0, 1), and j is UBound = 9, so Int(10 * Rnd()) gives 0
                ' to 9 and iselected runs 1 to 10. Indexing with iselected - 1 then picks from "0"
                ' to "9". For example, Rnd() = 0.5 gives Int(5) + 1 = 6 and the digit "5".
                iselected = Int((j - 0 + 1) * Rnd()) + 1
                Generate_id = Generate_id + arrCaracters(iselected - 1)
            Next

        Catch ex As Exception

        End Try
        Return Generate_id

    End Function
    'Funció que comprova si hi ha algun error en el formulari per generar el problema
    'Retorna al string una llista amb els errors
    Private Function CreaCodiManual() As String
        ' Runs the same checks as CreaCodi, but on success it returns the full
        ' <addproblem><problem id=...> text. After that text come resource instructions and the
        ' path of the current user's file. It is shown when btnCrear is right-clicked, and it
        ' reports errors only through the returned text.
        Dim sCodi As String = ""
        Dim sERR_MSGBOX As String = ""

        ' Each failed check adds this banner and its own message, so several errors stack in one
        ' string.
        sERR_MSGBOX = "*******************************************" + vbCrLf + "ERROR:"
        Dim iERR As Integer = 0

        ' The answer and decimal-count fields must be numeric only for the input-answer type.
        If iTypeEq = 3 And Not IsNumeric(txtRespOK.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte270 + vbCrLf
            iERR = 1
        End If
        If iTypeEq = 3 And Not IsNumeric(txtNumDec.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte273 + vbCrLf
            iERR = 1
        End If

        If Not IsNumeric(txtValue.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte271 + vbCrLf
            iERR = 1
        End If
        If Not IsNumeric(txtTime.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte272 + vbCrLf
            iERR = 1
        End If
        If txtTitle.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte274 + vbCrLf
            iERR = 1
        End If
        If txtQuestion.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte275 + vbCrLf
            iERR = 1
        End If
        If iTypeEq = 3 And txtRespOK.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte276 + vbCrLf
            iERR = 1
        End If
        ' Non-input types require answer A instead. Both cases use the same Texte276 message.
        If iTypeEq <> 3 And txtAnswerA.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte276 + vbCrLf
            iERR = 1
        End If

        'if err=0...
        If iERR = 0 Then
            sCodi = sCodi + "<addproblem>" + vbCrLf
            sCodi = sCodi + vbCrLf
            sCodi = sCodi + vbCrLf
            ' The id comes from txtId as it stands; it is filled only by btnFor at step 4,
            ' btnCrear or btnGenId.
            sCodi = sCodi + "     <problem id=""" + txtId.Text + """>" + vbCrLf
            sCodi = sCodi + "         <title><![CDATA[" + Trim(txtTitle.Text) + "]]></title>" + vbCrLf
            sCodi = sCodi + "         <question><![CDATA[" + txtQuestion.Text + "]]></question>" + vbCrLf
            ' img, numdec, typeq, value, time and email are written without CDATA, while the
            ' free-text fields are wrapped in CDATA.
            sCodi = sCodi + "         <img>" + ComboIMG.Text + "</img>" + vbCrLf
            sCodi = sCodi + "         <imgcoment><![CDATA[" + txtIMGComent.Text + "]]></imgcoment>" + vbCrLf

            sCodi = sCodi + "         <txtopt><![CDATA[" + txtOPT.Text + "]]></txtopt>" + vbCrLf
            sCodi = sCodi + "         <answerA><![CDATA[" + txtAnswerA.Text + "]]></answerA>" + vbCrLf
            sCodi = sCodi + "         <answerB><![CDATA[" + txtAnswerB.Text + "]]></answerB>" + vbCrLf
            sCodi = sCodi + "         <answerC><![CDATA[" + txtAnswerC.Text + "]]></answerC>" + vbCrLf
            sCodi = sCodi + "         <answerD><![CDATA[" + txtAnswerD.Text + "]]></answerD>" + vbCrLf

            sCodi = sCodi + "         <inputanswer><![CDATA[" + txtRespOK.Text + "]]></inputanswer>" + vbCrLf
            sCodi = sCodi + "         <inputanswerunit><![CDATA[" + txtUnits.Text + "]]></inputanswerunit>" + vbCrLf
            sCodi = sCodi + "         <inputanswernumdec>" + Trim(txtNumDec.Text) + "</inputanswernumdec>" + vbCrLf

            sCodi = sCodi + "         <typeq>" + CStr(iTypeEq) + "</typeq>" + vbCrLf

            sCodi = sCodi + "         <solution><![CDATA[" + txtSolHTML.Text + "]]></solution>" + vbCrLf

            sCodi = sCodi + "         <value>" + Trim(txtValue.Text) + "</value>" + vbCrLf
            sCodi = sCodi + "         <time>" + Trim(txtTime.Text) + "</time>" + vbCrLf

            ' Author and email elements appear only when those fields are not empty.
            If txtAuthor.Text <> "" Then
                sCodi = sCodi + "         <author><![CDATA[" + Trim(txtAuthor.Text) + "]]></author>" + vbCrLf
            End If
            If txtEmail.Text <> "" Then
                sCodi = sCodi + "         <email>" + Trim(txtEmail.Text) + "</email>" + vbCrLf
            End If

            sCodi = sCodi + "     </problem>" + vbCrLf
            sCodi = sCodi + vbCrLf
            sCodi = sCodi + vbCrLf
            sCodi = sCodi + "</addproblem>" + vbCrLf
            sCodi = sCodi + vbCrLf
            sCodi = sCodi + vbCrLf

            'Insertar archivo a mano
            sCodi = sCodi + My.Resources.Texte278 + vbCrLf + vbCrLf
            sCodi = sCodi + My.Resources.Texte277 + vbCrLf
            ' With Start 1 and Count 1, Replace changes only the first $useract$ to the current
            ' user's name. UserActual is a 1-based index into MatUsuarios.
            sCodi = Replace(sCodi, "$useract$", MatUsuarios(UserActual - 1), 1)

            ' Appends the full path of the current user's file, DirectoriUsers plus that user's
            ' file name.
            sCodi = sCodi + DirectoriUsers + MatUsuariosFile(UserActual - 1) + vbCrLf
            sCodi = sCodi + vbCrLf
        End If

        Return sCodi

    End Function

    ''' <summary>
    ''' Saves the field values to the PSup_ globals before closing, so the Load handler refills the
    ''' form from them next time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GuardaValorsPSup()
        Me.Close()
    End Sub
    'Funcio que comprova si hi ha algun error en el formulari per generar el problema
    'Retorna al string una llista amb els errors
    Private Function CreaCodi(ByRef iERR As Integer) As String
        Dim sCodi As String = ""
        Dim sERR_MSGBOX As String = ""

        sERR_MSGBOX = "*******************************************" + vbCrLf + "ERROR:"
        ' Reset at the start, so whatever value the caller passed in has no effect.
        iERR = 0

        If iTypeEq = 3 And Not IsNumeric(txtRespOK.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte270 + vbCrLf
            iERR = 1
        End If
        If iTypeEq = 3 And Not IsNumeric(txtNumDec.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte273 + vbCrLf
            iERR = 1
        End If

        If Not IsNumeric(txtValue.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte271 + vbCrLf
            iERR = 1
        End If
        If Not IsNumeric(txtTime.Text) Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte272 + vbCrLf
            iERR = 1
        End If
        If txtTitle.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte274 + vbCrLf
            iERR = 1
        End If
        If txtQuestion.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte275 + vbCrLf
            iERR = 1
        End If
        If iTypeEq = 3 And txtRespOK.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte276 + vbCrLf
            iERR = 1
        End If
        If iTypeEq <> 3 And txtAnswerA.Text = "" Then
            sCodi = sCodi + sERR_MSGBOX + vbCrLf
            sCodi = sCodi + My.Resources.Texte276 + vbCrLf
            iERR = 1
        End If

        'if err=0...
        If iERR = 0 Then

            sCodi = sCodi + "         <title><![CDATA[" + Trim(txtTitle.Text) + "]]></title>" + vbCrLf
            sCodi = sCodi + "         <question><![CDATA[" + txtQuestion.Text + "]]></question>" + vbCrLf
            sCodi = sCodi + "         <img>" + ComboIMG.Text + "</img>" + vbCrLf
            sCodi = sCodi + "         <imgcoment><![CDATA[" + txtIMGComent.Text + "]]></imgcoment>" + vbCrLf

            sCodi = sCodi + "         <txtopt><![CDATA[" + txtOPT.Text + "]]></txtopt>" + vbCrLf
            sCodi = sCodi + "         <answerA><![CDATA[" + txtAnswerA.Text + "]]></answerA>" + vbCrLf
            sCodi = sCodi + "         <answerB><![CDATA[" + txtAnswerB.Text + "]]></answerB>" + vbCrLf
            sCodi = sCodi + "         <answerC><![CDATA[" + txtAnswerC.Text + "]]></answerC>" + vbCrLf
            sCodi = sCodi + "         <answerD><![CDATA[" + txtAnswerD.Text + "]]></answerD>" + vbCrLf

            sCodi = sCodi + "         <inputanswer><![CDATA[" + txtRespOK.Text + "]]></inputanswer>" + vbCrLf
            sCodi = sCodi + "         <inputanswerunit><![CDATA[" + txtUnits.Text + "]]></inputanswerunit>" + vbCrLf
            sCodi = sCodi + "         <inputanswernumdec>" + Trim(txtNumDec.Text) + "</inputanswernumdec>" + vbCrLf

            ' Writes iTypeEq (1 to 3), not the 0-to-2 combo index that GuardaValorsPSup stores.
            sCodi = sCodi + "         <typeq>" + CStr(iTypeEq) + "</typeq>" + vbCrLf

            sCodi = sCodi + "         <solution><![CDATA[" + txtSolHTML.Text + "]]></solution>" + vbCrLf

            sCodi = sCodi + "         <value>" + Trim(txtValue.Text) + "</value>" + vbCrLf
            sCodi = sCodi + "         <time>" + Trim(txtTime.Text) + "</time>" + vbCrLf

            If txtAuthor.Text <> "" Then
                sCodi = sCodi + "         <author><![CDATA[" + Trim(txtAuthor.Text) + "]]></author>" + vbCrLf
            End If
            If txtEmail.Text <> "" Then
                sCodi = sCodi + "         <email>" + Trim(txtEmail.Text) + "</email>" + vbCrLf
            End If

        End If

        iERR = iERR
        Return sCodi

    End Function

#End Region

#Region "Botones"
    ''' <summary>
    ''' When the id is empty, the first click only generates one and returns. A second click is
    ''' needed to create the problem.
    ''' </summary>
    Private Sub btnCrear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrear.Click
        If txtId.Text = "" Then
            txtId.Text = GenerateIdProblemSup()
            Exit Sub
        Else

            CreaPROBSUPLE()
        End If
    End Sub

    ''' <summary>
    ''' Checks for a problem with the same id, asks before going on, checks the fields again, saves
    ''' and reports the result in a message box.
    ''' </summary>
    Private Sub CreaPROBSUPLE()
        Dim iNumPROBSUPLE As Integer = 0
        Dim iRespMsgBoX As Integer = 0
        Dim iOverPROBSUPLE As Integer = 0
        Dim iERR As Integer = 0
        Dim sERR As String = ""

        Try
            '1.Comprova que no existeixi problema amb aquest Id
            If PROBSUPLE_ExisteixIgual(MatUsuarios(UserActual - 1), txtId.Text, iNumPROBSUPLE) = 1 Then
                iRespMsgBoX = MsgBox(String.Format(My.Resources.Texte314, MatUsuarios(UserActual - 1), txtId.Text), MsgBoxStyle.YesNo, My.Resources.Texte316)

                ' Answering No cancels; answering Yes goes on to create the problem with the same
                ' id.
                If iRespMsgBoX = MsgBoxResult.No Then
                    iOverPROBSUPLE = 1
                End If

            End If

            If iOverPROBSUPLE = 0 Then

                '3.Crea el PROBLEMSUPL
                sERR = CreaCodi(iERR)
                If iERR = 1 Then
                    txtError.Text = sERR
                    txtError.Visible = True
                    Exit Sub
                Else
                    txtError.Text = ""
                    txtError.Visible = False
                    PROBSUPLE_Crear(MatUsuarios(UserActual - 1), txtId.Text, sERR, iNumPROBSUPLE)

                    If iNumPROBSUPLE <> 0 Then
                        MsgBox(String.Format(My.Resources.Texte315, MatUsuarios(UserActual - 1), txtId.Text), MsgBoxStyle.Critical, My.Resources.Texte316)
                        Exit Sub
                    Else
                        MsgBox(String.Format(My.Resources.Texte317, MatUsuarios(UserActual - 1), txtId.Text), MsgBoxStyle.OkOnly, My.Resources.Texte316)
                    End If
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnWidgetSolDetallada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWidgetSolDetallada.Click
        InsertarWidgetPROBSUPLE()
    End Sub
    ''' <summary>
    ''' Works with frmWidgetCHAT only through shared globals: it sets the "insertwidget" request,
    ''' shows the dialog as modal, then reads TextGrafCHAT, TextGrafCHAT2 and CancelGrafCHAT.
    ''' </summary>
    Private Sub InsertarWidgetPROBSUPLE()

        Dim oWidget As New frmWidgetCHAT

        Dim sCodiRetorn As String = ""
        Dim iNumWidget As Integer = 0

        Try
            TextGrafCHAT = "insertwidget"
            TextGrafCHAT2 = ""
            oWidget.StartPosition = FormStartPosition.CenterParent
            oWidget.ShowDialog(Me)
            oWidget.Dispose()

            ' Goes on only when CancelGrafCHAT is 1 and both returned texts are non-empty.
            If CancelGrafCHAT = 1 And Not (TextGrafCHAT = "") And Not (TextGrafCHAT2 = "") Then

                sCodiRetorn = WidgetCHAT_Mostrar(TextGrafCHAT2, TextGrafCHAT, iNumWidget)

                ' An empty result with iNumWidget 1 or 2 shows an error with the widget title in
                ' place of $titlewidget$. Any other result is appended to the solution HTML
                ' followed by a line break.
                If sCodiRetorn = "" And (iNumWidget = 1 Or iNumWidget = 2) Then
                    MsgBox(Replace(My.Resources.Texte305, "$titlewidget$", TextGrafCHAT), MsgBoxStyle.Critical, My.Resources.Texte304)
                Else
                    txtSolHTML.Text = txtSolHTML.Text + sCodiRetorn + vbCrLf

                End If

            End If

            'Retorna les variables a la seva posició correcta
            ArxiuXML = tmpWidgetArxiuXML
            ArxiuXML_BackUp = tmpWidgetArxiuXML_BackUp

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the Load handler: the image is saved as the combo text and the type as the combo
    ''' index.
    ''' </summary>
    Private Sub GuardaValorsPSup()
        Try
            PSup_id = txtId.Text
            PSup_title = txtTitle.Text
            PSup_question = txtQuestion.Text
            PSup_img = ComboIMG.Text
            PSup_imgcoment = txtIMGComent.Text
            PSup_txtopt = txtOPT.Text
            PSup_answerA = txtAnswerA.Text
            PSup_answerB = txtAnswerB.Text
            PSup_answerC = txtAnswerC.Text
            PSup_answerD = txtAnswerD.Text
            PSup_inputanswer = txtRespOK.Text
            PSup_inputanswerunit = txtUnits.Text
            PSup_inputanswernumdec = txtNumDec.Text
            ' Saved as "0", "1" or "2", the values the Load handler's Select Case expects.
            PSup_typeq = CStr(ComboTypeq.SelectedIndex)
            PSup_solution = txtSolHTML.Text
            PSup_value = txtValue.Text
            PSup_time = txtTime.Text
            PSup_author = txtAuthor.Text
            PSup_email = txtEmail.Text
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces any existing id with a new random one.
    ''' </summary>
    Private Sub btnGenId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenId.Click
        txtId.Text = GenerateIdProblemSup()
    End Sub

    
#End Region

    ''' <summary>
    ''' A right click toggles txtError between hidden and showing the CreaCodiManual text. Left
    ''' clicks are ignored here and handled by btnCrear_Click.
    ''' </summary>
    Private Sub btnCrear_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCrear.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Try
                    If txtError.Visible = True Then
                        txtError.Visible = False
                    Else
                        txtError.Visible = True
                        txtError.Text = CreaCodiManual()
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
