' Builds HTML pages from the exams recorded for one user in the XML document xDoc, and removes
' single exams from it. Listar_ExamenesUser finds the user, copies every examen and its problemas
' into the shared STATExamenes array and STATNumExamenes count, then calls MakeHTMLListExamensUser
' to render the list. MakeHTMLDetallExamensUser and FerProblemadeExamenESTAD read that same array
' by zero-based exam index, so Listar_ExamenesUser must have run first. Borrar_Examen_ESTAD
' reloads the XML, saves a backup, removes one exam chosen by its 1-based number and saves the
' file. HTML comes from templates returned by GetCodeListUserExamens, whose "cd..." placeholders
' are filled with Replace.
Partial Module modExamen

    ''' <summary>
    ''' Renders the list page from STATExamenes and STATNumExamenes using template parts 1 (header),
    ''' 2 (one row, copied per exam) and 3 (footer). Any exception in the main block makes the
    ''' function return an empty string instead of a partial page.
    ''' </summary>
    Private Function MakeHTMLListExamensUser(ByVal User As String) As String
        Dim TextOrg, TextFile, TextAdd, TextNext, TextFileT As String
        Dim x As Integer
        Dim Par As Integer
        TextOrg = ""
        TextFile = ""
        TextNext = ""
        TextFileT = ""
        TextAdd = ""
        Par = 0
        MakeHTMLListExamensUser = ""
        ' If loading a template part fails, it stays an empty string and the later Replace calls
        ' on it produce nothing, instead of the function stopping.
        Try
            TextOrg = GetCodeListUserExamens(1)
            TextAdd = GetCodeListUserExamens(2)
            TextNext = GetCodeListUserExamens(3)
        Catch ex As Exception
        End Try

        If (TextOrg = "" Or TextAdd = "" Or TextNext = "") Then
        End If
        Try

            If (STATNumExamenes > 0) Then
                TextFileT = Replace(TextFileT, "cdNota", "<a href='http://www.valdavio_delallexamen_valdavio.com/'>" & STATExamenes(x).Nota & "</a>")
            End If

        Catch ex As Exception

        End Try
        Try
            ' The header receives the user name. The footer gets an empty average-grade slot and
            ' two navigation links built from resource texts.
            TextOrg = Replace(TextOrg, "cdNomUser", User)
            TextNext = Replace(TextNext, "cdNotaMedia", "")
            TextNext = Replace(TextNext, "cdIrInicio", "<a href='http://www.valdavio_delallexamen_valdavio.com/'>" _
                    & My.Resources.Texte140 & "</a><br><br>" & _
                    "<a href='http://www.valdavio_linkintern_valdavio.com/1'>" & _
                    My.Resources.Texte122 & " </a>")
            TextFile = TextOrg
            ' With no exams, one placeholder row with "-" in every field and the "even" class is
            ' emitted, so the table is never empty.
            If STATNumExamenes = 0 Then
                Par = 0
                TextFileT = TextAdd
                TextFileT = Replace(TextFileT, "cdALINK", "")
                TextFileT = Replace(TextFileT, "cdNumEx", "-")
                TextFileT = Replace(TextFileT, "cdFecha", "-")
                TextFileT = Replace(TextFileT, "cdHora", "-")
                TextFileT = Replace(TextFileT, "cdNota", "-")
                TextFileT = Replace(TextFileT, "cdCalif", "-")
                TextFileT = Replace(TextFileT, "cdEliminarEx", "-")
                TextFileT = Replace(TextFileT, "cdParImp", "even")
                TextFile = TextFile & TextFileT
                TextFile = Replace(TextFile, "cdResalte", "")
                TextFile = ReemplazarRutas(TextFile)
                TextFile = TextFile & TextNext
            Else
                Par = 0
                ' Par flips before each row is built. So x=0 gets Par=1 and class "odd", x=1 gets
                ' "even", x=2 gets "odd", and so on.
                For x = 0 To STATNumExamenes - 1
                    If (Par = 0) Then
                        Par = 1
                    Else
                        Par = 0
                    End If
                    TextFileT = TextAdd
                    ' Row numbers and link suffixes are 1-based. For x=0 the anchor is "NumEx1"
                    ' and every link ends in "/1". The same number is what Borrar_Examen_ESTAD
                    ' expects, because it subtracts 1 itself.
                    TextFileT = Replace(TextFileT, "cdALINK", "NumEx" & x + 1)
                    TextFileT = Replace(TextFileT, "cdNumEx", x + 1)
                    TextFileT = Replace(TextFileT, "cdFecha", STATExamenes(x).Fecha)
                    TextFileT = Replace(TextFileT, "cdHora", STATExamenes(x).Hora)
                    TextFileT = Replace(TextFileT, "cdNota", _
                                        "<a href='http://www.valdavio_verexamen_valdavio.com/" & x + 1 & "'>" & _
                                        STATExamenes(x).Nota & "</a>")
                    ' CSng throws when Nota is not numeric text. That exception leaves the loop
                    ' and reaches the outer Catch, so the whole list comes back as "".
                    TextFileT = Replace(TextFileT, "cdCalif", _
                                        "<a href='http://www.valdavio_verexamen_valdavio.com/" & x + 1 & "'>" & _
                                        Nota_to_Calificacion(CSng(STATExamenes(x).Nota)) & "</a>")
                    TextFileT = Replace(TextFileT, "cdEliminarEx", "<a href='http://www.valdavio_delexamen_valdavio.com/" & x + 1 & "'>" & My.Resources.Texte123 & "</a>")
                    If Par = 1 Then
                        TextFileT = Replace(TextFileT, "cdParImp", "odd")
                    Else
                        TextFileT = Replace(TextFileT, "cdParImp", "even")
                    End If
                    TextFile = TextFile & TextFileT
                Next
                ' cdResalte is cleared and ReemplazarRutas runs once over the header plus all rows
                ' after the loop. The footer is appended afterwards, so it does not pass through
                ' ReemplazarRutas.
                TextFile = Replace(TextFile, "cdResalte", "")
                TextFile = ReemplazarRutas(TextFile)
                TextFile = TextFile & TextNext
            End If
            MakeHTMLListExamensUser = TextFile
        Catch ex As Exception
            MakeHTMLListExamensUser = ""
        End Try

    End Function
    ''' <summary>
    ''' Loads the exam XML, finds the user whose nombre text equals the trimmed name exactly, fills
    ''' the shared exam array and returns the rendered list. It returns "" when loading fails, the
    ''' user is not found, or the user has no examenes element.
    ''' </summary>
    Public Function Listar_ExamenesUser(ByVal Nom As String) As String
        Dim TextFile As String = ""
        Dim x, xx As Integer
        Dim XEx As Xml.XmlNodeList
        Dim Xpr As Xml.XmlNodeList
        Dim listItem As Xml.XmlNode = Nothing
        Dim listItemFech As Xml.XmlNode
        Dim listItem3 As Xml.XmlNode
        Dim listItemAuxTotal As Xml.XmlNode = Nothing
        Dim listItemAux As Xml.XmlNode = Nothing
        Dim listItem2Aux As Xml.XmlNode = Nothing
        Xpr = Nothing
        XEx = Nothing
        listItemFech = Nothing
        listItem3 = Nothing
        Try
            ' The shared state is cleared first, so an early return leaves a count of zero instead
            ' of the previous user's exams.
            STATNumExamenes = 0
            STATExamenes = Nothing

        Catch ex As Exception
        End Try


        Try
            Nom = Trim(Nom)

            If CargaXMLExamen() = False Then
                Return TextFile
            End If

        Catch ex As Exception

        End Try
        Try
            listItemAuxTotal = xDoc.SelectSingleNode("usuarios")
            ' Linear scan over the children of usuarios. If several users share a name, the first
            ' match wins.
            For Each listItem In listItemAuxTotal.ChildNodes
                listItemAux = listItem.SelectSingleNode("nombre")
                If listItemAux.InnerText = Nom Then
                    listItem2Aux = listItem
                    Exit For
                End If
            Next
            listItemAux = Nothing
            listItem = Nothing
            ' The user was not found: the function shows an error box and returns an empty string.
            If listItem2Aux Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte98)
                Return TextFile
            End If
        Catch ex As Exception

        End Try

        Try
            ' A user with no examenes element gets a warning box and an empty result. An examenes
            ' element with no examen children is handled further down and still produces a list.
            listItemAuxTotal = listItem2Aux.SelectSingleNode("examenes")
            If listItemAuxTotal Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte125, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte124)
                Return TextFile
            End If
            XEx = listItemAuxTotal.SelectNodes("examen")
            If Not XEx Is Nothing And XEx.Count > 0 Then
                STATNumExamenes = XEx.Count
                ' The array is sized to the number of examen elements, so index x follows the
                ' document order of the exams.
                ReDim STATExamenes(STATNumExamenes - 1)
                For x = 0 To STATNumExamenes - 1
                    listItem = XEx(x)
                    If (Not listItem Is Nothing) Then
                        ' Each field is copied only when its element exists. A missing fecha,
                        ' hora, nota or time element leaves that field unset for that exam.
                        listItemAux = listItem.SelectSingleNode("fecha")
                        If Not (listItemAux Is Nothing) Then
                            STATExamenes(x).Fecha = listItemAux.InnerText
                            listItemAux = Nothing
                        End If
                        listItemAux = listItem.SelectSingleNode("hora")
                        If (Not listItemAux Is Nothing) Then
                            STATExamenes(x).Hora = listItemAux.InnerText
                            listItemAux = Nothing
                        End If
                        listItemAux = listItem.SelectSingleNode("nota")
                        If (Not listItemAux Is Nothing) Then
                            STATExamenes(x).Nota = listItemAux.InnerText
                            listItemAux = Nothing
                        End If

                        listItemAux = listItem.SelectSingleNode("tiempouti")
                        If (Not listItemAux Is Nothing) Then
                            STATExamenes(x).TiempoUti = listItemAux.InnerText
                            listItemAux = Nothing
                        End If

                        listItemAux = listItem.SelectSingleNode("tiempodis")
                        If (Not listItemAux Is Nothing) Then
                            STATExamenes(x).TiempoDis = listItemAux.InnerText
                            listItemAux = Nothing
                        End If

                        listItemFech = listItem.SelectSingleNode("problemas")

                        Xpr = listItemFech.SelectNodes("problema")
                        If (Not Xpr Is Nothing) Then
                            ' All nine per-problem arrays are sized to the number of problema
                            ' children and share the index xx. Problem xx of exam x is therefore
                            ' spread across those arrays at the same position.
                            STATExamenes(x).NumProb = Xpr.Count
                            If (STATExamenes(x).NumProb > 0) Then
                                ReDim STATExamenes(x).Enunciado(Xpr.Count - 1)
                                ReDim STATExamenes(x).Respuesta(Xpr.Count - 1)
                                ReDim STATExamenes(x).TipoTest(Xpr.Count - 1)
                                ReDim STATExamenes(x).Correcto(Xpr.Count - 1)
                                ReDim STATExamenes(x).RPuntos(Xpr.Count - 1)
                                ReDim STATExamenes(x).VPuntos(Xpr.Count - 1)
                                ReDim STATExamenes(x).TipoProb(Xpr.Count - 1)
                                ReDim STATExamenes(x).SubTipoProb(Xpr.Count - 1)
                                ReDim STATExamenes(x).Solucion(Xpr.Count - 1)
                                For xx = 0 To STATExamenes(x).NumProb - 1

                                    listItem3 = Xpr(xx)
                                    If (Not listItem3 Is Nothing) Then
                                        listItemAux = listItem3.SelectSingleNode("enunciado")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).Enunciado(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If
                                        listItemAux = listItem3.SelectSingleNode("respuesta")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).Respuesta(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If

                                        listItemAux = listItem3.SelectSingleNode("tipotest")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).TipoTest(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If
                                        listItemAux = listItem3.SelectSingleNode("correcto")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).Correcto(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If

                                        listItemAux = listItem3.SelectSingleNode("rpuntos")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).RPuntos(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If
                                        listItemAux = listItem3.SelectSingleNode("vpuntos")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).VPuntos(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If
                                        listItemAux = listItem3.SelectSingleNode("tipoprob")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).TipoProb(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If
                                        listItemAux = listItem3.SelectSingleNode("subtipoprob")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).SubTipoProb(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If
                                        listItemAux = listItem3.SelectSingleNode("solucion")
                                        If (Not listItemAux Is Nothing) Then
                                            STATExamenes(x).Solucion(xx) = listItemAux.InnerText
                                            listItemAux = Nothing
                                        End If

                                    End If
                                Next

                            End If

                        End If


                    End If

                Next
                ' The list is rendered only after every exam has been loaded, because
                ' MakeHTMLListExamensUser reads the shared array directly.
                TextFile = MakeHTMLListExamensUser(Nom)

            Else
                Try

                    ' The examenes element exists but holds no examen children. The count is reset
                    ' and the placeholder "-" row list is returned.
                    If (XEx.Count <= 0) Then
                        STATNumExamenes = 0
                        STATExamenes = Nothing
                        TextFile = MakeHTMLListExamensUser(Nom)
                        Return TextFile
                    End If
                Catch ex As Exception
                End Try


                ' Reached only when the empty-list branch above did not return.
                MsgBox(String.Format(My.Resources.Texte125, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte124)
            End If

        Catch ex As Exception

        End Try


        Return TextFile
    End Function
    ''' <summary>
    ''' Renders the detail page for the zero-based exam index NumEx. Template part 4 is the page and
    ''' part 5 is copied once per problem. Errors while filling the header are swallowed and the
    ''' problem step still runs on whatever TextOrg holds. An error in the problem step leaves the
    ''' result as "".
    ''' </summary>
    Public Function MakeHTMLDetallExamensUser(ByVal User As String, ByVal NumEx As Integer) As String
        Dim TextOrg, TextFile, TextProbs, TextPr As String
        Dim x As Integer
        TextFile = ""
        TextProbs = ""
        TextOrg = ""
        TextPr = ""
        MakeHTMLDetallExamensUser = ""

        Try

            TextOrg = GetCodeListUserExamens(4)
            TextPr = GetCodeListUserExamens(5)
            TextOrg = ReemplazaValoresSegunAcc(TextOrg)
            TextOrg = ReemplazarRutas(TextOrg)
            TextOrg = Replace(TextOrg, "cdTitulo", My.Resources.Texte132 & STATExamenes(NumEx).Fecha & My.Resources.Texte133 & STATExamenes(NumEx).Hora)
            ' The displayed number is NumEx + 1, so index 0 shows as exam 1, matching the
            ' numbering on the list page.
            TextOrg = Replace(TextOrg, "cdNumEx", NumEx + 1)
            TextOrg = Replace(TextOrg, "cdFecha", STATExamenes(NumEx).Fecha)
            TextOrg = Replace(TextOrg, "cdHora", STATExamenes(NumEx).Hora)
            ' A Nota that CSng cannot parse shows "-" as the grade, while cdNota below still shows
            ' the raw text.
            Try
                TextOrg = Replace(TextOrg, "cdCalif", Nota_to_Calificacion(CSng(STATExamenes(NumEx).Nota)))
            Catch ex As Exception
                TextOrg = Replace(TextOrg, "cdCalif", "-")
            End Try
            TextOrg = Replace(TextOrg, "cdNota", STATExamenes(NumEx).Nota)
            TextOrg = Replace(TextOrg, "cdVolver", "- <a href='http://www.valdavio_listadoexamenes_valdavio.com/'>" & My.Resources.Texte126 & "</a> -")
        Catch ex As Exception

        End Try
        Try
            TextProbs = ""
            For x = 0 To STATExamenes(NumEx).NumProb - 1

                ' Each problem appends a wrapper cell and a fresh copy of TextPr, then Replace
                ' runs over the whole accumulated string. Earlier copies have already lost their
                ' placeholders, so only the new copy is filled.
                TextProbs = TextProbs & "<tr><td></td><td align='center'>"
                TextProbs = TextProbs & TextPr
                TextProbs = Replace(TextProbs, "cdEnun", STATExamenes(NumEx).Enunciado(x))
                TextProbs = Replace(TextProbs, "cdPuntos", STATExamenes(NumEx).RPuntos(x) & My.Resources.Texte130 & STATExamenes(NumEx).VPuntos(x) & My.Resources.Texte131)
                TextProbs = Replace(TextProbs, "cdRespuesta", STATExamenes(NumEx).Respuesta(x))
                TextProbs = Replace(TextProbs, "cdSolucion", STATExamenes(NumEx).Solucion(x))

                ' Only the exact text "1" counts as correct. Any other value, or a missing
                ' correcto element, is shown in red as incorrect.
                If STATExamenes(NumEx).Correcto(x) = "1" Then
                    TextProbs = Replace(TextProbs, "cdCorrecto", "<font color='Blue'>" & My.Resources.Texte128 & "</font>")
                Else
                    TextProbs = Replace(TextProbs, "cdCorrecto", "<font color='Red'>" & My.Resources.Texte129 & "</font>")
                End If
                ' The repeat link carries the zero-based exam and problem indexes joined by "$",
                ' the same form FerProblemadeExamenESTAD takes as NumEx and NumP. The second link
                ' embeds the problem number from Retorna_Num_Problema. A non-numeric TipoProb or
                ' SubTipoProb makes CInt throw, which ends the loop.
                TextProbs = Replace(TextProbs, "cdRepeatProb", "<a href='http:\\www.valdavio_repeatprob_valdavio.com\" & _
                                    NumEx & "$" & x & "'>" & My.Resources.Texte127 & "</a><br>" & _
                                    "<a href='http:\\www.valdavio_showprob" & Retorna_Num_Problema(CInt(STATExamenes(NumEx).TipoProb(x)), _
                                    CInt(STATExamenes(NumEx).SubTipoProb(x))) & "_valdavio.com\'>" & My.Resources.Texte134 & _
                                    "</a>")
                TextProbs = TextProbs & "</td><td></td></tr>"
                TextProbs = TextProbs & "<tr><td height='25'></td><td></td><td></td></tr>"
            Next
            TextOrg = Replace(TextOrg, "cdProblemas", TextProbs)
            MakeHTMLDetallExamensUser = TextOrg

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Regenerates one stored problem of exam NumEx, both indexes zero-based, from its saved type
    ''' and subtype. Before Prepara_Examen runs, the globals are set for a single problem with
    ''' ModoTiempo 0 and all three Solucions... flags 0. Any exception is swallowed, so the form is
    ''' left as it was if the failure happens before the display step.
    ''' </summary>
    Public Sub FerProblemadeExamenESTAD(ByVal NumEx As Integer, ByVal NumP As Integer)
        Dim NumProb As Integer
        Dim TextProb As String
        Try

            NumProb = Retorna_Num_Problema(CInt(STATExamenes(NumEx).TipoProb(NumP)), CInt(STATExamenes(NumEx).SubTipoProb(NumP)))
            NumProbTotal = 1
            ModoTiempo = 0
            SolucionsSenseQuadredeText = 0
            SolucionsSenseRadioButtons = 0
            SolucionsSenseLlistaDesplegable = 0
            TextProb = Prepara_Examen(NumProb)
            TextProb = ReemplazaValoresSegunAcc(TextProb)
            TextProb = ReemplazarRutas(TextProb)

            ' The text box always receives the generated text. The browser control is updated only
            ' when that text is not empty.
            frmMain.ctrlText.Text = TextProb
            If Not (TextProb = "") Then
                frmMain.ctrlWEB.DocumentText = (TextProb)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Removes exam number NumEx (1-based) for user Nom and saves the XML. When NumEx is zero or
    ''' negative, or the XML cannot be loaded, it returns without changing anything.
    ''' </summary>
    Public Sub Borrar_Examen_ESTAD(ByVal Nom As String, ByVal NumEx As Integer)
        Dim x As Integer = 0
        Dim XEx As Xml.XmlNodeList = Nothing
        Dim listItem As Xml.XmlNode
        Dim listItemAux As Xml.XmlNode = Nothing
        Dim listItemAuxTotal As Xml.XmlNode = Nothing
        Dim listItem2Aux As Xml.XmlNode = Nothing

        listItem = Nothing

        Try
            If NumEx <= 0 Then
                Exit Sub
            End If
            If CargaXMLExamen() = False Then
                Exit Sub
            End If

        Catch ex As Exception

        End Try
        Try
            Nom = Trim(Nom)
            ' The backup is written before the user lookup, so it is saved even when the user or
            ' the exam is not found.
            xDoc.Save(ArxiuXML_BackUp)

        Catch ex As Exception

        End Try
        Try

            listItemAuxTotal = xDoc.SelectSingleNode("usuarios")
            ' Same first-match lookup by exact, trimmed name as in Listar_ExamenesUser.
            For Each listItem In listItemAuxTotal.ChildNodes
                listItemAux = listItem.SelectSingleNode("nombre")
                If listItemAux.InnerText = Nom Then
                    listItem2Aux = listItem
                    Exit For
                End If
            Next
            listItemAux = Nothing
            listItem = Nothing
            If listItem2Aux Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            listItemAuxTotal = listItem2Aux.SelectSingleNode("examenes")
            If listItemAuxTotal Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte125, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte124)
                Exit Sub
            End If
            XEx = listItemAuxTotal.SelectNodes("examen")
            If Not XEx Is Nothing And XEx.Count > 0 Then
                Try
                    ' An index past the last exam throws inside this Try. listItem then stays
                    ' Nothing, so nothing is removed and no message is shown.
                    listItem = XEx(NumEx - 1)
                Catch ex As Exception
                End Try

                If (Not listItem Is Nothing) Then
                    ' Only xDoc and the ArxiuXML file change. STATExamenes still holds the old
                    ' exams, so its indexes no longer match the file until Listar_ExamenesUser
                    ' runs again.
                    listItemAuxTotal.RemoveChild(listItem)
                    xDoc.Save(ArxiuXML)
                End If

            Else
                MsgBox(String.Format(My.Resources.Texte125, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte123)
                Exit Sub
            End If

        Catch ex As Exception

        End Try

    End Sub

End Module
