' Reads and writes small XML stores: the single-value files at sDocCADUCITAT and sDocIDENINSTAL,
' each loaded, changed at one fixed path and saved at once, and the shared xDoc, which each
' per-user method reloads through CargaXML before reading it. Every per-user method finds its user
' the same way, taking the first child of "usuarios" whose "nombre" text equals the trimmed name,
' and shows the Texte77 message when none matches. From that user node, the methods either fill
' the shared ProblemasAdd array and its NumProblemasAdd count from the "addproblem" problems, or
' answer questions about the "widget" entries under "widgets". The per-user methods reuse the
' module-level xNodeList and xNode, so each call overwrites what an earlier one left there. Most
' failures are caught and turned into an empty or default result instead of an exception.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.XPath


Partial Module modXML


    ''' <summary>
    ''' Stores Valor as the text of the cad/state node and writes the whole document back to the
    ''' same file.
    ''' </summary>
    Public Sub GuardarCaducitat(ByVal Valor As Integer)


        Dim dummy As Integer = 0
        Dim DocumentCADUCITAT As XmlDocument

        Dim nodeamunt As XmlNode = Nothing

        DocumentCADUCITAT = New XmlDocument()

        ' A file that cannot be read or parsed is reported in a message box, and the method
        ' returns without touching anything.
        Try
            DocumentCADUCITAT.Load(sDocCADUCITAT)
        Catch ex As XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' A missing cad/state node leaves nodeamunt as Nothing, so the assignment throws and is
        ' swallowed here. The file is then left unsaved and unchanged, with no message shown.
        Try
            nodeamunt = DocumentCADUCITAT.SelectSingleNode("cad/state")

            ' With Option Strict Off, the Integer is converted to its decimal text, so 7 is stored
            ' as "7".
            nodeamunt.innertext = Valor

            DocumentCADUCITAT.Save(sDocCADUCITAT)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds ProblemasAdd and NumProblemasAdd from the "problem" nodes under the user's
    ''' "addproblem" node, keeping only usable entries. Every way out before the loop, including a
    ''' missing user or missing "addproblem", leaves the array Nothing and the count 0.
    ''' </summary>
    Public Sub Llegir_Problemes_Usuari(ByVal Nom As String)

        Dim attr As XmlAttribute
        Dim mynode As XmlNode = Nothing, xmlnodeUsers As XmlNode = Nothing, subnode As XmlNode = Nothing
        Dim nodeamunt As XmlNode = Nothing, nodecap As XmlNode = Nothing
        Dim nodetrobat As XmlNode = Nothing
        Dim i As Integer
        Dim descartat As Boolean
        attr = Nothing

        ' The result is cleared first, so a call that exits early never leaves the previous user's
        ' problems behind.
        Try
            ProblemasAdd = Nothing
            NumProblemasAdd = 0
        Catch ex As Exception
        End Try


        Try

            If Not CargaXML() Then Exit Sub

            Nom = Trim(Nom)
            'preparem els nodes per treballar en ells

        Catch ex As Exception
            ProblemasAdd = Nothing
            NumProblemasAdd = 0
        End Try


        Try

            ' If any exception occurs during the search, nodetrobat stays Nothing. The later
            ' blocks then throw on it and swallow the errors, so the result stays empty with no
            ' message.
            xmlnodeUsers = xDoc.SelectSingleNode("usuarios")

            For Each nodeamunt In xmlnodeUsers.ChildNodes

                nodecap = nodeamunt.SelectSingleNode("nombre")

                If nodecap.InnerText = Nom Then
                    nodetrobat = nodeamunt
                    Exit For
                End If

            Next

            nodecap = Nothing
            nodeamunt = Nothing
            subnode = Nothing


            If nodetrobat Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Exit Sub
            End If

        Catch ex As Exception
        End Try


        Try


            mynode = nodetrobat.SelectSingleNode("addproblem")

            If mynode Is Nothing Then
                ProblemasAdd = Nothing
                NumProblemasAdd = 0
                Exit Sub
            End If

        Catch ex As Exception
        End Try


        Try

            ' Cleared again because the blocks above may have exited their Try without returning.
            ProblemasAdd = Nothing
            NumProblemasAdd = 0

            xNodeList = mynode.SelectNodes("problem")

            If Not xNodeList Is Nothing And xNodeList.Count > 0 Then

                For i = 0 To xNodeList.Count - 1

                    ' The count is raised for every node read and lowered again below for each
                    ' dropped one. It therefore tracks how many entries have been kept so far,
                    ' including the current one.
                    NumProblemasAdd = NumProblemasAdd + 1

                    ' The array grows to hold slot i for the current problem node. Preserve keeps
                    ' the entries already filled in.
                    ReDim Preserve ProblemasAdd(i)
                    ' Marks whether the current entry failed validation, which decides below
                    ' whether it is moved into the kept part of the array.
                    descartat = False

                    xNode = xNodeList.Item(i)

                    Try

                        attr = Nothing
                        ' The id attribute is stored trimmed and lower-cased. When the attribute
                        ' is missing or empty, Id keeps whatever the slot held.
                        attr = xNode.Attributes("id")

                        If Not attr Is Nothing Then
                            If attr.InnerText <> "" Then
                                ProblemasAdd(i).Id = Trim(attr.InnerText.ToLower)
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                    Try

                        subnode = Nothing

                        ' Each child element is read in its own Try, so a failure on one field
                        ' leaves that field unset without stopping the rest of the entry.
                        subnode = xNodeList(i).SelectSingleNode("title")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).title = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("question")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).question = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("solution")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).solution = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("img")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).img = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("imgcoment")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).imgcoment = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("answerA")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).answerA = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("answerB")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).answerB = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("answerC")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).answerC = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("answerD")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).answerD = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("inputanswer")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).inputanswer = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        ' When no inputanswernumdec element exists, the entry defaults to 2
                        ' decimals.
                        subnode = xNodeList(i).SelectSingleNode("inputanswernumdec")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).inputanswernumdec = subnode.InnerText
                        Else
                            ProblemasAdd(i).inputanswernumdec = 2
                        End If

                    Catch ex As Exception

                    End Try


                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("inputanswerunit")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).inputanswerunit = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        ' When no time element exists, time defaults to 300. An element that is
                        ' present but empty is caught by the zero check below.
                        subnode = xNodeList(i).SelectSingleNode("time")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).time = subnode.InnerText
                        Else
                            ProblemasAdd(i).time = 300
                        End If

                    Catch ex As Exception

                    End Try

                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("txtopt")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).txtopt = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("typeq")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).typeq = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("value")

                        If Not subnode Is Nothing Then
                            ' CInt throws on text that is not numeric. The swallowed error leaves
                            ' value unset, and the check below then turns it into 10.
                            ProblemasAdd(i).value = CInt(subnode.InnerText)
                        End If

                    Catch ex As Exception

                    End Try

                    ' Comparing with Nothing matches the type's default value, so a missing or
                    ' zero value becomes 10.
                    If ProblemasAdd(i).value = Nothing Then
                        ProblemasAdd(i).value = 10
                    End If

                    ' Likewise, a time that is still at its default (for example, an empty time
                    ' element) becomes 300.
                    If ProblemasAdd(i).time = Nothing Then
                        ProblemasAdd(i).time = 300
                    End If


                    ' An exercise is dropped when its question or title is empty, or when it is of
                    ' typeq 3 and has no inputanswer. The count goes down by one, so
                    ' NumProblemasAdd stays the number of kept entries.
                    If ProblemasAdd(i).question = "" Or ProblemasAdd(i).title = "" Or (ProblemasAdd(i).typeq = 3 And ProblemasAdd(i).inputanswer = "") Then
                        NumProblemasAdd = NumProblemasAdd - 1
                        descartat = True
                    End If

                    ' Author and email are read even for dropped entries, so the copy below
                    ' carries them along with the rest of the entry.
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("author")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).sAuthor = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try
                    Try

                        subnode = Nothing

                        subnode = xNodeList(i).SelectSingleNode("email")

                        If Not subnode Is Nothing Then
                            ProblemasAdd(i).sEmail = subnode.InnerText
                        End If

                    Catch ex As Exception

                    End Try

                    ' Compacts kept entries toward the front. For example, with three problems
                    ' where the second is dropped: i=0 copies to slot 0, i=1 lowers the count back
                    ' to 1, and i=2 raises it to 2 and copies slot 2 into slot 1.
                    If Not descartat Then ProblemasAdd(NumProblemasAdd - 1) = ProblemasAdd(i)

                Next

                ' Trims the array to the kept entries. In the example above it ends with slots 0
                ' and 1. If every entry was dropped, the count is 0 and ReDim to -1 gives an empty
                ' array.
                ReDim Preserve ProblemasAdd(NumProblemasAdd - 1)

            Else


            End If


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text of iden/flag from the sDocIDENINSTAL file. The result is "0" when the file
    ''' cannot be loaded (after a message box), when the node is missing, or when reading fails.
    ''' </summary>
    Public Function LlegirIDENINSTAL() As String

        Dim DocumentIDENINSTAL As XmlDocument
        Dim NodoTrobat As XmlNode = Nothing
        Dim xval As String = "0"

        DocumentIDENINSTAL = New XmlDocument()

        Try
            DocumentIDENINSTAL.Load(sDocIDENINSTAL)

        Catch ex As XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return "0"
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return "0"
        End Try

        ' The default of "0" is kept if reading InnerText throws, so the caller always receives
        ' text.
        Try
            NodoTrobat = DocumentIDENINSTAL.SelectSingleNode("iden/flag")

            If NodoTrobat Is Nothing Then
                Return "0"
            End If

            Try
                xval = NodoTrobat.InnerText
            Catch ex As Exception
            End Try


            Return xval
        Catch ex As Exception
            Return "0"

        End Try

    End Function

    ''' <summary>
    ''' Writes Valor into iden/flag and saves the file in place. A missing node or a failed save is
    ''' swallowed silently, and load errors are shown and end the call, exactly as in
    ''' GuardarCaducitat.
    ''' </summary>
    Public Sub GuardarIDENINSTAL(ByVal Valor As String)

        Dim dummy As Integer = 0
        Dim DocumentIDENINSTAL As XmlDocument
        Dim nodeamunt As XmlNode = Nothing

        DocumentIDENINSTAL = New XmlDocument()

        Try
            DocumentIDENINSTAL.Load(sDocIDENINSTAL)
        Catch ex As XmlException
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Try
            nodeamunt = DocumentIDENINSTAL.SelectSingleNode("iden/flag")
            nodeamunt.innertext = Valor
            DocumentIDENINSTAL.Save(sDocIDENINSTAL)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the inner text of the user's widget whose title matches Title, and reports the
    ''' outcome in xERR. The codes are 0 for a match, 666 when CargaXML fails, 667 for an unknown
    ''' user, 1 when there is no "widgets" node, and 2 when no widget matches.
    ''' </summary>
    Public Function WidgetCHAT_Mostrar(ByVal Nom As String, ByVal Title As String, ByRef xERR As Integer) As String

        Dim xval As String = ""
        Dim attr As XmlAttribute
        Dim xmlnodeUsers As XmlNode = Nothing
        Dim nodeamunt As XmlNode = Nothing
        Dim nodecap As XmlNode = Nothing
        Dim nodetrobat As XmlNode = Nothing
        Dim nodewidgets As XmlNode = Nothing
        Dim i, limit As Integer
        attr = Nothing

        ' xERR is reset before any check, so a code from a previous call never survives a
        ' successful one.
        Try
            xERR = 0
            If Not CargaXML() Then
                xERR = 666
                Return xval
            End If

        Catch ex As Exception
        End Try


        Try

            Nom = Trim(Nom)
            'preparem els nodes per treballar en ells

            xmlnodeUsers = xDoc.SelectSingleNode("usuarios")

            For Each nodeamunt In xmlnodeUsers.ChildNodes

                nodecap = nodeamunt.SelectSingleNode("nombre")

                If nodecap.InnerText = Nom Then
                    nodetrobat = nodeamunt
                    Exit For
                End If

            Next

            nodecap = Nothing
            nodeamunt = Nothing
            xmlnodeUsers = Nothing


            ' xERR is set only on this branch. An exception thrown during the search instead falls
            ' through to the widget block with nodetrobat Nothing, which throws again and returns
            ' "" with xERR still 0.
            If nodetrobat Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                xERR = 667
                Return xval
            End If

        Catch ex As Exception
        End Try


        Try

            nodewidgets = nodetrobat.SelectSingleNode("widgets")

            ' A user without a "widgets" node is told apart from a user whose widgets hold no
            ' matching title: the first gets 1 and the second gets 2.
            If nodewidgets Is Nothing Then

                xERR = 1
                Return xval

            End If

            xNodeList = nodewidgets.SelectNodes("widget")

            If (Not xNodeList Is Nothing) And (xNodeList.Count > 0) Then

                limit = xNodeList.Count
                For i = 0 To limit - 1

                    xNode = xNodeList.Item(i)
                    ' Only the first attribute is examined. It must be named "title" and equal
                    ' Title exactly, so a title in any other attribute position never matches. A
                    ' widget with no attributes throws, which ends the scan and returns "".
                    attr = xNode.Attributes(0)

                    If attr.InnerText = Title And attr.Name = "title" Then
                        xval = xNode.InnerText
                        Return xval
                    End If
                Next


            End If

            ' Reached when the loop ends without a match or the list is empty.
            xERR = 2

            Return xval

        Catch ex As Exception
        End Try

        Return xval

    End Function


    ''' <summary>
    ''' Counts the "widget" nodes under the user's "widgets" node. The result is 0 when loading
    ''' fails, the user is unknown, the node is missing or an error occurs. This count gives the
    ''' valid range 0 to count-1 for the Num argument of WidgetCHAT_TitelItemX.
    ''' </summary>
    Public Function WidgetCHAT_NumItems(ByVal Nom As String) As Integer

        Dim attr As XmlAttribute
        Dim xmlnodeUsers As XmlNode = Nothing
        Dim nodeamunt As XmlNode = Nothing
        Dim nodecap As XmlNode = Nothing
        Dim nodetrobat As XmlNode = Nothing
        Dim nodewidgets As XmlNode = Nothing
        Dim numitems, i, believesite As Integer
        attr = Nothing

        numitems = 0
        believesite = 0

        Try

            If Not CargaXML() Then Return numitems

        Catch ex As Exception

        End Try


        Try

            Nom = Trim(Nom)
            'preparem els nodes per treballar en ells

            xmlnodeUsers = xDoc.SelectSingleNode("usuarios")

            For Each nodeamunt In xmlnodeUsers.ChildNodes

                nodecap = nodeamunt.SelectSingleNode("nombre")

                If nodecap.InnerText = Nom Then
                    nodetrobat = nodeamunt
                    Exit For
                End If

            Next

            nodecap = Nothing
            nodeamunt = Nothing
            xmlnodeUsers = Nothing


            If nodetrobat Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Return numitems
            End If

        Catch ex As Exception

        End Try


        Try

            nodewidgets = nodetrobat.SelectSingleNode("widgets")

            If nodewidgets Is Nothing Then
                Return numitems
            End If

            xNodeList = nodewidgets.SelectNodes("widget")
            ' The list is also left in the shared xNodeList for the next reader.
            numitems = xNodeList.Count
            Return numitems


        Catch ex As Exception

        End Try

        Return numitems

    End Function


    ''' <summary>
    ''' Returns the title attribute of the widget at zero-based position Num, or "" when loading
    ''' fails, the user or "widgets" node is missing, or the position has no widget.
    ''' </summary>
    Public Function WidgetCHAT_TitelItemX(ByVal Nom As String, ByVal Num As Integer) As String

        Dim xval As String = ""
        Dim attr As XmlAttribute
        Dim xmlnodeUsers As XmlNode = Nothing
        Dim nodeamunt As XmlNode = Nothing
        Dim nodecap As XmlNode = Nothing
        Dim nodetrobat As XmlNode = Nothing
        Dim nodewidgets As XmlNode = Nothing
        Dim i, numitems, believesite As Integer

        attr = Nothing

        numitems = 0
        believesite = 0

        Try

            If Not CargaXML() Then Return xval

        Catch ex As Exception

        End Try


        Try

            Nom = Trim(Nom)
            'preparem els nodes per treballar en ells

            xmlnodeUsers = xDoc.SelectSingleNode("usuarios")

            For Each nodeamunt In xmlnodeUsers.ChildNodes

                nodecap = nodeamunt.SelectSingleNode("nombre")

                If nodecap.InnerText = Nom Then
                    nodetrobat = nodeamunt
                    Exit For
                End If

            Next

            nodecap = Nothing
            nodeamunt = Nothing
            xmlnodeUsers = Nothing


            If nodetrobat Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79)
                Return xval
            End If

        Catch ex As Exception

        End Try


        Try

            nodewidgets = nodetrobat.SelectSingleNode("widgets")

            If nodewidgets Is Nothing Then
                Return xval
            End If

            xNodeList = nodewidgets.SelectNodes("widget")

            If (Not xNodeList Is Nothing) And (xNodeList.Count > 0) Then

                ' XmlNodeList.Item gives Nothing for a position at or beyond the count, so an
                ' index that is too large falls through to the empty result.
                xNode = xNodeList.Item(Num)
                If Not xNode Is Nothing Then

                    ' As in WidgetCHAT_Mostrar, the title is read only from the first attribute. A
                    ' widget whose first attribute has another name yields "".
                    attr = xNode.Attributes(0)
                    If attr.Name = "title" Then
                        xval = attr.InnerText
                        Return xval
                    End If
                End If

            End If

            Return xval


        Catch ex As Exception

        End Try

        Return xval

    End Function


End Module
