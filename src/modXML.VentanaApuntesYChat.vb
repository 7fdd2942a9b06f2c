' Stores and reads one user's settings in the shared XML document xDoc: the position and size of
' the notes window under frmapun, and the chat options under chat. Both live inside the usuarios
' child whose nombre text equals the given name. Each writer loads the document with CargaXML and
' saves a copy to ArxiuXML_BackUp. It then finds the user, creates any missing element, writes the
' values in a fixed order and saves ArxiuXML after each one. Every step has its own Try with an
' empty Catch, so a step that fails is skipped and the later steps still run.
' LlegirMidaApuntesForm reads frmapun back in the same order that Agregar_MidaApuntesForm writes
' it.
Partial Module modXML

    ''' <summary>
    ''' Builds the InnerXml for a CDATA element, with Nothing treated as an empty string. A literal
    ''' "]]&gt;" inside the value would end the section early, so it is split across two sections.
    ''' For example, "a]]&gt;b" becomes "&lt;![CDATA[a]]]]&gt;&lt;![CDATA[&gt;b]]&gt;", which parses
    ''' back to the text "a]]&gt;b".
    ''' </summary>
    Private Function SeccioCData(ByVal Valor As String) As String
        Return "<![CDATA[" & If(Valor, "").Replace("]]>", "]]]]><![CDATA[>") & "]]>"
    End Function

    ''' <summary>
    ''' The chat passwords are stored encrypted for the current Windows account (DPAPI), as Base64,
    ''' in the profile and in My.Settings. DesprotegeixClau gives back a value that isn't one, such
    ''' as a password saved in clear text before, as it is.
    ''' </summary>
    Public Function ProtegeixClau(ByVal Clau As String) As String
        ' Nothing is encrypted as an empty string. No extra entropy is passed, so DesprotegeixClau
        ' must also pass Nothing and the same CurrentUser scope, or Unprotect fails.
        Return Convert.ToBase64String(System.Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(If(Clau, "")), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reverses ProtegeixClau: Base64 text to bytes, DPAPI decrypt for the current account, then
    ''' UTF-8 text.
    ''' </summary>
    Public Function DesprotegeixClau(ByVal Valor As String) As String
        Try
            ' Invalid Base64 makes FromBase64String throw, and data that DPAPI cannot decrypt for
            ' this account makes Unprotect throw. Both cases land in the Catch below.
            Return System.Text.Encoding.UTF8.GetString(System.Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(Valor), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
        Catch ex As Exception
            ' Any failure, including a Nothing input, returns the input unchanged rather than
            ' raising. A caller therefore cannot tell a decrypted value from a stored value that
            ' simply failed to decrypt.
            Return Valor
        End Try
    End Function

    ''' <summary>
    ''' Writes the window state for user Nom into usuarios/&lt;user&gt;/frmapun as the five child
    ''' elements max, left, top, width and height. The Integers are stored as text through implicit
    ''' conversion, so 120 is stored as "120". The section is built element by element, and each
    ''' element is created on demand and then written.
    ''' </summary>
    Public Sub Agregar_MidaApuntesForm(ByVal Nom As String, ByVal FrmMax As Integer, ByVal FrmLeft As Integer, ByVal FrmTop As Integer, ByVal FrmWidth As Integer, ByVal FrmHeight As Integer)
        Dim No As Integer = 0
        Dim NodP As System.Xml.XmlNode = Nothing
        Dim NodV As System.Xml.XmlNode = Nothing
        Dim NodV2 As System.Xml.XmlNode = Nothing
        Dim NodN As System.Xml.XmlNode = Nothing
        Dim NodE As System.Xml.XmlNode = Nothing

        Dim NodClientes As System.Xml.XmlNode = Nothing

        Try
            ' If CargaXML returns False, nothing is written. If it throws, the exception is
            ' swallowed and the method goes on with whatever xDoc already holds.
            If CargaXML() = False Then Exit Sub
        Catch ex As Exception
            '¡txt' obligatorio!
        End Try

        Try
            Nom = Trim(Nom)
            ' The backup is taken before any change, so ArxiuXML_BackUp holds the document as it
            ' was loaded, not the result of this call.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
            '¡txt' obligatorio!
        End Try

        Try
            NodP = xDoc.SelectSingleNode("usuarios")

            ' Linear search over the direct children of usuarios, which stops at the first match.
            ' Nom has already been trimmed, but the stored nombre text has not, so " Ana" in the
            ' file does not match "Ana". A child that has no nombre element raises a
            ' NullReferenceException here, and the Catch then ends the search.
            For Each NodV In NodP.ChildNodes
                NodV2 = NodV.SelectSingleNode("nombre")

                If (NodV2.InnerText = Nom) Then
                    NodClientes = NodV
                    Exit For
                End If
            Next

            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            ' A missing user, or a missing usuarios root, leaves NodClientes as Nothing. A missing
            ' user shows the resource message Texte77 formatted with the name and leaves before
            ' anything is written. A missing usuarios root instead throws in the loop, so no
            ' message appears and every later step fails on Nothing inside its own Catch.
            If (NodClientes Is Nothing) Then
                Call MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
            '¡Node i text obligatoris!
        End Try

        Try
            ' Creates the frmapun container the first time window sizes are saved for this user,
            ' so that the paths below have a parent.
            NodV = NodClientes.SelectSingleNode("frmapun")

            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("frmapun")

                If (Not NodN Is Nothing) Then
                    NodClientes.AppendChild(NodN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/max")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("max")
                NodV2 = NodClientes.SelectSingleNode("frmapun")

                ' XmlNode.AppendChild first removes a node that is already in the tree. So
                ' re-appending the existing frmapun does not duplicate it; it only moves frmapun
                ' to be the last child of the user element. The same create-then-append pattern
                ' repeats for left, top, width and height.
                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/max")

            If (Not NodV Is Nothing) Then
                ' The value is written and saved before the next element is even created. If a
                ' later step fails, the earlier values are still persisted in ArxiuXML.
                NodV.InnerText = FrmMax
                ' Saving after each value means ArxiuXML is rewritten five times per call, once
                ' for each of max, left, top, width and height.
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try


        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/left")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("left")
                NodV2 = NodClientes.SelectSingleNode("frmapun")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/left")

            If (Not NodV Is Nothing) Then
                NodV.InnerText = FrmLeft
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try


        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/top")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("top")
                NodV2 = NodClientes.SelectSingleNode("frmapun")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/top")

            If (Not NodV Is Nothing) Then
                NodV.InnerText = FrmTop
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/width")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("width")
                NodV2 = NodClientes.SelectSingleNode("frmapun")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/width")

            If (Not NodV Is Nothing) Then
                NodV.InnerText = FrmWidth
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/height")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("height")
                NodV2 = NodClientes.SelectSingleNode("frmapun")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/height")

            If (Not NodV Is Nothing) Then
                NodV.InnerText = FrmHeight
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try
    End Sub

    ''' <summary>
    ''' Reads back what Agregar_MidaApuntesForm stores. The outputs are ByRef and keep the caller's
    ''' values unless a matching element is read. The elements are read in the order max, left, top,
    ''' width, height, and the first missing element ends the reading. For example, if width is
    ''' absent, FrmLeft and FrmTop are set while FrmWidth and FrmHeight are left untouched.
    ''' </summary>
    Public Sub LlegirMidaApuntesForm(ByVal Nom As String, ByRef FrmMax As Integer, ByRef FrmLeft As Integer, ByRef FrmTop As Integer, ByRef FrmWidth As Integer, ByRef FrmHeight As Integer)
        Dim No As Integer = 0
        Dim NodP As System.Xml.XmlNode = Nothing
        Dim NodV As System.Xml.XmlNode = Nothing
        Dim NodV2 As System.Xml.XmlNode = Nothing
        Dim NodN As System.Xml.XmlNode = Nothing
        Dim NodE As System.Xml.XmlNode = Nothing

        Dim NodClientes As System.Xml.XmlNode = Nothing

        ' FrmMax defaults to 9 before any early exit, so it is 9 whenever no usable max value is
        ' read: no document, unknown user, no frmapun, or non-numeric text.
        FrmMax = 9

        Try
            ' CargaXML and Trim share one Try. If CargaXML throws, Nom is not trimmed, and the
            ' search compares it with its surrounding spaces.
            If CargaXML() = False Then Exit Sub

            Nom = Trim(Nom)
        Catch ex As Exception
            '¡txt' obligatorio!
        End Try

        Try
            NodP = xDoc.SelectSingleNode("usuarios")

            For Each NodV In NodP.ChildNodes
                NodV2 = NodV.SelectSingleNode("nombre")

                If (NodV2.InnerText = Nom) Then
                    NodClientes = NodV
                    Exit For
                End If
            Next

            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            If (NodClientes Is Nothing) Then
                Call MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
            '¡Node i text obligatoris!
        End Try

        ' Without a frmapun section, every output except FrmMax (9) keeps the caller's value.
        Try
            NodV = NodClientes.SelectSingleNode("frmapun")

            If (NodV Is Nothing) Then
                Exit Sub
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try


        Try

            NodV = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/max")

            If (NodV Is Nothing) Then
                FrmMax = 9
                Exit Sub
            Else
                ' CInt converts the stored text, so "120" gives 120. Text that cannot be converted
                ' throws, and the Catch resets FrmMax to 9.
                FrmMax = CInt(NodV.InnerText)
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
            FrmMax = 9
        End Try


        Try
            NodV = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/left")

            If (NodV Is Nothing) Then
                Exit Sub
            Else
                ' For left, top, width and height, a conversion failure is swallowed, the output
                ' keeps its previous value and reading continues with the next element. Only a
                ' missing element stops the method.
                FrmLeft = CInt(NodV.InnerText)
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/top")

            If (NodV Is Nothing) Then
                Exit Sub
            Else
                FrmTop = CInt(NodV.InnerText)
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/width")

            If (NodV Is Nothing) Then
                Exit Sub
            Else
                FrmWidth = CInt(NodV.InnerText)
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV = Nothing

            NodV = NodClientes.SelectSingleNode("frmapun/height")

            If (NodV Is Nothing) Then
                Exit Sub
            Else
                FrmHeight = CInt(NodV.InnerText)
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

    End Sub

    ''' <summary>
    ''' Saves the chat options of user Nom under usuarios/&lt;user&gt;/chat. The values come from
    ''' the module-level fields NETUserName, NETUserPass, NETUserDesc, NETUserIP, NETUserIPServ,
    ''' UsePassServer, txtPassServer, ConfirmarEntrades and ModeChat, not from parameters; Nom only
    ''' selects the user. Like Agregar_MidaApuntesForm, this method backs up the document, finds the
    ''' user and creates each element before writing it. It saves ArxiuXML after each of the nine
    ''' values.
    ''' </summary>
    Public Sub Agregar_OpcionsChat(ByVal Nom As String)
        Dim No As Integer = 0
        Dim NodP As System.Xml.XmlNode = Nothing
        Dim NodV As System.Xml.XmlNode = Nothing
        Dim NodV2 As System.Xml.XmlNode = Nothing
        Dim NodN As System.Xml.XmlNode = Nothing
        Dim NodE As System.Xml.XmlNode = Nothing

        Dim NodClientes As System.Xml.XmlNode = Nothing

        Try
            If CargaXML() = False Then Exit Sub
        Catch ex As Exception
            '¡txt' obligatorio!
        End Try

        Try
            Nom = Trim(Nom)
            ' The backup is written before the user search, so ArxiuXML_BackUp is rewritten even
            ' when Nom is not found.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
            '¡txt' obligatorio!
        End Try

        Try
            NodP = xDoc.SelectSingleNode("usuarios")

            For Each NodV In NodP.ChildNodes
                NodV2 = NodV.SelectSingleNode("nombre")

                If (NodV2.InnerText = Nom) Then
                    NodClientes = NodV
                    Exit For
                End If
            Next

            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            If (NodClientes Is Nothing) Then
                Call MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
            '¡Node i text obligatoris!
        End Try

        Try
            ' Creates the chat container on the first save, so that every "chat/..." lookup below
            ' has a parent.
            NodV = NodClientes.SelectSingleNode("chat")

            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("chat")

                If (Not NodN Is Nothing) Then
                    NodClientes.AppendChild(NodN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserName")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("NETUserName")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    ' Re-appending the existing chat element moves it to the end of the user's
                    ' children without duplicating it, because AppendChild removes a node that is
                    ' already in the tree. Each option below repeats this pattern.
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserName")

            If (Not NodV Is Nothing) Then
                ' Assigning InnerXml replaces all the current content of NETUserName with one
                ' CDATA section. The name is therefore kept literally, even if it holds characters
                ' such as "<" or "&".
                NodV.InnerXml = SeccioCData(NETUserName)
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserPass")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("NETUserPass")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserPass")

            If (Not NodV Is Nothing) Then
                ' The password is written encrypted, as CDATA text like the user name.
                NodV.InnerXml = SeccioCData(ProtegeixClau(NETUserPass))
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserDesc")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("NETUserDesc")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserDesc")

            If (Not NodV Is Nothing) Then
                ' The description is stored as CDATA, like the user name.
                NodV.InnerXml = SeccioCData(NETUserDesc)
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserIP")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("NETUserIP")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserIP")

            If (Not NodV Is Nothing) Then
                ' InnerText escapes markup characters itself, so the IP and server values need no
                ' CDATA wrapping.
                NodV.InnerText = NETUserIP
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserIPServ")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("NETUserIPServ")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/NETUserIPServ")

            If (Not NodV Is Nothing) Then
                NodV.InnerText = NETUserIPServ
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try


        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/UsePassServer")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("UsePassServer")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/UsePassServer")

            If (Not NodV Is Nothing) Then
                ' The text of UsePassServer is whatever the implicit string conversion of that
                ' field yields. Whatever code reads this element must parse that same form.
                NodV.InnerText = UsePassServer
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/txtPassServer")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("txtPassServer")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/txtPassServer")

            If (Not NodV Is Nothing) Then
                ' The server password is stored encrypted like NETUserPass. Only UsePassServer, not
                ' this element, records whether it is used.
                NodV.InnerXml = SeccioCData(ProtegeixClau(txtPassServer))
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try


        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/ConfirmarEntrades")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("ConfirmarEntrades")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/ConfirmarEntrades")

            If (Not NodV Is Nothing) Then
                ' ConfirmarEntrades is stored as the plain string form of the module field with
                ' the same name.
                NodV.InnerText = ConfirmarEntrades
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            NodV = NodClientes.SelectSingleNode("chat/VerChat")
            If (NodV Is Nothing) Then
                NodN = xDoc.CreateElement("VerChat")
                NodV2 = NodClientes.SelectSingleNode("chat")

                If (Not NodN Is Nothing And Not NodV2 Is Nothing) Then
                    NodV2.AppendChild(NodN)
                    NodClientes.AppendChild(NodV2)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            '¡Node obligatori!
        End Try

        Try
            NodV2 = Nothing
            NodV = Nothing
            NodN = Nothing

            ' The element name differs from its source: ModeChat is stored as VerChat, so whatever
            ' reads this setting must look for chat/VerChat.
            NodV = NodClientes.SelectSingleNode("chat/VerChat")

            If (Not NodV Is Nothing) Then
                NodV.InnerText = ModeChat
                xDoc.Save(ArxiuXML)
            Else
                '¡Node obligatori!
            End If
        Catch ex As Exception
            '¡Node i text obligatori!
        End Try
    End Sub
End Module
