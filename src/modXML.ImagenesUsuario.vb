Imports System.Xml

Partial Module modXML

#Region " Métodos "
    ''' <summary>
    ''' Unpacks every img of the named user into a folder chosen by Cas. All errors are swallowed,
    ''' so callers get no status and must check the folder themselves.
    ''' </summary>
    Public Sub ExtreureTOTS_IMGUser(ByVal Nom As String, ByVal Cas As Integer)
        ' Cas = 0 -> Vol dir carrega les imatges a la Carpeta del Usuari
        ' Cas <> 0 -> Vol dir només Carrega les imatges a la Carpeta Temporal.

        Dim TotImgProces As Integer = 0
        Dim Dada As String = ""
        Dim indeximg As Integer = 0

        ' Eliminar totes les imatges del directori de l'usuari abans de carregar les noves.
        Try
            ' The user image folder is always emptied first, even when Cas sends the files to the
            ' temp folder. A failure here is ignored.
            EliminarTotsArxiusDirectori(DirectoriIMGUser)
        Catch ex As Exception
        End Try

        Dim xUserIMG As XmlNode = Nothing
        Dim xUser As XmlNode = Nothing
        Dim xNomUser As XmlNode = Nothing
        Dim xNODE_CHILD As XmlAttribute = Nothing

        Dim xIMGSUSER As XmlNode = Nothing
        Dim xREALUSER As XmlNode = Nothing

        Try
            ' Això simplement em custodis d'errors a la lectura de l'XML fora.
            If (CargaXML() = False) Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' Preguem per la validesa del nom del Usuari
            Nom = Trim(Nom)

            'Fem un BackUp de l'XML abans de ficar-hi les mans.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
        End Try

        Try
            ' Buscam el node de l'usuari
            xUserIMG = xDoc.SelectSingleNode("usuarios")

            ' The first child whose nombre text equals the trimmed name exactly, case included, is
            ' taken. A child with no nombre throws here, and the catch leaves xREALUSER empty.
            For Each xUser In xUserIMG.ChildNodes
                xNomUser = xUser.SelectSingleNode("nombre")
                If xNomUser.InnerText = Nom Then
                    xREALUSER = xUser
                    Exit For
                End If
            Next
            xNomUser = Nothing
            xUser = Nothing

            ' Comprovar si s'ha trobat l'User requerim... No s'ha trobat Error
            If xREALUSER Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte98)
                Exit Sub
            End If

        Catch ex As Exception
        End Try

        Try

            'Obtinenfo la llista de les INGUser del User
            xIMGSUSER = xREALUSER.SelectSingleNode("imguser")

            ' Si no hi ha cap imguser no hi ha res a extreure
            If (xIMGSUSER Is Nothing) Then Exit Sub

            xNodeList = xIMGSUSER.SelectNodes("img")
            If (Not xNodeList Is Nothing) And xNodeList.Count > 0 Then

                'Totals dels imatges
                TotImgProces = xNodeList.Count

                For indeximg = 0 To TotImgProces - 1
                    Try
                    Dada = ""
                    'xNode.InnerText -> És el contingut del tag

                    ' Extreure cada un dels fitxers i escriure'l en un arxiu amb el seu nom corresponent
                    xNode = xNodeList(indeximg)

                    ' Only the first attribute is checked. An img with no attributes throws here,
                    ' and only that image is skipped.
                    xNODE_CHILD = xNode.Attributes(0)
                    If xNODE_CHILD.Name = "Nom" Then
                        Dada = xNODE_CHILD.InnerText

                        ' Si el nom és correcte s'escriu l'arxiu
                        If Dada <> "" Then
                            ' Only a result of 1 writes the file. Any other value skips this image
                            ' without notice.
                            Select Case EsArxiuValidAfegirUSer(Dada)
                                Case 1 'les extensions son valides i ja no existiexen a la carpeta del Usuari
                                    'Escriure l'Arxiu Binary 

                                    If Cas = 0 Then
                                        'Guardam a la carpeta de Imagenes de l'Usuari
                                        StringDECODIFICATaBinari(xNode.InnerText, DirectoriIMGUser & Dada)
                                    Else
                                        'Guardam a la carpeta de Imagenes Temporal
                                        StringDECODIFICATaBinari(xNode.InnerText, DirectoriTemp & Dada)
                                    End If
                            End Select
                        End If
                    End If
                    Catch ex As Exception
                    End Try
                Next

            End If
        Catch ex As Exception
        End Try


    End Sub

    ' Elimina una imatge de l'usuari de l'XML
    Public Sub Eliminar_IMGUser(ByVal Nom As String, ByVal NomIMG As String)
        'Trauim la imatge triada de l'usuari de l'XML.

        Dim TotImgProces As Integer = 0

        Dim indeximg As Integer = 0

        Dim xUsersIMG As XmlNode = Nothing
        Dim xUser As XmlNode = Nothing
        Dim xNomUser As XmlNode = Nothing

        Dim xIMGSUSER As XmlNode = Nothing
        Dim xREALUSER As XmlNode = Nothing

        Dim xNODE_CHILD As XmlAttribute = Nothing

        Try
            ' Això simplement em custodis d'errors a la lectura de l'XML fora.
            If (CargaXML() = False) Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' Preguem per la validesa del nom del Usuari
            Nom = Trim(Nom)

            'Fem un BackUp de l'XML abans de ficar-hi les mans.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
        End Try

        Try
            ' Buscam el node de l'usuari
            xUsersIMG = xDoc.SelectSingleNode("usuarios")

            For Each xUser In xUsersIMG.ChildNodes
                xNomUser = xUser.SelectSingleNode("nombre")
                If xNomUser.InnerText = Nom Then
                    xREALUSER = xUser
                    Exit For
                End If
            Next
            xNomUser = Nothing
            xUser = Nothing

            ' Comprovar si s'ha trobat l'User requerim... No s'ha trobat Error
            If xREALUSER Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte98)
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try

            'Obtinenfo la llista de les INGUser del User
            xIMGSUSER = xREALUSER.SelectSingleNode("imguser")

            'Comprovem si el node "imguser" existeix.
            If (xIMGSUSER Is Nothing) Then
                MsgBox(String.Format(My.Resources.Texte99, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte98)
                Exit Sub
            End If


            xNodeList = xIMGSUSER.SelectNodes("img")
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then

                'Totals dels imatges
                TotImgProces = xNodeList.Count

                For indeximg = 0 To TotImgProces - 1

                    'xNode.InnerText -> És el contingut del tag
                    xNode = xNodeList(indeximg)

                    xNODE_CHILD = xNode.Attributes(0)
                    ' Both the name and the attribute name must match exactly.
                    If xNODE_CHILD.InnerText = NomIMG And xNODE_CHILD.Name = "Nom" Then
                        'Ja existeix esborrar la linia de l'XML
                        xIMGSUSER.RemoveChild(xNode)

                        'Grabacio a l'Arx XML
                        xDoc.Save(ArxiuXML)
                        ' Leaving right after RemoveChild means only the first matching img is
                        ' removed and the file is saved once. Without a match, the loop ends and
                        ' Texte100 is shown.
                        Exit Sub

                    End If

                Next
            End If

            'No s'ha trobat el ID amb Error
            MsgBox(String.Format(My.Resources.Texte100, Nom, NomIMG), MsgBoxStyle.Critical, My.Resources.Texte98)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns HTML only when Cas is 0. As a side effect it fills NomsInsertARX, SizeInsertARX,
    ''' NumInsertARX and TotalInsertARX, which MakeHTMLListFilesUser reads.
    ''' </summary>
    Public Function Listar_IMGUser(ByVal Nom As String, ByVal Cas As Integer) As String
        ' Cas = 0 -> Vol dir carrega les imatges a la Carpeta del Usuari
        ' Cas <> 0 -> Vol dir només Carrega les imatges a la Carpeta Temporal.

        Dim TotImgProces As Integer = 0
        Dim indeximg As Integer = 0

        Dim Arc As System.IO.FileInfo
        Dim ArcTamany As Integer = 0
        Dim DirectorioFoto As String = ""

        Dim xUserIMG As XmlNode = Nothing
        Dim xUser As XmlNode = Nothing
        Dim xNomUser As XmlNode = Nothing
        Dim xNODE_CHILD As XmlAttribute = Nothing

        Dim xIMGSUSER As XmlNode = Nothing
        Dim xREALUSER As XmlNode = Nothing

        ' Reset first so that any early exit leaves a zero total instead of the previous user's.
        TotalInsertARX = 0

        Try
            If Cas = 0 Then
                DirectorioFoto = DirectoriIMGUser
            Else
                DirectorioFoto = DirectoriTemp
            End If

        Catch ex As Exception
        End Try

        Try
            Listar_IMGUser = ""

            'Inicialitzem les matrius que deixaran de ser utils
            NumInsertARX = 0
            ' Clearing these means an early exit produces the single placeholder row, not stale
            ' rows from an earlier call.
            NomsInsertARX = Nothing
            SizeInsertARX = Nothing

        Catch ex As Exception
        End Try


        ' Extraction must run before the sizes are read, because the sizes come from the files it
        ' writes to DirectorioFoto. The XML is then reloaded before use.
        Try
            ' Preguem per la validesa del nom del Usuari
            Nom = Trim(Nom)

            'Extreim tots els arxius que hi ha dins d'imguser de l'XML
            ExtreureTOTS_IMGUser(Nom, Cas)

            ' Això simplement em custodis d'errors a la lectura de l'XML fora.
            If (CargaXML() = False) Then Exit Function
        Catch ex As Exception
        End Try

        Try
            'Fem un BackUp de l'XML abans de ficar-hi les mans.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
        End Try

        Try
            ' Buscam el node de l'usuari
            xUserIMG = xDoc.SelectSingleNode("usuarios")

            For Each xUser In xUserIMG.ChildNodes
                xNomUser = xUser.SelectSingleNode("nombre")
                If xNomUser.InnerText = Nom Then
                    xREALUSER = xUser
                    Exit For
                End If
            Next
            xNomUser = Nothing
            xUser = Nothing

            ' Comprovar si s'ha trobat l'User requerim... No s'ha trobat Error
            If xREALUSER Is Nothing Then
                ' ExtreureTOTS_IMGUser has already shown the not-found message.
                Exit Function
            End If

        Catch ex As Exception
        End Try

        Try
            'Obtinenfo la llista de les INGUser del User
            xIMGSUSER = xREALUSER.SelectSingleNode("imguser")

            'Comprovem si el node "imguser" existeix.
            If (xIMGSUSER Is Nothing) Then
                ' With Cas 0, a user with no imguser gets a warning and an empty table. Otherwise
                ' "" is returned silently.
                If Cas = 0 Then
                    MsgBox(String.Format(My.Resources.Texte99, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte98)
                    Listar_IMGUser = MakeHTMLListFilesUser(Nom)
                    Exit Function
                Else
                    Exit Function
                End If
            End If


            xNodeList = xIMGSUSER.SelectNodes("img")
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then

                'Totals dels imatges
                TotImgProces = xNodeList.Count

                'Redimensionem les matrius amb la info
                ReDim NomsInsertARX(TotImgProces - 1)
                ReDim SizeInsertARX(TotImgProces - 1)
                TotalInsertARX = 0
                ' NumInsertARX counts every img node. Nodes whose first attribute is not Nom still
                ' take a row, with an empty name.
                NumInsertARX = TotImgProces

                'Mostra el numero de l'Arxiu - el nom
                For indeximg = 0 To TotImgProces - 1

                    'xNode.InnerText -> És el contingut del tag
                    xNode = xNodeList(indeximg)

                    xNODE_CHILD = xNode.Attributes(0)
                    If xNODE_CHILD.Name = "Nom" Then

                        NomsInsertARX(indeximg) = xNODE_CHILD.InnerText

                        Try
                            ' If the file was not written, for example because the extraction
                            ' skipped it, the exception is swallowed. The size stays empty and is
                            ' not added to the total.
                            Arc = My.Computer.FileSystem.GetFileInfo(DirectorioFoto & xNODE_CHILD.InnerText)

                            'Tamany en Kb
                            SizeInsertARX(indeximg) = Math.Round((Arc.Length / 1024), 0) & "Kb"
                            ArcTamany = ArcTamany + CInt(Math.Round((Arc.Length / 1024), 0))
                        Catch ex As Exception
                        End Try

                    End If
                Next

                TotalInsertARX = ArcTamany

                ' Construir la taula de les imatges
                If Cas = 0 Then
                    Listar_IMGUser = MakeHTMLListFilesUser(Nom)
                Else
                    Listar_IMGUser = ""
                End If

            Else
                ' An imguser with no img gets the same warning and an empty table.
                MsgBox(String.Format(My.Resources.Texte99, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte98)
                Listar_IMGUser = MakeHTMLListFilesUser(Nom)
            End If

        Catch ex As Exception
        End Try

    End Function

    'Funcio per a llistar 
    Private Function MakeHTMLListFilesUser(ByVal User As String) As String
        Dim Table1 As String = ""
        Dim Table2 As String = ""
        Dim Table3 As String = ""

        Dim ImpTABLE1 As Integer

        Dim Text1 As String = ""
        Dim Text2 As String = ""

        Dim Pas As Integer = 0

        MakeHTMLListFilesUser = ""

        Try
            ' Part 1 is the header (cdNomUser), part 2 is one row repeated per file, and part 3 is
            ' the footer (cdTotalSize, cdAddOther).
            Table1 = GetCodeListUserFiles(1) 'Codi HTML de la part superior de la taula
            Table2 = GetCodeListUserFiles(2)
            Table3 = GetCodeListUserFiles(3)

        Catch ex As Exception
        End Try

        If Table1 = "" Or Table2 = "" Or Table3 = "" Then
        End If

        Try
            'Text1 -> Nom del Cas
            Table1 = Replace(Table1, "cdNomUser", User)

            'Adició de text especial per al managment d'arxius.
            Table3 = Replace(Table3, "cdTotalSize", My.Resources.Texte101 & TotalInsertARX & "Kb")

            'Botó per entrar noves imatges
            Table3 = Replace(Table3, "cdAddOther", "<a href='http://www.jcm_addother_jcm.com/'>" & My.Resources.Texte104 & "</a>")


            'Table2 -> Contingut
            ' Cal indicar que esta linia de Resalte digui odd (imparallt) o even (Imparellt) segons tocui.
            'Cal que hi hagi 2 opcions dins de Table2

            Text1 = Table1

            ' With no files, a single row of "-" is shown, with anchor NumArx1 and class odd.
            If NumInsertARX = 0 Then

                Text2 = Table2

                Text2 = Replace(Text2, "cdALINK", "NumArx1")

                Text2 = Replace(Text2, "cdNumArx", "-")
                Text2 = Replace(Text2, "cdNomArx", "-")
                Text2 = Replace(Text2, "cdSize", "-")

                Text2 = Replace(Text2, "cdQuitar", "-")
                Text2 = Replace(Text2, "cdInsertar", "-")

                Text2 = Replace(Text2, "cdParImp", "odd")

                Text1 = Text1 & Text2

                Text1 = Replace(Text1, "cdResalte", "")
                Text1 = ReemplazarRutas(Text1)

                Text1 = Text1 & Table3

            Else
                ' Pas flips before each row, so row 1 is odd, row 2 even, row 3 odd.
                Pas = 0

                For ImpTABLE1 = 0 To NumInsertARX - 1

                    'Table 2 -> Contingut de la llista
                    ' Cal indicar que esta linia de Resalte digui odd (imparallt) o even (Imparellt) segons tocui.

                    If Pas = 0 Then
                        Pas = 1
                    Else
                        Pas = 0
                    End If

                    Text2 = Table2

                    'Compte que per a mostrar les imatges s'ha de fer que els links dernenir tamb. 
                    'Aixii k' permetin entrar a mostrar la imatge.

                    Text2 = Replace(Text2, "cdALINK", "NumArx" & ImpTABLE1 + 1)
                    Text2 = Replace(Text2, "cdNumArx", ImpTABLE1 + 1)

                    'Només les imatges tenen enllaç per mostrar-les.
                    If UCase(Right(NomsInsertARX(ImpTABLE1), 4)) = ".GIF" Or _
                        UCase(Right(NomsInsertARX(ImpTABLE1), 4)) = ".JPG" Or _
                        UCase(Right(NomsInsertARX(ImpTABLE1), 4)) = ".PNG" Or _
                        UCase(Right(NomsInsertARX(ImpTABLE1), 5)) = ".JPEG" Or _
                        UCase(Right(NomsInsertARX(ImpTABLE1), 4)) = ".BMP" Then

                        Text2 = Replace(Text2, "cdNomArx", "<a href='http://www.jcm_mostrararx" & ImpTABLE1 + 1 & "_jcm.com/'>" & NomsInsertARX(ImpTABLE1) & "</a>")
                    Else
                        Text2 = Replace(Text2, "cdNomArx", NomsInsertARX(ImpTABLE1))
                    End If

                    Text2 = Replace(Text2, "cdSize", SizeInsertARX(ImpTABLE1))

                    Text2 = Replace(Text2, "cdQuitar", "<a href='http://www.jcm_quitararx" & ImpTABLE1 + 1 & "_jcm.com/'>" & My.Resources.Texte102 & "</a>")

                    Text2 = Replace(Text2, "cdInsertar", "<a href='http://www.jcm_insertararx" & ImpTABLE1 + 1 & "_jcm.com/'>" & My.Resources.Texte103 & "</a>")

                    If Pas = 1 Then
                        Text2 = Replace(Text2, "cdParImp", "odd")
                    Else
                        Text2 = Replace(Text2, "cdParImp", "even")
                    End If

                    Text1 = Text1 & Text2
                Next

                ' cdResalte and ReemplazarRutas apply only to the header and rows, because Table3
                ' is appended afterwards.
                Text1 = Replace(Text1, "cdResalte", "")
                Text1 = ReemplazarRutas(Text1)
                ' Fi del pas 2

                Text1 = Text1 & Table3
            End If

            ' Cas d'Exit
            MakeHTMLListFilesUser = Text1

        Catch ex As Exception
            ' Any failure while filling the templates returns "".
            MakeHTMLListFilesUser = ""
        End Try

    End Function
#End Region

End Module
