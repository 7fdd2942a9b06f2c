' Loads the application's configuration flags from an XML document, saves per-user window, chat
' and editor options, builds an HTML summary of each user's files, rebuilds the guest user's XML
' file, checks file extensions, and stores which content items a user has hidden. Most of these
' methods work on the shared document xDoc and the shared paths ArxiuXML and ArxiuXML_BackUp,
' after CargaConfigXML or CargaXML has been called. Almost every step sits in its own Try with an
' empty Catch. A failing step is therefore skipped silently, and the steps after it still run.
Imports System.IO

Partial Module modXML


#Region "AVALUACIONS GUARDADES"
    ''' <summary>
    ''' Resets a set of option flags to their defaults, then reads one child element of "config" per
    ''' flag. Each element is read in its own Try, so a malformed element leaves only that flag at
    ''' its earlier value.
    ''' </summary>
    Public Sub LlegirOpcionsConfig()
        Dim xConfig, xtmp, xtmp2, xtmp3, xtmp4 As Xml.XmlNode
        xConfig = Nothing
        xtmp = Nothing
        xtmp2 = Nothing
        xtmp3 = Nothing
        xtmp4 = Nothing

        'OPCIONS DE CONFIGURACIO
        Try
            ' These twelve fields are reset here. VersionUsers, SaveIPs, NoPermitirIMGClienteCHAT
            ' and NoPermitirEQUClienteCHAT are not reset, so when their elements are missing they
            ' keep whatever value they held before this call.
            NoPermitirApuntes = 0
            ApuntesDefaultUser = 0
            NoPermitirNuevosUsuarios = 0
            NoPermitirImportar = 0
            NoPermitirChat = 0
            NoGuardarExamenes = 0
            NoNuevoExamen = 0
            AbrirUltimoUsuario = 0
            UltimoUsuario = ""
            AceptadaLicencia = 0
            AvisarServerPrivatChats = 0
            NotUseWebAnalytics = 0
            ' A False result ends the method with all the defaults above in place. If the call
            ' throws instead, the empty Catch lets execution go on to read xDoc.
            If CargaConfigXML() = False Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            ' If this lookup throws, xConfig stays Nothing. Every later block then throws on
            ' xConfig and swallows the error, so the flags keep their defaults.
            xConfig = xDoc.SelectSingleNode("config")
            If xConfig Is Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: EULA=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("eula")
            If xtmp IsNot Nothing Then
                ' The comparison is exact and case-sensitive: "yes" or "1" gives 1, while "Yes" or
                ' "true" gives 0. A missing element leaves the reset value of 0.
                If xtmp.InnerText = "yes" Or xtmp.InnerText = "1" Then
                    AceptadaLicencia = 1
                Else
                    AceptadaLicencia = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: ABRIR ULTIMO USUARIO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("openlastuser")
            If xtmp IsNot Nothing Then
                ' Only the exact text "yes" turns this on. Unlike the eula element, "1" gives 0
                ' here.
                If xtmp.InnerText = "yes" Then
                    AbrirUltimoUsuario = 1
                Else
                    AbrirUltimoUsuario = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: ULTIMO USUARIO <NAMELASTUSER>NOMUSER</NAMELASTUSER>
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("namelastuser")
            If xtmp IsNot Nothing Then
                ' The text is copied as it stands, without trimming. An empty element gives an
                ' empty name.
                UltimoUsuario = xtmp.InnerText
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE VEURE APUNTS O NO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("noapuntes")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoPermitirApuntes = 1
                Else
                    NoPermitirApuntes = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE VEURE APUNTS O NO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("apuntesuserdefault")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    ApuntesDefaultUser = 1
                Else
                    ApuntesDefaultUser = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE CREAR NOUS USUARIS O NO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("nonewusers")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoPermitirNuevosUsuarios = 1
                Else
                    NoPermitirNuevosUsuarios = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE IMPORTAR EXAMENS O NO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("noimport")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoPermitirImportar = 1
                Else
                    NoPermitirImportar = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE ACCEDIR AL CHAT O NO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("nochat")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoPermitirChat = 1
                Else
                    NoPermitirChat = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE CREAR NOUS EXAMENS O NO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("nonewtest")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoNuevoExamen = 1
                Else
                    NoNuevoExamen = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE GUARDAR EXAMENS O NO=YES/NO SENSE CAPS!!
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("nosavetest")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoGuardarExamenes = 1
                Else
                    NoGuardarExamenes = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: VERSION USUARIS
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("versionusers")
            If xtmp IsNot Nothing Then
                ' For this element "1" is the on value, and "yes" gives 0.
                If xtmp.InnerText = "1" Then
                    VersionUsers = 1
                Else
                    VersionUsers = 0
                End If
            End If
        Catch ex As Exception
        End Try

        '18.1.2: GuardarTextIP
        Try
            'OPCIONS XML: GUARDAR IPS
            xtmp = Nothing
            ' XPath names are case-sensitive, so this finds only an element spelled exactly
            ' "SaveIPs", not "saveips".
            xtmp = xConfig.SelectSingleNode("SaveIPs")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    SaveIPs = 1
                Else
                    SaveIPs = 0
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            'OPCIONS XML: PERMETRE AVISAR PRIMER SERVER PRIVAT AL DEXAR SESSIO
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("notifyserverprivatchats")
            If xtmp IsNot Nothing Then
                ' There is no Else branch. Any other text leaves the 0 set at the top of the
                ' method, and a later call starts again from that reset.
                If xtmp.InnerText = "yes" Or xtmp.InnerText = "1" Then
                    AvisarServerPrivatChats = 1
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: ESTADISTIQUES WEB
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("webstats")
            If xtmp IsNot Nothing Then
                ' The meaning is inverted: only "no" sets NotUseWebAnalytics to 1. Any other text,
                ' including "yes" or an empty element, gives 0.
                If xtmp.InnerText = "no" Then
                    NotUseWebAnalytics = 1
                Else
                    NotUseWebAnalytics = 0
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            'OPCIONS XML: PERMETRE CONTECAR AMB ALTRES SENSE VEURE'LS
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("noimgclients")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoPermitirIMGClienteCHAT = 1
                Else
                    NoPermitirIMGClienteCHAT = 0
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            'OPCIONS XML: PERMETRE DONAR AMB LES EQUACIONS
            xtmp = Nothing
            xtmp = xConfig.SelectSingleNode("noequclients")
            If xtmp IsNot Nothing Then
                If xtmp.InnerText = "yes" Then
                    NoPermitirEQUClienteCHAT = 1
                Else
                    NoPermitirEQUClienteCHAT = 0
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Procediment que guarda les Opcions Actuals de l'App
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Guarda_Valors_Usuari(ByVal Num As Integer)
        ' Num is 1-based: Num = 1 saves options for MatUsuarios(0), while Num = 0 indexes -1 and
        ' throws. The four Agregar_ calls run in order against the same user name, and an
        ' exception in one skips all the calls after it.
        Try
            Cursor.Current = Cursors.WaitCursor

            'GUARDO OPCIONS GENERALS DE L'APLICACIO
            'TE SENTIT GUARDAR AIXO PER PERFIL XQ HO FEM PER CADA USUARI PERO LO MATEIX SERVEIX PER A TOTS? NO
            'SEMPRE GUARDAA PERFIL PRINCIPAL
            '18.2 ARA A PARTIR DE LA VERSIO NO SE GUARDARAN AL ARXIU XML PER EL USUARI, SINO AL _SETTINGS DE LA PROPIA APLICACIO
            'AQUEST SERIA EL MOTIU DE EL PERQUE EL ADO ANTIC HA FALLAT.
            Agregar_MidaMainForm(MatUsuarios(Num - 1), frmMain.WindowState, frmMain.Left, frmMain.Top, frmMain.Width, frmMain.Height)
            '18.2
            Agregar_OpcionsChat(MatUsuarios(Num - 1))

            '18.2.1
            Agregar_OpcionesEditorApuntes(MatUsuarios(Num - 1))

            '19.2
            Agregar_OpcionesEdit(MatUsuarios(Num - 1))

        Catch ez As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds one HTML page listing every user's files from template fragments. Each template is a
    ''' copy whose placeholder tokens ("cdNomUser", "cdNumArx" and so on) are replaced with the
    ''' values. If anything fails, an empty string is returned.
    ''' </summary>
    Public Function MakeHTMLInfoUsers() As String
        Dim ResumeInfo As String = ""
        Dim HTML_Base As String = ""
        Dim HTML_Files As String = ""
        Dim HTML_UserMakeInfo As String = ""
        Dim HTML_UserTotalSize As String = ""
        Dim HTML_BaseReplace As String = ""
        Dim HTML_UserArxius_i As String = ""
        Dim HTML_UserArx_TotalSize As String = ""
        Dim HTML_UserAvisos As String = ""
        Dim HTML_UserCodeMake As String = ""
        Dim nodeLI_i As String = ""
        Dim i, k, TotalSize As Integer
        Dim Senar As Integer
        Dim NomUser As String = ""
        TotalSize = 0
        Senar = 0
        HTML_UserAvisos = ""
        nodeLI_i = ""
        Try
            'Obtenim plantilles
            HTML_Base = GetCodeListUserFiles(4)
            HTML_Files = GetCodeListUserFiles(5)
            nodeLI_i = GetCodeListUserFiles(6)
            HTML_UserTotalSize = GetCodeListUserFiles(7)
            HTML_UserCodeMake = GetCodeListUserFiles(8)
        Catch ex2 As Exception
        End Try

        Try
            'Obtenim Llistat de Files
            HTML_BaseReplace = HTML_Base

            '£Hay usuarios?
            For i = 1 To NumUsers
                HTML_UserArxius_i = ""
                'Eliminem els presents
                EliminarTotsArxiusDirectori(DirectoriTemp)
                NomUser = MatUsuarios(i - 1)
                ' Listar_IMGUser is followed by reads of the globals TotalInsertARX, NumInsertARX,
                ' NomsInsertARX and SizeInsertARX. The temporary directory is emptied first, so
                ' each user's listing starts from an empty folder.
                Listar_IMGUser(NomUser, 1)
                ' This is the running size for all users, used after the loop for the page total
                ' and the large-size warning.
                TotalSize += TotalInsertARX
                HTML_UserMakeInfo = HTML_Files
                ' Each user gets a fresh copy of the heading template, so the name replacement
                ' never touches the shared template.
                HTML_UserMakeInfo = Replace(HTML_UserMakeInfo, "cdNomUser", NomUser)
                HTML_UserArx_TotalSize = HTML_UserTotalSize
                HTML_UserArx_TotalSize = Replace(HTML_UserArx_TotalSize, "cdTotalSize", My.Resources.Texte101 & CStr(TotalInsertARX) & "Kb")
                HTML_UserArxius_i += HTML_UserMakeInfo

                ' A user with no files still gets a single placeholder row showing "-" and "odd",
                ' so the list is never empty. For user 3 its anchor is "NumArx31".
                If NumInsertARX = 0 Then
                    HTML_UserArxius_i += nodeLI_i
                    'Replace
                    HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdALINK", "NumArx" & CStr(i) & CStr(1))
                    HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdNumArx", "-")
                    HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdNomArx", "-")
                    HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdSize", "-")
                    HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdParImp", "odd")

                    HTML_UserArxius_i += HTML_UserArx_TotalSize
                Else

                    'Mostro els Arxius
                    Senar = 0
                    ' Senar flips before each row, so the first file is "odd", the second "even",
                    ' and so on.
                    For k = 0 To NumInsertARX - 1
                        If Senar = 0 Then
                            Senar = 1
                        Else
                            Senar = 0
                        End If

                        'Afegim parell i Senar
                        HTML_UserArxius_i += nodeLI_i

                        'Replace
                        HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdALINK", "NumArx" & CStr(i) & CStr(k + 1))
                        ' Replace works on the whole accumulated string, and this is safe because
                        ' each earlier row already had its tokens replaced before the next row was
                        ' appended. For example, user 2's third file gets anchor "NumArx23" and
                        ' number "3".
                        HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdNumArx", CStr(k + 1))
                        HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdNomArx", NomsInsertARX(k))
                        HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdSize", SizeInsertARX(k))
                        If Senar = 1 Then
                            HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdParImp", "odd")
                        Else
                            HTML_UserArxius_i = Replace(HTML_UserArxius_i, "cdParImp", "even")
                        End If
                    Next
                    HTML_UserArxius_i += HTML_UserArx_TotalSize
                End If

                'Add List HTML
                HTML_BaseReplace += HTML_UserArxius_i
            Next
            ' The "cdResalte" token is removed everywhere, so no row stays marked.
            HTML_BaseReplace = Replace(HTML_BaseReplace, "cdResalte", "")

            'Reemplazem rutes
            HTML_BaseReplace = ReemplazarRutas(HTML_BaseReplace)

            'Finalment mostrem l'HTML complet
            HTML_BaseReplace += HTML_UserCodeMake  'Agregem codi al Final
            ' These replacements run after the code template is appended, so "cdPesoFile" and
            ' "cdAvis" tokens inside that template are filled too. The comparison is strictly
            ' greater: a TotalSize of exactly 5000 shows no warning.
            HTML_UserAvisos = ""
            If TotalSize > 5000 Then
                HTML_UserAvisos += My.Resources.Texte240 ' "Gran cantidad de archivos detectados"
                HTML_UserAvisos += My.Resources.Texte241
                'Gran cantidad de archivos cargados.<br />Puede ralentizar la visualización y generación de los archivos
            End If
            HTML_BaseReplace = Replace(HTML_BaseReplace, "cdPesoFile", My.Resources.Texte242 & CStr(TotalSize) & "Kb")
            HTML_BaseReplace = Replace(HTML_BaseReplace, "cdAvis", HTML_UserAvisos)
            ResumeInfo = HTML_BaseReplace
        Catch ex As Exception
            ' Any failure during assembly discards the partial page and returns an empty string.
            ResumeInfo = ""
        End Try
        Return ResumeInfo
    End Function

    ''' <summary>
    ''' Deletes and rewrites the guest user's XML file from a base template, stamping it with app
    ''' and version attributes, then resets the guest's name and styles. Errors are shown in message
    ''' boxes and do not stop the later steps.
    ''' </summary>
    Private Sub UserGuest_EMERGENCY_v2()
        Dim sw As StreamWriter = Nothing
        Dim back_code As String

        ' Only when VersionUsers is 0 are the paths pointed at Invitado.xml. Otherwise the file
        ' that ArxiuXML already names is the one deleted and rewritten.
        If VersionUsers = 0 Then
            ArxiuXML = DirectoriUsers & "Invitado.xml"
            ArxiuXML_BackUp = DirectoriUsers & "backup\Invitado.xml"
        End If
        'Eliminem
        Try
            ' If the delete fails, the message is shown and the rewrite still runs. The writer is
            ' opened with append False, so it overwrites any existing content anyway.
            If My.Computer.FileSystem.FileExists(ArxiuXML) Then
                My.Computer.FileSystem.DeleteFile(ArxiuXML)
            End If
        Catch ex2 As Exception
            MsgBox(ex2.Message)
        End Try
        Try
            'Tornem a Crear
            sw = My.Computer.FileSystem.OpenTextFileWriter(ArxiuXML, False)
            ' The template index depends on the user-file version: 2 for VersionUsers 0, and 1
            ' otherwise.
            If VersionUsers = 0 Then
                back_code = GetUserXMLBasic(2)
            Else 'Nuevo Usuario de Versiones Posteriores: Invitado
                back_code = GetUserXMLBasic(1)
            End If
            ' An empty template falls back to a minimal inline document. Both branches build the
            ' same text.
            If back_code = "" Then
                If VersionUsers = 0 Then
                    back_code = "<?xml version='1.0'?><usuarios><usuario app=""fis02es"" version=""" & SetUsersVesion() & """><nombre>Invitado</nombre></usuario></usuarios>"
                Else
                    back_code = "<?xml version='1.0'?><usuarios><usuario app=""fis02es"" version=""" & SetUsersVesion() & """><nombre>Invitado</nombre></usuario></usuarios>"
                End If
            Else
                ' Only a bare "<usuario>" tag is matched. A template whose tag already carries
                ' attributes is written unchanged.
                back_code = Replace(back_code, "<usuario>", "<usuario app=""fis02es"" version=""" & SetUsersVesion() & """>")
            End If
            sw.WriteLine(back_code)
            sw.Close()
        Catch ex2 As Exception
            ' The writer is closed here too, so a failed write does not leave the file open.
            If sw IsNot Nothing Then sw.Close()
            MsgBox(ex2.Message)
        End Try

        'Cambiamos estilos
        Try
            'Estils general Classic No Stats: 0 Blanco y Verde | 1+@: Azules

            Cambia_Nom("Invitado", "Invitado")
            ' Indexes 0 and 1 select the two style sets: 0 is the white and green classic style, 1
            ' the blue ones. The apunte CSS is set for both, and the custom styles are cleared.
            Cambia_CSS("Invitado", GetXEstils(1, 0), 0)
            Cambia_CSS("Invitado", GetXEstils(1, 1), 1)
            Cambia_CSSApunte("Invitado", GetCSSDefaultApunte(0), 0)
            Cambia_CSSApunte("Invitado", GetCSSDefaultApunte(1), 1)
            Cambia_CSS_MisEstilos("Invitado", "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Returns 1 when the path ends in one of the listed extensions and 0 otherwise.
    ''' </summary>
    Public Function EsArxiuValidAfegirUSer(ByVal Ruta As String) As Integer
        Dim Aprob As Integer = 0
        Try
            ' ToUpper makes the check case-insensitive: "Foto.Jpeg" becomes "FOTO.JPEG" and gives
            ' 1. ".HTM" and ".HTML" need separate lines because "page.html" does not end in
            ' ".HTM". A Nothing path throws into the empty Catch, and the function then returns
            ' its default of 0.
            If Ruta.ToUpper.EndsWith(".GIF") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".JPG") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".PNG") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".JPEG") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".SWF") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".HTM") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".HTML") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".CSS") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".TXT") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".BMP") Then Aprob = 1
            'AFEGEIXEM.
            If Ruta.ToUpper.EndsWith(".JS") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".FLV") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".MP3") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".WAV") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".MID") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".MIDI") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".ASF") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".RMI") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".AIF") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".AIFF") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".AVI") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".MPG") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".MPEG") Then Aprob = 1
            If Ruta.ToUpper.EndsWith(".JAR") Then Aprob = 1

            Return Aprob
        Catch ex As Exception
        End Try
    End Function

#End Region

#Region "OPCIONS DEL CONTINGUT SELECCIONAT"


    ''' <summary>
    ''' Procediment que guarda les Opcions seleccionad
    ''' </summary>
    ''' <param name="Nom">Nom del Usuari</param>
    ''' <remarks></remarks>
    Public Sub Agregar_OpcionesSelContent(ByVal Nom As String)
        ' Writes the hidden state of the content items and problems into the "selcontent" element
        ' of the named user. Missing elements are created on the way, and the document is saved
        ' after each value is written.
        Dim i As Integer = 0
        Dim xUsuarios, UsrNode, Nombre, SelConte, C, P As Xml.XmlNode
        xUsuarios = Nothing
        UsrNode = Nothing
        Nombre = Nothing
        SelConte = Nothing
        C = Nothing
        P = Nothing

        'CARREGUEM ARXIU XML CORRESPONENT
        Try
            ' A False result ends the method before anything is written or backed up.
            If CargaXML() = False Then Exit Sub
        Catch ex As Exception
        End Try

        Try
            Nom = Trim(Nom)
            ' The backup copy is saved before the user is looked up, so it is written even when
            ' the user turns out not to exist.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
        End Try

        Try
            xUsuarios = xDoc.SelectSingleNode("usuarios")
            ' The first child whose "nombre" text equals the trimmed name is taken. A child
            ' without a "nombre" element throws, which ends the search with UsrNode still Nothing;
            ' the later blocks then throw on it and are skipped.
            For Each SelConte In xUsuarios.ChildNodes
                Nombre = SelConte.SelectSingleNode("nombre")
                If Nombre.InnerText = Nom Then
                    UsrNode = SelConte
                    Exit For
                End If
            Next

            Nombre = Nothing
            SelConte = Nothing
            C = Nothing

            If UsrNode Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        'Busquem selcontent
        Try
            'CREO CAMPS NOUS
            SelConte = UsrNode.SelectSingleNode("selcontent")
            ' The container is created once, so the loops below can assume "selcontent" exists
            ' when they look up child paths.
            If SelConte Is Nothing Then
                C = xDoc.CreateElement("selcontent")

                If C Is Nothing = False Then
                    UsrNode.AppendChild(C)
                Else
                    Exit Sub
                End If

            End If
        Catch ex As Exception
        End Try

        Try
            'Càrrega de parametres de selcontent: c&Num(0,...,64) continguts
            Nombre = Nothing
            SelConte = Nothing
            C = Nothing
            i = 0
            ' The loop runs for i = 0 through 64 inclusive, which covers 65 elements, c0 to c64.
            Do Until i > 64 'Continguts
                Try
                    SelConte = UsrNode.SelectSingleNode("selcontent/c" & CStr(i))
                    If SelConte Is Nothing Then
                        'Creem
                        C = xDoc.CreateElement("c" & CStr(i))
                        Nombre = UsrNode.SelectSingleNode("selcontent")
                        If C Is Nothing = False And Nombre Is Nothing = False Then
                            Nombre.AppendChild(C)
                            ' AppendChild on a node that is already in the tree moves it, so
                            ' "selcontent" ends up as the user's last child. Its contents are not
                            ' duplicated.
                            UsrNode.AppendChild(Nombre)
                        Else
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                End Try

                Try
                    Nombre = Nothing
                    SelConte = Nothing
                    C = Nothing
                    SelConte = UsrNode.SelectSingleNode("selcontent/c" & CStr(i))
                    If SelConte Is Nothing = False Then
                        ' Each value is saved to the file as soon as it is written. A failure
                        ' partway through leaves the earlier values already stored.
                        If SelContent(i).Ocultar = 1 Then
                            SelConte.InnerText = "1"
                        Else
                            SelConte.InnerText = "0"
                        End If
                        xDoc.Save(ArxiuXML)
                    End If
                Catch ex As Exception
                End Try
                i = i + 1
            Loop
        Catch ex As Exception
        End Try

        'TENIR EN COMTE QUE ALGUNA PREGUNTA O APUNT HAU IGUAL FALTAT PER AFEGIR AL LLISTAT (NO NECESARIAMENT)
        'AIXI X Preguntes SELCONTENT1,2,3,4,5.....NumProblemes: VALORS=0/1
        Try
            Nombre = Nothing
            SelConte = Nothing
            C = Nothing
            ' Problems are 1-based, p1 to pNumProblemes. When NumProblemes is 0, no "p" elements
            ' are touched.
            For i = 1 To NumProblemes 'preguntes
                Try
                    SelConte = UsrNode.SelectSingleNode("selcontent/p" & CStr(i))
                    If SelConte Is Nothing Then
                        'Creem
                        C = xDoc.CreateElement("p" & CStr(i))
                        Nombre = UsrNode.SelectSingleNode("selcontent")
                        If C Is Nothing = False And Nombre Is Nothing = False Then
                            Nombre.AppendChild(C)
                            UsrNode.AppendChild(Nombre)
                        Else
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                End Try

                Try
                    Nombre = Nothing
                    SelConte = Nothing
                    C = Nothing

                    SelConte = UsrNode.SelectSingleNode("selcontent/p" & CStr(i))
                    If SelConte Is Nothing = False Then
                        ' Only a value of exactly 1 writes "1". Any other number writes "0".
                        If SelContentProb(i) = 1 Then
                            SelConte.InnerText = "1"
                        Else
                            SelConte.InnerText = "0"
                        End If
                        xDoc.Save(ArxiuXML)
                    End If
                Catch ex As Exception
                End Try
            Next

        Catch ex As Exception
        End Try

    End Sub

#End Region


End Module
