' Grades an exam shown in the main form's web browser control, saves the student's current
' choices, rebuilds the exam page as HTML with those choices restored, and formats a
' remaining-time string. Corregir_Examen and Guarda_Seleccions_Examen read the live HtmlDocument
' through element ids built from the problem index. Options and inputs use idp{i}sol{n} and
' drop-downs use tselectp{i}. Both write into the shared Problemas array, indexed from 1 to
' NumProbTotal. Guarda_ExamenEnCurso first calls Guarda_Seleccions_Examen so that iSolTestEscogida
' and Respuesta match the page, then fills stored HTML templates and leaves the result in
' TextExamenEnCurso. Formateja_Numero_Entrat normalizes typed numbers before they are parsed, and
' Tiempo_Restante turns a difference of seconds into hh:mm:ss.
Partial Module modExamen


    ''' <summary>
    ''' Scores each problem from the current page into Correcto and RPuntos, and for choice problems
    ''' also records iSolTestEscogida and Respuesta. TipoTest 1 is a group of four checkable
    ''' options, 2 is a drop-down and 3 is a typed numeric answer; any other TipoTest value leaves
    ''' the problem untouched. A withdrawn exam (ExamenRetirado) marks every problem wrong with zero
    ''' points without reading the page.
    ''' </summary>
    Private Sub Corregir_Examen()
        Dim doc As HtmlDocument = frmMain.ctrlWEB.Document
        Dim i As Integer
        Dim Maxim As String
        Dim sngDade As Single
        Dim sngResProb As Single
        Try
            ' With no loaded document there is nothing to read, so every problem keeps whatever
            ' score it already had.
            If doc Is Nothing Then
                Exit Sub
            End If
            For i = 1 To NumProbTotal
                If ExamenRetirado = True Then
                    Problemas(i).Correcto = False
                    Problemas(i).RPuntos = 0
                Else
                    Select Case Problemas(i).TipoTest
                        Case 1
                            ' Each type has its own Try, so a missing element in one problem shows
                            ' a message tagged with the type number and the loop goes on to the
                            ' next problem instead of stopping all grading. Only the element of
                            ' the correct option (iSolTest) is tested first, and a match gives the
                            ' full VPuntos.
                            Try
                                'tipo test
                                If doc.All("idp" & i & "sol" & Problemas(i).iSolTest).GetAttribute("checked") = True Then
                                    Problemas(i).Correcto = True
                                    Problemas(i).RPuntos = Problemas(i).VPuntos
                                Else
                                    ' Wrong answers are split: with no option checked the problem
                                    ' scores zero, while a checked wrong option scores
                                    ' PuntsErrorTest tenths of the problem's value, so
                                    ' PuntsErrorTest = -3 and VPuntos = 2 give -0.6.
                                    If doc.All("idp" & i & "sol1").GetAttribute("checked") = False And doc.All("idp" & i & "sol2").GetAttribute("checked") = False And doc.All("idp" & i & "sol3").GetAttribute("checked") = False And doc.All("idp" & i & "sol4").GetAttribute("checked") = False Then
                                        'no seleccionada ninguna respuesta
                                        Problemas(i).Correcto = False
                                        Problemas(i).RPuntos = 0
                                    Else
                                        'resposta error
                                        Problemas(i).Correcto = False
                                        Problemas(i).RPuntos = PuntsErrorTest * Problemas(i).VPuntos / 10
                                    End If
                                End If
                                ' The chosen option is read again for the record. The checks run
                                ' in order, so if several report checked the last one wins, and if
                                ' none is checked iSolTestEscogida and Respuesta keep their
                                ' earlier values.
                                If doc.All("idp" & i & "sol1").GetAttribute("checked") = True Then
                                    Problemas(i).iSolTestEscogida = 1
                                    Problemas(i).Respuesta = Problemas(i).sTestA
                                End If
                                If doc.All("idp" & i & "sol2").GetAttribute("checked") = True Then
                                    Problemas(i).iSolTestEscogida = 2
                                    Problemas(i).Respuesta = Problemas(i).sTestB
                                End If
                                If doc.All("idp" & i & "sol3").GetAttribute("checked") = True Then
                                    Problemas(i).iSolTestEscogida = 3
                                    Problemas(i).Respuesta = Problemas(i).sTestC
                                End If
                                If doc.All("idp" & i & "sol4").GetAttribute("checked") = True Then
                                    Problemas(i).iSolTestEscogida = 4
                                    Problemas(i).Respuesta = Problemas(i).sTestD
                                End If
                            Catch ex As Exception
                                MsgBox(My.Resources.Texte189 & " 1: " & ex.Message, MsgBoxStyle.Exclamation, "GarvaTia Física")
                            End Try
                        Case 2
                            Try
                                'tipo select
                                Maxim = doc.All("tselectp" & i).GetAttribute("value")
                                ' The drop-down's value is the id string of the chosen option,
                                ' idp{i}sol0 to idp{i}sol4, where sol0 means no choice and clears
                                ' Respuesta. A value matching none of them leaves iSolTestEscogida
                                ' as it was, and that stored value is what gets graded below.
                                If Maxim = "idp" & i & "sol0" Then
                                    Problemas(i).iSolTestEscogida = 0
                                    Problemas(i).Respuesta = ""
                                End If
                                If Maxim = "idp" & i & "sol1" Then
                                    Problemas(i).iSolTestEscogida = 1
                                    Problemas(i).Respuesta = Problemas(i).sTestA
                                End If
                                If Maxim = "idp" & i & "sol2" Then
                                    Problemas(i).iSolTestEscogida = 2
                                    Problemas(i).Respuesta = Problemas(i).sTestB
                                End If
                                If Maxim = "idp" & i & "sol3" Then
                                    Problemas(i).iSolTestEscogida = 3
                                    Problemas(i).Respuesta = Problemas(i).sTestC
                                End If
                                If Maxim = "idp" & i & "sol4" Then
                                    Problemas(i).iSolTestEscogida = 4
                                    Problemas(i).Respuesta = Problemas(i).sTestD
                                End If
                                ' Same scoring as the option group: a match gives VPuntos, index 0
                                ' gives zero, and any other index gives the PuntsErrorTest
                                ' penalty.
                                If Problemas(i).iSolTestEscogida = Problemas(i).iSolTest Then
                                    Problemas(i).Correcto = True
                                    Problemas(i).RPuntos = Problemas(i).VPuntos
                                Else
                                    If Problemas(i).iSolTestEscogida = 0 Then
                                        Problemas(i).Correcto = False
                                        Problemas(i).RPuntos = 0
                                    Else
                                        Problemas(i).Correcto = False
                                        Problemas(i).RPuntos = PuntsErrorTest * Problemas(i).VPuntos / 10
                                    End If
                                End If
                            Catch ex As Exception
                                MsgBox(My.Resources.Texte189 & " 2: " & ex.Message, MsgBoxStyle.Exclamation, "GarvaTia Física")
                            End Try

                        Case 3
                            Try
                                'Tipo texto
                                If String.IsNullOrEmpty(doc.All("idp" & i & "sol1").GetAttribute("value")) = False Then
                                    Maxim = doc.All("idp" & i & "sol1").GetAttribute("value")
                                    ' The raw text is kept before normalizing, so the rebuilt page
                                    ' shows exactly what was typed.
                                    Problemas(i).Respuesta = Maxim
                                    ' Normalizing turns the decimal mark into SepDecimal and drops
                                    ' grouping marks so that IsNumeric and CSng can read the text;
                                    ' text that still is not numeric scores zero.
                                    Maxim = Formateja_Numero_Entrat(Maxim)
                                    If IsNumeric(Maxim) = True Then
                                        sngDade = CSng(Maxim)
                                        ' NumDec > 0 rounds both values to NumDec - 1 decimals,
                                        ' which keeps the digit count passed to Math.Round
                                        ' non-negative. For example, NumDec = 3 rounds a typed
                                        ' 9.806 and a solution of 9.8066 both to 9.81, so they
                                        ' match. NumDec of 0 or less rounds both to whole numbers.
                                        ' Math.Round by default rounds halves to the even
                                        ' neighbour.
                                        If Problemas(i).NumDec > 0 Then
                                            sngDade = Math.Round(sngDade, Problemas(i).NumDec - 1)
                                            sngResProb = Math.Round(Problemas(i).SolucionNum, Problemas(i).NumDec - 1)
                                        Else
                                            sngDade = Math.Round(sngDade, 0)
                                            sngResProb = Math.Round(Problemas(i).SolucionNum, 0)
                                        End If
                                        ' Absolute values are compared, so an answer that differs
                                        ' from the solution only in sign still counts as correct.
                                        If Math.Abs(sngDade) = Math.Abs(sngResProb) Then
                                            Problemas(i).Correcto = True
                                            Problemas(i).RPuntos = Problemas(i).VPuntos
                                        Else
                                            Problemas(i).Correcto = False
                                            Problemas(i).RPuntos = 0
                                        End If
                                    Else
                                        Problemas(i).Correcto = False
                                        Problemas(i).RPuntos = 0
                                    End If
                                Else
                                    ' An empty or missing value scores zero and stores an empty
                                    ' Respuesta.
                                    Problemas(i).Respuesta = ""
                                    Problemas(i).Correcto = False
                                    Problemas(i).RPuntos = 0
                                End If
                            Catch ex As Exception
                                MsgBox(My.Resources.Texte189 & " 3: " & ex.Message, MsgBoxStyle.Exclamation, "GarvaTia Física")
                            End Try
                    End Select
                End If
            Next i
        Catch ex As Exception
            ' Reached by errors outside the per-type handlers; it ends the loop, so the remaining
            ' problems are not graded.
            MsgBox(My.Resources.Texte189, MsgBoxStyle.Exclamation, "GarvaTia Física")
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites a typed number so that its decimal mark is SepDecimal and its grouping marks are
    ''' removed. When both ',' and '.' appear, whichever comes later is taken as the decimal mark,
    ''' so "1.234,5" and "1,234.5" both become "1234.5" before the final swap. A lone comma is taken
    ''' as decimal, so "3,5" becomes "3.5". Input with only dots keeps all of them, and each becomes
    ''' SepDecimal. Any exception returns the value assigned so far.
    ''' </summary>
    Private Function Formateja_Numero_Entrat(ByVal NumX As String) As String
        Formateja_Numero_Entrat = ""
        Try
            Formateja_Numero_Entrat = NumX
            ' InStr returns a 1-based position, or 0 when the mark is absent, so comparing the two
            ' positions shows which mark comes last.
            If InStr(NumX, ",", CompareMethod.Text) <> 0 And InStr(NumX, ".", CompareMethod.Text) <> 0 Then
                'Si esta la coma y el punto
                If InStr(NumX, ",", CompareMethod.Text) > InStr(NumX, ".", CompareMethod.Text) Then
                    'Si va después la coma
                    Formateja_Numero_Entrat = Replace(NumX, ".", "")
                    Formateja_Numero_Entrat = Replace(Formateja_Numero_Entrat, ",", ".")
                Else
                    'Si va después el punto
                    Formateja_Numero_Entrat = Replace(NumX, ",", "")
                End If
            Else
                If InStr(NumX, ",", CompareMethod.Text) <> 0 Then
                    Formateja_Numero_Entrat = Replace(NumX, ",", ".")
                End If
            End If
            ' Every branch above leaves '.' as the decimal mark, so a single final swap gives
            ' SepDecimal.
            Formateja_Numero_Entrat = Replace(Formateja_Numero_Entrat, ".", SepDecimal)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Copies the current choices from the page into Problemas without scoring, so the page can be
    ''' rebuilt with them. Types 1 and 2 update only iSolTestEscogida, and type 3 updates only
    ''' Respuesta with the raw typed text. The element ids and the last-checked-wins order are the
    ''' same as in Corregir_Examen, and an unchecked or unmatched control leaves the earlier value.
    ''' </summary>
    Private Sub Guarda_Seleccions_Examen()
        Dim doc As HtmlDocument = frmMain.ctrlWEB.Document
        Dim i As Integer
        Dim Maxim As String
        Try
            If doc Is Nothing Then
                Exit Sub
            End If
            For i = 1 To NumProbTotal
                Select Case Problemas(i).TipoTest
                    Case 1
                        'tipo test
                        If doc.All("idp" & i & "sol1").GetAttribute("checked") = True Then
                            Problemas(i).iSolTestEscogida = 1
                        End If
                        If doc.All("idp" & i & "sol2").GetAttribute("checked") = True Then
                            Problemas(i).iSolTestEscogida = 2
                        End If
                        If doc.All("idp" & i & "sol3").GetAttribute("checked") = True Then
                            Problemas(i).iSolTestEscogida = 3
                        End If
                        If doc.All("idp" & i & "sol4").GetAttribute("checked") = True Then
                            Problemas(i).iSolTestEscogida = 4
                        End If
                    Case 2
                        'tipo select
                        Maxim = doc.All("tselectp" & i).GetAttribute("value")
                        If Maxim = "idp" & i & "sol0" Then
                            Problemas(i).iSolTestEscogida = 0
                        End If
                        If Maxim = "idp" & i & "sol1" Then
                            Problemas(i).iSolTestEscogida = 1
                        End If
                        If Maxim = "idp" & i & "sol2" Then
                            Problemas(i).iSolTestEscogida = 2
                        End If
                        If Maxim = "idp" & i & "sol3" Then
                            Problemas(i).iSolTestEscogida = 3
                        End If
                        If Maxim = "idp" & i & "sol4" Then
                            Problemas(i).iSolTestEscogida = 4
                        End If
                    Case 3
                        'Tipo texto
                        If String.IsNullOrEmpty(doc.All("idp" & i & "sol1").GetAttribute("value")) = False Then
                            Maxim = doc.All("idp" & i & "sol1").GetAttribute("value")
                            Problemas(i).Respuesta = Maxim
                            Maxim = Formateja_Numero_Entrat(Maxim)
                        Else
                            Problemas(i).Respuesta = ""
                        End If
                End Select
            Next i
        Catch ex As Exception
            ' Any error shows a critical message and ends the loop, so problems after the failing
            ' one keep their old choices.
            MsgBox("GarvaTia Física", MsgBoxStyle.Critical, "GarvaTia Física")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the full HTML of the exam in progress from templates stored in data01.dat, with the
    ''' student's current answers preset, and stores it in TextExamenEnCurso. ExtreuAccessData
    ''' fetches templates by index: 1 for the page, 8 for the controls block and 2 for each problem.
    ''' Tokens starting with cd are filled by plain string replacement, so every occurrence of a
    ''' token receives the same text.
    ''' </summary>
    Public Sub Guarda_ExamenEnCurso()
        Dim Temp As String
        Dim Temp2 As String
        Dim Fitxer As String
        Dim i As Integer
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Must run before the templates are filled, because the checked and selected markers
            ' and the text values below come from iSolTestEscogida and Respuesta.
            Call Guarda_Seleccions_Examen()
            'Aquesta subrutina crea l'strexamenencurs
            'El primer pas, es carregar el patro de html

            Fitxer = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 1)

            ' VersioAccesible = 0 picks the regular stylesheet; any other value picks the
            ' accessible one.
            If VersioAccesible = 0 Then
                Fitxer = Replace(Fitxer, "cdCSSEx", "examen.css")
            Else
                Fitxer = Replace(Fitxer, "cdCSSEx", "examenacc.css")
            End If
            Fitxer = Replace(Fitxer, "cdTitulo", My.Resources.Texte191)
            Fitxer = Replace(Fitxer, "cdCreditos", "GarvaTia Física<br><a href='http://www.physics-software.example/' target='_new'>http://www.physics-software.example/</a>")
            ' With ExamenEnCurso = 0 the cdControls token is left in the page as it is.
            If ExamenEnCurso = 0 Then
            Else
                Temp = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 8)
                Fitxer = Replace(Fitxer, "cdControls", Temp)
            End If

            '**************************************************
            'fem la capçalera
            '**************************************************
            Temp = ""
            Temp = Crea_CAP_Examen()
            Fitxer = Replace(Fitxer, "cdCAPExamen", Temp)
            '/capçalera

            '**************************************************
            'Comença a tractar els problemes
            '**************************************************
            'creem la resposta
            Temp = ""

            For i = 1 To NumProbTotal
                ' Each problem starts with the credits block and a named anchor Prob{i} whose
                ' access key is 4 + i, so problem 1 gets key 5 and problem 2 gets key 6.
                Temp = Temp & "<center>GarvaTia Física<br><a href='http://www.physics-software.example/' target='_new'>http://www.physics-software.example/</a></center><br>"
                'creem l'etiqueta dels problemes
                Temp = Temp & "<a name='Prob" & CStr(i) & "' tabindex='0' accesskey='" & CStr(4 + i) & "'>"

                '****************************************************************
                Temp2 = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 2)
                Temp2 = Replace(Temp2, "cdEnunciado", Problemas(i).Enunciado)
                '****************************************************************
                ' carrega figura esquematica, si n'hi ha
                If Problemas(i).TipoEsq = 2 Then
                    ' A picture is added only when TipoEsq = 2, built from DirectoriImgProb plus
                    ' NombreGrafEsq; otherwise a non-breaking space fills the slot.
                    Temp2 = Replace(Temp2, "cdIMGSRC", "<img src='" & DirectoriImgProb & Problemas(i).NombreGrafEsq & "' class='CSSPIMG' alt='" & My.Resources.Cecs04 & "'>")
                Else
                    Temp2 = Replace(Temp2, "cdIMGSRC", "&nbsp;")
                End If
                Temp2 = Replace(Temp2, "cdIMGcom", Problemas(i).ComIMG)
                Temp2 = Replace(Temp2, "cdIMGAccesiblecom", Problemas(i).ComIMGAccesible)
                ' Both image comments are inserted in every case, and the CSS tokens hide one of
                ' them: the accessible comment in the regular version and the plain one in the
                ' accessible version.
                If VersioAccesible = 0 Then
                    'Versió no accessible
                    Temp2 = Replace(Temp2, "CSSIMGNoAccesible", "")
                    Temp2 = Replace(Temp2, "CSSIMGAccesible", "display: none;")
                Else
                    'Versió accessible
                    Temp2 = Replace(Temp2, "CSSIMGNoAccesible", "display: none;")
                    Temp2 = Replace(Temp2, "CSSIMGAccesible", "")
                End If
                '****************************************************************
                'on correspon mostrar les opcions
                Temp2 = Replace(Temp2, "cdSolOpt", Problemas(i).htmlTABLEOpt)
                ' For option groups the chosen index puts "checked" on that option alone and
                ' clears the other markers; any other index, including 0, clears all four.
                If Problemas(i).TipoTest = 1 Then
                    Select Case Problemas(i).iSolTestEscogida
                        Case 1
                            Temp2 = Replace(Temp2, "cdPlus1", "checked")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                        Case 2
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "checked ")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                        Case 3
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "checked ")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                        Case 4
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "checked ")
                        Case Else
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                    End Select
                End If
                ' Drop-downs use "selected" in the same way and also clear cdPlus0, so the empty
                ' choice is not preset.
                If Problemas(i).TipoTest = 2 Then
                    Select Case Problemas(i).iSolTestEscogida
                        Case 1
                            Temp2 = Replace(Temp2, "cdPlus1", "selected")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                        Case 2
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "selected ")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                        Case 3
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "selected ")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                        Case 4
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "selected ")
                        Case Else
                            Temp2 = Replace(Temp2, "cdPlus1", "")
                            Temp2 = Replace(Temp2, "cdPlus2", "")
                            Temp2 = Replace(Temp2, "cdPlus3", "")
                            Temp2 = Replace(Temp2, "cdPlus4", "")
                    End Select
                    Temp2 = Replace(Temp2, "cdPlus0", "")
                End If
                ' Text answers clear cdPlus0 and put the raw Respuesta back as the input's value.
                If Problemas(i).TipoTest = 3 Then
                    Temp2 = Replace(Temp2, "cdPlus0", "")
                    'Afegim la introducció del valor
                    Temp2 = Replace(Temp2, "cdValue", Problemas(i).Respuesta)
                End If
                Temp2 = Replace(Temp2, "cdtxtOpt", Problemas(i).TextoOpt)
                '***** Comentaris de la solució *****
                Temp2 = Replace(Temp2, "cdSolCom", "")
                Temp = Temp & Temp2
                Temp = Temp & "<p class='breakhere'><br>"
            Next i
            '/Problema
            Fitxer = Replace(Fitxer, "cdProblema", Temp)
            'No calen els enllaços
            Fitxer = Replace(Fitxer, "cdLinksP", "")
            ' Assigned only at the end, so an exception during building is swallowed and leaves
            ' TextExamenEnCurso with its previous content.
            TextExamenEnCurso = Fitxer
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Formats TFin - TIni, taken as seconds, as hh:mm:ss with each part padded to two digits. Fix
    ''' truncates toward zero, so fractions of a second are dropped. For example, 3725.7 gives 62
    ''' total minutes, 1 hour, 5 seconds and 2 leftover minutes, which prints as "01:02:05". Hours
    ''' are not capped, so 100 hours prints as "100". Any runtime error returns the literal
    ''' "hh:mm:ss".
    ''' </summary>
    Public Function Tiempo_Restante(ByVal TFin As Double, ByVal TIni As Double) As String
        On Error GoTo errIni
        Dim xH As Double
        Dim xM As Double
        Dim xS As Double
        Dim xHS As String
        Dim xMS As String
        Dim xSS As String
        Dim DadeTemp As Double

        DadeTemp = TFin - TIni
        xM = Fix(DadeTemp / 60)
        xH = Fix(xM / 60)
        ' Seconds are taken while xM still holds total minutes; only afterwards is xM reduced to
        ' the minutes within the hour.
        xS = Fix(DadeTemp) - xM * 60
        xM = Fix(DadeTemp / 60) - xH * 60

        If xH < 10 Then
            xHS = "0" & CStr(xH)
        Else
            xHS = CStr(xH)
        End If
        If xM < 10 Then
            xMS = "0" & CStr(xM)
        Else
            xMS = CStr(xM)
        End If
        If xS < 10 Then
            xSS = "0" & CStr(xS)
        Else
            xSS = CStr(xS)
        End If
        Tiempo_Restante = xHS & ":" & xMS & ":" & xSS
        Exit Function
errIni:
        Tiempo_Restante = "hh:mm:ss"
    End Function

End Module
