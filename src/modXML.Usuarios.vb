' Maintains the user records behind the application's XML store, under two layouts chosen by
' VersionUsers: in layout 0 each user has an own file under DirectoriUsers with a copy in its
' backup subfolder, and in layout 1 every user is a usuario element beneath the usuarios root of
' one document. Creation, deletion, renaming and the accessibility flag work through the shared
' xDoc, ArxiuXML and ArxiuXML_BackUp, and the queries read the same nodes. Most methods follow one
' order: CargaXML must return True, xDoc is then saved to ArxiuXML_BackUp, the usuario whose
' nombre text matches exactly is located, and the edited xDoc is saved to ArxiuXML. Routines that
' work on a layout 0 user file point ArxiuXML and ArxiuXML_BackUp at it for the duration and put
' the previous paths back afterwards.
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography

Partial Module modXML

    ' VERSI'O 0: CREA nou usuari
    ' VERSI'O 1: CREA nou usuari al xml
    ' VERSI'O 0: ELIMINAR l'usuari
    ' VERSI'O 1: ELIMINAR l'usuari
    ' VERSI'O 1: Canviar el nom d'usuari
    ' VERSI'O 1: accesible o no
    ' CONSULTES a l'XML d'usuaris
    ' VERSI'O 1: Torna estat ACCESIBLE
    ' VERSI'O 1: Torna estil Usuari


    Public Sub Cambia_Nom(ByVal NomVell As String, ByVal NomNou As String)
        ' Renames the user whose nombre equals NomVell to NomNou. In layout 0 it first finds that
        ' user's file through MatUsuarios and MatUsuariosFile and loads it in place of the current
        ' document. Once the paths are switched, every exit puts the previous ones back.
        Dim i As Integer = 0
        Dim varur, varbp As String
        Dim arxiu, arxiubackup, arxiuXMLOrig, arxiuXMLBackupOrig As String

        Dim vNode As XmlNode = Nothing
        Dim vNodeFills As XmlNode = Nothing

        Dim NodeNom As XmlNode = Nothing
        Dim NodeNom_BackUp As XmlNode = Nothing


        arxiu = ""
        arxiubackup = ""
        arxiuXMLOrig = ""
        arxiuXMLBackupOrig = ""

        Try
            ' Guardem els arxius XML de l'aplicaci'o
            arxiuXMLOrig = ArxiuXML
            arxiuXMLBackupOrig = ArxiuXML_BackUp


            ' Only layout 0 needs to locate a file; in layout 1 arxiu stays empty and the current
            ' ArxiuXML is edited directly.
            If VersionUsers = 0 Then
                ' Obtenim la ubicaci'o de l'usuari
                For i = 0 To NumUsers - 1
                    If MatUsuarios(i) = NomVell Then
                        arxiu = DirectoriUsers & MatUsuariosFile(i)
                        arxiubackup = DirectoriUsers & "backup\" & MatUsuariosFile(i)
                    End If
                Next i
                ' With no match, arxiu stays empty and the rename ends before anything is loaded
                ' or changed.
                If arxiu = "" Then
                    Exit Sub
                End If
            End If
        Catch exc As Exception
        End Try

        Try
            If VersionUsers = 0 Then
                ' Carreguem el nou arxiu d'usuari
                ArxiuXML = arxiu
                ArxiuXML_BackUp = arxiubackup
            End If

            ' On a failed load the saved paths are put back before leaving, so later calls still
            ' see the previous document.
            If Not CargaXML() Then
                If VersionUsers = 0 Then
                    ArxiuXML = arxiuXMLOrig
                    ArxiuXML_BackUp = arxiuXMLBackupOrig
                End If
                Exit Sub
            End If

        Catch exc As Exception
            If VersionUsers = 0 Then
                ArxiuXML = arxiuXMLOrig
                ArxiuXML_BackUp = arxiuXMLBackupOrig
            End If
            Exit Sub
        End Try

        Try
            ' Modificaci'o del nom
            xDoc.Save(ArxiuXML_BackUp)
            varur = Trim(NomNou)
        Catch exc As Exception
        End Try

        Try
            ' xNodeList is refreshed with every usuario at any depth, while the search below walks
            ' only the direct children of the usuarios root.
            xNodeList = xDoc.SelectNodes("//usuario")
            vNode = xDoc.SelectSingleNode("usuarios")

            ' The first child whose nombre text equals NomVell exactly, case included, is kept. A
            ' child without nombre makes InnerText throw, and the catch ends the search with no
            ' message.
            For Each NodeFill As XmlNode In vNode.ChildNodes
                NodeNom = NodeFill.SelectSingleNode("nombre")
                If NodeNom.InnerText = NomVell Then
                    NodeNom_BackUp = NodeNom
                    Exit For
                End If
            Next
        Catch exc As Exception
        End Try


        Try
            If Not (NodeNom_BackUp Is Nothing) Then
                ' Only the text of nombre changes, and NomNou is stored exactly as passed.
                NodeNom_BackUp.InnerText = NomNou

                xDoc.Save(ArxiuXML)
            Else
                ' When no user matched, ArxiuXML is not saved and the Texte77 resource text is
                ' shown with the old name filled in.
                MsgBox(String.Format(My.Resources.Texte77, NomVell))
            End If

            If VersionUsers = 0 Then
                ArxiuXML = arxiuXMLOrig
                ArxiuXML_BackUp = arxiuXMLBackupOrig
            End If
        Catch exc As Exception
            If VersionUsers = 0 Then
                ' Tornem a posar els arxius XML
                ArxiuXML = arxiuXMLOrig
                ArxiuXML_BackUp = arxiuXMLBackupOrig
            End If
        End Try
    End Sub

    ' Usuari nou per la versio 1.
    Public Sub Nou_Usuari_v1(ByVal Nom As String)
        ' Appends a new usuario element for Nom to the shared document, then sets its default
        ' styles through the Cambia_CSS routines. Nothing checks whether the name already exists,
        ' so repeating a name adds a second entry.
        Dim i As Integer = 0
        Dim vNodeFills As XmlNode
        Dim vNode_Basic As XmlNode
        Dim vAtributAp As XmlAttribute = Nothing
        Dim varur As String

        Try
            If Not CargaXML() Then
                Exit Sub
            End If
        Catch exc As Exception
        End Try

        Try
            varur = Trim(Nom)
            ' The backup is written before the new element is added.
            xDoc.Save(ArxiuXML_BackUp)
        Catch exc As Exception
        End Try

        Try
            ' Obtenim el node del nou usuari:
            vNodeFills = xDoc.CreateElement("usuario")

            Try
                ' The app and version attributes go on the usuario element, with version taken
                ' from SetUsersVesion.
                vAtributAp = xDoc.CreateAttribute("app")
                vAtributAp.InnerText = "fis02es"
                If Not (vNodeFills Is Nothing) And Not (vAtributAp Is Nothing) Then
                    vNodeFills.Attributes.Append(vAtributAp)
                End If
            Catch exc As Exception
            End Try
            Try
                vAtributAp = Nothing
                vAtributAp = xDoc.CreateAttribute("version")
                vAtributAp.InnerText = SetUsersVesion()
                If Not (vNodeFills Is Nothing) And Not (vAtributAp Is Nothing) Then
                    vNodeFills.Attributes.Append(vAtributAp)
                End If
            Catch exc As Exception
            End Try

            ' NOM: Omplim el camp del NOM.
            vNodeFills.AppendChild(xDoc.CreateElement("nombre"))

            ' Each child is appended empty and then fetched back by name to fill it. nombre
            ' receives Nom as passed, and accesible starts as no.
            vNode_Basic = vNodeFills.SelectSingleNode("nombre")
            vNode_Basic.AppendChild(xDoc.CreateTextNode(Nom))

            ' El servei esta ACCESIBLE. per defecte no.
            vNodeFills.AppendChild(xDoc.CreateElement("accesible"))
            vNode_Basic = vNodeFills.SelectSingleNode("accesible")
            vNode_Basic.AppendChild(xDoc.CreateTextNode("no"))

            ' Estil meu
            vNodeFills.AppendChild(xDoc.CreateElement("css"))
            ' css, cssacc, cssapunte and cssaccapunte are left empty here. TornaEstilUsuari and
            ' TornaEstilUsuariApunte later read these four elements by name.
            vNode_Basic = vNodeFills.SelectSingleNode("css")
            vNodeFills.AppendChild(xDoc.CreateElement("cssacc"))
            vNode_Basic = vNodeFills.SelectSingleNode("cssacc")

            ' Estil meu del apunte
            vNodeFills.AppendChild(xDoc.CreateElement("cssapunte"))
            vNode_Basic = vNodeFills.SelectSingleNode("cssapunte")
            vNodeFills.AppendChild(xDoc.CreateElement("cssaccapunte"))
            vNode_Basic = vNodeFills.SelectSingleNode("cssaccapunte")

            ' Attaching the element to the usuarios root makes it that root's last child, where
            ' the scans in the other routines find it.
            vNode_Basic = xDoc.SelectSingleNode("usuarios")
            vNode_Basic.AppendChild(vNodeFills)

            xDoc.Save(ArxiuXML)
        Catch exc As Exception
        End Try

        Try
            ' The four style calls run only after the save, with values from GetXEstils and
            ' GetCSSDefaultApunte for indices 0 and 1. A failure in any call skips the rest
            ' without a message.
            Cambia_CSS(Nom, GetXEstils(1, 0), 0)
            Cambia_CSS(Nom, GetXEstils(1, 1), 1)
            Cambia_CSSApunte(Nom, GetCSSDefaultApunte(0), 0)
            Cambia_CSSApunte(Nom, GetCSSDefaultApunte(1), 1)

            ' Estils per defecte: l'usuaria ha triat estil0
            Cambia_CSS_MisEstilos(Nom, "")

        Catch exc As Exception
        End Try
    End Sub

    ' Usuari nou per la versio 0.
    Public Sub Nou_Usuari_v0(ByVal Nom As String)
        ' Creates a separate XML file for a new user under DirectoriUsers, choosing a file name
        ' not yet listed in MatUsuariosFile. It then applies the default styles while ArxiuXML
        ' points at that file.
        Dim arxiu, arxiubackup, varur, varbp, UsuarioXML As String
        Dim i1, i2, i As Integer
        Dim arxiuXMLOrig, arxiuXMLBackupOrig As String
        Dim acabar, usoriginal As Boolean
        Dim NomL As String
        acabar = False
        usoriginal = False

        arxiu = ""
        arxiubackup = ""
        arxiuXMLOrig = ""
        arxiuXMLBackupOrig = ""


        Dim archivo As StreamWriter = Nothing

        ' Obtenim la ubicaci'o de l'usuari nou i el nom de l'arxiu.
        i1 = 0
        i2 = 0
        i = 0
        acabar = False
        usoriginal = False
        NomL = ""
        Try

            NomL = Nom
            Dim Nomvar As String = ""
            ' On the first clash the search appends 2 to the name, and each further clash tries
            ' the next number. Example: with Ana.xml and Ana2.xml listed, NomL goes Ana, Ana2,
            ' Ana3 and stops at Ana3. Only the in-memory list is compared, case-sensitively, not
            ' the disk.
            i1 = 2
            Nomvar = NomL
            Do
                acabar = True
                For i2 = 0 To NumUsers - 1
                    If MatUsuariosFile(i2) = NomL & ".xml" Then
                        acabar = False
                        usoriginal = True
                        NomL = Nomvar & i1
                        i1 = i1 + 1
                        Exit For
                    End If
                Next i2
            Loop Until acabar = True

        Catch exc As Exception
            MsgBox(exc.Message)
        End Try

        Try
            ' El fitxer
            If usoriginal = True Then
                ' usoriginal is True only after a clash, so the numbered name is used; otherwise
                ' NomL still equals Nom and both branches give the same path.
                arxiu = DirectoriUsers & NomL & ".xml"
                arxiubackup = DirectoriUsers & "backup\" & NomL & ".xml"
            Else
                arxiu = DirectoriUsers & Nom & ".xml"
                arxiubackup = DirectoriUsers & "backup\" & Nom & ".xml"
            End If

            ' El creem
            arxiuXMLOrig = ArxiuXML
            arxiuXMLBackupOrig = ArxiuXML_BackUp

            ' A file already on disk at that path, though absent from MatUsuariosFile, is deleted
            ' before the write.
            If My.Computer.FileSystem.FileExists(arxiu) = True Then
                My.Computer.FileSystem.DeleteFile(arxiu)
            End If

        Catch exc As Exception
            MsgBox(exc.Message)
        End Try

        Try
            archivo = My.Computer.FileSystem.OpenTextFileWriter(arxiu, False)

            ' GetUserXMLBasic(2) supplies the template. An empty result falls back to a minimal
            ' document with one usuario holding only nombre.
            UsuarioXML = GetUserXMLBasic(2)

            If UsuarioXML = "" Then
                UsuarioXML = "<?xml version='1.0'?><usuarios><usuario app=" & Chr(34) & "fis02es" & Chr(34) & " version=" & Chr(34) & SetUsersVesion() & Chr(34) & "><nombre>" & Nom & "</nombre></usuario></usuarios>"
            End If

            ' The template's plain usuario tag gains the app and version attributes, and every
            ' occurrence of Invitado becomes Nom. The nombre written inside is Nom even when the
            ' file name carries a number.
            UsuarioXML = Replace(UsuarioXML, "<usuario>", "<usuario app=" & Chr(34) & "fis02es" & Chr(34) & " version=" & Chr(34) & SetUsersVesion() & Chr(34) & ">")
            UsuarioXML = Replace(UsuarioXML, "Invitado", Nom)
            archivo.WriteLine(UsuarioXML)
            archivo.Close()

        Catch exc As Exception
            ' After a write failure the writer is closed and the method leaves before any shared
            ' path changes.
            If archivo IsNot Nothing Then archivo.Close()
            MsgBox(exc.Message)
            Exit Sub
        End Try

        Try
            ' Assignem els camins al nou usuari
            ArxiuXML = arxiu
            ArxiuXML_BackUp = arxiubackup

            Cambia_CSS(Nom, GetXEstils(1, 0), 0)
            Cambia_CSS(Nom, GetXEstils(1, 1), 1)
            Cambia_CSSApunte(Nom, GetCSSDefaultApunte(0), 0)
            Cambia_CSSApunte(Nom, GetCSSDefaultApunte(1), 1)

            ' Estils per defecte: l'usuaria ha triat estil0
            Cambia_CSS_MisEstilos(Nom, "")

            ' Deixem els camins d'origen
            ArxiuXML = arxiuXMLOrig
            ArxiuXML_BackUp = arxiuXMLBackupOrig
        Catch exc As Exception
            ArxiuXML = arxiuXMLOrig
            ArxiuXML_BackUp = arxiuXMLBackupOrig
            MsgBox(exc.Message)
        End Try

    End Sub

    ' Elimina l'usuari introduit per l' usuari per la versi'o 1.
    Public Sub Eliminar_Usuari_v1(ByVal Nom As String)
        ' Removes Nom's usuario from the main document and saves it. The same search and removal
        ' then run on the document loaded by CargaArxiuXML_BackUp, which is saved to
        ' ArxiuXML_BackUp.
        Dim i As Integer = 0
        Dim vNodeFills As XmlElement = Nothing

        Dim NodeNom As XmlNode = Nothing
        Dim NodePare As XmlNode = Nothing
        Dim NodeFills As XmlNode = Nothing

        Dim NodeFil_BackUp As XmlNode = Nothing


        Try
            If Not CargaXML() Then
                Exit Sub
            End If
        Catch exc As Exception
            Exit Sub
        End Try

        Try
            ' The backup is written while the user is still present; the second half of the method
            ' removes the user from that copy.
            xDoc.Save(ArxiuXML_BackUp)

        Catch exc As Exception
        End Try

        Try
            ' Recorrem el fitxer XML buscant l'usuari. Un cop trobat, obtenim el Node i l'eliminem
            ' i tornem a regrabar l'arxiu
            xNodeList = xDoc.SelectNodes("//usuario")
            NodePare = xDoc.SelectSingleNode("usuarios")

            For Each NodeFills In NodePare.ChildNodes
                NodeNom = NodeFills.SelectSingleNode("nombre")
                If NodeNom.InnerText = Nom Then
                    NodeFil_BackUp = NodeFills
                    Exit For
                End If
            Next
        Catch exc As Exception
        End Try

        Try
            If Not (NodeFil_BackUp Is Nothing) Then
                ' Removal goes through NodePare, the usuarios root, because only its direct
                ' children are searched.
                NodePare.RemoveChild(NodeFil_BackUp)
                xDoc.Save(ArxiuXML)
            Else
                MsgBox(String.Format(My.Resources.Texte77, Nom))
            End If
        Catch exc As Exception
        End Try

        ' Esborra l'entrada del BackUp
        Try
            ' The backup pass runs even when the user was not found in the main document. If
            ' loading the backup fails, the method ends quietly.
            If Not CargaArxiuXML_BackUp() Then
                Exit Sub
            End If
        Catch exc As Exception
            Exit Sub
        End Try

        Try
            ' Recorrem el fitxer XML buscant l'usuari. Un cop trobat, obtenim el Node i l'eliminem
            ' i tornem a regrabar l'arxiu
            xNodeList = xDoc.SelectNodes("//usuario")
            NodePare = xDoc.SelectSingleNode("usuarios")

            For Each NodeFills In NodePare.ChildNodes
                NodeNom = NodeFills.SelectSingleNode("nombre")
                If NodeNom.InnerText = Nom Then
                    NodeFil_BackUp = NodeFills
                    Exit For
                End If
            Next
        Catch exc As Exception
        End Try

        Try
            If Not (NodeFil_BackUp Is Nothing) Then
                NodePare.RemoveChild(NodeFil_BackUp)
                xDoc.Save(ArxiuXML_BackUp)
            End If
        Catch exc As Exception
        End Try
    End Sub

    ' Elimina l'usuari introduit per l' usuari per la versi'o 0.
    Public Sub Eliminar_Usuari_v0(ByVal Index As Integer)
        ' Deletes, by position in MatUsuariosFile, the user's file and its copy under backup.
        ' MatUsuarios, MatUsuariosFile and NumUsers are left unchanged here. An Index outside the
        ' array is reported by MsgBox in the first block and silently ignored in the second.
        Dim arxiu As String = ""

        Try
            ' El fitxer
            arxiu = DirectoriUsers & MatUsuariosFile(Index)

            If My.Computer.FileSystem.FileExists(arxiu) = True Then
                My.Computer.FileSystem.DeleteFile(arxiu)
            End If
        Catch exc As Exception
            MsgBox(exc.Message)
        End Try

        Try
            ' El fitxer
            arxiu = DirectoriUsers & "backup\" & MatUsuariosFile(Index)

            If My.Computer.FileSystem.FileExists(arxiu) = True Then
                My.Computer.FileSystem.DeleteFile(arxiu)
            End If
        Catch exc As Exception
        End Try
    End Sub


    Public Sub Cambia_ACCESIBLE(ByVal Nom As String, ByVal ACC As Integer)
        ' Sets the accesible child of Nom's usuario to no when ACC is 0 and to si for any other
        ' value. The element is created first if the entry lacks it.
        Dim i As Integer = 0
        Dim vNode As XmlNode = Nothing
        Dim vNodeFills As XmlNode = Nothing
        Dim NodeNom As XmlNode = Nothing
        Dim vNodeAccesible As XmlNode = Nothing
        Dim NodeFil_BackUp As XmlNode = Nothing
        Dim varur As String

        Try
            If Not CargaXML() Then
                Exit Sub
            End If
        Catch exc As Exception
        End Try

        Try
            varur = Trim(Nom)
            ' The backup is saved even if the name turns out to be unknown.
            xDoc.Save(ArxiuXML_BackUp)

        Catch exc As Exception
        End Try

        Try
            ' Obtenim el node de l'usuari
            vNode = xDoc.SelectSingleNode("usuarios")
            Dim NodeFill_Usuari As XmlNode


            For Each NodeFill_Usuari In vNode.ChildNodes
                NodeNom = NodeFill_Usuari.SelectSingleNode("nombre")
                If NodeNom.InnerText = Nom Then
                    NodeFil_BackUp = NodeFill_Usuari
                    Exit For
                End If
            Next

            ' La branca d'accesibilitat:
            vNodeAccesible = Nothing
            vNodeFills = Nothing
            vNode = Nothing

            ' An unknown name shows Texte77 as a critical message titled Texte79 and leaves
            ' without saving ArxiuXML.
            If NodeFil_BackUp Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), vbCritical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch exc As Exception
        End Try

        Try
            vNodeFills = NodeFil_BackUp.SelectSingleNode("accesible")

            ' An entry without accesible receives an empty one at the end of its usuario element.
            If vNodeFills Is Nothing Then
                vNodeAccesible = xDoc.CreateElement("accesible")
                If Not vNodeAccesible Is Nothing Then
                    NodeFil_BackUp.AppendChild(vNodeAccesible)
                Else
                    Exit Sub
                End If
            End If
        Catch exc As Exception
        End Try
        Try
            vNodeAccesible = Nothing
            vNodeFills = Nothing
            vNode = Nothing

            ' Ara el busquem.
            vNodeFills = NodeFil_BackUp.SelectSingleNode("accesible")

            If Not (vNodeFills Is Nothing) Then
                If ACC = 0 Then
                    vNodeFills.InnerText = "no"
                Else
                    vNodeFills.InnerText = "si"
                End If
                xDoc.Save(ArxiuXML)
            Else
                ' XML trencat.
            End If
        Catch exc As Exception
        End Try
    End Sub

    Public Function TornaEstat_Accesible(ByVal Nom As String) As Boolean
        ' Returns True only when Nom's usuario has an accesible element whose text is exactly si;
        ' a missing element or any other text gives False. Although it only reads, it saves the
        ' loaded document to ArxiuXML_BackUp like the editing routines.
        Dim i As Integer = 0
        Dim vNodeFills As XmlElement = Nothing
        Dim NodeFil As XmlNode = Nothing
        Dim NodeFill_Users As XmlNode = Nothing
        Dim NodePare As XmlNode = Nothing
        Dim NodeNom As XmlNode = Nothing
        Dim NodeAcc As XmlNode = Nothing
        Dim NodeReturn As XmlNode = Nothing

        Try
            If Not CargaXML() Then
                ' On a load failure, control jumps to endfun, which returns the function's own
                ' variable, still at its default False.
                GoTo endfun
            End If
        Catch exc As Exception
            GoTo endfun
        End Try

        Try
            xDoc.Save(ArxiuXML_BackUp)
            Dim Nomurl As String
            Nomurl = Trim(Nom)

        Catch exc As Exception
        End Try

        Try
            ' Obtenim el node de l'usuari
            xNodeList = xDoc.SelectNodes("//usuario")

            NodePare = xDoc.SelectSingleNode("usuarios")

            For Each NodeFills_Test As XmlNode In NodePare.ChildNodes
                NodeNom = NodeFills_Test.SelectSingleNode("nombre")
                If NodeNom.InnerText = Nom Then
                    NodeReturn = NodeFills_Test.SelectSingleNode("accesible")
                    Exit For
                End If
                ' NodeNom is cleared after each non-matching child, so it is Nothing when the scan
                ' ends without a match; the check below relies on this.
                NodeNom = Nothing
            Next
        Catch exc As Exception
        End Try

        Try
            ' No match shows Texte77 and returns False.
            If NodeNom Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom))
                Return False
            End If
        Catch exc As Exception

        End Try
        Try
            If Not (NodeReturn Is Nothing) Then
                If NodeReturn.InnerText = "si" Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch exc As Exception
            GoTo endfun
        End Try

endfun:
        Return TornaEstat_Accesible
    End Function

    Public Function TornaEstilUsuari(ByVal Nom As String, ByVal Acc As Integer) As String
        ' Returns the text of cssacc when Acc is 1 and of css for any other value. It returns an
        ' empty string when the load fails, the name is unknown or the element is missing, and
        ' shows no message for an unknown name.
        Dim i As Integer = 0
        Dim vNodeFills As XmlElement = Nothing
        Dim NodeFil As XmlNode = Nothing
        Dim NodeFill_Users As XmlNode = Nothing
        Dim NodePare As XmlNode = Nothing
        Dim NodeNom As XmlNode = Nothing
        Dim NodeCSS As XmlNode = Nothing
        Dim NodeReturn As XmlNode = Nothing

        TornaEstilUsuari = ""
        Try
            If Not CargaXML() Then
                Return ""
            End If
        Catch exc As Exception
        End Try

        Try
            ' As in the other queries, the loaded document is written to the backup path before it
            ' is read.
            xDoc.Save(ArxiuXML_BackUp)
            Dim Nomurl As String
            Nomurl = Trim(Nom)

        Catch exc As Exception
        End Try

        Try
            ' Obtenim el node de l'usuari
            xNodeList = xDoc.SelectNodes("//usuario")

            NodePare = xDoc.SelectSingleNode("usuarios")

            For Each NodeFills_Test As XmlNode In NodePare.ChildNodes
                NodeNom = NodeFills_Test.SelectSingleNode("nombre")
                If NodeNom.InnerText = Nom Then
                    If Acc = 1 Then
                        NodeReturn = NodeFills_Test.SelectSingleNode("cssacc")
                    Else
                        NodeReturn = NodeFills_Test.SelectSingleNode("css")
                    End If
                    Exit For
                End If
            Next
        Catch exc As Exception
        End Try

        Try
            If Not (NodeReturn Is Nothing) Then
                Return NodeReturn.InnerText
            Else
                Return ""
            End If
        Catch exc As Exception
            Exit Try
        End Try
        Return TornaEstilUsuari
    End Function

    Public Function TornaEstilUsuariApunte(ByVal Nom As String, ByVal Acc As Integer) As String
        ' Same lookup as TornaEstilUsuari, over cssaccapunte when Acc is 1 and cssapunte
        ' otherwise, with the same empty-string results.
        Dim i As Integer = 0
        Dim vNodeFills As XmlElement = Nothing
        Dim NodeFil As XmlNode = Nothing
        Dim NodeFill_Users As XmlNode = Nothing
        Dim NodePare As XmlNode = Nothing
        Dim NodeNom As XmlNode = Nothing
        Dim NodeCSS As XmlNode = Nothing
        Dim NodeReturn As XmlNode = Nothing

        TornaEstilUsuariApunte = ""
        Try
            If Not CargaXML() Then
                Return ""
            End If
        Catch exc As Exception
        End Try

        Try
            xDoc.Save(ArxiuXML_BackUp)
            Dim Nomurl As String
            Nomurl = Trim(Nom)

        Catch exc As Exception
        End Try

        Try
            ' Obtenim el node de l'usuari
            xNodeList = xDoc.SelectNodes("//usuario")

            NodePare = xDoc.SelectSingleNode("usuarios")

            For Each NodeFills_Test As XmlNode In NodePare.ChildNodes
                NodeNom = NodeFills_Test.SelectSingleNode("nombre")
                If NodeNom.InnerText = Nom Then
                    If Acc = 1 Then
                        NodeReturn = NodeFills_Test.SelectSingleNode("cssaccapunte")
                    Else
                        NodeReturn = NodeFills_Test.SelectSingleNode("cssapunte")
                    End If
                    Exit For
                End If
            Next
        Catch exc As Exception
        End Try

        Try
            If Not (NodeReturn Is Nothing) Then
                Return NodeReturn.InnerText
            Else
                Return ""
            End If
        Catch exc As Exception
            Exit Try
        End Try
        Return TornaEstilUsuariApunte
    End Function

End Module
