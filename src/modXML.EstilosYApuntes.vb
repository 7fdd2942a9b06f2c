' Reads and updates per-user data kept in the shared XML document xDoc, whose root "usuarios"
' holds one child per user identified by its "nombre" text: a style text ("misestilos"), note
' pages ("apuntes/apunteN") and images stored as Base64 ("imguser/img"). The XML routines reload
' the document through CargaXML and locate the first matching user. Most of them save
' ArxiuXML_BackUp right after loading, and those that change the document save ArxiuXML at the
' end. The Guarda_ routines turn style text into CSS files under DirectoriDataUSR after
' modAccess.ReemplazarRutas. BinariCODIFICATaString and StringDECODIFICATaBinari work as a pair
' around one padding byte, and most failures are swallowed or shown in a message box instead of
' being raised.
Imports System.IO
Imports System.Xml

Partial Module modXML

#Region "FUNCIONS ESTILS"

    ''' <summary>
    ''' Retorna els meus conjunts d'estilos definits com a defecte a l'arxiu XML d'estilos
    ''' </summary>
    ''' <param name="Nom"></param>
    ''' <returns>Retorna aquests estilos MIS</returns>
    ''' <remarks></remarks>
    Function TornaMisEstilos(ByVal Nom As String) As String
        ' Returns the text of the "misestilos" child of the first user under "usuarios" whose
        ' "nombre" text equals Nom exactly. It returns "" when the document fails to load, no user
        ' matches, the user has no such child, or any lookup throws. Guarda_MisEstilos writes this
        ' result to MisEstilos.css.
        Dim i As Integer
        Dim xElement As XmlElement = Nothing
        Dim xNodeX As XmlNode = Nothing
        Dim xNode As XmlNode = Nothing
        Dim xElementX As XmlNode = Nothing
        Dim xEstilsTraduits As XmlNode = Nothing

        i = 0
        TornaMisEstilos = ""

        ' A failed CargaXML returns "" at once, but an exception from it is swallowed and the
        ' lookup below still runs against whatever xDoc holds.
        Try
            If CargaXML() = False Then
                TornaMisEstilos = ""
                Exit Function
            End If
        Catch ex As Exception

        End Try

        Try
            'Fem BACK UP de L'Arxiu XML
            xDoc.Save(ArxiuXML_BackUp)
            If Trim(Nom) <> "" Then
            End If
        Catch ex As Exception

        End Try

        Try
            xNodeList = xDoc.SelectNodes("//usuario")

            xNode = xDoc.SelectSingleNode("usuarios")
            ' Every child of the root is treated as a user. A child without "nombre" makes
            ' InnerText throw, and the Catch leaves the result at "" even if a later child would
            ' have matched.
            For Each xNodeX In xNode.ChildNodes
                'Contem Mis Estilos
                xElementX = xNodeX.SelectSingleNode("nombre")

                If xElementX.InnerText = Nom Then
                    'Aquest es el que volem, per tant obtenim els estilos Mis
                    xEstilsTraduits = xNodeX.SelectSingleNode("misestilos")
                    ' Exit For keeps the first match, so with duplicate names the later entries
                    ' are never read.
                    Exit For
                End If
            Next xNodeX

            If IsNothing(xEstilsTraduits) = False Then
                TornaMisEstilos = xEstilsTraduits.InnerText

            Else
                TornaMisEstilos = ""
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Rewrites active.css from scratch: the old file is deleted, a fresh UTF-8 file is opened for
    ''' overwrite, and the style from TornaEstilUsuari(Nom, Acc) passes through
    ''' modAccess.ReemplazarRutas before being written as one line. Errors from either stage are
    ''' shown in a message box, and a failed delete does not stop the write attempt.
    ''' </summary>
    Sub Guarda_EstilCSS_dUsuari(ByVal Nom As String, ByVal Acc As Integer)
        Dim sw As StreamWriter
        Dim Estil As String

        Try
            If My.Computer.FileSystem.FileExists(DirectoriDataUSR + "active.css") Then
                My.Computer.FileSystem.DeleteFile(DirectoriDataUSR + "active.css")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            sw = My.Computer.FileSystem.OpenTextFileWriter(DirectoriDataUSR + "active.css", False, System.Text.Encoding.UTF8)

            Estil = TornaEstilUsuari(Nom, Acc)
            Estil = modAccess.ReemplazarRutas(Estil)

            sw.WriteLine(Estil)
            sw.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as Guarda_EstilCSS_dUsuari, but it targets apunte.css and takes its text from
    ''' TornaEstilUsuariApunte.
    ''' </summary>
    Sub Guarda_EstilCSS_dUsuariApunte(ByVal Nom As String, ByVal Acc As Integer)
        Dim sw As StreamWriter
        Dim Estil As String

        Try
            If My.Computer.FileSystem.FileExists(DirectoriDataUSR + "apunte.css") Then
                My.Computer.FileSystem.DeleteFile(DirectoriDataUSR + "apunte.css")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            sw = My.Computer.FileSystem.OpenTextFileWriter(DirectoriDataUSR + "apunte.css", False, System.Text.Encoding.UTF8)

            Estil = TornaEstilUsuariApunte(Nom, Acc)
            Estil = modAccess.ReemplazarRutas(Estil)

            sw.WriteLine(Estil)
            sw.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps for MisEstilos.css, with text from TornaMisEstilos. Because that function returns
    ''' "" on any failure, an unknown user still produces a file holding whatever ReemplazarRutas
    ''' returns for "", followed by a line break.
    ''' </summary>
    Sub Guarda_MisEstilos(ByVal Nom As String)
        Dim sw As StreamWriter
        Dim Estil As String

        Try
            If My.Computer.FileSystem.FileExists(DirectoriDataUSR + "MisEstilos.css") Then
                My.Computer.FileSystem.DeleteFile(DirectoriDataUSR + "MisEstilos.css")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            sw = My.Computer.FileSystem.OpenTextFileWriter(DirectoriDataUSR + "MisEstilos.css", False, System.Text.Encoding.UTF8)

            Estil = TornaMisEstilos(Nom)
            Estil = modAccess.ReemplazarRutas(Estil)

            sw.WriteLine(Estil)
            sw.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "FUNCIONS PER TREBALLAR APUNTS"

    ''' <summary>
    ''' Aquesta funcio afegeix una plana nova per els apunts de l'usuari sino existeix
    ''' </summary>
    ''' <param name="Nom"></param>
    ''' <param name="PaG"></param>
    ''' <remarks></remarks>
    Sub Agregar_Apunte(ByVal Nom As String, ByVal PaG As Integer, ByVal Texto As String)
        ' Stores Texto as page PaG of the user's notes, creating "apuntes" and the page element
        ' when they are missing; for example, PaG = 3 gives "apuntes/apunte3". An existing page
        ' has its content overwritten. The backup is taken from the freshly loaded document, so it
        ' holds the state before this change.
        Dim i As Integer
        Dim xElementNodo As XmlNode = Nothing
        Dim xElement As XmlNode = Nothing
        Dim xElementX As XmlNode = Nothing
        Dim xNode As XmlNode = Nothing
        Dim xNodeX As XmlNode = Nothing
        Dim xElementNuevo As XmlNode = Nothing

        i = 0

        Try
            If CargaXML() = False Then
                Exit Sub
            End If
        Catch ex As Exception
            ' Unlike TornaMisEstilos, a load exception here aborts, so nothing is written over a
            ' document that failed to load.
            Exit Sub
        End Try

        Try
            'Fem BACK UP de L'Arxiu XML
            If Trim(Nom) <> "" Then
            End If
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        Try
            xElementNodo = xDoc.SelectSingleNode("usuarios")
            ' The first child of "usuarios" whose "nombre" matches wins. An entry lacking "nombre"
            ' throws and lands in the Catch at the end with a message box.
            For Each xNodeX In xElementNodo.ChildNodes
                'Contem Apuntes
                xElement = xNodeX.SelectSingleNode("nombre")

                If xElement.InnerText = Nom Then
                    xNode = xNodeX
                    Exit For
                End If
            Next xNodeX

            xElement = Nothing
            xElementNodo = Nothing
            xElementNuevo = Nothing

            ' For an unknown user, Texte77 is shown with Nom filled in and the document is left
            ' unsaved.
            If xNode Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            Else
                xElementNodo = xNode.SelectSingleNode("apuntes")
                If xElementNodo Is Nothing Then
                    xElementNuevo = xDoc.CreateElement("apuntes")

                    If Not xElementNuevo Is Nothing Then
                        xNode.AppendChild(xElementNuevo)
                    Else
                        Exit Sub
                    End If
                End If

                xElement = Nothing
                xElementNodo = Nothing
                xElementNuevo = Nothing

                ' PaG is concatenated straight into the element name, so each page number maps to
                ' its own element under "apuntes".
                xElementNodo = xNode.SelectSingleNode("apuntes/apunte" & PaG)
                If xElementNodo Is Nothing Then
                    xElementNuevo = xDoc.CreateElement("apunte" & PaG)

                    xElement = xNode.SelectSingleNode("apuntes")
                    If Not xElementNuevo Is Nothing And Not xElement Is Nothing Then
                        xElement.AppendChild(xElementNuevo)
                        ' xElement is already a child of xNode, so AppendChild moves it to the
                        ' user's last child position rather than adding a second copy.
                        xNode.AppendChild(xElement)
                    Else
                        Exit Sub
                    End If
                End If

                xElement = Nothing
                xElementNodo = Nothing
                xElementNuevo = Nothing

                ' The page is queried again so the same path serves both the newly created page
                ' and one that already existed.
                xElementNodo = xNode.SelectSingleNode("apuntes/apunte" & PaG)
                ' The text is wrapped in CDATA, and any "]]>" inside is split across two sections
                ' so it cannot close the section early. For example, "a]]>b" becomes the sections
                ' "a]]" and ">b", whose joined InnerText is "a]]>b" again, which is what
                ' Mostrar_Apunte returns.
                If Not xElementNodo Is Nothing Then
                    'Donamos el valor a esa plana para guardar el texto
                    xElementNodo.InnerXml = "<![CDATA[" & Replace(Texto, "]]>", "]]]]><![CDATA[>") & "]]>"
                    'Guardem el XML
                    xDoc.Save(ArxiuXML)
                Else
                    MsgBox(String.Format(My.Resources.Texte78, CStr(PaG)), MsgBoxStyle.Critical, My.Resources.Texte79)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Aquesta funcio mostra el contigut de la plana indicada
    ''' </summary>
    ''' <param name="Nom"></param>
    ''' <param name="PaG"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Mostrar_Apunte(ByVal Nom As String, ByVal PaG As Integer) As String
        ' Returns the InnerText of the page "apunte" & PaG for the first user named Nom, so the
        ' CDATA pieces written by Agregar_Apunte come back as the original text. It returns ""
        ' when loading fails, when the user, "apuntes" or the page is missing, or when a lookup
        ' throws. It never saves, not even a backup.
        Dim i As Integer
        Dim xElementNodo As XmlNode = Nothing
        Dim xElement As XmlNode = Nothing
        Dim xElementX As XmlNode = Nothing
        Dim xNode As XmlNode = Nothing
        Dim xNodeX As XmlNode = Nothing
        Dim xElementNuevo As XmlNode = Nothing

        i = 0
        Mostrar_Apunte = ""

        Try
            If CargaXML() = False Then
                Exit Function
            End If
        Catch ex As Exception

        End Try

        Try
            If Trim(Nom) <> "" Then
            End If

            xElementNodo = xDoc.SelectSingleNode("usuarios")
            For Each xNodeX In xElementNodo.ChildNodes
                'Contem Apuntes
                xElement = xNodeX.SelectSingleNode("nombre")

                If xElement.InnerText = Nom Then
                    xNode = xNodeX
                    Exit For
                End If
            Next xNodeX

            xElement = Nothing
            xElementNodo = Nothing
            xElementNuevo = Nothing

            ' The message appears only for a missing user; a missing notes container or page
            ' returns "" silently.
            If xNode Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Function
            End If

        Catch ex As Exception

        End Try

        ' If the user search threw, xNode is still Nothing, so the first call here throws and the
        ' Catch leaves the result at "".
        Try
            xElement = xNode.SelectSingleNode("apuntes")
            If xElement Is Nothing Then
                Exit Function
            End If

            xElementNodo = Nothing
            xElementNodo = xNode.SelectSingleNode("apuntes/apunte" & PaG)
            If xElementNodo Is Nothing Then
                Exit Function
            Else
                Mostrar_Apunte = xElementNodo.InnerText
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Aquesta funcio borra la plana indicada si hi es
    ''' </summary>
    ''' <param name="Nom"></param>
    ''' <param name="PaG"></param>
    ''' <remarks></remarks>
    Sub Borrar_Apunte(ByVal Nom As String, ByVal PaG As Integer)

        ' Removes the page "apunte" & PaG from the user's "apuntes" and saves ArxiuXML, after
        ' backing up the loaded document. A missing user, container or page ends without saving.
        ' The "apuntes" container stays in place even when its last page is removed.
        Dim i As Integer
        Dim xElementNodo As XmlNode = Nothing
        Dim xElement As XmlNode = Nothing
        Dim xElementX As XmlNode = Nothing
        Dim xNode As XmlNode = Nothing
        Dim xNodeX As XmlNode = Nothing
        Dim xElementNuevo As XmlNode = Nothing

        i = 0

        Try
            If CargaXML() = False Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            'Fem BACK UP de L'Arxiu XML
            If Trim(Nom) <> "" Then
            End If
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        Try
            xElementNodo = xDoc.SelectSingleNode("usuarios")
            For Each xNodeX In xElementNodo.ChildNodes
                'Contem Apuntes
                xElement = xNodeX.SelectSingleNode("nombre")

                If xElement.InnerText = Nom Then
                    xNode = xNodeX
                    Exit For
                End If
            Next xNodeX

            xElement = Nothing
            xElementNodo = Nothing
            xElementNuevo = Nothing

            If xNode Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            xElementNodo = xNode.SelectSingleNode("apuntes")
            If xElementNodo Is Nothing Then
                'No podemos borrar nada
                Exit Sub
            End If

            xElementNodo = Nothing
            xElementNodo = xNode.SelectSingleNode("apuntes/apunte" & PaG)
            ' The parent is fetched again so RemoveChild is called on the node that actually holds
            ' the page.
            xElement = xNode.SelectSingleNode("apuntes")

            If xElementNodo Is Nothing Then
                Exit Sub
            Else
                Call xElement.RemoveChild(xElementNodo)
                'Guardem el XML
                xDoc.Save(ArxiuXML)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "FUNCIONS PER TREBALLAR AMB IMATGES"

    ''' <summary>
    ''' Converteix dades binaries en un String codificat
    ''' </summary>
    ''' <param name="RutaEntrada"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function BinariCODIFICATaString(ByVal RutaEntrada As String) As String

        ' Reads the whole file and returns it as Base64, or "" when it cannot be opened or read,
        ' including files beyond Integer range, where CInt fails. ReDim sets the upper bound to
        ' fs.Length, so the array has one extra zero byte that is also encoded. A 10-byte file
        ' yields the Base64 of 11 bytes, and an empty file yields "AA==". StringDECODIFICATaBinari
        ' drops that last byte again, so the two must be used together.
        Dim fs As FileStream, data() As Byte

        Try
            fs = New FileStream(RutaEntrada, FileMode.Open, FileAccess.Read)
            ReDim data(CInt(fs.Length))

            Dim LenEntrada As Long = fs.Read(data, 0, CInt(fs.Length))

            fs.Close()
            fs = Nothing

        Catch ex As Exception
            BinariCODIFICATaString = ""
            Exit Function
        End Try

        Try

            Dim texto As String

            texto = Convert.ToBase64String(data, 0, data.Length)
            BinariCODIFICATaString = texto

        Catch ex As ArgumentNullException
            BinariCODIFICATaString = ""
        End Try

    End Function

    ''' <summary>
    ''' Converteix un String codificat en un fitxer binari
    ''' </summary>
    ''' <param name="DatosEntrada"></param>
    ''' <param name="RutaSalida"></param>
    ''' <remarks></remarks>
    Sub StringDECODIFICATaBinari(ByVal DatosEntrada As String, ByVal RutaSalida As String)

        ' Decodes DatosEntrada from Base64 and writes all but the last decoded byte to RutaSalida,
        ' matching the extra byte BinariCODIFICATaString adds. Null or malformed input returns
        ' before the file is touched; otherwise an existing file at RutaSalida is truncated.
        Dim fs As FileStream, data() As Byte, str As String

        Try
            str = DatosEntrada
            data = Convert.FromBase64String(str)
        Catch ex As ArgumentNullException
            Exit Sub
        Catch ex As FormatException
            Exit Sub
        End Try

        Try
            fs = New FileStream(RutaSalida, FileMode.Create, FileAccess.Write)
            ' An empty string decodes to zero bytes, which gives a count of -1. Write then throws,
            ' and the Catch leaves RutaSalida created but empty.
            fs.Write(data, 0, data.Length - 1)
            fs.Close()
            fs = Nothing

        Catch ex As Exception
        Finally
            ' This only has work to do after an exception, because the success path closes fs and
            ' sets it to Nothing first.
            If Not fs Is Nothing Then fs.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Esta funcion agrega las imagenes de los usuarios
    ''' </summary>
    ''' <param name="Nom"></param>
    ''' <param name="RutaIMG"></param>
    ''' <param name="NomIMG"></param>
    ''' <remarks></remarks>
    Sub Agregar_IMGUser(ByVal Nom As String, ByVal RutaIMG As String, ByVal NomIMG As String)

        ' Stores the file at RutaIMG as Base64 in an "img" element carrying the attribute Nom =
        ' NomIMG under the user's "imguser", creating that container when it is missing. It works
        ' through the module-level xNodeList and xNode rather than locals. An existing image with
        ' the same name is replaced only after the user answers Yes to Texte97. Answering No sets
        ' the shared xDoc to Nothing and leaves ArxiuXML unchanged.
        Dim i As Integer, Resp As Integer, NodosIMG As Integer = 0

        Dim xElementNodo As XmlNode = Nothing
        Dim xElement As XmlNode = Nothing
        Dim xElementX As XmlNode = Nothing
        Dim xNodeUsuari As XmlNode = Nothing
        Dim xNodeX As XmlNode = Nothing
        Dim xElementNuevo As XmlNode = Nothing
        Dim xAttrib As XmlAttribute = Nothing

        i = 0

        Try
            If CargaXML() = False Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            If Trim(Nom) <> "" Then
            End If
            xDoc.Save(ArxiuXML_BackUp)

        Catch ex As Exception

        End Try

        Try
            xElementNodo = xDoc.SelectSingleNode("usuarios")
            For Each xNodeX In xElementNodo.ChildNodes
                xElement = xNodeX.SelectSingleNode("nombre")

                If xElement.InnerText = Nom Then
                    xNodeUsuari = xNodeX
                    Exit For
                End If
            Next xNodeX

            'Buidem els objectes
            xElementX = Nothing
            xElement = Nothing
            xElementNodo = Nothing

            If xNodeUsuari Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte96)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            xElementX = Nothing
            xElement = Nothing
            xElementNodo = Nothing

            xElement = xNodeUsuari.SelectSingleNode("imguser")

            If xElement Is Nothing Then
                xElementNodo = xDoc.CreateElement("imguser")

                If Not xElementNodo Is Nothing Then
                    xNodeUsuari.AppendChild(xElementNodo)
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try

        Try
            xElementX = Nothing
            xElement = Nothing
            xElementNodo = Nothing

            ' Opening and closing the source file first means an unreadable RutaIMG throws into
            ' the Catch, so no image node is saved for it.
            File.OpenRead(RutaIMG).Close()
            xElement = xNodeUsuari.SelectSingleNode("imguser")
            If Not xElement Is Nothing Then
                xNodeList = xElement.SelectNodes("img")

                If Not xNodeList Is Nothing And xNodeList.Count > 0 Then

                    NodosIMG = xNodeList.Count
                    For i = 0 To NodosIMG - 1
                        xNode = xNodeList(i)
                        xAttrib = xNode.Attributes(0)

                        ' A node matches only when its first attribute is named "Nom" and holds
                        ' NomIMG, and only the first such image is considered.
                        If xAttrib.InnerText = NomIMG And xAttrib.Name = "Nom" Then
                            Resp = MsgBox(My.Resources.Texte97, MsgBoxStyle.YesNo, My.Resources.Texte96)
                            If Resp = vbYes Then
                                Call xElement.RemoveChild(xNode)
                            Else
                                xDoc = Nothing
                                Exit Sub
                            End If

                            Exit For
                        End If
                    Next i
                End If

                xElementNodo = Nothing
                ' Base64 text contains no ']' character, so the CDATA wrapper needs no splitting
                ' here, unlike in Agregar_Apunte.
                xElementNodo = xDoc.CreateElement("img")
                'We put the value in the ELEMENT
                xElementNodo.InnerXml = "<![CDATA[" & BinariCODIFICATaString(RutaIMG) & "]]>"
                xAttrib = xDoc.CreateAttribute("Nom")
                xAttrib.InnerText = NomIMG

                If Not xElementNodo Is Nothing And Not xAttrib Is Nothing Then
                    xElement.AppendChild(xElementNodo)
                    xElementNodo.Attributes.Append(xAttrib)
                    'Guardem el XML
                    xDoc.Save(ArxiuXML)
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Aquesta funcio extreu la imatge indicada de l'usuari
    ''' </summary>
    ''' <param name="Nom"></param>
    ''' <param name="NomIMG"></param>
    ''' <remarks></remarks>
    Private Sub Extreure_IMGUser(ByVal Nom As String, ByVal NomIMG As String)

        ' Finds the user's "img" element whose first attribute is Nom = NomIMG and writes its
        ' decoded bytes to DirectoriIMGUser & NomIMG, replacing any file of that name. It saves a
        ' backup of the loaded document but never saves ArxiuXML, and it reuses the module-level
        ' xNodeList and xNode.
        Dim i As Integer, NodosIMG As Integer = 0

        Dim xElementNodo As XmlNode = Nothing
        Dim xElement As XmlNode = Nothing
        Dim xElementX As XmlNode = Nothing
        Dim xAttrib As XmlAttribute = Nothing
        Dim xNodeUsuari As XmlNode = Nothing
        Dim xNodeX As XmlNode = Nothing

        i = 0

        Try
            'Cargamos el archivo xml
            If CargaXML() = False Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try

            If Trim(Nom) <> "" Then
            End If

            'Hacemos BACK UP del Archivo XML
            xDoc.Save(ArxiuXML_BackUp)

        Catch ex As Exception

        End Try

        Try
            xElementNodo = xDoc.SelectSingleNode("usuarios")
            For Each xNodeX In xElementNodo.ChildNodes
                xElement = xNodeX.SelectSingleNode("nombre")

                If xElement.InnerText = Nom Then
                    xNodeUsuari = xNodeX
                    Exit For
                End If
            Next xNodeX

            xElement = Nothing
            xElementNodo = Nothing

            If xNodeUsuari Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte98)
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        Try
            xElement = xNodeUsuari.SelectSingleNode("imguser")
            If xElement Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte99, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte98)
                Exit Sub
            End If

            xNodeList = xElement.SelectNodes("img")

            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then
                NodosIMG = xNodeList.Count
                For i = 0 To NodosIMG - 1
                    xNode = xNodeList(i)
                    xAttrib = xNode.Attributes(0)
                    If xAttrib.InnerText = NomIMG And xAttrib.Name = "Nom" Then
                        ' Decoding happens only when EsArxiuValidAfegirUSer returns 1. Either way
                        ' the search ends at the first match, so Texte100 is reached only when no
                        ' image with that name was found.
                        If EsArxiuValidAfegirUSer(NomIMG) = 1 Then
                            StringDECODIFICATaBinari(xNode.InnerText, DirectoriIMGUser & NomIMG)
                        End If
                        Exit Sub
                    End If
                Next i
            End If

            MsgBox(String.Format(My.Resources.Texte100, Nom, NomIMG), MsgBoxStyle.Critical, My.Resources.Texte98)
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Module
