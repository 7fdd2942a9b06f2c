' Moves per-user settings between the shared XML document xDoc and module-level variables.
' LlegirOpcionsChat copies one user's chat settings out of the document, and
' Agregar_OpcionesEditorApuntes writes the current editor font and colour settings into it. Both
' need CargaXML to load xDoc first. Both then find the user by scanning the children of the
' usuarios root for a nombre child whose text equals the trimmed name. Every step sits in its own
' Try with an empty Catch, so a failing step is skipped and the next one still runs. Writing saves
' a backup to ArxiuXML_BackUp before any change and saves ArxiuXML after each field.
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.XPath
Partial Module modXML
    ''' <summary>
    ''' Fills the chat variables from the chat element of the user named Nom, in a fixed order from
    ''' NETUserName to ModeChat. The first missing element ends the sub, so every variable after it
    ''' keeps whatever value it held before the call.
    ''' </summary>
    Public Sub LlegirOpcionsChat(ByVal Nom As String)
        Dim i As Integer = 0
        Dim xNodeU As XmlNode = Nothing
        Dim xNodeN As XmlNode = Nothing
        Dim xNodeP As XmlNode = Nothing
        Dim xNodeH As XmlNode = Nothing
        Dim xNodeX As XmlNode = Nothing
        Dim xNodeR As XmlNode = Nothing

        Try
            ' When CargaXML reports failure nothing is read; if it throws instead, the exception
            ' is absorbed and the sub goes on with Nom untrimmed.
            If Not CargaXML() Then
                Exit Sub
            End If
            ' Trimming lets a name passed as " user1 " match a stored nombre of "user1"; the
            ' stored text is not trimmed, so padding there still prevents a match.
            Nom = Trim(Nom)
        Catch ex As Exception

        End Try

        Try
            xNodeU = xDoc.SelectSingleNode("usuarios")
            ' Only the first child whose nombre equals Nom is taken, so with duplicate names the
            ' later entries are never read. A child without a nombre element makes InnerText
            ' throw; the empty Catch absorbs it, the message below is skipped, and each later
            ' block then throws on the null xNodeR and assigns nothing.
            For Each xNodeN In xNodeU.ChildNodes
                xNodeP = xNodeN.SelectSingleNode("nombre")
                If xNodeP.InnerText = Nom Then
                    xNodeR = xNodeN
                    Exit For
                End If
            Next
            xNodeP = Nothing
            xNodeN = Nothing
            xNodeU = Nothing
            ' An unknown user gets a critical message box built from Texte77 with the name filled
            ' in and titled with Texte79, and no setting is changed.
            If xNodeR Is Nothing Then
                MsgBox([String].Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        Try
            ' A user without a chat element leaves all the chat variables untouched.
            xNodeN = xNodeR.SelectSingleNode("chat")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            ' Each block below follows the same rule: the element's absence ends the whole sub,
            ' while an exception while converting its text is absorbed and only that variable is
            ' left unchanged.
            xNodeN = xNodeR.SelectSingleNode("chat/NETUserName")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            ' InnerText returns the concatenated text of the element and any descendants exactly
            ' as stored, without trimming.
            NETUserName = xNodeN.InnerText
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/NETUserPass")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            ' The stored password is passed through DesprotegeixClau, and its result, not the raw
            ' element text, becomes NETUserPass.
            NETUserPass = DesprotegeixClau(xNodeN.InnerText)
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/NETUserDesc")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            NETUserDesc = xNodeN.InnerText
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/NETUserIP")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            NETUserIP = xNodeN.InnerText
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/NETUserIPServ")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            NETUserIPServ = xNodeN.InnerText
        Catch ex As Exception

        End Try

        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/UsePassServer")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            ' CInt turns "1" into 1 and "0" into 0; text that is not a number, such as "yes", or
            ' an empty element throws, so UsePassServer keeps its old value while reading
            ' continues.
            UsePassServer = CInt(xNodeN.InnerText)
        Catch ex As Exception

        End Try


        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/txtPassServer")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            ' Like NETUserPass, the server password goes through DesprotegeixClau before it is
            ' stored in txtPassServer.
            txtPassServer = DesprotegeixClau(xNodeN.InnerText)
        Catch ex As Exception

        End Try

        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/ConfirmarEntrades")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            ' Same CInt conversion as UsePassServer; a non-numeric value leaves ConfirmarEntrades
            ' as it was and reading still moves on to VerChat.
            ConfirmarEntrades = CInt(xNodeN.InnerText)
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeN = xNodeR.SelectSingleNode("chat/VerChat")
            If xNodeN Is Nothing Then
                Exit Sub
            End If
            ' The element is named VerChat but its value lands in ModeChat; being last, a missing
            ' or unreadable VerChat affects only ModeChat.
            ModeChat = CInt(xNodeN.InnerText)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works field by field in a fixed order. For each of the sixteen settings it first makes sure
    ''' an element with that name exists under the user's editorap element, creating and appending
    ''' it when missing. It then writes the current value and saves the file. The second block of
    ''' each pair looks the element up again, so it writes only when the first block found or
    ''' produced it.
    ''' </summary>
    Public Sub Agregar_OpcionesEditorApuntes(ByVal Nom As String)
        'Agrega una seccion de opciones del usuario para el entorno de creacion y edicion 
        'de apuntes (colores, fuentes, etc.) 
        Dim i As Integer = 0
        Dim xNodeU As XmlNode = Nothing
        Dim xNodeN As XmlNode = Nothing
        Dim xNodeP As XmlNode = Nothing
        Dim xNodeJ As XmlNode = Nothing
        Dim xNodeCP As XmlNode = Nothing
        Dim xNodeR As XmlNode = Nothing

        Try
            ' Nothing is written unless CargaXML loads xDoc; an exception from it is absorbed and
            ' the sub carries on.
            If Not CargaXML() Then
                Exit Sub
            End If

        Catch ex As Exception
        End Try

        Try
            Nom = Trim(Nom)
            ' The backup is written before any edit, so ArxiuXML_BackUp holds the document as
            ' loaded; if that save throws, the edits below still go ahead.
            xDoc.Save(ArxiuXML_BackUp) 'Hacemos una copia de seguirdad del XML
        Catch ex As Exception

        End Try

        Try
            xNodeU = xDoc.SelectSingleNode("usuarios")
            ' Same lookup as in LlegirOpcionsChat: the first child whose nombre equals Nom wins. A
            ' child without nombre aborts the search through the empty Catch, leaving xNodeR null,
            ' so every later block throws and nothing is written.
            For Each xNodeN In xNodeU.ChildNodes
                xNodeP = xNodeN.SelectSingleNode("nombre")
                If xNodeP.InnerText = Nom Then
                    xNodeR = xNodeN
                    Exit For
                End If
            Next
            xNodeP = Nothing
            xNodeN = Nothing
            xNodeU = Nothing
            If xNodeR Is Nothing Then
                MsgBox([String].Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As Exception

        End Try


        Try
            ' A missing editorap element is created empty and appended as the user's last child;
            ' its field elements are added by the blocks that follow.
            xNodeJ = xNodeR.SelectSingleNode("editorap")
            If xNodeJ Is Nothing Then 'No tenemos opciones del editor de apuntes
                xNodeCP = xDoc.CreateElement("editorap") 'La creamos
                If Not xNodeCP Is Nothing Then
                    xNodeR.AppendChild(xNodeCP)
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            ' Ensure step for fontfamily: look the element up under editorap and, only when
            ' absent, create it and append it to editorap.
            xNodeP = xNodeR.SelectSingleNode("editorap/fontfamily")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("fontfamily")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    ' Appending editorap again to the node that already holds it removes and
                    ' reinserts it, so editorap becomes the last child of the user element with
                    ' its content kept. This happens only when a field element was just created.
                    xNodeR.AppendChild(xNodeN)
                Else
                    ' Reached when editorap is absent, which ends the sub before this and every
                    ' later field is written; fields already saved stay on disk.
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontfamily")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' Only the family name is stored here; size and style go to their own elements
                ' below.
                xNodeP.InnerText = FontEditorApuntes.FontFamily.Name
                ' ArxiuXML is saved after each field, so a failure in a later block leaves the
                ' file holding the fields written up to that point.
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontsize")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("fontsize")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontsize")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' Size is a Single formatted with the current culture, so 10.5 points is written
                ' as "10.5" or "10,5" depending on the system's decimal separator.
                xNodeP.InnerText = FontEditorApuntes.Size.ToString
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/italic")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("italic")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/italic")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' Booleans are stored as "1" or "0" rather than True or False.
                If FontEditorApuntes.Italic Then
                    xNodeP.InnerText = "1"
                Else
                    xNodeP.InnerText = "0"
                End If
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/bold")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("bold")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/bold")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                If FontEditorApuntes.Bold Then
                    xNodeP.InnerText = "1"
                Else
                    xNodeP.InnerText = "0"
                End If
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontfamilyacc")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("fontfamilyacc")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontfamilyacc")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' The acc fields repeat family, size, italic and bold for FontEditorApuntesACC,
                ' under the same element names with an acc suffix.
                xNodeP.InnerText = FontEditorApuntesACC.FontFamily.Name
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontsizeacc")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("fontsizeacc")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontsizeacc")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' Same culture-dependent Single formatting as fontsize.
                xNodeP.InnerText = FontEditorApuntesACC.Size.ToString
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/italicacc")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("italicacc")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/italicacc")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' Same 1 or 0 mapping as italic, taken from FontEditorApuntesACC.
                If FontEditorApuntesACC.Italic Then
                    xNodeP.InnerText = "1"
                Else
                    xNodeP.InnerText = "0"
                End If
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/boldacc")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("boldacc")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/boldacc")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                If FontEditorApuntesACC.Bold Then
                    xNodeP.InnerText = "1"
                Else
                    xNodeP.InnerText = "0"
                End If
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontcolor")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("fontcolor")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontcolor")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' ColorTranslator.ToHtml writes a named colour by name, for example Color.Red as
                ' "Red", and any other colour as #RRGGBB, for example Color.FromArgb(255, 0, 128)
                ' as "#FF0080"; the alpha channel is not stored.
                xNodeP.InnerText = System.Drawing.ColorTranslator.ToHtml(ColorFontEditor)
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontcoloracc")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("fontcoloracc")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/fontcoloracc")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' ColorFontEditorACC is converted the same way as ColorFontEditor.
                xNodeP.InnerText = System.Drawing.ColorTranslator.ToHtml(ColorFontEditorACC)
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorTAG")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("XColorTAG")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorTAG")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' XColorTAG and the three colour settings after it use the same ToHtml form.
                xNodeP.InnerText = System.Drawing.ColorTranslator.ToHtml(XColorTAG)
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorTAGacc")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("XColorTAGacc")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorTAGacc")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeP.InnerText = System.Drawing.ColorTranslator.ToHtml(XColorTAGACC)
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorAttTAG")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("XColorAttTAG")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorAttTAG")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeP.InnerText = System.Drawing.ColorTranslator.ToHtml(XColorAttTAG)
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorAttTAGacc")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("XColorAttTAGacc")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/XColorAttTAGacc")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeP.InnerText = System.Drawing.ColorTranslator.ToHtml(XColorAttTAGACC)
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/ColorearTAGs")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("ColorearTAGs")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/ColorearTAGs")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' ColorearTAGs is written as-is, without the 1 or 0 mapping used for italic and
                ' bold, so the stored text is whatever its value converts to.
                xNodeP.InnerText = ColorearTAGs
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/AUTOPreveure")
            If xNodeP Is Nothing Then 'Comprobamos su existencia
                xNodeCP = xDoc.CreateElement("AUTOPreveure")
                xNodeN = xNodeR.SelectSingleNode("editorap")
                If Not xNodeCP Is Nothing And Not xNodeN Is Nothing Then
                    xNodeN.AppendChild(xNodeCP)
                    xNodeR.AppendChild(xNodeN)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try
        Try
            xNodeN = Nothing
            xNodeP = Nothing
            xNodeCP = Nothing
            xNodeP = xNodeR.SelectSingleNode("editorap/AUTOPreveure")
            If Not xNodeP Is Nothing Then 'Comprobamos su existencia
                ' AUTOPreveure is stored the same way as ColorearTAGs; it is the last field, and
                ' its save leaves ArxiuXML holding every setting written during the call.
                xNodeP.InnerText = AUTOPreveure
                xDoc.Save(ArxiuXML) 'Guardem el xml
            Else

            End If
        Catch ex As Exception

        End Try
    End Sub

End Module
