' Runs the chat exam on both ends of the connection. On the distributing side, a link clicked in
' the chat browser calls Iniciar_Examen_CHAT. It prepares the exam, sends INIEXAMEN with each
' problem's type fields to the listed clients and shows the statement locally; another link
' resends the exam parameters as OKEXAMEN to one named student. On the receiving side,
' Iniciar_Examen_En_Client parses INIEXAMEN into VExamenCHAT, prepares the same exam and answers
' with INITEX. Both paths then call Tasques_After_PreparaExamen, and at delivery the score goes
' into a NOTAEX message or into ResultsEXCHAT slot 0, each on a ten-point scale.
Imports System.Security.Cryptography

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends OKEXAMEN to every connected client whose Name equals Nom. It carries the exam id,
    ''' problem count, time mode and the three added-problem fields. The chat pane shows the notice
    ''' only when at least one client matched, and any error is swallowed.
    ''' </summary>
    Private Sub Proposar_DeNou_Examen_CHAT(ByVal Nom As String)
        Dim nClients As Integer
        Dim cClient As UserConnection
        Dim dKeyValuePair As DictionaryEntry
        nClients = 0
        Try
            ' The clients table is walked as a dictionary, and each value is taken as a
            ' UserConnection.
            Dim eName As System.Collections.IDictionaryEnumerator = clients.GetEnumerator
            While eName.MoveNext
                dKeyValuePair = eName.Current()
                cClient = dKeyValuePair.Value
                If cClient.Name = Nom Then
                    cClient.SendData("OKEXAMEN|" & IdExamenCHAT & "|" & ProbXExamenCHAT & "|" & NumProbTotal & "|" & ModoTiempo & "|" & ProbXExamenCHATAdd & "|" & NomProbXExamenCHATAdd & "|" & IdProbXExamenCHATAdd)
                    nClients = nClients + 1
                End If
            End While
            If nClients > 0 Then
                DisplayIniciarExamenHTML(My.Resources.Chat78)
            End If
        Catch
        End Try
    End Sub

    Private Sub Iniciar_Examen_CHAT()
        Dim nClients As Integer
        Dim i As Integer
        Dim VeuClient As Integer
        Dim cClient As UserConnection
        Dim dKeyValuePair As DictionaryEntry
        Dim txtConsigna As String = ""
        Dim Text2Clients As String = ""
        ' Snapshot of the chat HTML. The Catch restores it while no client has been messaged yet,
        ' so a failed start brings the hidden links back.
        Dim txtHTMLChatAnt As String = txtHTMLChat

        Try
            ' Zero marks this instance as the distributing side; Iniciar_Examen_En_Client sets 1
            ' instead.
            ExamenCHATClient = 0
            If EsExamenCHAT = 1 Then
                ' Swapping the placeholders for the CSS rule display: none hides the re-propose
                ' and start links once the exam begins.
                txtHTMLChat = Replace(txtHTMLChat, "reproposarex", "display: none;")
                txtHTMLChat = Replace(txtHTMLChat, "linkinitex", "display: none;")
                If ProbXExamenCHATAdd = 0 Then
                    txtConsigna = Prepara_Examen(ProbXExamenCHAT)
                Else
                    txtConsigna = Prepara_Examen(ValorGuiaProbAdd + ProbXExamenCHAT)
                End If

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' CAS INSERTAT
                Tasques_After_PreparaExamen()
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' CAS INSERTAT
                txtConsigna = ReemplazaValoresSegunAcc(txtConsigna)
                txtConsigna = ReemplazarRutas(txtConsigna)
                ctrlText.Text = txtConsigna
                ' Layout is INIEXAMEN|id|count|mode followed by one triple per problem. With two
                ' problems it is INIEXAMEN|id|2|mode|t1|s1|tt1|t2|s2|tt2. When a problem was
                ' added, the single triple 9999|ProbXExamenCHAT|0 is sent instead.
                Text2Clients = "INIEXAMEN|" & IdExamenCHAT & "|" & NumProbTotal & "|" & ModoTiempo
                If ProbXExamenCHATAdd = 1 Then
                    Text2Clients = Text2Clients & "|" & "9999"
                    Text2Clients = Text2Clients & "|" & ProbXExamenCHAT
                    Text2Clients = Text2Clients & "|" & "0"
                Else
                    For i = 1 To NumProbTotal
                        Text2Clients = Text2Clients & "|" & Problemas(i).TipoProb
                        Text2Clients = Text2Clients & "|" & Problemas(i).SubTipoProb
                        Text2Clients = Text2Clients & "|" & Problemas(i).TipoTest
                    Next i
                End If
                nClients = 0
                Dim eName As System.Collections.IDictionaryEnumerator = clients.GetEnumerator
                While eName.MoveNext
                    dKeyValuePair = eName.Current()
                    cClient = dKeyValuePair.Value
                    VeuClient = 0
                    ' A client receives the message only if its Name appears in
                    ' UsersExamenCHAT(1..NumUsersExamenCHAT). A name listed twice still gives one
                    ' send per client.
                    For i = 1 To NumUsersExamenCHAT
                        If UsersExamenCHAT(i) = cClient.Name Then
                            VeuClient = 1
                        End If
                    Next i
                    If (VeuClient = 1) Then
                        cClient.SendData(Text2Clients)
                        nClients = nClients + 1
                    End If
                End While
                ' When preparation yields an empty statement, the browser keeps its content and
                ' USRINITEX is not broadcast, although INIEXAMEN has already gone out.
                If txtConsigna <> "" Then
                    IndexPagAct = -1
                    IndexPagSeg = 0
                    IndexPagAnt = 0
                    ctrlWEB.DocumentText = txtConsigna
                    Broadcast("USRINITEX|" & NETUserName & "|" & IdExamenCHAT)
                End If
                FinDelExamenCHATToolStripMenuItem.Enabled = True
                EnvíaResultadosDelExamenToolStripMenuItem.Enabled = True
                ' Nested Try, so a failure while enlarging the chat never reaches the outer Catch
                ' and never restores the HTML.
                Try
                    If ChatGrande = 1 Then
                        PosaChatGrande()
                    End If
                Catch ex As Exception
                End Try
            End If
        Catch ex2 As Exception
            ' nClients is still zero for any error raised before the send loop.
            If nClients = 0 Then
                txtHTMLChat = txtHTMLChatAnt
            End If
            MsgBox(ex2.Message, MsgBoxStyle.Critical, "Iniciar examen CHAT 0.00")
        End Try

    End Sub

    ''' <summary>
    ''' Intercepts chat browser links: the start-exam and re-propose addresses run exam code instead
    ''' of loading, and external http links are moved out of the chat.
    ''' </summary>
    Private Sub WebChat_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebChat.Navigating

        Dim VeuCadeneta As Integer = 0
        Dim NomAlum As String = ""
        Dim ControlRep As Boolean = False

        Dim i As Integer

        Try
            ' Both forms of the start address, with and without the trailing slash, are accepted.
            If e.Url.AbsoluteUri = "http://www.valdavio_iniciarexamenchat_valdavio.www/" Or _
               e.Url.AbsoluteUri = "http://www.valdavio_iniciarexamenchat_valdavio.www" Then
                ' Set before the call, so the external-link block below is skipped even if the
                ' start throws.
                ControlRep = True ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Iniciar_Examen_CHAT()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            ' The text after this prefix is the student name.
            If InStr(e.Url.AbsoluteUri, "http://www.valdavio_reproponerexamenchat_valdavio.www/", CompareMethod.Text) > 0 Then
                ControlRep = True ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                If EsExamenCHAT = 1 Then
                    NomAlum = e.Url.AbsoluteUri
                    NomAlum = Replace(NomAlum, "http://www.valdavio_reproponerexamenchat_valdavio.www/", "")
                    ' "$?$" stands for a space in the name, so a tail of Ana$?$Pla yields "Ana
                    ' Pla".
                    NomAlum = Replace(NomAlum, "$?$", " ")
                    VeuCadeneta = 0
                    For i = 1 To NumUsersExamenCHAT
                        If UsersExamenCHAT(i) = NomAlum Then
                            VeuCadeneta = 1
                        End If
                    Next
                    ' Only a student not already in the exam list gets the exam re-proposed; a
                    ' listed one triggers the informational message.
                    If VeuCadeneta = 0 Then
                        Proposar_DeNou_Examen_CHAT(NomAlum)
                    Else
                        MsgBox(My.Resources.Texte22, MsgBoxStyle.Information, My.Resources.Texte12)
                    End If

                    ' Cancelled only while an exam is active. Otherwise navigation proceeds, but
                    ' ControlRep still skips the external-link block.
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            If ControlRep = False Then
                ' Any URL containing "http:" outside the valid internal domains is cancelled here
                ' and reopened through ctrlWEB with newWindow True.
                If InStr(e.Url.AbsoluteUri, "http:", CompareMethod.Text) > 0 Then
                    If EsDominioValidoNavegacionInterna(e.Url.AbsoluteUri) = False Then
                        e.Cancel = True
                        ctrlWEB.Navigate(e.Url.AbsoluteUri, True)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Parses INIEXAMEN, rebuilds the problem types, prepares and shows the exam, and reports back
    ''' with INITEX.
    ''' </summary>
    Private Sub Iniciar_Examen_En_Client(ByVal TEXTE As String)

        Dim message() As String
        Dim i As Integer
        Dim NumPr As Integer
        Dim txtConsigna As String = ""

        Try
            ' Field 1 is the exam id, 2 the problem count, 3 the time mode, and triples start at
            ' index 4.
            message = TEXTE.Split("|"c)
            IdExamenCHAT = CInt(message(1))
            NumPr = CInt(message(2))
            ModoTiempo = CInt(message(3))
            NumProbTotal = NumPr
            ' With 10 fields, (10-4)\3 = 2, so up to two problems pass: i=1 reads fields 4-6 and
            ' i=2 reads 7-9. A larger count throws before VExamenCHAT is replaced, but
            ' IdExamenCHAT, ModoTiempo and NumProbTotal are already overwritten.
            If NumPr > (message.Length - 4) \ 3 Then
                Throw New IndexOutOfRangeException()
            End If
            VExamenCHAT = New tExamenCHAT()
            ' The arrays run from 0 to NumPr, and slot 0 is never filled.
            ReDim VExamenCHAT.Tipo(0 To NumPr)
            ReDim VExamenCHAT.SubTipo(0 To NumPr)
            ReDim VExamenCHAT.TipoTest(0 To NumPr)
            For i = 1 To NumPr
                VExamenCHAT.Tipo(i) = CInt(message(3 * i + 1))
                VExamenCHAT.SubTipo(i) = CInt(message(3 * i + 2))
                VExamenCHAT.TipoTest(i) = CInt(message(3 * i + 3))
            Next i
            ' Marks the receiving side before Prepara_Examen(0) runs.
            ExamenCHATClient = 1
            txtConsigna = Prepara_Examen(0)

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' CAS INSERTAT
            Tasques_After_PreparaExamen()
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' CAS INSERTAT

            txtConsigna = ReemplazaValoresSegunAcc(txtConsigna)
            txtConsigna = ReemplazarRutas(txtConsigna)
            ctrlText.Text = txtConsigna

            If (txtConsigna <> "") Then
                IndexPagAct = -1
                IndexPagSeg = 0
                IndexPagAnt = 0
                ctrlWEB.DocumentText = txtConsigna
                ' The exam counts as active only once a statement is shown; INITEX then reports
                ' the user name and exam id.
                EsExamenCHAT = 1
                SendData("INITEX|" & NETUserName & "|" & IdExamenCHAT)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Iniciar examen en cliente 0.00")
        End Try

        ' Separate Try, so the chat enlargement runs even when the start failed.
        Try
            If (ChatGrande = 1 And ModeChat = 1) Then
                PosaVerChat()
                PosaChatGrande()
                PosaVerChat()
            End If
        Catch ex2 As Exception
            MsgBox(ex2.Message, MsgBoxStyle.Critical, "Iniciar examen en cliente 0.01")
        End Try

    End Sub

    ''' <summary>
    ''' Starts Timer1 with its display and enables the exam menu and toolbar items. Each step has
    ''' its own Try, so a failure in one does not skip the rest.
    ''' </summary>
    Private Sub Tasques_After_PreparaExamen()

        Try
            Try
                txtTiempoTool.BackColor = Color.Black
                Timer1.Start()
            Catch ex0 As Exception
            End Try

            Try
                If txtTiempoTool.Visible = False Then
                    txtTiempoTool.Visible = True
                End If
            Catch ex0 As Exception
            End Try

            Try
                IrAlExamenToolStripMenuItem.Enabled = True
                ToolStripButtonIrExamen.Enabled = True
                EntregarToolStripMenuItem.Enabled = True
                ToolStripButtonEntregarExamen.Enabled = True
                RetirarseToolStripMenuItem.Enabled = True
            Catch ex0 As Exception
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Preparando el examen 0.00")
        End Try

    End Sub

    ''' <summary>
    ''' Builds NOTAEX. The default "NOTAEX|0" is used when not delivered or with no problems. A
    ''' withdrawal gives NOTAEX|id|0|time; otherwise it is NOTAEX|id|1|time|count|grade followed by
    ''' each problem's RPuntos.
    ''' </summary>
    Private Function MissatgeToServer_Examen_Entregado() As String

        Dim NP As Integer
        Dim NotaTot As String = "NOTAEX|0"


        Try
            ' An exception part-way returns whatever had been appended so far.
            If ExamenEntregado = True And NumProbTotal > 0 Then
                If ExamenRetirado = True Then
                    NotaTot = "NOTAEX|" & IdExamenCHAT & "|0|"
                    NotaTot = NotaTot & TiempoUsado
                Else
                    NotaTot = "NOTAEX|" & IdExamenCHAT & "|1|"
                    NotaTot = NotaTot & TiempoUsado & "|"
                    NotaTot = NotaTot & NumProbTotal ''''''''''''''''''''''''''''''' Number Problems
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim Punt_Totals_Examen As Single = 0
                    Dim Punt_R_Examen As Single = 0
                    For NP = 1 To NumProbTotal
                        Punt_Totals_Examen = Punt_Totals_Examen + Problemas(NP).VPuntos
                    Next NP
                    ' Dividing the maximum by ten puts the grade on a 0-10 scale. VPuntos 4 and 6
                    ' give 1, and RPuntos 3 and 5 then give 8/1 = 8.00.
                    Punt_Totals_Examen = Punt_Totals_Examen / 10
                    ''''''''''''''''''''''''''''''
                    For NP = 1 To NumProbTotal
                        Punt_R_Examen = Punt_R_Examen + Problemas(NP).RPuntos
                    Next NP
                    ' The "Fixed" format gives two decimal places.
                    NotaTot = NotaTot & "|" & Format(Punt_R_Examen / Punt_Totals_Examen, "Fixed")
                    For NP = 1 To NumProbTotal
                        NotaTot = NotaTot & "|" & Problemas(NP).RPuntos
                    Next NP
                End If
            End If
        Catch ex As Exception
        End Try

        Return NotaTot

    End Function

    ''' <summary>
    ''' Stores this delivery in ResultsEXCHAT slot 0, using the same grade formula as the NOTAEX
    ''' message.
    ''' </summary>
    Private Sub Guarda_Resultat_ExCHAT_Servidor()

        Dim NP As Integer

        Try
            ResultsEXCHAT(0).Entregat = "Y"
            If ExamenRetirado = True Then
                ResultsEXCHAT(0).Retirado = "Y"
            Else
                ResultsEXCHAT(0).Retirado = "N"
            End If
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim Punt_Totals_Examen As Single = 0
            Dim Punt_R_Examen As Single = 0
            For NP = 1 To NumProbTotal
                Punt_Totals_Examen = Punt_Totals_Examen + Problemas(NP).VPuntos
            Next NP
            Punt_Totals_Examen = Punt_Totals_Examen / 10
            ''''''''''''''''''''''''''''''
            For NP = 1 To NumProbTotal
                Punt_R_Examen = Punt_R_Examen + Problemas(NP).RPuntos
            Next NP
            ResultsEXCHAT(0).NotaFinal = Format(Punt_R_Examen / Punt_Totals_Examen, "Fixed")
            ' Time goes through Tiempo_Restante(TiempoUsado, 0), while NOTAEX sends TiempoUsado
            ' unchanged.
            ResultsEXCHAT(0).Tiempo = Tiempo_Restante(TiempoUsado, 0)
            ' NotaP is filled from 1 to NumProbTotal. An error here is swallowed, leaving the
            ' fields already set in place.
            For NP = 1 To NumProbTotal
                ResultsEXCHAT(0).NotaP(NP) = Problemas(NP).RPuntos
            Next NP
        Catch ex As Exception
        End Try

    End Sub


End Class
