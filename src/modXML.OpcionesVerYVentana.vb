' Stores and restores per-user settings in the shared XML document xDoc, where each user is a
' child of the usuarios root identified by the text of its nombre element. Agregar_OpcionesVer and
' Agregar_MidaMainForm write module-level view flags or given window values into the user's ver or
' frmmain element. They create any missing element first, copy the document to ArxiuXML_BackUp
' once, and save to modMain.ArxiuXML after each value. LlegirOpcionsVer and LlegirMidaMainForm
' read the same elements back into those flags or into ByRef integers, and stop at the first
' missing element. Every method calls CargaXML first and returns if it gives False; each later
' step has its own Try whose Catch swallows the exception or sets a default, and the next step
' still runs.
Partial Module modXML

    ''' <summary>
    ''' Writes the five view flags iNOMostrarApuntes, iMostrarSOLOApuntes,
    ''' iNOMostrarMenusNavegacion, iExternalLinksinNewWin and DescripcionsTotalBlind for user Nom as
    ''' yes/no text under ver. For each flag a create step runs before a set step, because the set
    ''' step writes only when the element already exists.
    ''' </summary>
    Public Sub Agregar_OpcionesVer(ByVal Nom As String)
        Dim i As Integer
        Dim xParent As System.Xml.XmlNode = Nothing
        Dim xNew As System.Xml.XmlNode = Nothing
        Dim xChild As System.Xml.XmlNode = Nothing
        Dim xChild0 As System.Xml.XmlNode = Nothing
        Dim xChild1 As System.Xml.XmlNode = Nothing
        Dim xNodeUsuario As System.Xml.XmlNode = Nothing

        Try
            ' A False result from CargaXML ends the call before the backup; an exception from it
            ' is swallowed and the method goes on with whatever xDoc holds.
            If Not CargaXML() Then Exit Sub
        Catch ex As Exception

        End Try

        Try
            Nom = Trim(Nom)
            ' The backup is written before the user is looked up, so it is overwritten even when
            ' Nom is not found and nothing else changes.
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        Try
            ' If usuarios is missing, the loop throws, the Catch below swallows it and
            ' xNodeUsuario stays Nothing; every later block then throws on xNodeUsuario and falls
            ' into its own Catch, so no value is written.
            xParent = xDoc.SelectSingleNode("usuarios")
            ' Only Nom is trimmed; stored names are compared as they are. The first entry whose
            ' nombre matches wins, so later duplicates are never updated. An entry without a
            ' nombre child is skipped.
            For Each xChild1 In xParent.ChildNodes
                xChild0 = xChild1.SelectSingleNode("nombre")
                If Not xChild0 Is Nothing AndAlso xChild0.InnerText = Nom Then
                    xNodeUsuario = xChild1
                    Exit For
                End If
            Next
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            If xNodeUsuario Is Nothing Then
                ' Texte77 is formatted with the trimmed name as its only argument and Texte79 is
                ' the title; the call exits before any element is created.
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            ' The ver element is appended directly to the user when missing; every flag step below
            ' finds it again through a ver/... path.
            xChild1 = xNodeUsuario.SelectSingleNode("ver")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("ver")
                If Not xChild Is Nothing Then
                    xNodeUsuario.AppendChild(xChild)
                Else : Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            ' Appending xChild0 again does not duplicate ver: AppendChild on a node already in the
            ' tree moves it, so ver ends up as the user's last child.
            xChild1 = xNodeUsuario.SelectSingleNode("ver/noapuntes")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("noapuntes")
                xChild0 = xNodeUsuario.SelectSingleNode("ver")
                ' If ver is not found, Exit Sub here skips all five flags, and nothing has been
                ' saved to the main file yet in this call.
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/noapuntes")
            If Not xChild1 Is Nothing Then
                ' Zero maps to "no" and any other value to "yes", so 1 and -1 are both stored as
                ' "yes"; the reader turns "yes" back into 1.
                If iNOMostrarApuntes = 0 Then
                    xChild1.InnerText = "no"
                Else
                    xChild1.InnerText = "yes"
                End If
                ' The whole document is saved after each flag, so the file is written up to five
                ' times per call; if a later step exits or fails, the flags written so far are
                ' already on disk.
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            ' Same create-then-set pattern as noapuntes; an Exit Sub here leaves noapuntes saved
            ' and the remaining four flags unwritten.
            xChild1 = xNodeUsuario.SelectSingleNode("ver/soloapuntes")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("soloapuntes")
                xChild0 = xNodeUsuario.SelectSingleNode("ver")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/soloapuntes")
            If Not xChild1 Is Nothing Then
                ' iMostrarSOLOApuntes follows the same zero-to-"no" rule; for example a value of 2
                ' is stored as "yes".
                If iMostrarSOLOApuntes = 0 Then
                    xChild1.InnerText = "no"
                Else
                    xChild1.InnerText = "yes"
                End If
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            ' nomenuspag is the third flag; its create step runs only after soloapuntes has been
            ' saved.
            xChild1 = xNodeUsuario.SelectSingleNode("ver/nomenuspag")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("nomenuspag")
                xChild0 = xNodeUsuario.SelectSingleNode("ver")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/nomenuspag")
            If Not xChild1 Is Nothing Then
                If iNOMostrarMenusNavegacion = 0 Then
                    xChild1.InnerText = "no"
                Else
                    xChild1.InnerText = "yes"
                End If
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            ' A user entry lacking extlinks gets the element created here, so the reader can reach
            ' it on later loads.
            xChild1 = xNodeUsuario.SelectSingleNode("ver/extlinks")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("extlinks")
                xChild0 = xNodeUsuario.SelectSingleNode("ver")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/extlinks")
            If Not xChild1 Is Nothing Then
                If iExternalLinksinNewWin = 0 Then
                    xChild1.InnerText = "no"
                Else
                    xChild1.InnerText = "yes"
                End If
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            ' The reader reaches totalblind only when the four elements before it exist, which the
            ' create steps above ensure after a run that completes.
            xChild1 = xNodeUsuario.SelectSingleNode("ver/totalblind")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("totalblind")
                xChild0 = xNodeUsuario.SelectSingleNode("ver")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/totalblind")
            If Not xChild1 Is Nothing Then
                If DescripcionsTotalBlind = 0 Then
                    xChild1.InnerText = "no"
                Else
                    xChild1.InnerText = "yes"
                End If
                ' This is the fifth save of the call; a failure here leaves the other four flags
                ' already stored.
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the five view flags for user Nom from the yes/no text under ver. Flags are read in the
    ''' order noapuntes, soloapuntes, nomenuspag, extlinks, totalblind. A missing element sets its
    ''' flag to 0 and ends the call, so the flags after it keep whatever values they held before.
    ''' </summary>
    Public Sub LlegirOpcionsVer(ByVal Nom As String)
        Dim i As Integer
        Dim xParent As System.Xml.XmlNode = Nothing
        Dim xNew As System.Xml.XmlNode = Nothing
        Dim xChild As System.Xml.XmlNode = Nothing
        Dim xChild0 As System.Xml.XmlNode = Nothing
        Dim xChild1 As System.Xml.XmlNode = Nothing
        Dim xNodeUsuario As System.Xml.XmlNode = Nothing

        Try
            ' A False result from CargaXML exits without touching any flag; only an exception
            ' reaches the Catch defaults below.
            If Not CargaXML() Then Exit Sub
            Nom = Trim(Nom)
        Catch ex As Exception
            ' The Catch blocks before the per-flag steps reset only the first three flags;
            ' iExternalLinksinNewWin and DescripcionsTotalBlind are set only by their own steps.
            iNOMostrarApuntes = 0
            iMostrarSOLOApuntes = 0
            iNOMostrarMenusNavegacion = 0
        End Try

        Try
            xParent = xDoc.SelectSingleNode("usuarios")
            For Each xChild1 In xParent.ChildNodes
                xChild0 = xChild1.SelectSingleNode("nombre")
                ' Unlike the writer, an entry without nombre throws here; if it comes before the
                ' match, xNodeUsuario stays Nothing, every later block throws into its Catch, and
                ' all five flags end at 0.
                If xChild0.InnerText = Nom Then
                    xNodeUsuario = xChild1
                    Exit For
                End If
            Next
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            If xNodeUsuario Is Nothing Then
                'Si el usuario actual NO está en el XML, es error.
                iNOMostrarApuntes = 0
                iMostrarSOLOApuntes = 0
                iNOMostrarMenusNavegacion = 0
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception
            iNOMostrarApuntes = 0
            iMostrarSOLOApuntes = 0
            iNOMostrarMenusNavegacion = 0
        End Try

        Try
            xChild1 = xNodeUsuario.SelectSingleNode("ver")
            If xChild1 Is Nothing Then
                'Si NO hay etiqueta <ver></ver> - error.
                iNOMostrarApuntes = 0
                iMostrarSOLOApuntes = 0
                iNOMostrarMenusNavegacion = 0
                Exit Sub
            End If
        Catch ex As Exception
            iNOMostrarApuntes = 0
            iMostrarSOLOApuntes = 0
            iNOMostrarMenusNavegacion = 0
        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/noapuntes")
            If xChild1 Is Nothing Then
                'Si NO hay etiqueta <noapuntes></noapuntes> - error=>"no".
                iNOMostrarApuntes = 0
                Exit Sub
            Else
                ' Only text equal to "yes" gives 1; an empty element, "no" or "1" all give 0,
                ' which fits the writer storing only "yes" or "no".
                If xChild1.InnerText = "yes" Then
                    iNOMostrarApuntes = 1
                Else
                    iNOMostrarApuntes = 0
                End If
            End If
        Catch ex As Exception
            iNOMostrarApuntes = 0
        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/soloapuntes")
            If xChild1 Is Nothing Then
                'Si NO hay etiqueta <soloapuntes></soloapuntes> - error=>"no".
                iMostrarSOLOApuntes = 0
                Exit Sub
            Else
                If xChild1.InnerText = "yes" Then
                    iMostrarSOLOApuntes = 1
                Else
                    iMostrarSOLOApuntes = 0
                End If
            End If
        Catch ex As Exception
            iMostrarSOLOApuntes = 0
        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/nomenuspag")
            ' A missing nomenuspag ends the call before extlinks and totalblind are read, so those
            ' two keep their earlier values.
            If xChild1 Is Nothing Then
                'Si NO hay etiqueta <nomenuspag></nomenuspag> - error=>"no".
                iNOMostrarMenusNavegacion = 0
                Exit Sub
            Else
                If xChild1.InnerText = "yes" Then
                    iNOMostrarMenusNavegacion = 1
                Else
                    iNOMostrarMenusNavegacion = 0
                End If
            End If
        Catch ex As Exception
            iNOMostrarMenusNavegacion = 0
        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/extlinks")
            ' A user entry lacking extlinks stops here, leaving iExternalLinksinNewWin at 0 and
            ' DescripcionsTotalBlind unchanged.
            If xChild1 Is Nothing Then
                'Si NO hay etiqueta <extlinks></extlinks> - error=>"no".
                iExternalLinksinNewWin = 0
                Exit Sub
            Else
                If xChild1.InnerText = "yes" Then
                    iExternalLinksinNewWin = 1
                Else
                    iExternalLinksinNewWin = 0
                End If
            End If
        Catch ex As Exception
            iExternalLinksinNewWin = 0
        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("ver/totalblind")
            If xChild1 Is Nothing Then
                'Si NO hay etiqueta <totalblind></totalblind> - error=>"no".
                DescripcionsTotalBlind = 0
                Exit Sub
            Else
                ' Same mapping as the other flags; as the last step, a missing or unreadable
                ' totalblind affects no other flag.
                If xChild1.InnerText = "yes" Then
                    DescripcionsTotalBlind = 1
                Else
                    DescripcionsTotalBlind = 0
                End If
            End If
        Catch ex As Exception
            DescripcionsTotalBlind = 0
        End Try

    End Sub

    ''' <summary>
    ''' Stores the main window state for user Nom as text under frmmain, using the same backup,
    ''' create-then-set steps and save after each value as the view-flag writer. FrmMax is stored as
    ''' given, so whatever number the caller passes is what LlegirMidaMainForm returns.
    ''' </summary>
    Public Sub Agregar_MidaMainForm(ByVal Nom As String, ByVal FrmMax As Integer, ByVal FrmLeft As Integer, _
                                    ByVal FrmTop As Integer, ByVal FrmWidth As Integer, ByVal FrmHeight As Integer)
        Dim i As Integer
        Dim xParent As System.Xml.XmlNode = Nothing
        Dim xNew As System.Xml.XmlNode = Nothing
        Dim xChild As System.Xml.XmlNode = Nothing
        Dim xChild0 As System.Xml.XmlNode = Nothing
        Dim xChild1 As System.Xml.XmlNode = Nothing
        Dim xNodeUsuario As System.Xml.XmlNode = Nothing

        Try
            If Not CargaXML() Then Exit Sub
        Catch ex As Exception

        End Try

        Try
            Nom = Trim(Nom)
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception

        End Try

        Try
            xParent = xDoc.SelectSingleNode("usuarios")
            For Each xChild1 In xParent.ChildNodes
                xChild0 = xChild1.SelectSingleNode("nombre")
                ' Here an entry without nombre throws; if it precedes the match, xNodeUsuario
                ' stays Nothing and every later block fails into its Catch, so only the backup is
                ' written.
                If xChild0.InnerText = Nom Then
                    xNodeUsuario = xChild1
                    Exit For
                End If
            Next
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            If xNodeUsuario Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("frmmain")
                If Not xChild Is Nothing Then
                    xNodeUsuario.AppendChild(xChild)
                Else : Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/max")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("max")
                xChild0 = xNodeUsuario.SelectSingleNode("frmmain")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    ' As with ver, re-appending frmmain moves it to the end of the user's children
                    ' rather than adding a second copy.
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/max")
            If Not xChild1 Is Nothing Then
                ' FrmMax is converted implicitly to its decimal text, so a value of 2 is stored as
                ' "2".
                xChild1.InnerText = FrmMax
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/left")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("left")
                xChild0 = xNodeUsuario.SelectSingleNode("frmmain")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/left")
            If Not xChild1 Is Nothing Then
                ' A negative FrmLeft such as -8 is stored as "-8", and the reader converts it back
                ' to -8.
                xChild1.InnerText = FrmLeft
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/top")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("top")
                xChild0 = xNodeUsuario.SelectSingleNode("frmmain")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/top")
            If Not xChild1 Is Nothing Then
                xChild1.InnerText = FrmTop
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/width")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("width")
                xChild0 = xNodeUsuario.SelectSingleNode("frmmain")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/width")
            If Not xChild1 Is Nothing Then
                ' For example a FrmWidth of 1024 is stored as "1024".
                xChild1.InnerText = FrmWidth
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/height")
            If xChild1 Is Nothing Then
                xChild = xDoc.CreateElement("height")
                xChild0 = xNodeUsuario.SelectSingleNode("frmmain")
                If Not xChild Is Nothing And Not xChild0 Is Nothing Then
                    xChild0.AppendChild(xChild)
                    xNodeUsuario.AppendChild(xChild0)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/height")
            If Not xChild1 Is Nothing Then
                ' Height is the last value saved; if an earlier step exited, the values before it
                ' are already on disk and the rest are not.
                xChild1.InnerText = FrmHeight
                xDoc.Save(modMain.ArxiuXML)
            Else

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the main window state for user Nom from frmmain into the ByRef arguments, in the order
    ''' max, left, top, width, height, with a missing element ending the call. Only FrmMax gets a
    ''' value on every path; the other four keep the caller's values unless their element is found
    ''' and its text converts.
    ''' </summary>
    Public Sub LlegirMidaMainForm(ByVal Nom As String, ByRef FrmMax As Integer, ByRef FrmLeft As Integer, _
                                  ByRef FrmTop As Integer, ByRef FrmWidth As Integer, ByRef FrmHeight As Integer)
        Dim i As Integer
        Dim xParent As System.Xml.XmlNode = Nothing
        Dim xNew As System.Xml.XmlNode = Nothing
        Dim xChild As System.Xml.XmlNode = Nothing
        Dim xChild0 As System.Xml.XmlNode = Nothing
        Dim xChild1 As System.Xml.XmlNode = Nothing
        Dim xNodeUsuario As System.Xml.XmlNode = Nothing

        ' 9 is the FrmMax returned whenever no stored value is read, including when CargaXML gives
        ' False or the user is not found.
        FrmMax = 9

        Try
            If Not CargaXML() Then Exit Sub
            Nom = Trim(Nom)
        Catch ex As Exception

        End Try

        Try
            xParent = xDoc.SelectSingleNode("usuarios")
            For Each xChild1 In xParent.ChildNodes
                xChild0 = xChild1.SelectSingleNode("nombre")
                If xChild0.InnerText = Nom Then
                    xNodeUsuario = xChild1
                    Exit For
                End If
            Next
            xChild0 = Nothing
            xChild1 = Nothing
            xChild = Nothing
            If xNodeUsuario Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain")
            If xChild1 Is Nothing Then
                ' Without frmmain the call ends with FrmMax at 9 and the other arguments
                ' untouched.
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/max")
            If xChild1 Is Nothing Then
                FrmMax = 9
                Exit Sub
            End If
            ' The text is converted implicitly to Integer, so "2" gives 2; empty or non-numeric
            ' text throws and the Catch sets 9.
            FrmMax = xChild1.InnerText
        Catch ex As Exception
            FrmMax = 9
        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/left")
            If xChild1 Is Nothing Then
                ' A missing left ends the call, so top, width and height are not read even if they
                ' exist.
                Exit Sub
            End If
            ' Text that cannot convert throws; the Catch is empty, so FrmLeft keeps the caller's
            ' value and reading goes on with top.
            FrmLeft = xChild1.InnerText
        Catch ex As Exception

        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/top")
            If xChild1 Is Nothing Then
                Exit Sub
            End If
            FrmTop = xChild1.InnerText
        Catch ex As Exception

        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/width")
            If xChild1 Is Nothing Then
                Exit Sub
            End If
            ' For example "1024" gives 1024; unconvertible text leaves FrmWidth as the caller
            ' passed it.
            FrmWidth = xChild1.InnerText
        Catch ex As Exception

        End Try

        Try
            xChild1 = Nothing
            xChild1 = xNodeUsuario.SelectSingleNode("frmmain/height")
            If xChild1 Is Nothing Then
                Exit Sub
            End If
            ' Height is read last; if any element before it is missing, the call has already ended
            ' and FrmHeight keeps the caller's value.
            FrmHeight = xChild1.InnerText
        Catch ex As Exception

        End Try


    End Sub

End Module
