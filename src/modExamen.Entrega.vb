' Builds and shows the page that hands in an exam and reports its results. Go_Entregar_Examen
' first calls Corregir_Examen, resets the page indexes, and then has Entrega_Examen build the
' HTML. Entrega_Examen fills a template read from data01.dat, gets the header block from
' Crea_CAP_Examen, and appends one filled block per problem from the Problemas array. It also
' stops the exam timer, sets ExamenEntregado and ExamenEnCurso, disables the hand-in menu items,
' updates the ESTADUser counters and saves the results. The finished HTML goes to frmMain.ctrlWEB,
' and is also kept in TextExamenEnCurso and frmMain.ctrlText.
Option Strict Off
Option Explicit On

Partial Module modExamen

        ''' <summary>
        ''' Corregir_Examen runs before the page is built, because Entrega_Examen and
        ''' Crea_CAP_Examen then read Problemas(i).Correcto and RPuntos. Any exception is swallowed,
        ''' so a failure simply leaves the current page on screen.
        ''' </summary>
        Public Sub Go_Entregar_Examen()
        Dim sHTML As String = ""
        Try
                Corregir_Examen()
                ' The page indexes are reset before the page is built. IndexPagAct = -1 means that
                ' no numbered exam page is current after hand-in.
                IndexPagAct = -1
                IndexPagSeg = 0
                IndexPagAnt = 0
                sHTML = Entrega_Examen()
                sHTML = ReemplazaValoresSegunAcc(sHTML)
                sHTML = ReemplazarRutas(sHTML)
                ' Entrega_Examen returns whatever it built before a failure, so the browser is
                ' updated only when some text came back.
                If (sHTML <> "") Then frmMain.ctrlWEB.DocumentText = sHTML

        Catch ex As Exception
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Fills template 7 from data01.dat with the exam header: topic, student, date, final mark,
    ''' grade and times. On an exception it returns the text built so far.
    ''' </summary>
    Private Function Crea_CAP_Examen() As String
            Dim PTotal As Single
            Dim PResueltos As Single
            Dim i As Integer
            Dim s As String = ""
            Dim MissatgeNota As String
            Try
                ' The mark is worked out only after hand-in. Entrega_Examen sets ExamenEntregado
                ' to True before it calls this function, so that path always takes this branch.
                If (ExamenEntregado) Then
                    PTotal = 0
                    For i = 1 To NumProbTotal
                        PTotal = PTotal + Problemas(i).VPuntos
                    Next i
                    'S'ha de dividir entre 10 per a que surti 10 la nota maxima
                    PTotal = PTotal / 10
                    ' Worked example: maximum points that add up to 50 give PTotal = 5 after the
                    ' division, and 35 points earned then give 35 / 5 = 7.00 on a 0–10 scale.
                    PResueltos = 0
                    For i = 1 To NumProbTotal
                        PResueltos = PResueltos + Problemas(i).RPuntos
                    Next i
                End If
                s = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 7)
                s = Replace(s, "cdTema", "<a name='inicio' tabindex='0' accesskey='i'>" & vbCrLf & UCase("Cinemática 2D"))
                s = Replace(s, "cdAlumno", My.Resources.Texte115)
                If (ExamenEntregado) Then
                    s = Replace(s, "cdNFinal", My.Resources.Texte116)
                Else
                    s = Replace(s, "cdNFinal", "")
                End If
                ' The first date string built here is stored in FechaInicio. While the exam is in
                ' progress or handed in, that stored start date is reused instead of the current
                ' time.
                If (ExamenEnCurso = 1 Or ExamenEntregado) Then
                    s = Replace(s, "cdFecha", FechaInicio)
                Else
                    MissatgeNota = "</p>" & Date.Now.ToString("dddd,d") & " " & My.Resources.Texte117 & " "
                    MissatgeNota = MissatgeNota & Date.Now.ToString("MMMM") & " " & My.Resources.Texte117 & " "
                    MissatgeNota = MissatgeNota & Date.Now.ToString("yyyy") & "<br>"
                    MissatgeNota = MissatgeNota & "" & Date.Now.ToString("d/M/yy") & " , " & Format(Now, "H:mm") & "</p>"
                    FechaInicio = MissatgeNota
                    s = Replace(s, "cdFecha", MissatgeNota)
                End If
                ' MatUsuarios is indexed from 0 while UserActual counts from 1. The displayed name
                ' is cut to at most 20 characters.
                s = Replace(s, "cdNAlumno", Microsoft.VisualBasic.Left(MatUsuarios(UserActual - 1), 20))
                If (ExamenEntregado) Then
                    ' Format with "Fixed" gives at least one integer digit and two decimals, so a
                    ' mark of 7 shows as 7.00. The same text is kept in NotaFinal.
                    s = Replace(s, "cdNotaFinal", Format(PResueltos / PTotal, "Fixed"))
                    NotaFinal = Format(PResueltos / PTotal, "Fixed")
                    ' A withdrawn exam still shows its numeric mark, but the grade word is
                    ' replaced by the Texte118 resource in italics.
                    If (ExamenRetirado) Then
                        s = Replace(s, "cdCalificacion", "<i>" & My.Resources.Texte118 & "</i><br><br>")
                    Else
                        s = Replace(s, "cdCalificacion", Nota_to_Calificacion(PResueltos / PTotal) & "<br><br>")
                    End If
                Else
                    s = Replace(s, "cdNotaFinal", " ")
                    s = Replace(s, "cdCalificacion", " ")
                End If
                ' With ModoTiempo 0, a fixed Texte120 text is shown as the total time. Otherwise
                ' the remaining time comes from TiempoLimite, and only when the exam is in
                ' progress or handed in; in any other case the cdTiempoTot token is left in the
                ' text.
                If (ModoTiempo = 0) Then
                    s = Replace(s, "cdTiempoTot", "<i>" & My.Resources.Texte119 & ": </i>" &
                            "<b>" & My.Resources.Texte120 & "</b>")
                Else
                    If (ExamenEntregado Or ExamenEnCurso = 1) Then
                        s = Replace(s, "cdTiempoTot", "<i>" & My.Resources.Texte119 & ":</i>  " &
                           "<b>" & Tiempo_Restante(TiempoLimite, 0) & "</b>")
                    End If
                End If
                ' Time used is filled only after hand-in. Otherwise the token becomes a single
                ' space so that no placeholder shows.
                If (ExamenEntregado) Then
                    s = Replace(s, "cdTiempoUti", "<i>" & My.Resources.Texte121 & ":</i>  " &
                            "<b>" & Tiempo_Restante(TiempoUsado, 0) & "</b>")
                Else
                    s = Replace(s, "cdTiempoUti", " ")
                End If
                Crea_CAP_Examen = s
            Catch ex As Exception
                Crea_CAP_Examen = s
            Finally
            End Try
        End Function
        ''' <summary>
        ''' Maps a 0–10 mark to a grade text by taking the first threshold it reaches, checked from
        ''' the top down: 9, 7, 6, 5, 3, with anything lower falling to the last case. For example,
        ''' 6.5 gives Texte196 and 2.9 gives Texte193.
        ''' </summary>
        Private Function Nota_to_Calificacion(ByVal Nota As Single) As String
            Dim s As String = ""
            On Error Resume Next
            s = "?"
            If (Nota >= 9) Then
                s = My.Resources.Texte198
            ElseIf (Nota >= 7) Then
                s = My.Resources.Texte197
            ElseIf (Nota >= 6) Then
                s = My.Resources.Texte196
            ElseIf (Nota >= 5) Then
                s = My.Resources.Texte195
            ElseIf (Nota >= 3) Then
                s = My.Resources.Texte194
            Else
                s = My.Resources.Texte193
            End If
            Nota_to_Calificacion = s
        End Function
        ''' <summary>
        ''' Marks the exam as handed in, builds the full result page from template 1, records
        ''' statistics and saves the exam. On an exception it returns the text built so far.
        ''' </summary>
        Private Function Entrega_Examen() As String
            Dim i As Integer
            Dim s As String = ""
            Dim sProb As String = ""
            Dim sTemp As String = ""
            Dim j As Integer = 0
            Dim NumP As Integer
            Dim k As Integer
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' This flag must be set before Crea_CAP_Examen is called below, so that the header
                ' includes the final mark and the time used.
                ExamenEntregado = True
                frmMain.txtTiempoTool.Visible = False
                frmMain.txtTiempoTool.Text = "00:00:00"
                frmMain.txtTiempoTool.BackColor = Color.Black
                ' Stopping the timer and hiding its display freeze the exam clock at the moment of
                ' hand-in.
                frmMain.Timer1.Stop()
                s = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 1)
                If (VersioAccesible = 0) Then
                    s = Replace(s, "cdCSSEx", "examen.css")
                Else
                    s = Replace(s, "cdCSSEx", "examenacc.css")
                End If
                s = Replace(s, "cdTitulo", My.Resources.Texte191)
                s = Replace(s, "cdCreditos", "Física Interactiva<br>" &
                        "<a href='http://www.fisica-interactiva.example/' target='_new'>http://www.fisica-interactiva.example/</a>")
                s = Replace(s, "cdControls", "")
                sProb = ""
                sProb = Crea_CAP_Examen()
                s = Replace(s, "cdCAPExamen", sProb)
                sProb = ""
                ' One block is built per problem, from 1 to NumProbTotal. Each block has a
                ' heading, an anchor with accesskey 4 + i (problem 1 gets 5), template 2 filled
                ' with the problem, and a trailing page-break paragraph.
                For i = 1 To NumProbTotal
                    sProb = sProb & "<center>Física Interactiva<br>" & _
                            "<a href='http://www.fisica-interactiva.example/' target='_new' tabindex='-" & i & "'>" & _
                            "http://www.fisica-interactiva.example/</a></center><br>"
                    sProb = sProb & "<a name='Prob" & i & "' tabindex='0' accesskey='" & 4 + i & "'>"
                    sTemp = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 2)
                    sTemp = Replace(sTemp, "cdEnunciado", Problemas(i).Enunciado)
                    ' TipoEsq 2 takes its image from DirectoriImgProb, and TipoEsq 99 from
                    ' DirectoriIMGUser. Any other value leaves a non-breaking space where the
                    ' image would go.
                    If (Problemas(i).TipoEsq = 2) Then
                        sTemp = Replace(sTemp, "cdIMGSRC", "<img src='" & DirectoriImgProb & Problemas(i).NombreGrafEsq & _
                                "' class='CSSPIMG' alt='" & My.Resources.Cecs04 & "'>")
                    ElseIf (Problemas(i).TipoEsq = 99) Then
                        sTemp = Replace(sTemp, "cdIMGSRC", "<img src='" & DirectoriIMGUser & Problemas(i).NombreGrafEsq & _
                                "' class='CSSPIMG' alt='" & My.Resources.Cecs04 & "'>")
                    Else
                        sTemp = Replace(sTemp, "cdIMGSRC", "&nbsp;")
                    End If
                    sTemp = Replace(sTemp, "cdIMGcom", Problemas(i).ComIMG)
                    sTemp = Replace(sTemp, "cdIMGAccesiblecom", Problemas(i).ComIMGAccesible)
                    ' Both style tokens are always replaced, so that exactly one of the two image
                    ' descriptions is hidden, according to VersioAccesible.
                    If (VersioAccesible = 0) Then
                        sTemp = Replace(sTemp, "CSSIMGNoAccesible", "")
                        sTemp = Replace(sTemp, "CSSIMGAccesible", "display: none;")
                    Else
                        sTemp = Replace(sTemp, "CSSIMGNoAccesible", "display: none;")
                        sTemp = Replace(sTemp, "CSSIMGAccesible", "")
                    End If
                    ' htmlTABLEOpt is changed in place on the stored problem. Once cdtxtOpt has
                    ' been replaced, the token is gone, so a later call adds nothing more to that
                    ' field.
                    If (ExamenRetirado) Then
                        Problemas(i).htmlTABLEOpt = Replace(Problemas(i).htmlTABLEOpt, _
                                        "cdtxtOpt", "<br>" & My.Resources.Texte01 & Problemas(i).Solucion)
                    Else
                        If (Problemas(i).Correcto = True) Then
                            Problemas(i).htmlTABLEOpt = Replace(Problemas(i).htmlTABLEOpt, _
                                        "cdtxtOpt", "<center><img src='" & DirectoriIMG & _
                                        "correcto.gif' alt='" & My.Resources.Texte03 & "' class='CSSIMGEval'></center>")
                        Else
                            Problemas(i).htmlTABLEOpt = Replace(Problemas(i).htmlTABLEOpt, _
                                    "cdtxtOpt", "<center><img src='" & DirectoriIMG & _
                                    "error.gif' alt='" & My.Resources.Texte02 & "' class='" & _
                                    "CSSIMGEval'></center><br>" & My.Resources.Texte01 & Problemas(i).Solucion)
                        End If
                    End If
                    ' For a withdrawn exam, the answer table is left out of the page completely,
                    ' even though the solution text was added to htmlTABLEOpt above.
                    If (ExamenRetirado = True) Then
                        sTemp = Replace(sTemp, "cdSolOpt", "")
                    Else
                        sTemp = Replace(sTemp, "cdSolOpt", Problemas(i).htmlTABLEOpt)
                        ' TipoTest 1 marks the chosen option 1–4 with "checked disabled" and
                        ' disables the rest. A choice outside 1–4 leaves every option unchecked
                        ' and disabled.
                        If (Problemas(i).TipoTest = 1) Then
                            Select Case Problemas(i).iSolTestEscogida
                                Case 1
                                    sTemp = Replace(sTemp, "cdPlus1", "checked disabled")
                                    sTemp = Replace(sTemp, "cdPlus2", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus3", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus4", "disabled")
                                Case 2
                                    sTemp = Replace(sTemp, "cdPlus1", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus2", "checked disabled")
                                    sTemp = Replace(sTemp, "cdPlus3", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus4", "disabled")
                                Case 3
                                    sTemp = Replace(sTemp, "cdPlus1", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus2", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus3", "checked disabled")
                                    sTemp = Replace(sTemp, "cdPlus4", "disabled")
                                Case 4
                                    sTemp = Replace(sTemp, "cdPlus1", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus2", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus3", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus4", "checked disabled")
                                Case Else
                                    sTemp = Replace(sTemp, "cdPlus1", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus2", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus3", "disabled")
                                    sTemp = Replace(sTemp, "cdPlus4", "disabled")
                            End Select
                        End If
                        ' TipoTest 2 marks the chosen option as "selected", and cdPlus0 disables
                        ' the whole control. An out-of-range choice selects nothing.
                        If (Problemas(i).TipoTest = 2) Then
                            Select Case Problemas(i).iSolTestEscogida
                                Case 1
                                    sTemp = Replace(sTemp, "cdPlus1", "selected")
                                    sTemp = Replace(sTemp, "cdPlus2", "")
                                    sTemp = Replace(sTemp, "cdPlus3", "")
                                    sTemp = Replace(sTemp, "cdPlus4", "")
                                Case 2
                                    sTemp = Replace(sTemp, "cdPlus1", "")
                                    sTemp = Replace(sTemp, "cdPlus2", "selected ")
                                    sTemp = Replace(sTemp, "cdPlus3", "")
                                    sTemp = Replace(sTemp, "cdPlus4", "")
                                Case 3
                                    sTemp = Replace(sTemp, "cdPlus1", "")
                                    sTemp = Replace(sTemp, "cdPlus2", "")
                                    sTemp = Replace(sTemp, "cdPlus3", "selected ")
                                    sTemp = Replace(sTemp, "cdPlus4", "")
                                Case 4
                                    sTemp = Replace(sTemp, "cdPlus1", "")
                                    sTemp = Replace(sTemp, "cdPlus2", "")
                                    sTemp = Replace(sTemp, "cdPlus3", "")
                                    sTemp = Replace(sTemp, "cdPlus4", "selected ")
                                Case Else
                                    sTemp = Replace(sTemp, "cdPlus1", "")
                                    sTemp = Replace(sTemp, "cdPlus2", "")
                                    sTemp = Replace(sTemp, "cdPlus3", "")
                                    sTemp = Replace(sTemp, "cdPlus4", "")
                            End Select
                            sTemp = Replace(sTemp, "cdPlus0", "disabled")
                        End If
                        ' TipoTest 3 shows the student's typed Respuesta in a read-only, disabled
                        ' field.
                        If (Problemas(i).TipoTest = 3) Then
                            sTemp = Replace(sTemp, "cdPlus0", "readonly disabled")
                            sTemp = Replace(sTemp, "cdValue", Problemas(i).Respuesta)
                        End If
                    End If
                    If (VersioAccesible = 0) Then
                        sTemp = Replace(sTemp, "cdSolCom", Problemas(i).SolComent)
                    Else
                        sTemp = Replace(sTemp, "cdSolCom", Problemas(i).SolComentAC)
                    End If
                    ' The filled block is kept in htmlTABLESol as well as appended to the page
                    ' text.
                    Problemas(i).htmlTABLESol = sTemp
                    sProb = sProb & Problemas(i).htmlTABLESol
                    sProb = sProb & "<div style='font-family: courier; font-size: xx-small; " & _
                            "text-align: center;'><a href='http://www.valdavio_errorprob" & i & "_valdavio.com/'>" & _
                            My.Resources.Texte50 & "</a></div>"
                    sProb = sProb & "<p class='breakhere'><br>"
                Next i
                s = Replace(s, "cdProblema", sProb)
                s = Replace(s, "cdLinksP", "")
                ' ExamenEnCurso is cleared before the menu items are disabled. Failures in
                ' disabling them are ignored.
                ExamenEnCurso = 0
                Try
                    frmMain.EntregarToolStripMenuItem.Enabled = False
                    frmMain.ToolStripButtonEntregarExamen.Enabled = False
                    frmMain.RetirarseToolStripMenuItem.Enabled = False
                Catch ex As Exception
                End Try
                Try
                    ' Problems with TipoProb 9999 are skipped. For every other problem,
                    ' ProblemaFet counts one attempt and ProblemaBE counts one correct answer, at
                    ' the index that Retorna_Num_Problema returns. An exception stops the loop
                    ' silently.
                    For i = 1 To NumProbTotal
                        If (Not (Problemas(i).TipoProb = 9999)) Then
                            j = Retorna_Num_Problema(Problemas(i).TipoProb, Problemas(i).SubTipoProb)
                            '''''''''''''Afegit de estadística!!!!!''''''''
                            ESTADUser.ProblemaFet(j) = ESTADUser.ProblemaFet(j) + 1
                            If (Problemas(i).Correcto = True) Then
                                ESTADUser.ProblemaBE(j) = ESTADUser.ProblemaBE(j) + 1
                            End If
                        End If
                    Next i
                Catch ex As Exception
                End Try
                'Primer gravem les dades de la prova
                Try
                    ' A single problem of type 9999 skips saving entirely, and so does a withdrawn
                    ' exam. Otherwise the exam is saved first and the statistics after it. A save
                    ' error is reported in a message box and does not stop the page from being
                    ' returned.
                    If (NumProbTotal = 1 And Problemas(1).TipoProb = 9999) Then
                        'Informe de progress
                    Else
                        If (Not ExamenRetirado) Then
                            Call Guardar_Examen(MatUsuarios(UserActual - 1))
                            'Desprès les de l'estadística
                            Call Guardar_Estadisticas(MatUsuarios(UserActual - 1))
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                End Try
                ' The same HTML is kept in TextExamenEnCurso and frmMain.ctrlText, and is also
                ' returned to the caller.
                TextExamenEnCurso = s
                frmMain.ctrlText.Text = s
                Entrega_Examen = s

            Catch ex As Exception
                Entrega_Examen = s
            End Try
        End Function

    End Module
