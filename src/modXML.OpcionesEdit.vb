' Reads and writes per-user option flags and several small settings documents in XML.
' LlegirOpcionsSelContent and LlegirOpcionsEdit load the shared user document through CargaXML.
' They find the child of "usuarios" whose "nombre" matches the trimmed name, then copy flags from
' that user's "selcontent" or "edit" children into module-level variables. Agregar_OpcionesEdit
' works in the other direction: it writes the edit flags that are set to 1 into the same user
' node, saving a backup copy first and then the main file. The licence and expiry functions each
' open their own document from a path held in a module variable and read or write its "state"
' element, and LlegirCodiRemotPaginaInicial loads another document into xDocIniPage and copies
' three text elements out of it. Nearly every step sits in a Try/Catch that swallows the error, so
' failures fall back to default values or leave earlier values in place instead of raising.
Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Module modXML
#Region "OPCIONS I SEL CONTENT"

    ''' <summary>
    ''' Fills SelContent(0..64).Ocultar and SelContentProb(1..NumProblemes) for the named user. An
    ''' entry becomes 1 only when the matching "c&lt;i&gt;" or "p&lt;i&gt;" element under that
    ''' user's "selcontent" holds exactly "1"; a missing element, any other text or an exception
    ''' gives 0. For example, &lt;c3&gt;1&lt;/c3&gt; sets SelContent(3).Ocultar to 1, while
    ''' &lt;c4&gt;yes&lt;/c4&gt; sets SelContent(4).Ocultar to 0.
    ''' </summary>
    Public Sub LlegirOpcionsSelContent(ByVal Nom As String)
        Dim i As Integer = 0
        Dim Missatge As String
        Dim Ruta As String
        Dim xNodeUsuarios As XmlNode = Nothing
        Dim xNodeUsuario As XmlNode = Nothing
        Dim xValor As XmlNode = Nothing
        Dim xNouNode As XmlNode = Nothing
        Dim xNodeObtingut As XmlNode = Nothing

        Try
            ' Inicia_SelContent is called before CargaXML, so it still runs when loading fails and
            ' the method exits at the next check.
            Inicia_SelContent()
            If CargaXML() = False Then
                Exit Sub
            End If
            ' Only the argument is trimmed; the stored "nombre" text is compared as it is and
            ' case-sensitively, so stored surrounding spaces or a different letter case prevent a
            ' match.
            Nom = VB.Trim(Nom)
            'Després de carregar el fitxer XML cercam el node Usuari amb el nom seleccionat
        Catch ex As Exception

        End Try

        Try
            xNodeUsuarios = xDoc.SelectSingleNode("usuarios")
            ' The first user whose name matches wins, so duplicate names after it are ignored. If
            ' a user element has no "nombre", xValor is Nothing and reading InnerText throws. The
            ' Catch then skips the not-found message with xNodeObtingut still Nothing, so the
            ' later lookups throw and every flag ends up 0.
            For Each xNodeUsuario In xNodeUsuarios.ChildNodes
                xValor = xNodeUsuario.SelectSingleNode("nombre")
                If xValor.InnerText = Nom Then
                    xNodeObtingut = xNodeUsuario
                    Exit For
                End If
            Next
            xValor = Nothing
            xNodeUsuario = Nothing
            xNodeUsuarios = Nothing
            ' Texte77 is used as a format string with the name as its first argument, and Texte79
            ' is the dialog title.
            If xNodeObtingut Is Nothing Then
                Missatge = String.Format(My.Resources.Texte77, Nom)
                MsgBox(Missatge, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            ' A user without a "selcontent" element leaves both arrays as Inicia_SelContent set
            ' them, because the method returns before the loops.
            xNodeUsuario = xNodeObtingut.SelectSingleNode("selcontent")
            If xNodeUsuario Is Nothing Then
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        ' The loop covers indices 0 to 64 inclusive, which is 65 entries, so SelContent needs at
        ' least that many elements.
        Try
            'En arribar fins aquí hem trobat el node nombre i el seu valor
            For i = 0 To 64
                Try
                    xNodeUsuario = Nothing
                    ' The XPath is relative to the user node, so for i = 12 it looks for
                    ' selcontent/c12 inside this user only. A per-item Try means one failing index
                    ' does not stop the rest.
                    xNodeUsuario = xNodeObtingut.SelectSingleNode("selcontent/c" & CStr(i))
                    If xNodeUsuario Is Nothing Then
                        SelContent(i).Ocultar = 0
                    ElseIf xNodeUsuario.InnerText = "1" Then
                        SelContent(i).Ocultar = 1
                    Else
                        SelContent(i).Ocultar = 0
                    End If
                Catch ex As Exception
                    SelContent(i).Ocultar = 0
                End Try
            Next
        Catch ex As Exception

        End Try

        Try
            ' Problem entries start at index 1. When NumProblemes is 0 or negative the loop body
            ' never runs and SelContentProb is not touched here.
            For i = 1 To NumProblemes
                Try
                    xNodeUsuario = Nothing
                    xNodeUsuario = xNodeObtingut.SelectSingleNode("selcontent/p" & CStr(i))
                    If xNodeUsuario Is Nothing Then
                        SelContentProb(i) = 0
                    ElseIf xNodeUsuario.InnerText = "1" Then
                        SelContentProb(i) = 1
                    Else
                        SelContentProb(i) = 0
                    End If
                Catch ex As Exception
                    SelContentProb(i) = 0
                End Try
            Next
        Catch ex As Exception

        End Try

    End Sub
    'NOU PER PODER CODIFICAR DES DEL SERVIDOR REMOT
    Public Sub LlegirCodiRemotPaginaInicial(ByVal Ruta As String)
        ' Loads the document at Ruta into xDocIniPage, then copies the text of georkinipage/right,
        ' georkinipage/sup and georkinipage/inf into CodeXMLIniPageDer, CodeXMLIniPageSup and
        ' CodeXMLIniPageInf.
        Dim i As Integer = 0
        Dim Missatge As String = ""
        Dim xNouNode As XmlNode = Nothing

        Try
            ' A fresh document replaces the previous one before loading, so after a failed load
            ' xDocIniPage is an empty document rather than the last loaded page.
            xDocIniPage = Nothing
            xDocIniPage = New XmlDocument()
            ' With no XmlResolver, external references such as DTDs or entities are not fetched
            ' while loading.
            xDocIniPage.XmlResolver = Nothing
            Try
                ' XmlDocument.Load accepts a file path or a URI string. On any failure the method
                ' returns silently, and the three code variables keep their earlier values.
                xDocIniPage.Load(Ruta)
            Catch ex As XmlException
                Exit Sub
            Catch ex As Exception
                Exit Sub
            End Try
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            xNouNode = Nothing
            ' The three elements are read independently; a missing one leaves its variable
            ' unchanged while the others are still updated.
            xNouNode = xDocIniPage.SelectSingleNode("georkinipage/right")
            If xNouNode IsNot Nothing Then
                CodeXMLIniPageDer = xNouNode.InnerText
            End If
        Catch ex As Exception
        End Try

        Try
            xNouNode = Nothing
            xNouNode = xDocIniPage.SelectSingleNode("georkinipage/sup")
            If xNouNode IsNot Nothing Then
                CodeXMLIniPageSup = xNouNode.InnerText
            End If
        Catch ex As Exception
        End Try

        Try
            xNouNode = Nothing
            xNouNode = xDocIniPage.SelectSingleNode("georkinipage/inf")
            If xNouNode IsNot Nothing Then
                CodeXMLIniPageInf = xNouNode.InnerText
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region


#Region "LICENCIA_EULA"

    ''' <summary>
    ''' Returns the value of eula/state from the document at sDocNovaLicencia. Numeric text goes
    ''' through CInt, for example "2" gives 2; "yes" or "si" give 1; any other text, a missing
    ''' element or a load error gives 0. Load errors are also shown in a message box.
    ''' </summary>
    Public Function LlegirNovaLicencia() As Integer
        Dim xDocLlic As XmlDocument
        Dim xNouNode As XmlNode = Nothing
        Dim Valor As Integer = 0
        Dim s As String

        xDocLlic = New XmlDocument()
        Try
            xDocLlic.Load(sDocNovaLicencia)
        Catch ex As XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try

        Try
            xNouNode = xDocLlic.SelectSingleNode("eula/state")
            If xNouNode Is Nothing Then
                Return 0
            End If
            Try
                ' CInt throws on non-numeric text such as "yes", and the Catch maps only the two
                ' accepted words to 1, leaving Valor at 0 otherwise.
                Valor = CInt(xNouNode.InnerText)
            Catch ex As Exception
                If xNouNode.InnerText = "yes" Or xNouNode.InnerText = "si" Then
                    Valor = 1
                End If
            End Try

            Return Valor
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Writes Valor as text into eula/state and saves the document back to the same path. The
    ''' result round-trips with LlegirNovaLicencia: writing 1 stores "1", which reads back as 1.
    ''' </summary>
    Public Sub GuardarEstatNovaLicencia(ByVal Valor As Integer)
        Dim i As Integer = 0
        Dim xDocLlic As XmlDocument
        Dim xNouNode As XmlNode = Nothing

        xDocLlic = New XmlDocument()
        Try
            xDocLlic.Load(sDocNovaLicencia)
        Catch ex As XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Try
            xNouNode = xDocLlic.SelectSingleNode("eula/state")
            ' If eula/state is absent, xNouNode is Nothing and the assignment throws. The Catch
            ' then skips the save, so the file stays unchanged.
            xNouNode.InnerText = CStr(Valor)
            xDocLlic.Save(sDocNovaLicencia)
        Catch ex As Exception

        End Try

    End Sub
#End Region


#Region "OPCIONS EDIT"
    ''' <summary>
    ''' Resets NoEdit, NoExam, NoVer, NoEstilos and NoAcces to 0. It then sets each one to 1 when
    ''' its element under the user's "edit" reads exactly "yes", "1" or "si"; any other text, a
    ''' missing element or an error leaves it at 0.
    ''' </summary>
    Public Sub LlegirOpcionsEdit(ByVal Nom As String)
        Dim i As Integer = 0
        Dim Missatge As String
        Dim Ruta As String
        Dim xNodeUsuarios As XmlNode = Nothing
        Dim xNodeUsuario As XmlNode = Nothing
        Dim xValor As XmlNode = Nothing
        Dim xNouNode As XmlNode = Nothing
        Dim xNodeObtingut As XmlNode = Nothing

        Try
            ' The flags are cleared before loading, so every early exit, including a failed
            ' CargaXML, leaves all five at 0.
            NoEdit = 0 : NoExam = 0 : NoVer = 0 : NoEstilos = 0 : NoAcces = 0
            If CargaXML() = False Then
                Exit Sub
            End If
            Nom = VB.Trim(Nom)
            'Després de carregar el fitxer XML cercam el node Usuari amb el nom seleccionat
        Catch ex As Exception

        End Try

        Try
            xNodeUsuarios = xDoc.SelectSingleNode("usuarios")
            For Each xNodeUsuario In xNodeUsuarios.ChildNodes
                xValor = xNodeUsuario.SelectSingleNode("nombre")
                If xValor.InnerText = Nom Then
                    xNodeObtingut = xNodeUsuario
                    Exit For
                End If
            Next
            xValor = Nothing
            xNodeUsuario = Nothing
            xNodeUsuarios = Nothing
            ' For an unknown user the same not-found dialog as the other readers is shown, with
            ' all flags at 0.
            If xNodeObtingut Is Nothing Then
                NoEdit = 0 : NoExam = 0 : NoVer = 0 : NoEstilos = 0 : NoAcces = 0
                Missatge = String.Format(My.Resources.Texte77, Nom)
                MsgBox(Missatge, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
            NoEdit = 0 : NoExam = 0 : NoVer = 0 : NoEstilos = 0 : NoAcces = 0
        End Try

        Try
            ' A missing "edit" element only resets the flags without exiting; the following
            ' lookups then find nothing and each flag stays 0 anyway.
            xNodeUsuario = xNodeObtingut.SelectSingleNode("edit")
            If xNodeUsuario Is Nothing Then
                NoEdit = 0 : NoExam = 0 : NoVer = 0 : NoEstilos = 0 : NoAcces = 0
            End If

        Catch ex As Exception
            NoEdit = 0 : NoExam = 0 : NoVer = 0 : NoEstilos = 0 : NoAcces = 0
        End Try

        Try
            xNodeUsuario = Nothing
            ' The comparison is case-sensitive, so <noedit>Yes</noedit> gives NoEdit = 0, while
            ' the "yes" that Agregar_OpcionesEdit writes gives 1.
            xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noedit")
            If xNodeUsuario Is Nothing Then
                NoEdit = 0
            ElseIf xNodeUsuario.InnerText = "yes" Or xNodeUsuario.InnerText = "1" Or xNodeUsuario.InnerText = "si" Then
                NoEdit = 1
            Else
                NoEdit = 0
            End If
        Catch ex As Exception
            NoEdit = 0
        End Try

        Try
            xNodeUsuario = Nothing
            xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noexam")
            If xNodeUsuario Is Nothing Then
                NoExam = 0
            ElseIf xNodeUsuario.InnerText = "yes" Or xNodeUsuario.InnerText = "1" Or xNodeUsuario.InnerText = "si" Then
                NoExam = 1
            Else
                NoExam = 0
            End If
        Catch ex As Exception
            NoExam = 0
        End Try

        Try
            xNodeUsuario = Nothing
            xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/nover")
            If xNodeUsuario Is Nothing Then
                NoVer = 0
            ElseIf xNodeUsuario.InnerText = "yes" Or xNodeUsuario.InnerText = "1" Or xNodeUsuario.InnerText = "si" Then
                NoVer = 1
            Else
                NoVer = 0
            End If
        Catch ex As Exception
            NoVer = 0
        End Try

        Try
            xNodeUsuario = Nothing
            xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noestilos")
            If xNodeUsuario Is Nothing Then
                NoEstilos = 0
            ElseIf xNodeUsuario.InnerText = "yes" Or xNodeUsuario.InnerText = "1" Or xNodeUsuario.InnerText = "si" Then
                NoEstilos = 1
            Else
                NoEstilos = 0
            End If
        Catch ex As Exception
            NoEstilos = 0
        End Try

        Try
            xNodeUsuario = Nothing
            xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noacces")
            If xNodeUsuario Is Nothing Then
                NoAcces = 0
            ElseIf xNodeUsuario.InnerText = "yes" Or xNodeUsuario.InnerText = "1" Or xNodeUsuario.InnerText = "si" Then
                NoAcces = 1
            Else
                NoAcces = 0
            End If
        Catch ex As Exception
            NoAcces = 0
        End Try

    End Sub

    'UTILIZADOR ADMIN POSA ELS QUE VOL INHABILITAR, CAL AGREGAR AL FITXER
    Public Sub Agregar_OpcionesEdit(ByVal Nom As String)
        ' Persists the current edit flags into the named user's "edit" element. For each flag
        ' equal to 1 it ensures the child element exists, sets its text to "yes" and saves the
        ' document to ArxiuXML. Flags equal to 0 are not written, so an element already holding
        ' "yes" for a flag that is now 0 keeps its text.
        Dim i As Integer = 0
        Dim Missatge As String
        Dim Ruta As String
        Dim xNodeUsuarios As XmlNode = Nothing
        Dim xNodeUsuario As XmlNode = Nothing
        Dim xValor As XmlNode = Nothing
        Dim xNouNode As XmlNode = Nothing
        Dim xNodeObtingut As XmlNode = Nothing

        Try
            ' When all five flags are 0 the method returns before loading, so no backup is written
            ' and the file is not touched.
            If NoEdit = 0 And NoExam = 0 And NoVer = 0 And NoEstilos = 0 And NoAcces = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            If CargaXML() = False Then
                Exit Sub
            End If

        Catch ex As Exception

        End Try

        'Guardam una còpia
        Try
            Nom = VB.Trim(Nom)
            ' The backup is taken from the document just loaded, before any change, so
            ' ArxiuXML_BackUp holds the state before this call.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        Try
            xNodeUsuarios = xDoc.SelectSingleNode("usuarios")
            For Each xNodeUsuario In xNodeUsuarios.ChildNodes
                xValor = xNodeUsuario.SelectSingleNode("nombre")
                If xValor.InnerText = Nom Then
                    xNodeObtingut = xNodeUsuario
                    Exit For
                End If
            Next
            xValor = Nothing
            xNodeUsuario = Nothing
            xNodeUsuarios = Nothing
            ' An unknown user shows the not-found dialog and returns before any node is created,
            ' so only the backup has been written.
            If xNodeObtingut Is Nothing Then
                Missatge = String.Format(My.Resources.Texte77, Nom)
                MsgBox(Missatge, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            ' An empty "edit" element is created when missing, so the per-flag blocks below always
            ' find a parent for their new children.
            xNodeUsuario = xNodeObtingut.SelectSingleNode("edit")
            If xNodeUsuario Is Nothing Then
                'L'agregam sense cap anada
                xNouNode = xDoc.CreateElement("edit")
                If xNouNode IsNot Nothing Then
                    xNodeObtingut.AppendChild(xNouNode)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try

        'Comprovam si existeix noedit i si no existeix l'afegim i si existeix i la opcio es 0 canviam el valor per yes

        If NoEdit = 1 Then
            'Mirarem si existeix la opció
            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noedit")
                ' The child element is created only when absent, so repeated calls do not add
                ' duplicates.
                If xNodeUsuario Is Nothing Then
                    'Si no existeix caldra afegir el node noedit, cream el node i l'agregam 
                    xNouNode = xDoc.CreateElement("noedit")
                    xNouNodeChild = xNodeObtingut.SelectSingleNode("edit")
                    If (xNouNode IsNot Nothing) And (xNouNodeChild IsNot Nothing) Then
                        'L'agregam sense cap anada
                        xNouNodeChild.AppendChild(xNouNode)
                        ' Appending a node that is already in the tree moves it rather than
                        ' copying it, so this makes "edit" the last child of the user node.
                        xNodeObtingut.AppendChild(xNouNodeChild)

                    Else
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                ' The second lookup picks up either the existing element or the one just appended.
                ' Because this block runs only when NoEdit is 1, the text written is "yes". The
                ' file is saved once for each flag that is set, so the last save holds all
                ' changes.
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noedit")
                If xNodeUsuario IsNot Nothing Then
                    If NoEdit = 0 Then
                        xNodeUsuario.InnerText = "no"
                    Else
                        xNodeUsuario.InnerText = "yes"
                    End If
                    'Finalment guardam els canvis fets
                    xDoc.Save(ArxiuXML)
                Else

                End If
            Catch ex As Exception
            End Try
        End If
        ' Same two steps as for noedit, applied to the noexam element when NoExam is 1.
        If NoExam = 1 Then
            'Mirarem si existeix la opció
            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noexam")
                If xNodeUsuario Is Nothing Then
                    'Si no existeix caldra afegir el node noexam, cream el node i l'agregam 
                    xNouNode = xDoc.CreateElement("noexam")
                    xNouNodeChild = xNodeObtingut.SelectSingleNode("edit")
                    If (xNouNode IsNot Nothing) And (xNouNodeChild IsNot Nothing) Then
                        'L'agregam sense cap anada
                        xNouNodeChild.AppendChild(xNouNode)
                        xNodeObtingut.AppendChild(xNouNodeChild)

                    Else
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noexam")
                If xNodeUsuario IsNot Nothing Then
                    If NoExam = 0 Then
                        xNodeUsuario.InnerText = "no"
                    Else
                        xNodeUsuario.InnerText = "yes"
                    End If
                    'Finalment guardam els canvis fets
                    xDoc.Save(ArxiuXML)
                Else

                End If
            Catch ex As Exception
            End Try
        End If

        ' Same two steps applied to the nover element when NoVer is 1.
        If NoVer = 1 Then
            'Mirarem si existeix la opció
            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/nover")
                If xNodeUsuario Is Nothing Then
                    'Si no existeix caldra afegir el node nover, cream el node i l'agregam 
                    xNouNode = xDoc.CreateElement("nover")
                    xNouNodeChild = xNodeObtingut.SelectSingleNode("edit")
                    If (xNouNode IsNot Nothing) And (xNouNodeChild IsNot Nothing) Then
                        'L'agregam sense cap anada
                        xNouNodeChild.AppendChild(xNouNode)
                        xNodeObtingut.AppendChild(xNouNodeChild)

                    Else
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/nover")
                If xNodeUsuario IsNot Nothing Then
                    If NoVer = 0 Then
                        xNodeUsuario.InnerText = "no"
                    Else
                        xNodeUsuario.InnerText = "yes"
                    End If
                    'Finalment guardam els canvis fets
                    xDoc.Save(ArxiuXML)
                Else

                End If
            Catch ex As Exception
            End Try
        End If

        ' Same two steps applied to the noestilos element when NoEstilos is 1.
        If NoEstilos = 1 Then
            'Mirarem si existeix la opció
            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noestilos")
                If xNodeUsuario Is Nothing Then
                    'Si no existeix caldra afegir el node noestilos, cream el node i l'agregam 
                    xNouNode = xDoc.CreateElement("noestilos")
                    xNouNodeChild = xNodeObtingut.SelectSingleNode("edit")
                    If (xNouNode IsNot Nothing) And (xNouNodeChild IsNot Nothing) Then
                        'L'agregam sense cap anada
                        xNouNodeChild.AppendChild(xNouNode)
                        xNodeObtingut.AppendChild(xNouNodeChild)
                    Else
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noestilos")
                If xNodeUsuario IsNot Nothing Then
                    If NoEstilos = 0 Then
                        xNodeUsuario.InnerText = "no"
                    Else
                        xNodeUsuario.InnerText = "yes"
                    End If
                    'Finalment guardam els canvis fets
                    xDoc.Save(ArxiuXML)
                Else

                End If
            Catch ex As Exception
            End Try
        End If

        ' Same two steps applied to the noacces element when NoAcces is 1.
        If NoAcces = 1 Then
            'Mirarem si existeix la opció
            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noacces")
                If xNodeUsuario Is Nothing Then
                    'Si no existeix caldra afegir el node noacces, cream el node i l'agregam 
                    xNouNode = xDoc.CreateElement("noacces")
                    xNouNodeChild = xNodeObtingut.SelectSingleNode("edit")
                    If (xNouNode IsNot Nothing) And (xNouNodeChild IsNot Nothing) Then
                        'L'agregam sense cap anada
                        xNouNodeChild.AppendChild(xNouNode)
                        xNodeObtingut.AppendChild(xNouNodeChild)
                    Else
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
            End Try

            Try
                Dim xNouNodeChild As XmlNode = Nothing
                xNodeUsuario = Nothing
                xNouNode = Nothing
                xNodeUsuario = xNodeObtingut.SelectSingleNode("edit/noacces")
                If xNodeUsuario IsNot Nothing Then
                    If NoAcces = 0 Then
                        xNodeUsuario.InnerText = "no"
                    Else
                        xNodeUsuario.InnerText = "yes"
                    End If
                    'Finalment guardam els canvis fets
                    xDoc.Save(ArxiuXML)
                Else

                End If
            Catch ex As Exception
            End Try

        End If

    End Sub
#End Region


#Region "CADUCITAT"
    ''' <summary>
    ''' Returns the value of cad/state from the document at sDocCADUCITAT, following the same rules
    ''' as LlegirNovaLicencia. Numeric text is returned as parsed, "yes" or "si" give 1, and
    ''' anything else, a missing element or a load error gives 0, with load errors shown in a
    ''' message box.
    ''' </summary>
    Public Function LlegirCaducitat() As Integer
        Dim xDocLlic As XmlDocument
        Dim xNouNode As XmlNode = Nothing
        Dim Valor As Integer = 0
        Dim s As String

        xDocLlic = New XmlDocument()
        Try
            xDocLlic.Load(sDocCADUCITAT)
        Catch ex As XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try

        Try
            xNouNode = xDocLlic.SelectSingleNode("cad/state")
            If xNouNode Is Nothing Then
                Return 0
            End If
            Try
                ' Text "1" is already handled by CInt here, so the Catch below only maps "yes" and
                ' "si".
                Valor = CInt(xNouNode.InnerText)
            Catch ex As Exception
                If xNouNode.InnerText = "yes" Or xNouNode.InnerText = "si" Or xNouNode.InnerText = "1" Then
                    Valor = 1
                End If
            End Try

            Return Valor
        Catch ex As Exception
            Return 0
        End Try

    End Function
#End Region


End Module
