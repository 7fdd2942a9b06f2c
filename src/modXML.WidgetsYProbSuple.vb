' Stores and queries per-user items in the module's shared XML document: chat widgets (widget
' elements with a title attribute and a CDATA body, under widgets) and supplementary problems
' (problem elements with an id attribute and an XML body, under addproblem). Every method first
' calls CargaXML to load xDoc. It then finds the user as the first child of usuarios whose nombre
' text equals the trimmed name, and walks that user's list. The methods that change data save a
' copy to ArxiuXML_BackUp before editing and write to ArxiuXML after a change; the lookup methods
' never save. Outcomes come back through ByRef codes, ByRef outputs or return values, because each
' stage's Try absorbs its own exceptions.
Imports System.Xml

Partial Module modXML

#Region "WidgetsCHAT"
    ''' <summary>
    ''' Removes the first widget titled Title for user Nom. xERR: 0 removed and saved, 666 load
    ''' failed, 667 no such user, 1 user has no widgets element, 2 no matching widget. An exception
    ''' while removing or saving (a file that can't be written) also gives 2.
    ''' </summary>
    Public Sub WidgetCHAT_Eliminar(ByVal Nom As String, ByVal Title As String, ByRef xERR As Integer)
        Dim root As XmlNode = Nothing

        Dim nUsuario As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim XmAttribute As XmlNode = Nothing
        Dim XmlAttributeResult As XmlAttribute = Nothing
        Dim nodoAntesBorrar As XmlNode = Nothing

        Dim iCont As Integer = 0
        Dim iTotalItems As Integer = 0

        ' xERR is reset first so a caller reusing the variable never sees a stale code. If
        ' CargaXML throws instead of returning False, the empty Catch lets the method carry on
        ' with whatever xDoc already holds.
        Try
            xERR = 0
            If Not CargaXML() Then
                xERR = 666
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            Nom = Trim(Nom)
            ' The backup is written from the document as loaded, before the removal, so after a
            ' successful save ArxiuXML_BackUp is exactly one change behind ArxiuXML.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        '********* PERFIL/USUARIO ***********
        Try
            root = xDoc.SelectSingleNode("usuarios")
            ' Only the first user whose nombre matches is used; any later user with the same name
            ' is never reached.
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nodoAntesBorrar = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nodoAntesBorrar Is Nothing Then
                ' A message box is shown before returning 667, so this path stops for the user to
                ' respond.
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                xERR = 667
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        ' If the lookup above threw, nodoAntesBorrar is still Nothing here and the first call
        ' raises, which the Catch below turns into xERR 2.
        Try
            XmAttribute = nodoAntesBorrar.SelectSingleNode("widgets")
            If XmAttribute Is Nothing Then
                xERR = 1 '--- No existex el ITEM dins el DOC
                Exit Sub
            End If

            '************ TRACTAMENT WIDGETS ***********
            xNodeList = XmAttribute.SelectNodes("widget")
            ' xNodeList and xNode are module-level, so after this method returns they still refer
            ' to this user's widget list.
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                iTotalItems = xNodeList.Count
                For iCont = 0 To iTotalItems - 1
                    xNode = xNodeList(iCont)
                    ' Only the first attribute is inspected. A widget whose title is not its first
                    ' attribute never matches, and a widget with no attributes raises, ending in
                    ' xERR 2.
                    XmlAttributeResult = xNode.Attributes(0)
                    If XmlAttributeResult.InnerText = Title And XmlAttributeResult.Name = "title" Then
                        '*********** Treiem l'item ********** 
                        XmAttribute.RemoveChild(xNode)
                        ' Exiting right after the save means only the first matching widget is
                        ' removed; others with the same title remain. Removing inside the loop
                        ' does no harm because the loop ends at once.
                        xDoc.Save(ArxiuXML)
                        Exit Sub
                    End If
                Next
            End If

            xERR = 2 '--- No existex el ITEM dins el DOC

        Catch ex As Exception
            '*** N/A, de moment....
            xERR = 2
        End Try

    End Sub
    ''' <summary>
    ''' Reports whether user Nom has a widget titled Title, without writing anything. Return value
    ''' and xERR pairs: 1 and 0 found; 2 and 2 not found; 2 and 1 no widgets element; 0 and 667 no
    ''' such user; 0 and 666 load failed. The 0 results come from returning the function's own
    ''' variable before it is set.
    ''' </summary>
    Public Function WidgetCHAT_ExisteixIgual(ByVal Nom As String, ByVal Title As String, ByRef xERR As Integer) As Integer
        Dim root As XmlNode = Nothing

        Dim nUsuario As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim XmAttribute As XmlNode = Nothing
        Dim XmlAttributeResult As XmlAttribute = Nothing
        Dim nUsuOprObtingut As XmlNode = Nothing

        Dim iCont As Integer = 0
        Dim iTotalItems As Integer = 0

        Try
            xERR = 0
            If Not CargaXML() Then
                xERR = 666
                Return WidgetCHAT_ExisteixIgual '-- NO
            End If
        Catch ex As Exception

        End Try

        Try
            Nom = Trim(Nom)
            '*********** PERFIL/USUARIO *********
            root = xDoc.SelectSingleNode("usuarios")
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nUsuOprObtingut = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nUsuOprObtingut Is Nothing Then
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                xERR = 667
                Return WidgetCHAT_ExisteixIgual '-- No
            End If
        Catch ex As Exception

        End Try

        Try
            ' Presetting 2 means an exception anywhere in the search below also yields 2, with
            ' xERR left at whatever the earlier stages set, usually 0.
            WidgetCHAT_ExisteixIgual = 2 '-- No existeix
            XmAttribute = nUsuOprObtingut.SelectSingleNode("widgets")
            If XmAttribute Is Nothing Then
                xERR = 1  '--- No existex el ITEM dins el DOC
                Exit Function
            End If

            '************ TRACTAMENT WIDGETS ***********
            xNodeList = XmAttribute.SelectNodes("widget")
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                iTotalItems = xNodeList.Count
                For iCont = 0 To iTotalItems - 1
                    xNode = xNodeList(iCont)
                    XmlAttributeResult = xNode.Attributes(0)
                    ' Matching on the first attribute only, just as WidgetCHAT_Eliminar and
                    ' WidgetCHAT_Crear do, keeps the three methods in agreement on which widget a
                    ' title names.
                    If XmlAttributeResult.InnerText = Title And XmlAttributeResult.Name = "title" Then
                        WidgetCHAT_ExisteixIgual = 1 '-- Existeix
                        Exit Function
                    End If
                Next
            End If

            xERR = 2 '--- No existex el ITEM dins el DOC

        Catch ex As Exception
            '*** N/A, de moment....
        End Try

    End Function
    ''' <summary>
    ''' Creates or updates the widget titled Title for user Nom, storing Texto in a CDATA section.
    ''' iERR starts at 1 and becomes 0 only after a successful save, so every early exit (load
    ''' failure, unknown user, rejected text or exception) leaves 1. Unlike the removal, a throwing
    ''' CargaXML also exits here.
    ''' </summary>
    Public Sub WidgetCHAT_Crear(ByVal Nom As String, ByVal Title As String, ByVal Texto As String, ByRef iERR As Integer)

        Dim iCont As Integer = 0
        Dim iTotalItems As Integer = 0

        Dim root As XmlNode = Nothing
        Dim nodeOpr As XmlNode = Nothing
        Dim nCamp As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim nodeUsu As XmlNode = Nothing
        Dim XmlEls As XmlElement
        Dim xAttribute As XmlAttribute = Nothing
        Dim XmlAtt As XmlAttribute

        Dim nUsuario As XmlNode = Nothing

        iCont = 0
        iTotalItems = 0
        iERR = 1

        Try
            If Not CargaXML() Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            Nom = Trim(Nom)
            ' As in the removal, the backup holds the document before this edit.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        Try
            '*********** PERFIL/USUARIO *********
            root = xDoc.SelectSingleNode("usuarios")
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nodeUsu = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nodeUsu Is Nothing Then
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                Exit Sub '--- NO existeix usuari
            End If

            '*********** PERFIL/USUARIO/WIDGETS ***********
            nodeOpr = nodeUsu.SelectSingleNode("widgets")
            ' A missing widgets container is created first so the search and the append below
            ' always have a parent. This append is only kept on disk if a later step saves.
            If nodeOpr Is Nothing Then
                nCamp = xDoc.CreateElement("widgets")
                If Not nCamp Is Nothing Then
                    nodeUsu.AppendChild(nCamp)
                Else
                    Exit Sub '--- NOU node invàlid
                End If
            End If

            nCamp = Nothing
            nodeOpr = Nothing

            ' Selecting again picks up the container whether it already existed or was just
            ' appended.
            nodeOpr = nodeUsu.SelectSingleNode("widgets")
            If Not nodeOpr Is Nothing Then
                xNodeList = nodeOpr.SelectNodes("widget")
                If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                    iTotalItems = xNodeList.Count
                    For iCont = 0 To iTotalItems - 1
                        xNode = xNodeList(iCont)
                        xAttribute = xNode.Attributes(0)
                        If xAttribute.InnerText = Title And xAttribute.Name = "title" Then
                            ' This is the update path: the body is replaced and the title
                            ' attribute is kept. Texto must not contain "]]>", because that would
                            ' end the CDATA section early. Such text is rejected, nothing is
                            ' saved and iERR stays 1.
                            If Texto.Contains("]]>") Then Exit Sub
                            ' Setting InnerXml replaces only the child nodes, so the existing
                            ' title attribute survives the update.
                            xNode.InnerXml = "<![CDATA[" & Texto & "]]>"
                            xDoc.Save(ArxiuXML)
                            iERR = 0
                            Exit Sub
                        End If
                    Next
                End If
            Else
                Exit Sub '--- No existeix node...acabem 
            End If

            nodeOpr = Nothing

            nodeOpr = nodeUsu.SelectSingleNode("widgets")
            If Not nodeOpr Is Nothing Then
                XmlEls = xDoc.CreateElement("widget")
                ' Checked before the element is attached, so rejected text leaves the document
                ' unchanged and iERR at 1.
                If Texto.Contains("]]>") Then Exit Sub
                XmlEls.InnerXml = "<![CDATA[" & Texto & "]]>"
                ' For example, Title "Hola" and Texto "abc" produce <widget
                ' title="Hola"><![CDATA[abc]]></widget>. Markup characters in Title are escaped as
                ' attribute text rather than rejected.
                XmlAtt = xDoc.CreateAttribute("title")
                XmlAtt.InnerText = Title

                If Not XmlEls Is Nothing And Not XmlAtt Is Nothing Then
                    XmlEls.Attributes.Append(XmlAtt)
                End If

                If Not nodeOpr Is Nothing And Not XmlEls Is Nothing Then
                    nodeOpr.AppendChild(XmlEls)
                    ' nodeOpr is already a child of nodeUsu, so this AppendChild moves the widgets
                    ' element to the end of the user's children rather than duplicating it.
                    nodeUsu.AppendChild(nodeOpr)
                    xDoc.Save(ArxiuXML)
                    iERR = 0
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "PROBLEMES SUPLEMENTARIS"
    ''' <summary>
    ''' Creates or updates the problem whose id is Id for user Nom, under an addproblem container
    ''' that is created on demand. TextoXML is parsed as markup, not wrapped in CDATA, so it must be
    ''' a well-formed XML fragment. Otherwise setting InnerXml throws, the Catch absorbs it, nothing
    ''' is saved and iERR stays 1.
    ''' </summary>
    Public Sub PROBSUPLE_Crear(ByVal Nom As String, ByVal Id As String, ByVal TextoXML As String, ByRef iERR As Integer)

        Dim iCont As Integer = 0
        Dim iTotalItems As Integer = 0

        Dim root As XmlNode = Nothing
        Dim nodeOpr As XmlNode = Nothing
        Dim nCamp As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim nodeUsu As XmlNode = Nothing
        Dim XmlEls As XmlElement
        Dim xAttribute As XmlAttribute = Nothing
        Dim XmlAtt As XmlAttribute

        Dim nUsuario As XmlNode = Nothing

        iCont = 0
        iTotalItems = 0
        iERR = 1

        Try
            If Not CargaXML() Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            Nom = Trim(Nom)
            ' The backup is taken before the container or the problem is touched.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        Try
            '*********** PERFIL/USUARIO *********
            root = xDoc.SelectSingleNode("usuarios")
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nodeUsu = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nodeUsu Is Nothing Then
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                Exit Sub '--- NO existeix usuari
            End If

            '*********** PERFIL/USUARIO/ADDPROBLEM ***********
            nodeOpr = nodeUsu.SelectSingleNode("addproblem")
            ' The same create-then-select-again pattern as the widget container guarantees a
            ' parent for the search and the append.
            If nodeOpr Is Nothing Then
                nCamp = xDoc.CreateElement("addproblem")
                If Not nCamp Is Nothing Then
                    nodeUsu.AppendChild(nCamp)
                Else
                    Exit Sub '--- NOU node invàlid
                End If
            End If

            nCamp = Nothing
            nodeOpr = Nothing

            nodeOpr = nodeUsu.SelectSingleNode("addproblem")
            If Not nodeOpr Is Nothing Then
                xNodeList = nodeOpr.SelectNodes("problem")
                If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                    iTotalItems = xNodeList.Count
                    For iCont = 0 To iTotalItems - 1
                        xNode = xNodeList(iCont)
                        xAttribute = xNode.Attributes(0)
                        ' Only the first attribute is compared, and it must be named id. A problem
                        ' whose first attribute is something else is never updated, so a new
                        ' duplicate is appended instead.
                        If xAttribute.InnerText = Id And xAttribute.Name = "id" Then
                            ' The problem's children are replaced with the parsed TextoXML while
                            ' its id attribute is kept. For example, TextoXML "<title>T</title>"
                            ' gives the problem a title child that PROBSUPLE_IdTitleItemX reads
                            ' back as T.
                            xNode.InnerXml = TextoXML
                            xDoc.Save(ArxiuXML)
                            iERR = 0
                            Exit Sub
                        End If
                    Next
                End If
            Else
                Exit Sub '--- No existeix node...acabem 
            End If

            nodeOpr = Nothing

            nodeOpr = nodeUsu.SelectSingleNode("addproblem")
            If Not nodeOpr Is Nothing Then
                XmlEls = xDoc.CreateElement("problem")
                ' The body is parsed before the id attribute is added or the element attached, so
                ' malformed input aborts without changing the document.
                XmlEls.InnerXml = TextoXML

                XmlAtt = xDoc.CreateAttribute("id")
                XmlAtt.InnerText = Id

                If Not XmlEls Is Nothing And Not XmlAtt Is Nothing Then
                    XmlEls.Attributes.Append(XmlAtt)
                End If

                If Not nodeOpr Is Nothing And Not XmlEls Is Nothing Then
                    nodeOpr.AppendChild(XmlEls)
                    ' As with widgets, this moves the existing addproblem element to be the user's
                    ' last child.
                    nodeUsu.AppendChild(nodeOpr)
                    xDoc.Save(ArxiuXML)
                    iERR = 0
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the same codes as WidgetCHAT_ExisteixIgual, applied to problem elements under
    ''' addproblem that are matched on a first attribute named id. Nothing is written.
    ''' </summary>
    Public Function PROBSUPLE_ExisteixIgual(ByVal Nom As String, ByVal sId As String, ByRef xERR As Integer) As Integer
        Dim root As XmlNode = Nothing

        Dim nUsuario As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim XmAttribute As XmlNode = Nothing
        Dim XmlAttributeResult As XmlAttribute = Nothing
        Dim nUsuOprObtingut As XmlNode = Nothing

        Dim iCont As Integer = 0
        Dim iTotalItems As Integer = 0


        Try
            xERR = 0
            If Not CargaXML() Then
                xERR = 666
                Return PROBSUPLE_ExisteixIgual '-- NO
            End If
        Catch ex As Exception

        End Try

        Try
            Nom = Trim(Nom)
            '*********** PERFIL/USUARIO *********
            root = xDoc.SelectSingleNode("usuarios")
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nUsuOprObtingut = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nUsuOprObtingut Is Nothing Then
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                xERR = 667
                Return PROBSUPLE_ExisteixIgual '-- No
            End If
        Catch ex As Exception

        End Try

        Try
            ' Presetting 2 makes an exception during the search report "not found".
            PROBSUPLE_ExisteixIgual = 2 '-- No existeix

            XmAttribute = nUsuOprObtingut.SelectSingleNode("addproblem")
            If XmAttribute Is Nothing Then
                xERR = 1  '--- No existex el ITEM dins el DOC
                Exit Function
            End If

            xNodeList = XmAttribute.SelectNodes("problem")
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                iTotalItems = xNodeList.Count
                For iCont = 0 To iTotalItems - 1
                    xNode = xNodeList(iCont)
                    XmlAttributeResult = xNode.Attributes(0)
                    If XmlAttributeResult.InnerText = sId And XmlAttributeResult.Name = "id" Then
                        PROBSUPLE_ExisteixIgual = 1 '-- Existeix
                        Exit Function
                    End If
                Next
            End If

            xERR = 2 '--- No existex el ITEM dins el DOC

        Catch ex As Exception
            '*** N/A, de moment....
        End Try

    End Function
    ''' <summary>
    ''' Removes the first problem whose first attribute is id with value sId. xERR is 0 when removed
    ''' and saved, 666 when the load fails, 667 for an unknown user, 1 when there is no addproblem,
    ''' and 2 when nothing matches or the removal or save throws.
    ''' </summary>
    Public Sub PROBSUPLE_Eliminar(ByVal Nom As String, ByVal sId As String, ByRef xERR As Integer)
        Dim root As XmlNode = Nothing

        Dim nUsuario As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim XmAttribute As XmlNode = Nothing
        Dim XmlAttributeResult As XmlAttribute = Nothing
        Dim nodoAntesBorrar As XmlNode = Nothing

        Dim iCont As Integer = 0
        Dim iTotalItems As Integer = 0

        Try
            xERR = 0
            If Not CargaXML() Then
                xERR = 666
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            Nom = Trim(Nom)
            ' The backup reflects the document before the removal.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        '********* PERFIL/USUARIO ***********
        Try
            root = xDoc.SelectSingleNode("usuarios")
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nodoAntesBorrar = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nodoAntesBorrar Is Nothing Then
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                xERR = 667
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            ' If the user lookup threw, nodoAntesBorrar is Nothing and this call raises, ending in
            ' xERR 2.
            XmAttribute = nodoAntesBorrar.SelectSingleNode("addproblem")
            If XmAttribute Is Nothing Then
                xERR = 1 '--- No existex el ITEM dins el DOC
                Exit Sub
            End If

            xNodeList = XmAttribute.SelectNodes("problem")
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                iTotalItems = xNodeList.Count
                For iCont = 0 To iTotalItems - 1
                    xNode = xNodeList(iCont)
                    XmlAttributeResult = xNode.Attributes(0)
                    If XmlAttributeResult.InnerText = sId And XmlAttributeResult.Name = "id" Then
                        '*********** Treiem l'item ********** 
                        XmAttribute.RemoveChild(xNode)
                        ' Only the first match is removed before exiting; other problems with the
                        ' same id stay.
                        xDoc.Save(ArxiuXML)
                        Exit Sub
                    End If
                Next
            End If

            xERR = 2 '--- No existex el ITEM dins el DOC

        Catch ex As Exception
            '*** N/A, de moment....
            xERR = 2
        End Try

    End Sub
    ''' <summary>
    ''' Counts the problem elements under the user's addproblem, whether or not they carry an id. It
    ''' returns 0, through the unset function variable, when loading fails, when the user is unknown
    ''' (after a message box) or when there is no addproblem.
    ''' </summary>
    Public Function PROBSUPLE_NumItems(ByVal Nom As String) As Integer
        Dim root As XmlNode = Nothing
        Dim nUsuario As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim XmAttribute As XmlNode = Nothing
        Dim nUsuOprObtingut As XmlNode = Nothing

        Dim TotalItems As Integer = 0

        Try
            If Not CargaXML() Then
                Return PROBSUPLE_NumItems '-- NO
            End If
        Catch ex As Exception

        End Try

        Try
            Nom = Trim(Nom)
            '*********** PERFIL/USUARIO *********
            root = xDoc.SelectSingleNode("usuarios")
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nUsuOprObtingut = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nUsuOprObtingut Is Nothing Then
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                Return PROBSUPLE_NumItems '-- No
            End If
        Catch ex As Exception

        End Try

        Try
            XmAttribute = nUsuOprObtingut.SelectSingleNode("addproblem")
            If XmAttribute Is Nothing Then Return PROBSUPLE_NumItems '-- No

            ' SelectNodes("problem") matches direct children only, so problem elements nested
            ' deeper are not counted.
            xNodeList = XmAttribute.SelectNodes("problem")
            TotalItems = xNodeList.Count
            Return TotalItems

        Catch ex As Exception
            '*** N/A, de moment....
        End Try

        ' Reached only when the block above threw, which returns 0.
        Return PROBSUPLE_NumItems '-- No
    End Function
    ''' <summary>
    ''' Reads the id and title of the problem at zero-based position Num, in document order. sId and
    ''' sTitle are assigned only when found, so on any miss they keep the values the caller passed
    ''' in.
    ''' </summary>
    Public Sub PROBSUPLE_IdTitleItemX(ByVal Nom As String, ByVal Num As Integer, ByRef sId As String, ByRef sTitle As String)

        Dim root As XmlNode = Nothing
        Dim nUsuario As XmlNode = Nothing
        Dim nCampUsu As XmlNode = Nothing
        Dim XmAttribute As XmlNode = Nothing
        Dim XmlAttributeResult As XmlAttribute = Nothing
        Dim nUsuOprObtingut As XmlNode = Nothing
        Dim nEncontrat As XmlNode = Nothing

        Try
            If Not CargaXML() Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try


        Try
            Nom = Trim(Nom)

            root = xDoc.SelectSingleNode("usuarios")
            For Each nUsuario In root.ChildNodes
                '*---
                nCampUsu = nUsuario.SelectSingleNode("nombre")
                If nCampUsu.InnerText = Nom Then
                    nUsuOprObtingut = nUsuario
                    Exit For
                End If
            Next
            nCampUsu = Nothing
            nUsuario = Nothing
            root = Nothing

            If nUsuOprObtingut Is Nothing Then
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        Try
            XmAttribute = nUsuOprObtingut.SelectSingleNode("addproblem")
            If XmAttribute Is Nothing Then Exit Sub

            xNodeList = XmAttribute.SelectNodes("problem")
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then

                ' Valid positions run from 0 to PROBSUPLE_NumItems minus 1; with three problems,
                ' Num 2 reads the last one. XmlNodeList returns Nothing for an index at or beyond
                ' Count, and the next check handles that.
                xNode = xNodeList(Num)
                If Not xNode Is Nothing Then
                    XmlAttributeResult = xNode.Attributes(0)
                    ' The id comes from the first attribute, and only if that attribute is named
                    ' id. The title comes from a title child element of the problem, so sTitle
                    ' stays untouched when the body has none.
                    If XmlAttributeResult.Name = "id" Then
                        sId = XmlAttributeResult.InnerText
                    End If
                    nEncontrat = xNode.SelectSingleNode("title")
                    If Not nEncontrat Is Nothing Then
                        sTitle = nEncontrat.InnerText
                    End If
                End If
            End If

        Catch ex As Exception
            '*** N/A, de moment....
        End Try

    End Sub


#End Region

End Module
