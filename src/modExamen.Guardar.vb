' Builds the HTML page for a solved problem, maps problem numbers to type and subtype pairs, picks
' a random answer-input style for a problem, and appends a finished exam to a user's record in an
' XML file. Mostra_Problema_Solucionat fills placeholders in a template taken from data01.dat and
' also writes the page into frmMain.ctrlText. Guardar_Examen first calls CargaXMLExamen, which
' reloads the shared xDoc from ArxiuXML. It then saves a backup and finds the user by name. It
' builds a detached examen element from module state such as NotaFinal and the Problemas array,
' attaches it, and saves the file. Any code that uses xDoc depends on CargaXMLExamen having
' replaced it with a freshly loaded document.
Partial Module modExamen

    ''' <summary>
    ''' Substitutes template placeholders in a fixed order: cdCSSEx, cdTitulo, cdControls,
    ''' cdCAPExamen, then cdProblema. Each Replace works on the output of the one before it, so a
    ''' placeholder that appears inside inserted text would also be replaced by a later step.
    ''' </summary>
    Public Function Mostra_Problema_Solucionat(ByVal NumP As Integer) As String
        Dim total As String = ""
        Dim textllistaproblemes As String = ""

        Try
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            total = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 1)
            ' A VersioAccesible of 0 selects examen.css; any other value selects examenacc.css.
            ' The same flag chooses the problem text further down, so the stylesheet and the
            ' content always come from the same variant.
            If VersioAccesible = 0 Then
                total = Replace(total, "cdCSSEx", "examen.css")
            Else
                total = Replace(total, "cdCSSEx", "examenacc.css")
            End If
            ' The title is the resource text, a space, and the number. For example, NumP = 7 gives
            ' Texte07 followed by " 7".
            total = Replace(total, "cdTitulo", My.Resources.Texte07 & " " & NumP)
            ' Builds a single table row holding a centred link labelled with Texte06; this row
            ' replaces cdControls.
            textllistaproblemes = "<tr><td></td>" & _
                                "<td><p align='center'class='listprob'><a href='http:\\www.valdavio_showlistprob_valdavio.com\'>" & My.Resources.Texte06 & "</a></span><p></td><td></td></tr>"
            total = Replace(total, "cdControls", textllistaproblemes)
            textllistaproblemes = ""
            ' textllistaproblemes is empty here, so cdCAPExamen is removed from the page rather
            ' than filled.
            total = Replace(total, "cdCAPExamen", textllistaproblemes)
            textllistaproblemes = ""
            If VersioAccesible = 0 Then
                textllistaproblemes = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "TotsProb", NumP)
            Else
                textllistaproblemes = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "TotsProbAccesible", NumP)
            End If
            ' A centred credit line and a paragraph with class breakhere are appended after the
            ' problem body, before the body replaces cdProblema.
            textllistaproblemes = textllistaproblemes & "<br><center>GarvaTia Física<br><a href='http://www.garvatia.com/' target='_new'>http://www.garvatia.com/</a></center><br>"
            textllistaproblemes = textllistaproblemes & "<p class='breakhere'><br>"
            total = Replace(total, "cdProblema", textllistaproblemes)
            ' The page is shown in the main form's text control as well as returned, so callers
            ' get both effects.
            frmMain.ctrlText.Text = total
            Return total

        Catch ex As Exception
            ' On any failure this returns the substitution done so far, which is "" if reading the
            ' template failed. The text control is not updated in that case.
            Return total
        End Try
    End Function


    ''' <summary>
    ''' Only Tipus 1 gives a nonzero result. Subtypes 1 to 15 map to themselves, and Case Else also
    ''' returns SubTipus, so (1, 7) gives 7 and (1, 20) gives 20. Any other Tipus, such as 9999,
    ''' leaves Num at its default of 0.
    ''' </summary>
    Private Function Retorna_Num_Problema(ByVal Tipus As Integer, ByVal SubTipus As Integer) As Integer
        Dim Num As Integer
        Try
            Select Case Tipus
                Case 1   'TRAJECTORIES
                    Select Case SubTipus
                        Case 1 : Num = 1
                        Case 2 : Num = 2
                        Case 3 : Num = 3
                        Case 4 : Num = 4
                        Case 5 : Num = 5
                        Case 6 : Num = 6
                        Case 7 : Num = 7
                        Case 8 : Num = 8
                        Case 9 : Num = 9
                        Case 10 : Num = 10
                        Case 11 : Num = 11
                        Case 12 : Num = 12
                        Case 13 : Num = 13
                        Case 14 : Num = 14
                        Case 15 : Num = 15
                        Case Else : Num = SubTipus
                    End Select
            End Select
            Return Num
        Catch
        End Try
    End Function

    ''' <summary>
    ''' Numbers above ValorGuiaProbAdd become Tipus 9999 with SubTipus set to the offset, so NNum =
    ''' ValorGuiaProbAdd + 3 gives SubTipus 3. NNum from 1 to 15 gives Tipus 1 with SubTipus = NNum.
    ''' Any other value, such as 0 or 16 when 16 is not above the threshold, leaves both ByRef
    ''' arguments as the caller passed them.
    ''' </summary>
    Private Sub Retorna_Tipus_i_Subtipus(ByVal NNum As Integer, ByRef Tipus As Integer, ByRef SubTipus As Integer) 'A l'arxiu XML i en dades externes, tots els problemes es numeren de 1 a n.
        Try
            If NNum > ValorGuiaProbAdd Then    'A la Guia
                Tipus = 9999
                SubTipus = NNum - ValorGuiaProbAdd
            Else
                Select Case NNum
                    Case 1 : Tipus = 1 : SubTipus = 1
                    Case 2 : Tipus = 1 : SubTipus = 2
                    Case 3 : Tipus = 1 : SubTipus = 3
                    Case 4 : Tipus = 1 : SubTipus = 4
                    Case 5 : Tipus = 1 : SubTipus = 5
                    Case 6 : Tipus = 1 : SubTipus = 6
                    Case 7 : Tipus = 1 : SubTipus = 7
                    Case 8 : Tipus = 1 : SubTipus = 8
                    Case 9 : Tipus = 1 : SubTipus = 9
                    Case 10 : Tipus = 1 : SubTipus = 10
                    Case 11 : Tipus = 1 : SubTipus = 11
                    Case 12 : Tipus = 1 : SubTipus = 12
                    Case 13 : Tipus = 1 : SubTipus = 13
                    Case 14 : Tipus = 1 : SubTipus = 14
                    Case 15 : Tipus = 1 : SubTipus = 15
                End Select
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Rewrites SP in place for TP 1 as a one-to-one reordering of 1 to 15. Values 1 to 8 move up
    ''' by one, 9 to 11 become 13 to 15, 12 becomes 1, and 13 to 15 become 10 to 12. Every output
    ''' appears exactly once. Any other TP, or an SP outside 1 to 15, is left unchanged.
    ''' </summary>
    Private Sub Ordre_Problemes(ByRef TP As Integer, ByRef SP As Integer) 'Ordre com apareixen als arxius de dades externes.
        Try
            Select Case TP
                Case 1   'TRAJECTORIES
                    Select Case SP
                        Case 1 : TP = 1 : SP = 2
                        Case 2 : TP = 1 : SP = 3
                        Case 3 : TP = 1 : SP = 4
                        Case 4 : TP = 1 : SP = 5
                        Case 5 : TP = 1 : SP = 6
                        Case 6 : TP = 1 : SP = 7
                        Case 7 : TP = 1 : SP = 8
                        Case 8 : TP = 1 : SP = 9
                        Case 9 : TP = 1 : SP = 13
                        Case 10 : TP = 1 : SP = 14
                        Case 11 : TP = 1 : SP = 15
                        Case 12 : TP = 1 : SP = 1
                        Case 13 : TP = 1 : SP = 10
                        Case 14 : TP = 1 : SP = 11
                        Case 15 : TP = 1 : SP = 12
                    End Select
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1, 2 or 3. Int(n * Rnd()) + 1 is uniform over 1..n because Rnd is in [0, 1). Three
    ''' flags limit which values are allowed. When SolucionsSenseLlistaDesplegable is 1 it wins over
    ''' SolucionsSenseRadioButtons. If an exception occurs, the default of 1 is returned.
    ''' </summary>
    Private Function Torna_TipusTest(ByVal TP As Integer, ByVal SP As Integer) As Integer
        Dim Tipus As Integer = 1
        Try
            ' Type 1 subtype 9 never gets 3. With both flags 0 the result is 1 or 2 at random.
            ' SolucionsSenseLlistaDesplegable = 1 forces 1. Any other combination forces 2.
            If TP = 1 And SP = 9 Then
                If SolucionsSenseLlistaDesplegable = 0 And SolucionsSenseRadioButtons = 0 Then
                    Tipus = Int(2 * Rnd()) + 1
                ElseIf SolucionsSenseLlistaDesplegable = 1 Then
                    Tipus = 1
                Else
                    Tipus = 2
                End If
            Else
                ' SolucionsSenseQuadredeText = 0 allows all three values. Any other value falls to
                ' the same two-way choice used for subtype 9.
                If SolucionsSenseQuadredeText = 0 Then
                    If SolucionsSenseLlistaDesplegable = 0 And SolucionsSenseRadioButtons = 0 Then
                        Tipus = Int(3 * Rnd()) + 1
                    ElseIf SolucionsSenseLlistaDesplegable = 1 Then
                        ' 2 is remapped to 3, so this branch gives 1 or 3 with equal chance and
                        ' never 2.
                        Tipus = Int(2 * Rnd()) + 1
                        If Tipus = 2 Then
                            Tipus = 3
                        End If
                    Else
                        ' Shifting the 1..2 draw up by one gives 2 or 3 with equal chance.
                        Tipus = Int(2 * Rnd()) + 1
                        Tipus += 1
                    End If
                Else
                    If SolucionsSenseLlistaDesplegable = 0 And SolucionsSenseRadioButtons = 0 Then
                        Tipus = Int(2 * Rnd()) + 1
                    ElseIf SolucionsSenseLlistaDesplegable = 1 Then
                        Tipus = 1
                    Else
                        Tipus = 2
                    End If
                End If
            End If
            Return Tipus
        Catch ex As Exception
            Return Tipus
        End Try
    End Function

    ''' <summary>
    ''' Each call replaces the shared xDoc with a new document. Any earlier unsaved changes in
    ''' memory are lost. Setting XmlResolver to Nothing stops Load from resolving external resources
    ''' such as DTDs. Any load error is shown in a message box, and False tells the caller not to
    ''' continue.
    ''' </summary>
    Private Function CargaXMLExamen() As Boolean
        xDoc = New System.Xml.XmlDocument
        Try
            xDoc.XmlResolver = Nothing
            xDoc.Load(ArxiuXML)
            Return True
        Catch ex As System.Xml.XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends one new examen record under the named user. It never edits existing ones, so every
    ''' call adds a record. Each step has its own Try block, so a failing step is skipped silently
    ''' and later steps still run. Only the final save reports errors.
    ''' </summary>
    Public Sub Guardar_Examen(ByVal Nom As String)
        Dim iCnt As Integer = 0
        Dim xNd As System.Xml.XmlNode = Nothing, xNd2 As System.Xml.XmlNode = Nothing
        Dim xNdExamens As System.Xml.XmlNode = Nothing
        Dim xNdExamen As System.Xml.XmlNode = Nothing
        Dim xNdNombre As System.Xml.XmlNode = Nothing
        Dim xNdUsuari As System.Xml.XmlNode = Nothing

        Dim xndProblemas As System.Xml.XmlNode = Nothing
        Dim xndProblema As System.Xml.XmlNode = Nothing

        Dim Camp As String = ""

        Try

            ' NoGuardarExamenes = 1 turns saving off completely, before the file is even read.
            If NoGuardarExamenes = 1 Then Exit Sub

            If Not CargaXMLExamen() Then
                Exit Sub
            End If

        Catch ex As Exception
        End Try


        ' The backup is written from the freshly loaded document before any change. If writing it
        ' fails, the save still goes on.
        Try
            ' The name is trimmed before it is compared with each user's nombre text, so leading
            ' or trailing spaces from the caller do not stop a match.
            Nom = Trim(Nom)
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
        End Try

        Try
            xNd = xDoc.SelectSingleNode("usuarios")
            ' The For Each reuses xNd as its loop variable, so after the loop xNd no longer points
            ' at the usuarios root. It is cleared just below.
            For Each xNd In xNd.ChildNodes
                xNdNombre = xNd.SelectSingleNode("nombre")

                If xNdNombre.InnerText = Nom Then
                    xNdUsuari = xNd
                    Exit For
                End If
            Next
            xNdNombre = Nothing
            xNd = Nothing
            xNd2 = Nothing

            ' For an unknown user a message containing the name is shown and nothing is saved to
            ' ArxiuXML. The backup has already been written by this point.
            If xNdUsuari Is Nothing Then

                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As Exception
        End Try

        Try
            ' Creates the examenes container on the user's first saved exam. Later calls reuse the
            ' existing one.
            xNd = xNdUsuari.SelectSingleNode("examenes")
            If xNd Is Nothing Then
                xNd2 = xDoc.CreateElement("examenes")
                If Not xNd2 Is Nothing Then
                    xNdUsuari.AppendChild(xNd2)
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
        End Try

        Try
            xNd2 = Nothing
            xNd = Nothing
            xNdExamens = xNdUsuari.SelectSingleNode("examenes")
            ' The examen element stays detached from the document until all its fields and
            ' problems are built. A failure midway therefore never leaves a partial exam in the
            ' file.
            xNdExamen = xDoc.CreateElement("examen")
            If xNdExamen Is Nothing Then
                Exit Sub
            End If

        Catch ex As Exception
        End Try

        Try
            ' Each field is handled in two steps: create the child if it is missing, then look it
            ' up and set its text. Because xNdExamen is new, the lookup always misses, so the
            ' child is always created.
            Camp = "fecha"

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If xNd Is Nothing Then
                xNd2 = xDoc.CreateElement(Camp)
                If Not xNd2 Is Nothing Then
                    xNdExamen.AppendChild(xNd2)
                Else
                End If
            End If
        Catch ex As Exception
        End Try

        Try

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If Not xNd Is Nothing Then
                ' The date separator in "d/M/yy" comes from the current culture. Day and month
                ' have no leading zeros, and the year has two digits.
                xNd.InnerText = Now.ToString("d/M/yy")
            Else
            End If
        Catch ex As Exception
        End Try

        Try

            Camp = "hora"

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If xNd Is Nothing Then
                xNd2 = xDoc.CreateElement(Camp)
                If Not xNd2 Is Nothing Then
                    xNdExamen.AppendChild(xNd2)
                Else
                End If
            End If
        Catch ex As Exception
        End Try

        Try

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If Not xNd Is Nothing Then
                ' "H:mm" is a 24-hour time with no leading zero on the hour, for example 9:05 or
                ' 14:30.
                xNd.InnerText = Format(Now, "H:mm")
            Else
            End If
        Catch ex As Exception
        End Try

        Try
            Camp = "nota"

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If xNd Is Nothing Then
                xNd2 = xDoc.CreateElement(Camp)
                If Not xNd2 Is Nothing Then
                    xNdExamen.AppendChild(xNd2)
                Else
                End If
            End If
        Catch ex As Exception
        End Try

        Try

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If Not xNd Is Nothing Then
                xNd.InnerText = NotaFinal
            Else
            End If
        Catch ex As Exception
        End Try

        Try
            Camp = "tiempouti"

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If xNd Is Nothing Then
                xNd2 = xDoc.CreateElement(Camp)
                If Not xNd2 Is Nothing Then
                    xNdExamen.AppendChild(xNd2)
                Else
                End If
            End If
        Catch ex As Exception
        End Try

        Try

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If Not xNd Is Nothing Then
                ' Stores the time used, formatted by Tiempo_Restante from TiempoUsado.
                xNd.InnerText = Tiempo_Restante(TiempoUsado, 0)
            Else
            End If
        Catch ex As Exception
        End Try

        Try
            Camp = "tiempodis"

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If xNd Is Nothing Then
                xNd2 = xDoc.CreateElement(Camp)
                If Not xNd2 Is Nothing Then
                    xNdExamen.AppendChild(xNd2)
                Else
                End If
            End If
        Catch ex As Exception
        End Try

        Try

            xNd = Nothing
            xNd2 = Nothing
            xNd = xNdExamen.SelectSingleNode(Camp)
            If Not xNd Is Nothing Then
                ' ModoTiempo = 0 stores the fixed text Texte120 instead of a limit. Any other mode
                ' stores TiempoLimite, formatted the same way as tiempouti.
                If ModoTiempo = 0 Then
                    xNd.InnerText = My.Resources.Texte120
                Else
                    xNd.InnerText = Tiempo_Restante(TiempoLimite, 0)
                End If
            Else
            End If
        Catch ex As Exception
        End Try

        Try
            xNd2 = Nothing
            xNd = Nothing
            ' On a new examen, problemas is always missing, so it is created. If it already
            ' existed, the Else branch would leave without saving.
            xndProblemas = xNdExamen.SelectSingleNode("problemas")
            If xndProblemas Is Nothing Then
                xNd2 = xDoc.CreateElement("problemas")
                If Not xNd2 Is Nothing Then
                    xNdExamen.AppendChild(xNd2)
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            ' Looks problemas up again because the element created above was held only in xNd2.
            xndProblemas = xNdExamen.SelectSingleNode("problemas")
            If xndProblemas Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            ' Problemas is read from index 1 to NumProbTotal, so index 0 is never written. If
            ' NumProbTotal is 0 or less, the exam is saved with an empty problemas element.
            For iCnt = 1 To NumProbTotal
                ' Each problema gets up to nine children in a fixed order: enunciado, respuesta,
                ' tipotest, correcto, rpuntos, vpuntos, tipoprob, subtipoprob, solucion. Each
                ' child is in its own Try, so one failing field does not stop the others.
                xndProblema = xDoc.CreateElement("problema")

                Try
                    Camp = "enunciado"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = Problemas(iCnt).Enunciado
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "respuesta"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = Problemas(iCnt).Respuesta
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "tipotest"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = CStr(Problemas(iCnt).TipoTest)
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "correcto"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        ' The Boolean is stored as "1" or "0" rather than as True or False.
                        If Problemas(iCnt).Correcto = True Then
                            xNd.InnerText = "1"
                        Else
                            xNd.InnerText = "0"
                        End If
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "rpuntos"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = CStr(Problemas(iCnt).RPuntos)
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "vpuntos"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = CStr(Problemas(iCnt).VPuntos)
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "tipoprob"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = CStr(Problemas(iCnt).TipoProb)
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "subtipoprob"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = CStr(Problemas(iCnt).SubTipoProb)
                    End If
                Catch ex As Exception
                End Try

                Try
                    Camp = "solucion"

                    xNd2 = Nothing
                    xNd = Nothing

                    xNd2 = xDoc.CreateElement(Camp)
                    If Not xNd2 Is Nothing Then
                        xndProblema.AppendChild(xNd2)
                    End If

                    xNd = xndProblema.SelectSingleNode(Camp)
                    If Not xNd Is Nothing Then
                        xNd.InnerText = Problemas(iCnt).Solucion
                    End If
                Catch ex As Exception
                End Try

                If Not xndProblema Is Nothing Then
                    ' The problema is attached to problemas, which already belongs to the
                    ' still-detached examen.
                    xndProblemas.AppendChild(xndProblema)
                End If
                xndProblema = Nothing
            Next

            ' The exam joins the document only here, after every problem has been built.
            If Not xNdExamen Is Nothing Then
                xNdExamens.AppendChild(xNdExamen)
            End If

            ' Overwrites ArxiuXML. The copy saved to ArxiuXML_BackUp at the start keeps the file's
            ' previous contents.
            xDoc.Save(ArxiuXML)
            Exit Sub
        Catch ex As Exception
            ' Any error inside the problem loop, attaching the exam or saving is shown in a
            ' message box. ArxiuXML is then left unchanged unless the error came from the save
            ' itself.
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Exit Sub


    End Sub

End Module
