Imports System.IO
Imports System.Xml

Partial Module modXML

    ' Declaracions -------------------------------------------------------------
    Private xDoc As XmlDocument     ' Pàgina XML oberta
    ' Declaracions de variables privades XML
    Private xDocImport As XmlDocument      ' Carga ficheros XML importar
    Private xDoc_Import As XmlDocument     ' Carga ficheros XML exportar
    Private xDocIniPage As XmlDocument     ' Página XML destino
    Private xNode As XmlNode
    Private xNodeList As XmlNodeList
    ' fi de les declaracions ---------------------------------------------------

    Public Function CargaXML() As Boolean
        ' xDoc is replaced before loading, so after a failed load it is an empty document and the
        ' previous content is gone.
        xDoc = New XmlDocument
        ' With no resolver, Load does not fetch external DTDs or entities referenced by the
        ' profile file.
        xDoc.XmlResolver = Nothing
        Try
            ' Carga Archivo XML en memoria
            xDoc.Load(ArxiuXML)
            CargaXML = True
        Catch ex As XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CargaXML = False
            Exit Function
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            CargaXML = False
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Same as CargaXML but reads the backup copy and shows no message on failure.
    ''' </summary>
    Public Function CargaArxiuXML_BackUp() As Boolean
        xDoc = New XmlDocument
        xDoc.XmlResolver = Nothing
        Try
            ' Carga Archivo XML en memoria
            xDoc.Load(ArxiuXML_BackUp)
            CargaArxiuXML_BackUp = True
        Catch ex As XmlException
            CargaArxiuXML_BackUp = False
            Exit Function
        Catch ex As Exception
            CargaArxiuXML_BackUp = False
            Exit Function
        End Try
    End Function


    ' =======================================================================================================
    ' DADES DEL USUARI
    ' =======================================================================================================

    Public Sub UserGuest_EMERGENCY()

        Dim xTextWriter As StreamWriter = Nothing
        Dim XML As String

        ' With VersionUsers 0 each user has a separate file.
        If VersionUsers = 0 Then
            ArxiuXML = DirectoriUsers & "Invitado.xml"
            ArxiuXML_BackUp = DirectoriUsers & "backup\Invitado.xml"
        End If

        Try
            ' A delete failure is only reported; the writer below still opens the file without
            ' appending, so it replaces the old content.
            If My.Computer.FileSystem.FileExists(ArxiuXML) Then
                My.Computer.FileSystem.DeleteFile(ArxiuXML)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try

        Try
            xTextWriter = My.Computer.FileSystem.OpenTextFileWriter(ArxiuXML, False)

            If VersionUsers = 0 Then
                XML = GetUserXMLBasic(2)
            Else
                XML = GetUserXMLBasic(1)
            End If

            If XML = "" Then

                If VersionUsers = 0 Then
                    XML = "<?xml version='1.0'?><usuarios><usuario app=""fis02es"" version=""" & SetUsersVesion() & """><nombre>Invitado</nombre></usuario></usuarios>"
                Else
                    XML = "<?xml version='1.0'?><usuarios><usuario app=""fis02es"" version=""" & SetUsersVesion() & """><nombre>Invitado</nombre></usuario></usuarios>"
                End If

            Else
                ' BUG found on 12/1/2010
                XML = Replace(XML, "<usuario>", "<usuario app=""fis02es"" version=""" & SetUsersVesion() & """>")


            End If

            xTextWriter.WriteLine(XML)
            xTextWriter.Close()
        Catch ex As System.Exception
            If xTextWriter IsNot Nothing Then xTextWriter.Close()
            MsgBox(ex.Message)
        End Try

        ' The file must be written before these calls, because each Cambia_ call reloads ArxiuXML
        ' from disk and looks up the name Invitado in it.
        Try
            ' set-up users
            NumUsers = 1
            ReDim MatUsuarios(NumUsers - 1)
            ReDim MatUsuariosFile(NumUsers - 1)
            MatUsuarios(0) = "Invitado"
            MatUsuariosFile(0) = "Invitado.xml"
            ' UserActual is 1-based: 1 refers to index 0.
            UserActual = 1
            UltimoUsuario = "Invitado"

            Cambia_Nom("Invitado", "Invitado")
            Cambia_CSS("Invitado", GetXEstils(1, 0), 0)
            Cambia_CSS("Invitado", GetXEstils(1, 1), 1)

            Cambia_CSSApunte("Invitado", GetCSSDefaultApunte(0), 0)
            Cambia_CSSApunte("Invitado", GetCSSDefaultApunte(1), 1)
            Cambia_CSS_MisEstilos("Invitado", "")

        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds MatUsuarios (and MatUsuariosFile in the per-file mode) and sets UserActual. It
    ''' falls back to a guest profile when nothing can be read.
    ''' </summary>
    Public Sub Llegeix_Usuaris()
        ' Carrega tots els noms dels usuaris

        Dim i As Integer = 0
        Dim PrimerUsuari As Integer
        Dim ContFitxers As Integer = 0
        Dim FitxerActual As String
        Dim Invitat As Integer
        Dim Position As Integer
        Dim NomActual As String = ""
        Dim NomFitxerActual As String = ""
        Dim FitxerActualBACKUP As String = ""
        Dim NomFitxerActualBACKUP As String = ""

        Dim atributes As XmlAttribute = Nothing

        FitxerActual = ""
        FitxerActualBACKUP = ""
        NomActual = ""
        NomFitxerActual = ""

        PrimerUsuari = 1
        Invitat = 0


        ' posa el primer usuari (l'actual) primer
        PrimerUsuari = UserActual

        ' This runs outside any Try, so MatUsuariosFile must already hold an entry for UserActual.
        If UCase(MatUsuariosFile(UserActual - 1)) = UCase("Invitado.xml") Then
            Invitat = 1
        End If

        ' VersionUsers 1 keeps every user as a usuario element in one file, and only MatUsuarios
        ' is rebuilt from it. Otherwise every XML file in DirectoriUsers is one user.
        If VersionUsers = 1 Then

            Try

                ' A failed load writes the guest file and retries once. If it fails again, the
                ' lists are left as they were.
                If (CargaXML() = False) Then
                    UserGuest_EMERGENCY()
                    If (CargaXML() = False) Then
                        Exit Sub
                    End If
                End If

            Catch ex As System.Exception

            End Try

            Try


                NumUsers = 1
                Erase MatUsuarios

                ' obre la cèl·lula
                xNodeList = xDoc.SelectNodes("//usuario")

                If Not xNodeList Is Nothing And xNodeList.Count > 0 Then

                    ' Número de células en el XML
                    NumUsers = xNodeList.Count

                    ReDim MatUsuarios(NumUsers - 1)

                    For i = 0 To NumUsers - 1

                        xNode = xNodeList.Item(i)
                        Dim kNode As XmlNode = xNodeList.Item(i).SelectSingleNode("nombre")

                        MatUsuarios(i) = kNode.InnerText

                    Next i

                Else
                    ' Si no se puede cargar la configuración y no por una corrupción del XML
                    UserGuest_EMERGENCY()

                End If

            Catch ex As System.Exception

            End Try


        Else
            ' The loop below points ArxiuXML at each file it finds, because CargaXML always reads
            ' ArxiuXML. These copies let the current profile's paths be restored after each file
            ' and at the end.
            FitxerActual = ArxiuXML
            FitxerActualBACKUP = ArxiuXML_BackUp
            ' Lee toda la información de usuarios en el directorio

            NumUsers = 0
            Erase MatUsuarios
            Erase MatUsuariosFile

            ' DE MOMENT SINO N'HI HA CAP FITXER CREA EL EMERGENCY
            ' hi haurà un usuari MINIM.

            For Each FitxerTrobat As String In My.Computer.FileSystem.GetFiles(DirectoriUsers)
                Try

                    Position = FitxerTrobat.LastIndexOfAny(New Char() {"\"c, "/"c}) ' obtenim nom usuari de la ruta
                    NomFitxerActual = FitxerTrobat.Substring(Position + 1)

                    ' The extension check ignores case. GetFiles searches only the top level, so
                    ' the backup subfolder is not read.
                    If UCase(Right(NomFitxerActual, 4)) = ".XML" Then

                        ArxiuXML = DirectoriUsers & NomFitxerActual
                        ArxiuXML_BackUp = DirectoriUsers & "backup\" & NomFitxerActual

                        If CargaXML() = True Then

                            xNode = xDoc.SelectSingleNode("//usuario")

                            If Not xNode Is Nothing Then

                                Dim kNode As XmlNode = xNode.SelectSingleNode("nombre")

                                Dim atributes_app As XmlAttribute = Nothing
                                Dim esdelaMeualletra As Integer = 0

                                ' Only the first attribute is checked, so app must be the first
                                ' attribute of usuario and equal fis02es; files from other
                                ' applications in the same folder are ignored.
                                Try
                                    If xNode.Attributes.Count > 0 Then

                                        atributes_app = CType(xNode.Attributes.Item(0), XmlAttribute)

                                        If Not atributes_app Is Nothing Then

                                            If atributes_app.InnerText.Trim = "fis02es" Then
                                                esdelaMeualletra = 1
                                            End If


                                        End If

                                    End If
                                Catch ex As Exception

                                End Try


                                ' comprobem que el user sigui de meualletra
                                If Not kNode Is Nothing And esdelaMeualletra = 1 Then

                                    NomActual = kNode.InnerText

                                    ' Files with an empty nombre are skipped. Duplicate names are
                                    ' kept as separate entries.
                                    If NomActual <> "" Then

                                        NumUsers = NumUsers + 1
                                        ReDim Preserve MatUsuarios(NumUsers - 1)
                                        MatUsuarios(NumUsers - 1) = kNode.InnerText

                                        ReDim Preserve MatUsuariosFile(NumUsers - 1)
                                        MatUsuariosFile(NumUsers - 1) = NomFitxerActual

                                    End If

                                End If

                            Else
                                ArxiuXML = FitxerActual
                                ArxiuXML_BackUp = FitxerActualBACKUP

                            End If

                        End If

                    End If

                Catch ex As Exception

                    ArxiuXML = FitxerActual
                    ArxiuXML_BackUp = FitxerActualBACKUP

                End Try

            Next

            ArxiuXML = FitxerActual
            ArxiuXML_BackUp = FitxerActualBACKUP

            For i = 0 To NumUsers - 1

                ' If no file matches the saved path, UserActual keeps its previous value, or falls
                ' back to 1 when that value lies beyond the new list.
                If ArxiuXML = DirectoriUsers & MatUsuariosFile(i) Then
                    UserActual = i + 1
                End If

            Next

            If UserActual > NumUsers Then
                UserActual = 1
            End If

            ' change 4/12/08

            If NumUsers = 0 Then
                UserGuest_EMERGENCY()
            End If

            ' change 2/12/2010
            Try
                ' In the per-file mode the guest profile is kept at index 0. If it is found
                ' elsewhere it is swapped to the front; otherwise it is created and inserted
                ' first.
                If VersionUsers = 0 Then
                    If Not UCase(MatUsuariosFile(0)) = UCase("Invitado.xml") Then

                        Dim UltimoresguardNOMUSUARI As String = ""
                        Dim UltimobackupNOMUSUARI As String = ""
                        Dim TrobatInvitado As Boolean = False

                        Dim i_user As Integer

                        For i_user = 0 To NumUsers - 1
                            If UCase(MatUsuariosFile(i_user)) = UCase("Invitado.xml") Then
                                TrobatInvitado = True
                                Exit For
                            End If
                        Next

                        If TrobatInvitado = True Then
                            ' swiching position of arrays
                            UltimoresguardNOMUSUARI = MatUsuarios(0)
                            UltimobackupNOMUSUARI = MatUsuariosFile(0)

                            ' i_user still holds the guest's index here because Exit For left the
                            ' loop before it advanced.
                            MatUsuarios(0) = MatUsuarios(i_user)
                            MatUsuariosFile(0) = MatUsuariosFile(i_user)

                            MatUsuarios(i_user) = UltimoresguardNOMUSUARI
                            MatUsuariosFile(i_user) = UltimobackupNOMUSUARI

                            ' The user who was at index 0 has moved to i_user, so UserActual
                            ' follows it. Example: [Ana.xml, Invitado.xml] becomes [Invitado.xml,
                            ' Ana.xml], and UserActual 1 becomes 2.
                            If UserActual = 1 Then
                                UserActual = i_user + 1

                            End If


                        Else

                            UserGuest_EMERGENCY_v2()


                            NumUsers = NumUsers + 1
                            ReDim Preserve MatUsuarios(NumUsers - 1)
                            ReDim Preserve MatUsuariosFile(NumUsers - 1)

                            ' Shifts from the end backwards so no entry is overwritten before it
                            ' is copied. Example: [Ana, Joan] grows to 3 slots and becomes
                            ' [Invitado, Ana, Joan].
                            For i = NumUsers - 1 To 1 Step -1
                                MatUsuarios(i) = MatUsuarios(i - 1)
                                MatUsuariosFile(i) = MatUsuariosFile(i - 1)
                            Next

                            MatUsuarios(0) = "Invitado"
                            MatUsuariosFile(0) = "Invitado.xml"

                            UserActual = 1
                            UltimoUsuario = MatUsuarios(0)
                            CalCargarValorsUsuari = 1

                        End If

                        ' If the guest was the current user before the rescan, it is selected
                        ' again at its fixed index 0.
                        If Invitat = 1 Then
                            UserActual = 1
                        End If

                    End If
                End If

            Catch ex As System.Exception

            End Try

            ' change 2/12/2010
        End If

    End Sub

    ''' <summary>
    ''' Stores CSS in css (ACC 0) or cssacc (ACC 1) under the first usuario whose nombre equals Nom
    ''' exactly. The file is reloaded first, so only the disk content plus this change is saved.
    ''' </summary>
    Public Sub Cambia_CSS(ByVal Nom As String, _
                          ByVal CSS As String, _
                          ByVal ACC As Integer) ' 0-NOR,1-ACC
        Dim i As Integer = 0
        Dim TheNodeList As XmlNode
        Dim theBaseNode As XmlNode = Nothing
        Dim TheNewNode As XmlNode = Nothing
        Dim TheChildNode As XmlNode = Nothing
        Dim theUserNode As XmlNode = Nothing
        Dim ElNode As XmlNode = Nothing

        Try
            ' change 1/9/2010
            If NOGuardisEstilCSS = 1 Then
                Exit Sub
            End If

            If (CargaXML() = False) Then Exit Sub
        Catch ex As System.Exception

        End Try

        Try
            Nom = Trim(Nom)

            ' Salva el archivo en disco antes
            xDoc.Save(ArxiuXML_BackUp)

        Catch ex As System.Exception

        End Try

        Try

            ' obtenim tots els nodes de la font de dades
            TheNodeList = xDoc.SelectSingleNode("usuarios")

            ' mitjançant la ruta del node, obtenim l'usuari especificat
            For Each theUserNode In TheNodeList.ChildNodes

                ' obtenim el node que ens donarà el nom d'usuari
                ElNode = theUserNode.SelectSingleNode("nombre")

                ' comprovem que és el que cerquem
                If ElNode.InnerText = Nom Then
                    ' si ho és, sortim del bucle
                    theBaseNode = theUserNode
                    Exit For
                End If

            Next

            ElNode = Nothing
            theUserNode = Nothing
            TheNewNode = Nothing

            ' Si no trobem l'usuari especificat, informem i surtim
            If theBaseNode Is Nothing Then
                ' Exit Sub leaves before anything is created or saved.
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As System.Exception

        End Try

        Try

            ' comprova si ja existeix el node
            If ACC = 1 Then
                TheNewNode = theBaseNode.SelectSingleNode("cssacc")
            Else
                TheNewNode = theBaseNode.SelectSingleNode("css")
            End If

            ' An existing element is reused. A missing one is created empty and appended at the
            ' end of the usuario.
            If TheNewNode Is Nothing Then
                ' si no, comprova com es suposa que s'ha de guardar (ACC o NO), el crea i l'afegeix a l'arbre
                If ACC = 1 Then
                    TheChildNode = xDoc.CreateElement("cssacc")
                Else
                    TheChildNode = xDoc.CreateElement("css")
                End If

                ' I el guarda
                If Not TheChildNode Is Nothing Then
                    theBaseNode.AppendChild(TheChildNode)
                Else
                    Exit Sub
                End If

            End If


        Catch ex As System.Exception

        End Try

        Try

            ' Node per a la cel·la
            ElNode = Nothing
            theUserNode = Nothing
            TheNewNode = Nothing

            ' Node per actualitzar
            If ACC = 1 Then
                ' Selected again so the found and the newly created node go through the same
                ' update step.
                TheNewNode = theBaseNode.SelectSingleNode("cssacc")
            Else
                TheNewNode = theBaseNode.SelectSingleNode("css")
            End If

            ' Guarda el dato
            If Not TheNewNode Is Nothing Then


                ' Update must to change INV for entortolat
                CSS = ReemplazarRutasINV(CSS)
                ' CDATA keeps characters such as < and & literal. InnerXml replaces any earlier
                ' content, so the element holds only the latest stylesheet.
                TheNewNode.InnerXml = "<![CDATA[" & CSS & "]]>"

                ' Salva la modificació
                xDoc.Save(ArxiuXML)

            Else

            End If

        Catch ex As System.Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Cambia_CSS but writes cssapunte (ACC 0) or cssaccapunte (ACC 1), with no
    ''' NOGuardisEstilCSS check.
    ''' </summary>
    Public Sub Cambia_CSSApunte(ByVal Nom As String, _
                          ByVal CSS As String, _
                          ByVal ACC As Integer) ' 0-NOR,1-ACC
        Dim i As Integer = 0
        Dim TheNodeList As XmlNode
        Dim theBaseNode As XmlNode = Nothing
        Dim TheNewNode As XmlNode = Nothing
        Dim TheChildNode As XmlNode = Nothing
        Dim theUserNode As XmlNode = Nothing
        Dim ElNode As XmlNode = Nothing

        Try
            If (CargaXML() = False) Then Exit Sub
        Catch ex As System.Exception

        End Try

        Try
            Nom = Trim(Nom)

            ' Salva el archivo en disco antes
            xDoc.Save(ArxiuXML_BackUp)

        Catch ex As System.Exception

        End Try

        Try

            ' obtenim tots els nodes de la font de dades
            TheNodeList = xDoc.SelectSingleNode("usuarios")

            ' mitjançant la ruta del node, obtenim l'usuari especificat
            For Each theUserNode In TheNodeList.ChildNodes

                ' obtenim el node que ens donarà el nom d'usuari
                ElNode = theUserNode.SelectSingleNode("nombre")

                ' comprovem que és el que cerquem
                If ElNode.InnerText = Nom Then
                    ' si ho és, sortim del bucle
                    theBaseNode = theUserNode
                    Exit For
                End If

            Next

            ElNode = Nothing
            theUserNode = Nothing
            TheNewNode = Nothing

            ' Si no trobem l'usuari especificat, informem i surtim
            If theBaseNode Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As System.Exception

        End Try

        Try

            ' comprova si ja existeix el node
            If ACC = 1 Then
                TheNewNode = theBaseNode.SelectSingleNode("cssaccapunte")
            Else
                TheNewNode = theBaseNode.SelectSingleNode("cssapunte")
            End If


            If TheNewNode Is Nothing Then
                ' si no, comprova com es suposa que s'ha de guardar (ACC o NO), el crea i l'afegeix a l'arbre
                If ACC = 1 Then
                    TheChildNode = xDoc.CreateElement("cssaccapunte")
                Else
                    TheChildNode = xDoc.CreateElement("cssapunte")
                End If

                ' I el guarda
                If Not TheChildNode Is Nothing Then
                    theBaseNode.AppendChild(TheChildNode)
                Else
                    Exit Sub
                End If

            End If


        Catch ex As System.Exception

        End Try

        Try

            ' Node per a la cel·la
            ElNode = Nothing
            theUserNode = Nothing
            TheNewNode = Nothing

            ' Node per actualitzar
            If ACC = 1 Then
                TheNewNode = theBaseNode.SelectSingleNode("cssaccapunte")
            Else

                TheNewNode = theBaseNode.SelectSingleNode("cssapunte")
            End If


            ' Guarda el dato
            If Not TheNewNode Is Nothing Then


                ' Update must to change INV for entortolat
                CSS = ReemplazarRutasINV(CSS)
                TheNewNode.InnerXml = "<![CDATA[" & CSS & "]]>"

                ' Salva la modificació
                xDoc.Save(ArxiuXML)

            Else

            End If

        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Cambia_CSS for a single misestilos element with no accessible variant. An
    ''' empty CSS leaves it holding an empty CDATA section.
    ''' </summary>
    Public Sub Cambia_CSS_MisEstilos(ByVal Nom As String, _
                          ByVal CSS As String)
        Dim i As Integer = 0
        Dim TheNodeList As XmlNode
        Dim theBaseNode As XmlNode = Nothing
        Dim TheNewNode As XmlNode = Nothing
        Dim TheChildNode As XmlNode = Nothing
        Dim theUserNode As XmlNode = Nothing
        Dim ElNode As XmlNode = Nothing

        Try
            If (CargaXML() = False) Then Exit Sub
        Catch ex As System.Exception

        End Try

        Try
            Nom = Trim(Nom)

            ' Salva el archivo en disco antes
            xDoc.Save(ArxiuXML_BackUp)

        Catch ex As System.Exception

        End Try

        Try

            ' obtenim tots els nodes de la font de dades
            TheNodeList = xDoc.SelectSingleNode("usuarios")

            ' mitjançant la ruta del node, obtenim l'usuari especificat
            For Each theUserNode In TheNodeList.ChildNodes

                ' obtenim el node que ens donarà el nom d'usuari
                ElNode = theUserNode.SelectSingleNode("nombre")

                ' comprovem que és el que cerquem
                If ElNode.InnerText = Nom Then
                    ' si ho és, sortim del bucle
                    theBaseNode = theUserNode
                    Exit For
                End If

            Next

            ElNode = Nothing
            theUserNode = Nothing
            TheNewNode = Nothing

            ' Si no trobem l'usuari especificat, informem i surtim
            If theBaseNode Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As System.Exception

        End Try

        Try


            TheNewNode = theBaseNode.SelectSingleNode("misestilos")
            If TheNewNode Is Nothing Then
                ' si no, el crea i l'afegeix a l'arbre
                TheChildNode = xDoc.CreateElement("misestilos")

                ' I el guarda
                If Not TheChildNode Is Nothing Then
                    theBaseNode.AppendChild(TheChildNode)
                Else
                    Exit Sub
                End If

            End If

        Catch ex As System.Exception

        End Try

        Try

            ' Node per a la cel·la
            ElNode = Nothing
            theUserNode = Nothing
            TheNewNode = Nothing

            TheNewNode = theBaseNode.SelectSingleNode("misestilos")

            ' Guarda el dato
            If Not TheNewNode Is Nothing Then


                ' Update must to change INV for entortolat
                CSS = ReemplazarRutasINV(CSS)
                TheNewNode.InnerXml = "<![CDATA[" & CSS & "]]>"

                ' Salva la modificació
                xDoc.Save(ArxiuXML)

            Else

            End If

        Catch ex As System.Exception

        End Try

    End Sub


End Module
