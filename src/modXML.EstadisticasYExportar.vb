' Reads and writes per-user data kept in the shared XML document xDoc, whose root usuarios holds
' one child per user, identified by its nombre element. Each public routine first calls CargaXML
' to load xDoc. It then walks the root's children to find the user whose nombre equals the trimmed
' name, and shows the Texte77 message when none matches. One routine fills the module-level
' note-editor fonts and colours from the user's editorap element, two move the per-problem
' counters in modMain.ESTADUser to and from PF/PB elements under estadisticas, and the last wraps
' the user's XML in an exportuser envelope and writes it to a chosen file. Almost every step sits
' in its own Try with an empty Catch, so a failing step is skipped and the routine carries on with
' what it has.
Imports System.IO
Imports System.Xml

Partial Module modXML

    ''' <summary>
    ''' Sets FontEditorApuntes, FontEditorApuntesACC, their colours, the XColor tag colours,
    ''' ColorearTAGs and AUTOPreveure from the named user's editorap element. Each setting is read
    ''' on its own and falls back to a fixed default only when its element is absent. When the
    ''' element exists but its text cannot be converted, such as a colour string FromHtml rejects or
    ''' a non-numeric size, the exception is swallowed and the global keeps the value it had before
    ''' the call.
    ''' </summary>
    Public Sub LlegirOpcionesEditorApuntes(ByVal Nom As String)
        Dim NodAttr As XmlAttribute
        Dim NumAttributes As Integer = 0
        Dim Cont As Integer
        Dim nodos As XmlNode = Nothing
        Dim nodo As XmlNode = Nothing
        Dim sn As XmlNode = Nothing
        Dim ssnn As XmlNode = Nothing
        Dim usuari As XmlNode = Nothing
        Dim pp As XmlNode = Nothing
        Dim Fam, Sz, It, Bo As String
        Fam = ""
        Sz = ""
        It = ""
        Bo = ""
        Try
            ' Exits without touching any setting when CargaXML reports failure. If CargaXML throws
            ' instead, the exception is ignored and the lookup runs against whatever xDoc already
            ' holds, with Nom left untrimmed.
            If Not CargaXML() Then Exit Sub
            Nom = Trim(Nom)
        Catch ex As Exception
        End Try
        Try
            ' If the root is missing, the loop throws and usuari stays Nothing with no message
            ' shown. Every later block then fails inside its own Try, so all settings keep their
            ' prior values.
            nodos = xDoc.SelectSingleNode("usuarios")
            For Each sn In nodos.ChildNodes
                ssnn = sn.SelectSingleNode("nombre")
                ' The match on nombre is exact and case-sensitive. A user entry with no nombre
                ' child is skipped.
                If ssnn IsNot Nothing AndAlso ssnn.InnerText = Nom Then
                    usuari = sn
                    Exit For
                End If
            Next
            ssnn = Nothing
            sn = Nothing
            nodo = Nothing
            If usuari Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            ' A user with no editorap element gets the complete set of defaults at once and the
            ' method returns, so the per-element reads below run only when editorap exists.
            sn = usuari.SelectSingleNode("editorap")
            If sn Is Nothing Then
                Try
                    FontEditorApuntes = New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular)
                    FontEditorApuntesACC = New Drawing.Font("Arial", 24, Drawing.FontStyle.Regular)
                    ColorFontEditor = Drawing.Color.Black
                    ColorFontEditorACC = Drawing.Color.Black
                    XColorTAG = Drawing.Color.Blue
                    XColorTAGACC = Drawing.Color.DarkBlue
                    XColorAttTAG = Drawing.Color.Red
                    XColorAttTAGACC = Drawing.Color.Blue
                    ColorearTAGs = 1
                    AUTOPreveure = 1
                Catch ex As Exception
                End Try
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            ' Each of these four reads assigns either the element text or its default, with Arial,
            ' size 12 and not italic or bold as the defaults. Because of this, the same variables
            ' can be reused for the ACC font below without leftovers from the main font.
            sn = usuari.SelectSingleNode("editorap/fontfamily")
            If sn Is Nothing Then
                Fam = "Arial"
            Else
                Fam = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/fontsize")
            If sn Is Nothing Then
                Sz = "12"
            Else
                Sz = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/italic")
            If sn Is Nothing Then
                It = "0"
            Else
                It = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/bold")
            If sn Is Nothing Then
                Bo = "0"
            Else
                Bo = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            ' Only an It value that converts to 1 selects italic; any other number gives regular.
            ' Bold is layered on afterwards by building a new Font from the first with Bold ORed
            ' into its style, so italic=1 and bold=1 yield Italic Or Bold. If It or Sz fails to
            ' convert, the font stays unchanged. If only Bo fails, the italic or regular font is
            ' kept without bold.
            If CInt(It) = 1 Then
                FontEditorApuntes = New Drawing.Font(Fam, CSng(Sz), Drawing.FontStyle.Italic)
            Else
                FontEditorApuntes = New Drawing.Font(Fam, CSng(Sz), Drawing.FontStyle.Regular)
            End If
            If CInt(Bo) = 1 Then FontEditorApuntes = New Drawing.Font(FontEditorApuntes, FontEditorApuntes.Style Or Drawing.FontStyle.Bold)
        Catch ex As Exception
        End Try
        '
        'ACC
        Try
            sn = Nothing
            ' Same pattern for the ACC font, whose elements carry the acc suffix and whose size
            ' defaults to 24. These values are read independently of the main font's elements.
            sn = usuari.SelectSingleNode("editorap/fontfamilyacc")
            If sn Is Nothing Then
                Fam = "Arial"
            Else
                Fam = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/fontsizeacc")
            If sn Is Nothing Then
                Sz = "24"
            Else
                Sz = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/italicacc")
            If sn Is Nothing Then
                It = "0"
            Else
                It = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/boldacc")
            If sn Is Nothing Then
                Bo = "0"
            Else
                Bo = sn.InnerText
            End If
        Catch ex As Exception
        End Try
        Try
            If CInt(It) = 1 Then
                FontEditorApuntesACC = New Drawing.Font(Fam, CSng(Sz), Drawing.FontStyle.Italic)
            Else
                FontEditorApuntesACC = New Drawing.Font(Fam, CSng(Sz), Drawing.FontStyle.Regular)
            End If
            If CInt(Bo) = 1 Then FontEditorApuntesACC = New Drawing.Font(FontEditorApuntesACC, FontEditorApuntesACC.Style Or Drawing.FontStyle.Bold)
        Catch ex As Exception
        End Try
        '

        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/fontcolor")
            If sn Is Nothing Then
                ColorFontEditor = Drawing.Color.Black
            Else
                ' ColorTranslator.FromHtml accepts forms such as #RRGGBB or a known colour name.
                ' Text it cannot parse throws and leaves ColorFontEditor as it was.
                ColorFontEditor = Drawing.ColorTranslator.FromHtml(sn.InnerText)
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/fontcoloracc")
            If sn Is Nothing Then
                ColorFontEditorACC = Drawing.Color.Black
            Else
                ColorFontEditorACC = Drawing.ColorTranslator.FromHtml(sn.InnerText)
            End If
        Catch ex As Exception
        End Try

        '==============================================================================================
        'COLORS RESALTATS
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/XColorTAG")
            If sn Is Nothing Then
                XColorTAG = Drawing.Color.Blue
            Else
                XColorTAG = Drawing.ColorTranslator.FromHtml(sn.InnerText)
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            ' XPath matches element names case-sensitively, so the file must use exactly this
            ' casing, XColorTAGacc, for the value to be found.
            sn = usuari.SelectSingleNode("editorap/XColorTAGacc")
            If sn Is Nothing Then
                XColorTAGACC = Drawing.Color.Blue
            Else
                XColorTAGACC = Drawing.ColorTranslator.FromHtml(sn.InnerText)
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/XColorAttTAG")
            If sn Is Nothing Then
                XColorAttTAG = Drawing.Color.Blue
            Else
                XColorAttTAG = Drawing.ColorTranslator.FromHtml(sn.InnerText)
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/XColorAttTAGacc")
            If sn Is Nothing Then
                XColorAttTAGACC = Drawing.Color.DarkBlue
            Else
                XColorAttTAGACC = Drawing.ColorTranslator.FromHtml(sn.InnerText)
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/ColorearTAGs")
            If sn Is Nothing Then
                ColorearTAGs = 1
            Else
                ' ColorearTAGs and AUTOPreveure are stored as integers. A missing element gives 1,
                ' while non-numeric text throws in CInt and keeps the earlier value.
                ColorearTAGs = CInt(sn.InnerText)
            End If
        Catch ex As Exception
        End Try
        Try
            sn = Nothing
            sn = usuari.SelectSingleNode("editorap/AUTOPreveure")
            If sn Is Nothing Then
                AUTOPreveure = 1
            Else
                AUTOPreveure = CInt(sn.InnerText)
            End If
        Catch ex As Exception
        End Try
        '==============================================================================================
    End Sub

    ''' <summary>
    ''' Writes ESTADUser.ProblemaFet and ProblemaBE for problems 1 to NumProblemes into the named
    ''' user's estadisticas element as the text of PF&lt;n&gt; and PB&lt;n&gt;, creating any missing
    ''' elements, then saves xDoc to ArxiuXML. Index 0 of the arrays is never written.
    ''' </summary>
    Public Sub Guardar_Estadisticas(ByVal Nom As String)
        Dim nodos As XmlNode = Nothing
        Dim nodo As XmlNode = Nothing
        Dim sn As XmlNode = Nothing
        Dim ssnn As XmlNode = Nothing
        Dim NodAttr As XmlAttribute
        Dim NumAttributes As Integer = 0
        Dim Cont As Integer
        Dim usuari As XmlNode = Nothing
        Dim pp As XmlNode = Nothing

        Try
            If Not CargaXML() Then Exit Sub
        Catch ex As Exception
        End Try
        Try
            Nom = Trim(Nom)
            ' The document as loaded is saved to the backup path before any change is made, so the
            ' backup holds the state prior to this write.
            xDoc.Save(modMain.ArxiuXML_BackUp)
        Catch ex As Exception
        End Try
        Try

            nodos = xDoc.SelectSingleNode("usuarios")
            For Each sn In nodos.ChildNodes
                ssnn = sn.SelectSingleNode("nombre")
                ' A user entry with no nombre child makes this line throw. The Catch leaves usuari
                ' as Nothing with no message, each later step then fails in its own Try, and xDoc
                ' is still saved unchanged at the end.
                If ssnn.InnerText = Nom Then
                    usuari = sn
                    Exit For
                End If
            Next
            ssnn = Nothing
            sn = Nothing
            nodo = Nothing
            If usuari Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            ' Creates an empty estadisticas element for a user that has none, so the per-problem
            ' lookups below have a parent to append to.
            sn = usuari.SelectSingleNode("estadisticas")
            If sn Is Nothing Then
                pp = xDoc.CreateElement("estadisticas")
                If Not pp Is Nothing Then
                    usuari.AppendChild(pp)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try
        '----------------------------------------------------------------
        'I ara a guardar!
        Try
            Dim Ss As Integer = 1
            For Ss = 1 To NumProblemes

                Try
                    ssnn = Nothing
                    sn = Nothing
                    pp = Nothing
                    ' For NumProblemes = 3 the loop ensures and fills PF1, PB1, PF2, PB2, PF3, PB3
                    ' in that order. On a fresh estadisticas element the children are also created
                    ' in that order.
                    sn = usuari.SelectSingleNode("estadisticas/PF" & CStr(Ss))
                    If sn Is Nothing Then
                        pp = xDoc.CreateElement("PF" & CStr(Ss))
                        ssnn = usuari.SelectSingleNode("estadisticas")
                        If Not pp Is Nothing And Not ssnn Is Nothing Then
                            ssnn.AppendChild(pp)
                            ' estadisticas is already a child of usuari, so appending it again
                            ' moves it to the end of usuari's children. XmlNode.AppendChild
                            ' removes a node from its current position before inserting it, and
                            ' the node's content is unchanged.
                            usuari.AppendChild(ssnn)
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ssnn = Nothing
                    sn = Nothing
                    pp = Nothing
                    sn = usuari.SelectSingleNode("estadisticas/PF" & CStr(Ss))
                    If Not sn Is Nothing Then
                        ' The count is stored as plain text via CStr, which Llegir_Estadisticas
                        ' reads back with CInt.
                        sn.InnerText = CStr(modMain.ESTADUser.ProblemaFet(Ss))
                    End If
                Catch ex As Exception
                End Try

                Try
                    ssnn = Nothing
                    sn = Nothing
                    pp = Nothing
                    sn = usuari.SelectSingleNode("estadisticas/PB" & CStr(Ss))
                    If sn Is Nothing Then
                        pp = xDoc.CreateElement("PB" & CStr(Ss))
                        ssnn = usuari.SelectSingleNode("estadisticas")
                        If Not pp Is Nothing And Not ssnn Is Nothing Then
                            ssnn.AppendChild(pp)
                            usuari.AppendChild(ssnn)
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    ssnn = Nothing
                    sn = Nothing
                    pp = Nothing
                    sn = usuari.SelectSingleNode("estadisticas/PB" & CStr(Ss))
                    If Not sn Is Nothing Then
                        sn.InnerText = CStr(modMain.ESTADUser.ProblemaBE(Ss))
                    End If
                Catch ex As Exception
                End Try

            Next
            Try
                ' Only this final save reports its failure to the user. Errors in the per-problem
                ' steps are silent, and those entries keep their old text.
                xDoc.Save(ArxiuXML)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads PF&lt;n&gt; and PB&lt;n&gt; of the named user into ESTADUser.ProblemaFet and
    ''' ProblemaBE for n from 1 to NumProblemes. Both arrays are zeroed first, so any early exit
    ''' (load failure, unknown user, no estadisticas) leaves zeros rather than the counts from a
    ''' previous load.
    ''' </summary>
    Public Sub Llegir_Estadisticas(ByVal Nom As String)
        Dim nodos As XmlNode = Nothing
        Dim nodo As XmlNode = Nothing
        Dim sn As XmlNode = Nothing
        Dim ssnn As XmlNode = Nothing
        Dim NodAttr As XmlAttribute
        Dim NumAttributes As Integer = 0
        Dim Cont As Integer
        Dim usuari As XmlNode = Nothing
        Dim pp As XmlNode = Nothing

        Try
            For Ss As Integer = 1 To NumProblemes
                modMain.ESTADUser.ProblemaFet(Ss) = 0 'Inicialiltzar les estadistiques de problemes a 0
                modMain.ESTADUser.ProblemaBE(Ss) = 0 'Inicialiltzar les estadistiques de problemes a 0
            Next
        Catch ex As Exception

        End Try
        Try
            If Not CargaXML() Then Exit Sub
            Nom = Trim(Nom)
        Catch ex As Exception
            ' When CargaXML throws, the counters are zeroed again and the method carries on with
            ' the lookup against the current xDoc.
            For Ss As Integer = 1 To NumProblemes
                modMain.ESTADUser.ProblemaFet(Ss) = 0 'Inicialiltzar les estadistiques de problemes a 0
                modMain.ESTADUser.ProblemaBE(Ss) = 0 'Inicialiltzar les estadistiques de problemes a 0
            Next
        End Try
        Try

            nodos = xDoc.SelectSingleNode("usuarios")
            For Each sn In nodos.ChildNodes
                ssnn = sn.SelectSingleNode("nombre")
                ' A user entry without nombre throws here. The exception is swallowed with usuari
                ' still Nothing, every later block then fails in its own Try, and the zeros stay
                ' in place.
                If ssnn.InnerText = Nom Then
                    usuari = sn
                    Exit For
                End If
            Next
            ssnn = Nothing
            sn = Nothing
            nodo = Nothing
            If usuari Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            sn = usuari.SelectSingleNode("estadisticas")
            If sn Is Nothing Then
                For Ss As Integer = 1 To NumProblemes
                    modMain.ESTADUser.ProblemaFet(Ss) = 0 'Inicialiltzar les estadistiques de problemes a 0
                    modMain.ESTADUser.ProblemaBE(Ss) = 0 'Inicialiltzar les estadistiques de problemes a 0
                Next
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        Try
            For Ss As Integer = 1 To NumProblemes
                Try
                    sn = Nothing
                    sn = usuari.SelectSingleNode("estadisticas/PF" & CStr(Ss))
                    If sn Is Nothing Then
                        modMain.ESTADUser.ProblemaFet(Ss) = 0  'Inicialiltzar les estadistiques de problemes a 0
                    Else
                        ' Text that CInt cannot convert throws inside the per-item Try, so only
                        ' that entry keeps the zero set at the start while the rest still load.
                        ' For example, PF2 holding 'x' gives ProblemaFet(2) = 0.
                        modMain.ESTADUser.ProblemaFet(Ss) = CInt(sn.InnerText)
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        Try
            For Ss As Integer = 1 To NumProblemes
                Try
                    sn = Nothing
                    sn = usuari.SelectSingleNode("estadisticas/PB" & CStr(Ss))
                    If sn Is Nothing Then
                        modMain.ESTADUser.ProblemaBE(Ss) = 0  'Inicialiltzar les estadistiques de problemes a 0
                    Else
                        modMain.ESTADUser.ProblemaBE(Ss) = CInt(sn.InnerText)
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Writes the named user's data to the file Ruta as an exportuser XML document. When
    ''' VersionUsers is 0, each user lives in a separate file under DirectoriUsers, so that file is
    ''' loaded instead of the general ArxiuXML.
    ''' </summary>
    Public Sub Exportar_Usuari(ByVal Nom As String, ByVal Ruta As String)
        Dim nodos As XmlNode = Nothing
        Dim M1 As String = ""
        Dim M2 As String = ""
        '------------------------------------------------
        Dim IntMesageBox As Integer
        Dim Cont, Cont2 As Integer
        Dim nodo As XmlNode = Nothing
        Dim sn As XmlNode = Nothing
        Dim ssnn, sssnnn As XmlNode
        Dim NodAttr As XmlAttribute
        Dim NumAttributes As Integer = 0
        Dim usuari As XmlNode = Nothing
        Dim pp As XmlNode = Nothing
        '-----------------------------------------------------------
        Dim txtProg As String 'Txt
        Dim SS As String = ""
        Dim SSBk As String = ""
        Dim DT, Bkup As String
        Dim Cont3 As Integer = 0
        Dim Carregat As Boolean
        DT = ""
        Bkup = ""
        Try
            Nom = Trim(Nom)
            DT = modMain.ArxiuXML
            Bkup = modMain.ArxiuXML_BackUp
            If VersionUsers = 0 Then
                ' The scan does not stop on a match, so if a name appears twice the last matching
                ' entry's file is used. With no match, SS stays empty and the export ends
                ' silently. The backup path is the same file name inside the backup subfolder of
                ' DirectoriUsers.
                For Cont3 = 0 To NumUsers - 1
                    If MatUsuarios(Cont3) = Nom Then
                        SS = DirectoriUsers & MatUsuariosFile(Cont3)
                        SSBk = DirectoriUsers & "backup\" & MatUsuariosFile(Cont3)
                    End If
                Next
                If SS = "" Then Exit Sub
            End If

        Catch ex As Exception
        End Try

        '--------------------
        Try
            If VersionUsers = 0 Then
                ' CargaXML takes its paths from modMain.ArxiuXML and ArxiuXML_BackUp, so both
                ' point at the user's file only around that call. They are restored right after,
                ' whether the load succeeds, fails or throws, so the rest of the program keeps the
                ' general paths.
                modMain.ArxiuXML = SS 'arxiu d'estadístiques serà la ruta de l'usuari a exportar en format Version 00.01
                modMain.ArxiuXML_BackUp = SSBk
                'Per que l'Extregiguesis de l'arxiu correcte
            End If
            Carregat = CargaXML()
            If VersionUsers = 0 Then
                modMain.ArxiuXML = DT 'arxiu d'estadístiques torna a ser la ruta general
                modMain.ArxiuXML_BackUp = Bkup
            End If
            If Not Carregat Then Exit Sub
        Catch ex As Exception
            If VersionUsers = 0 Then
                modMain.ArxiuXML = DT
                modMain.ArxiuXML_BackUp = Bkup
            End If
            Exit Sub
        End Try
        Try
            nodos = xDoc.SelectSingleNode("usuarios")
            For Each sn In nodos.ChildNodes
                ssnn = sn.SelectSingleNode("nombre")
                If ssnn.InnerText = Nom Then
                    usuari = sn
                    Exit For
                End If
            Next
            sn = Nothing
            ssnn = Nothing
            If usuari Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
            ' InnerXml takes only the children of the user node, not its own element. They are
            ' placed inside a new usuario element carrying the app tag and the version from
            ' SetUsersVesion, and the pieces are joined as text, so M1 goes in exactly as
            ' serialized. For a user holding <nombre>X</nombre>, the result is the declaration,
            ' then exportuser containing app, version 100 and a usuario element wrapping that
            ' nombre element.
            M1 = usuari.InnerXml
            M2 = "<?xml version='1.0' ?><exportuser>"
            M2 = M2 & "<app>fis02es</app>"
            M2 = M2 & "<version>100</version>"
            M2 = M2 & "<usuario app=" & Chr(34) & "fis02es" & Chr(34) & " " & "version=" & Chr(34) & SetUsersVesion() & Chr(34) & ">" & M1 & "</usuario>"
            M2 = M2 & "</exportuser>"
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Try
            ' OpenTextFileWriter with append set to False replaces any existing file at Ruta, and
            ' the whole document is written as one line followed by a line break. A write error
            ' shows its message instead of the success notice.
            Using SF2 As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Ruta, False)
                SF2.WriteLine(M2)
                SF2.Close()
            End Using
            MsgBox(My.Resources.Texte144, MsgBoxStyle.Information, My.Resources.Texte143)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
