Imports System.Xml

Partial Module modXML

    ''' <summary>
    ''' Replaces the shared xDoc with a new document and loads ConfigXML into it, returning True on
    ''' success. On any failure it returns False and leaves xDoc empty, so whatever document xDoc
    ''' held before this call is gone either way.
    ''' </summary>
    Public Function CargaConfigXML() As Boolean
        xDoc = New XmlDocument
        ' With no resolver, external resources such as DTDs are not fetched while loading.
        xDoc.XmlResolver = Nothing
        Try
            xDoc.Load(ConfigXML)
            CargaConfigXML = True
        Catch ex As XmlException
            CargaConfigXML = False
            Exit Function
        Catch ex As Exception
            CargaConfigXML = False
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Writes each option global into the config file. Existing option nodes are updated, missing
    ''' ones are appended, and other nodes in the file are left as they are.
    ''' </summary>
    Public Sub GuardarOpcionesConfig()
        Dim xConfig As XmlNode = Nothing
        Dim xtmp As XmlNode = Nothing
        Dim Noms() As String = Nothing
        Dim Valors() As String = Nothing
        Dim i As Integer

        Try
            If CargaConfigXML() = True Then
                xConfig = xDoc.SelectSingleNode("config")
            End If
        Catch ex As Exception
        End Try

        Try
            ' If loading failed or the file has no config root, a new document with just the
            ' declaration and a config root is built, so the saved file will then hold only these
            ' settings.
            If xConfig Is Nothing Then
                xDoc = New XmlDocument
                xDoc.XmlResolver = Nothing
                xDoc.AppendChild(xDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
                xConfig = xDoc.AppendChild(xDoc.CreateElement("config"))
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' Noms and Valors are paired by index, so an option must be added at the same position
            ' in both arrays. Most flags write "yes" for 1, but webstats is inverted
            ' (NotUseWebAnalytics = 1 writes "no") and versionusers writes "1" or "0".
            Noms = New String() {"eula", "openlastuser", "namelastuser", "noapuntes", "apuntesuserdefault", "nonewusers", "noimport", "nochat", "nonewtest", "nosavetest", "versionusers", "SaveIPs", "notifyserverprivatchats", "webstats", "noimgclients", "noequclients"}
            Valors = New String() {IIf(AceptadaLicencia = 1, "yes", "no"), IIf(AbrirUltimoUsuario = 1, "yes", "no"), UltimoUsuario, IIf(NoPermitirApuntes = 1, "yes", "no"), IIf(ApuntesDefaultUser = 1, "yes", "no"), IIf(NoPermitirNuevosUsuarios = 1, "yes", "no"), IIf(NoPermitirImportar = 1, "yes", "no"), IIf(NoPermitirChat = 1, "yes", "no"), IIf(NoNuevoExamen = 1, "yes", "no"), IIf(NoGuardarExamenes = 1, "yes", "no"), IIf(VersionUsers = 1, "1", "0"), IIf(SaveIPs = 1, "yes", "no"), IIf(AvisarServerPrivatChats = 1, "yes", "no"), IIf(NotUseWebAnalytics = 1, "no", "yes"), IIf(NoPermitirIMGClienteCHAT = 1, "yes", "no"), IIf(NoPermitirEQUClienteCHAT = 1, "yes", "no")}
        Catch ex As Exception
            Exit Sub
        End Try

        For i = 0 To Noms.Length - 1
            ' Each option has its own Try, so one failure skips only that entry.
            Try
                xtmp = xConfig.SelectSingleNode(Noms(i))
                If xtmp Is Nothing Then
                    xtmp = xConfig.AppendChild(xDoc.CreateElement(Noms(i)))
                End If
                xtmp.InnerText = Valors(i)
            Catch ex As Exception
            End Try
        Next

        Try
            xDoc.Save(ConfigXML)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Imports a user from an exportuser file at Ruta under a unique name. Estat starts at 1 and
    ''' becomes 0 only after the save succeeds. Modo 0 also shows a confirmation.
    ''' </summary>
    Public Sub Importar_Usuari(ByVal Ruta As String, ByVal Modo As Integer, ByRef Estat As Integer)
        Dim xUsuari As XmlNode = Nothing
        Dim xNouUsuari As XmlNode = Nothing
        Dim xDocNou As XmlDocument = Nothing
        Dim vAtributAp As XmlAttribute = Nothing
        Dim NomBase As String = ""
        Dim NomUsuari As String = ""
        Dim NomFitxer As String = ""
        Dim Repetit As Boolean
        Dim i, k As Integer

        Estat = 1

        Try
            xDocImport = New XmlDocument
            xDocImport.Load(Ruta)
            ' A missing app, usuario or nombre node throws here. xUsuari then ends up Nothing and
            ' the error message below is shown.
            If xDocImport.SelectSingleNode("exportuser/app").InnerText.Trim = "fis02es" Then
                xUsuari = xDocImport.SelectSingleNode("exportuser/usuario")
                NomBase = xUsuari.SelectSingleNode("nombre").InnerText
            End If
        Catch ex As Exception
            xUsuari = Nothing
        End Try

        Try
            ' Characters that are awkward in file names are stripped and the result is cut to 80
            ' characters, so "Ana/B?" becomes "AnaB".
            For Each c As String In New String() {"\", "/", ":", "*", "?", "|", "<", ">", "&", "'", Chr(34)}
                NomBase = Replace(NomBase, c, "", 1, -1, CompareMethod.Binary)
            Next
            NomBase = Trim(Strings.Left(NomBase, 80))
        Catch ex As Exception
            NomBase = ""
        End Try

        Try
            If xUsuari Is Nothing Or NomBase = "" Then
                MsgBox(My.Resources.Texte232 & vbCrLf & Ruta, MsgBoxStyle.Critical, My.Resources.Texte145)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            NomUsuari = NomBase
            ' The name is compared case-insensitively with MatUsuarios. On a match, a counter
            ' starting at 2 is appended to the base name and the scan starts again: with "Ana" and
            ' "Ana2" taken, the result is "Ana3".
            k = 2
            Do
                Repetit = False
                For i = 0 To NumUsers - 1
                    If UCase(MatUsuarios(i)) = UCase(NomUsuari) Then
                        Repetit = True
                        NomUsuari = NomBase & k
                        k = k + 1
                        Exit For
                    End If
                Next i
            Loop Until Repetit = False
            xUsuari.SelectSingleNode("nombre").InnerText = NomUsuari
        Catch ex As Exception
        End Try

        Try
            ' With separate user files, the file name must be free both on disk and in
            ' MatUsuariosFile. For example, if Ana.xml exists, the file becomes Ana2.xml.
            If VersionUsers = 0 Then
                NomFitxer = NomUsuari
                k = 2
                Do
                    Repetit = My.Computer.FileSystem.FileExists(DirectoriUsers & NomFitxer & ".xml")
                    For i = 0 To NumUsers - 1
                        If UCase(MatUsuariosFile(i)) = UCase(NomFitxer & ".xml") Then Repetit = True
                    Next i
                    If Repetit = True Then
                        NomFitxer = NomUsuari & k
                        k = k + 1
                    End If
                Loop Until Repetit = False

                xDocNou = New XmlDocument
                xDocNou.XmlResolver = Nothing
                xDocNou.LoadXml("<?xml version='1.0'?><usuarios></usuarios>")
                ' ImportNode makes a deep copy, because xUsuari belongs to xDocImport.
                xNouUsuari = xDocNou.ImportNode(xUsuari, True)
            Else
                ' Otherwise the user is appended to the shared data file loaded by CargaXML, and a
                ' backup is saved before the change.
                If Not CargaXML() Then
                    MsgBox(My.Resources.Texte232 & vbCrLf & Ruta, MsgBoxStyle.Critical, My.Resources.Texte145)
                    Exit Sub
                End If
                xDocNou = xDoc
                Try
                    xDoc.Save(ArxiuXML_BackUp)
                Catch exb As Exception
                End Try
                xNouUsuari = xDocNou.ImportNode(xUsuari, True)
            End If

            ' The imported attributes are dropped and replaced with app and the current users
            ' version.
            xNouUsuari.Attributes.RemoveAll()
            vAtributAp = xDocNou.CreateAttribute("app")
            vAtributAp.InnerText = "fis02es"
            xNouUsuari.Attributes.Append(vAtributAp)
            vAtributAp = xDocNou.CreateAttribute("version")
            vAtributAp.InnerText = SetUsersVesion()
            xNouUsuari.Attributes.Append(vAtributAp)
            xDocNou.SelectSingleNode("usuarios").AppendChild(xNouUsuari)

            If VersionUsers = 0 Then
                xDocNou.Save(DirectoriUsers & NomFitxer & ".xml")
            Else
                xDocNou.Save(ArxiuXML)
            End If
            Estat = 0
        Catch ex As Exception
            MsgBox(My.Resources.Texte232 & vbCrLf & Ruta & vbCrLf & ex.Message, MsgBoxStyle.Critical, My.Resources.Texte145)
            Exit Sub
        End Try

        Try
            ' Any Modo other than 0 imports without a confirmation message.
            If Modo = 0 Then
                MsgBox(My.Resources.Texte248, MsgBoxStyle.Information, My.Resources.Texte145)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
