' Finds a user by name in the module's loaded XML document and copies one of that user's added
' problems, chosen by id, into the module-level PSup_ variables. CargaXML fills xDoc first. The
' user is then looked up among the children of "usuarios", and the problem is found under that
' user's "addproblem" element. xDoc, xNodeList, xNode and the PSup_ values are module-level state
' shared with the rest of modXML. The outcome is reported only through the ByRef error code.
Imports System.Xml
Imports System.Xml.XPath


Partial Module modXML
    ''' <summary>
    ''' Sets xERR to 0 on success, 666 if the file cannot be loaded, 667 if the user is missing or
    ''' the lookup throws, 1 if the user has no "addproblem" element, and 2 if no problem matches or
    ''' reading throws.
    ''' </summary>
    Sub PROBSUPLE_Cargar(ByVal Nom As String, ByVal sId As String, ByRef xERR As Integer)
        'si xERR=0 es que está todo bien,
        'si xERR<>0, hay algún error... ver el recorrido para ver qué número de error
        Dim Indice As Integer = 0, Nprob As Integer, nNode As XmlNode = Nothing, nNode2 As XmlNode = Nothing, xNode2 As XmlNode = Nothing
        Dim xNode3 As XmlNode = Nothing, n As XmlAttribute = Nothing, nu As XmlNode = Nothing, nN1 As XmlNode = Nothing
        Nprob = 0
        Try
            ' Clears the code first, so a caller that reuses one variable never sees a stale error
            ' after success. An exception thrown by CargaXML is swallowed here, and the method
            ' goes on to the lookup.
            xERR = 0
            If CargaXML() = False Then
                xERR = 666 'error al abrir el archivo...
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            ' The name is trimmed but still matched exactly against the "nombre" text, so case
            ' must agree.
            Nom = Trim(Nom)
            'esta es la sección donde tengo que hacer la carga de los usuarios
            nNode = xDoc.SelectSingleNode("usuarios") 'aquí van todos los usuarios
            'miro los nodes dentro de "usuarios" que pueden ser "usuario"
            'buscamos el Nom, si se encuentra devuelve xNode2, en caso contrario nos devuelve xNode2=nothing
            Dim Bx As XmlNode
            ' The first matching child wins, so duplicate names after it are ignored. If xDoc has
            ' no "usuarios" node, nNode is Nothing, and the exception that follows is caught below
            ' as 667.
            For Each Bx In nNode.ChildNodes
                nN1 = Bx.SelectSingleNode("nombre")
                If nN1 IsNot Nothing AndAlso nN1.InnerText = Nom Then
                    xNode2 = Bx
                    Exit For
                End If
            Next
            nN1 = Nothing : Bx = Nothing : nNode2 = Nothing
            If xNode2 Is Nothing Then
                ' Warns the user with a message box before returning, so this method has a visible
                ' side effect and is not only a silent query.
                MsgBox(String.Format(My.Resources.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Resources.Texte79)
                xERR = 667 'no se ha podido abrir "xN", el nombre de usuario, pues no existe.
                Exit Sub
            End If
        Catch ex As Exception
            xERR = 667
            Exit Sub
        End Try
        'llegados aquí ya está seleccionado el usuario

        Try
            ' A user with no "addproblem" element gets code 1, which is different from 2, the code
            ' for problems that exist but none match.
            xNode3 = xNode2.SelectSingleNode("addproblem") 'añado problemas
            If xNode3 Is Nothing Then
                xERR = 1
                Exit Sub
            End If
            xNodeList = xNode3.SelectNodes("problem")
            ' With zero "problem" elements the loop is skipped and execution drops to xERR = 2.
            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                Nprob = xNodeList.Count
                For Indice = 0 To Nprob - 1
                    xNode = xNodeList(Indice)
                    n = xNode.Attributes(0)
                    ' Only the first attribute is examined. It must be named "id" and its text
                    ' must equal sId exactly, so an element whose id sits in a later attribute
                    ' never matches.
                    If n.InnerText = sId And n.Name = "id" Then
                        ' Each PSup_ field is assigned only when its child element exists. A
                        ' missing element therefore leaves the value from an earlier call in
                        ' place.
                        PSup_id = sId
                        nu = Nothing
                        nu = xNode.SelectSingleNode("title")
                        If Not nu Is Nothing Then
                            PSup_title = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("question")
                        If Not nu Is Nothing Then
                            PSup_question = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("img")
                        If Not nu Is Nothing Then
                            PSup_img = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("imgcoment")
                        If Not nu Is Nothing Then
                            PSup_imgcoment = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("txtopt")
                        If Not nu Is Nothing Then
                            PSup_txtopt = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("answerA")
                        If Not nu Is Nothing Then
                            PSup_answerA = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("answerB")
                        If Not nu Is Nothing Then
                            PSup_answerB = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("answerC")
                        If Not nu Is Nothing Then
                            PSup_answerC = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("answerD")
                        If Not nu Is Nothing Then
                            PSup_answerD = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("inputanswer")
                        If Not nu Is Nothing Then
                            PSup_inputanswer = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("inputanswerunit")
                        If Not nu Is Nothing Then
                            PSup_inputanswerunit = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("inputanswernumdec")
                        If Not nu Is Nothing Then
                            PSup_inputanswernumdec = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("typeq")
                        If Not nu Is Nothing Then
                            ' Stored one lower than in the file, and Val reads its leading number.
                            ' For example, "3" becomes "2", and text with no leading number gives
                            ' Val 0, stored as "-1".
                            PSup_typeq = CStr(Val(nu.InnerText) - 1)
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("solution")
                        If Not nu Is Nothing Then
                            PSup_solution = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("value")
                        If Not nu Is Nothing Then
                            PSup_value = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("time")
                        If Not nu Is Nothing Then
                            PSup_time = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("author")
                        If Not nu Is Nothing Then
                            PSup_author = nu.InnerText
                        End If
                        nu = Nothing
                        nu = xNode.SelectSingleNode("email")
                        If Not nu Is Nothing Then
                            PSup_email = nu.InnerText
                        End If
                        ' Returns at the first matching id with xERR still 0.
                        Exit Sub
                    End If
                Next
            End If
            ' Reached only when no problem carried the requested id.
            xERR = 2
        Catch ex As Exception
            ' Any exception while reading the problems is reported as "not found". Fields assigned
            ' before the failure keep their new values.
            xERR = 2
        End Try
    End Sub
End Module
