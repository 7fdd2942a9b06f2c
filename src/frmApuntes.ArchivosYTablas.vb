' Inserts HTML markup into the code text box txtCodi and manages a per-user file list that is
' shown as HTML in the webCodi browser. Each insert routine records an undo point with
' SaveUndoRedo before and after the edit. It then stores the caret in SelT and SelL, replaces
' SelectedText and moves the caret. The modal dialogs frmInsertarLink and frmInsertarIMG return
' results through shared fields such as TAGInsertarIMG, RutaInsertIMG and NomInsertIMG, which are
' cleared before each dialog opens. Links in the file list point at fixed pseudo-URLs, and
' webCodi_Navigating catches them, cancels the navigation and acts by 1-based file number. The
' Catch blocks are empty, so an error ends the step without any message.
Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form


#Region "insert controls and text"

    ''' <summary>
    ''' Builds a one-cell full-width table around the current selection, or an empty cell if nothing
    ''' is selected, and leaves the caret inside the cell.
    ''' </summary>
    Private Sub TablaSimple()
        Try

            Me.SaveUndoRedo()
            ' SelT and SelL are stored before SelectedText is replaced, because the replacement
            ' changes both values.
            SelT = Me.txtCodi.SelectionStart
            SelL = Me.txtCodi.SelectionLength

            ' With no selection the cell content is framed by line breaks, so the empty cell opens
            ' on its own line.
            If Me.txtCodi.SelectionLength = 0 Then
                Me.txtCodi.SelectedText = "<table width='100%'><tr><td>" & vbCrLf & Me.txtCodi.SelectedText & vbCrLf & "</td></tr></table>"
                ' The extra "x" adds one character to the measured length. The opening tag is 28
                ' characters, so with SelT = 10 the caret lands at 10 + 29 = 39, one position past
                ' the tag and within the line break that follows it.
                Me.txtCodi.SelectionStart = SelT + Len("<table width='100%'><tr><td>x")
            Else
                ' A selection is wrapped directly, with no added line breaks, so the cell content
                ' is the selected text unchanged.
                Me.txtCodi.SelectedText = "<table width='100%'><tr><td>" & Me.txtCodi.SelectedText & "</td></tr></table>"
                ' Moves the caret to the start of the original text, which now begins right after
                ' the 28-character opening tag.
                Me.txtCodi.SelectionStart = SelT + Len("<table width='100%'><tr><td>")
            End If
            ' Restoring SelL reselects the wrapped text, since its length did not change. In the
            ' empty case SelL is 0, so nothing is selected.
            Me.txtCodi.SelectionLength = SelL

            Me.SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Menu handler that only forwards to TablaSimple.
    ''' </summary>
    Private Sub TablaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TablaToolStripMenuItem.Click
        Try

            Call TablaSimple()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wraps the selection in an anchor. The opening tag comes from frmInsertarLink and the closing
    ''' "&lt;/a&gt;" is added here.
    ''' </summary>
    Private Sub InsertarLink()
        Try
            ' Cleared first so that an empty value after the dialog closes means no link was
            ' chosen.
            TAGInsertarIMG = ""
            frmInsertarLink.StartPosition = FormStartPosition.CenterParent
            frmInsertarLink.ShowDialog(Me)
            ' ShowDialog does not dispose a form when it closes, so the form is disposed here
            ' after it returns.
            frmInsertarLink.Dispose()
        Catch ex As Exception

        End Try
        Try
            If TAGInsertarIMG <> "" Then
                Me.SaveUndoRedo()
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                ' The dialog's tag goes before the selected text and "</a>" after it, so the
                ' selection becomes the link text.
                Me.txtCodi.SelectedText = TAGInsertarIMG & Me.txtCodi.SelectedText & "</a>"
                ' Puts the caret after the link text and before "</a>". For example, SelT = 5,
                ' SelL = 4 and a 20-character tag give 29.
                Me.txtCodi.SelectionStart = SelT + SelL + Len(TAGInsertarIMG)
                Me.txtCodi.SelectionLength = 0
                Me.SaveUndoRedo()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "users files"
    ''' <summary>
    ''' Opens the file dialog in adding mode and, when it returns a path and a name, adds the file
    ''' to the current user's store and redraws the list.
    ''' </summary>
    Private Sub AñadirArchivo()
        Try
            ' Mode 1 opens frmInsertarIMG for adding a file. InsertarTAGImagenUsuario uses mode 2
            ' to get an image tag.
            ModeInsertarIMG = 1
            TAGInsertarIMG = ""
            frmInsertarIMG.StartPosition = FormStartPosition.CenterParent
            frmInsertarIMG.ShowDialog(Me)
            frmInsertarIMG.Dispose()
        Catch ex As Exception

        End Try
        Try
            ' Both RutaInsertIMG and NomInsertIMG must be non-empty, so a dialog that was
            ' cancelled or only partly filled adds nothing.
            If RutaInsertIMG <> "" And NomInsertIMG <> "" Then
                ' UserActual is 1-based, while MatUsuarios is indexed from 0.
                Agregar_IMGUser(MatUsuarios(UserActual - 1), RutaInsertIMG, NomInsertIMG)
                Call Listar_Archivos_de_Usuario()
            End If
            ' Records an undo point even when no file was added.
            Me.SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fetches the current user's file listing as HTML and loads it into webCodi, where its links
    ''' are later handled by webCodi_Navigating.
    ''' </summary>
    Private Sub Listar_Archivos_de_Usuario()
        Dim ListadoHTML As String = ""
        Try

            Cursor.Current = Cursors.WaitCursor

            ListadoHTML = Listar_IMGUser(MatUsuarios(UserActual - 1), 0)
            ' When TipoVista is 2, VerCodigoyVista runs before the listing is loaded.
            If TipoVista = 2 Then
                Call VerCodigoyVista()
            End If
            ' Setting DocumentText starts a new navigation, which raises webCodi_Navigating and
            ' later DocumentCompleted for this page.
            Me.webCodi.DocumentText = ListadoHTML

            ' The cursor is restored only on the success path. An exception skips this line.
            Cursor.Current = Cursors.Default
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "internal and external navigation"
    ''' <summary>
    ''' Replaces the page with the resource text Texte84 when the page body shows raw html or body
    ''' tags as plain text.
    ''' </summary>
    Private Sub webCodi_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webCodi.DocumentCompleted

        Dim htmldoc As HtmlDocument = Me.webCodi.Document
        Try
            ' InStr returns a position or 0, and Or acts bitwise on these Integers. Any nonzero
            ' position leaves bits set, so the test is true exactly when at least one tag is found
            ' (for example 3 Or 0 Or 0 = 3). CompareMethod.Text makes the search case-insensitive.
            If InStr(htmldoc.Body.InnerText, "<html>", CompareMethod.Text) Or _
                InStr(htmldoc.Body.InnerText, "</html>", CompareMethod.Text) Or _
                InStr(htmldoc.Body.InnerText, "<body", CompareMethod.Text) Then
                Me.webCodi.DocumentText = My.Resources.Texte84
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Catches clicks on the editor's pseudo-URLs and cancels them. NavegaReal marks a URL as
    ''' handled so that the final block does not reroute it.
    ''' </summary>
    Private Sub webCodi_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles webCodi.Navigating

        Dim htmldoc As HtmlDocument = Me.webCodi.Document
        Dim NumReal As Integer
        Dim Cadena As String = ""
        Dim NavegaReal As Boolean = False

        Try

            ' Internal page links are accepted with forward slashes or backslashes.
            If InStr(e.Url.AbsoluteUri, "http://www.jcm_linkintern_jcm.com/", CompareMethod.Text) >= 1 Or _
            InStr(e.Url.AbsoluteUri, "http:\\www.jcm_linkintern_jcm.com\", CompareMethod.Text) >= 1 Then
                NavegaReal = True
                NumReal = Len(e.Url.AbsoluteUri) - Len("http://www.jcm_linkintern_jcm.com/")
                Cadena = Microsoft.VisualBasic.Right(e.Url.AbsoluteUri, NumReal)

                NumReal = CInt(Cadena)
                ' The message appears only for page numbers from 1 to NumPagTeo. The navigation is
                ' cancelled at any number.
                If NumReal >= 1 And NumReal <= NumPagTeo Then
                    MsgBox(System.String.Format(My.Resources.Texte109, CStr(NumReal)), MsgBoxStyle.Information, My.Resources.Texte107)
                End If


                e.Cancel = True
            End If

            'show file
            If InStr(e.Url.AbsoluteUri, "http:\\www.jcm_mostrararx", CompareMethod.Text) >= 1 Or _
            InStr(e.Url.AbsoluteUri, "http://www.jcm_mostrararx", CompareMethod.Text) >= 1 Then
                NavegaReal = True
                For Num As Integer = 1 To NumInsertARX
                    If e.Url.AbsoluteUri = "http:\\www.jcm_mostrararx" & Num & "_jcm.com\" Or _
                    e.Url.AbsoluteUri = "http://www.jcm_mostrararx" & Num & "_jcm.com/" Then
                        e.Cancel = True
                        Call Show_File(Num)
                        Exit Sub
                    End If
                Next

            End If

            'quit file
            If InStr(e.Url.AbsoluteUri, "http:\\www.jcm_quitararx", CompareMethod.Text) >= 1 Or _
            InStr(e.Url.AbsoluteUri, "http://www.jcm_quitararx", CompareMethod.Text) >= 1 Then
                NavegaReal = True
                ' Same exact-match scheme as for showing a file, but the matched number goes to
                ' Quitar_File.
                For Num As Integer = 1 To NumInsertARX
                    If e.Url.AbsoluteUri = "http:\\www.jcm_quitararx" & Num & "_jcm.com\" Or _
                    e.Url.AbsoluteUri = "http://www.jcm_quitararx" & Num & "_jcm.com/" Then
                        e.Cancel = True
                        Call Quitar_File(Num)
                        Exit Sub
                    End If
                Next

            End If

            'insert file
            If InStr(e.Url.AbsoluteUri, "http:\\www.jcm_insertararx", CompareMethod.Text) >= 1 Or _
            InStr(e.Url.AbsoluteUri, "http://www.jcm_insertararx", CompareMethod.Text) >= 1 Then
                NavegaReal = True
                ' Same scheme again, for inserting the matched file into the code.
                For Num As Integer = 1 To NumInsertARX
                    If e.Url.AbsoluteUri = "http:\\www.jcm_insertararx" & Num & "_jcm.com\" Or _
                    e.Url.AbsoluteUri = "http://www.jcm_insertararx" & Num & "_jcm.com/" Then
                        e.Cancel = True
                        Call Insertar_File(Num)
                        Exit Sub
                    End If
                Next

            End If


            ' The fixed "add other" link opens the add-file dialog, and then the navigation is
            ' cancelled.
            If e.Url.AbsoluteUri = "http:\\www.jcm_addother_jcm.com\" Or _
            e.Url.AbsoluteUri = "http://www.jcm_addother_jcm.com/" Then
                NavegaReal = True
                Call AñadirArchivo()
                e.Cancel = True
                Exit Sub
            End If


            ' "#cancelnav" is a prefix of "#cancelnavacc", so both checks cancel a URL with either
            ' marker. An exception during a check also cancels.
            Try
                If InStr(e.Url.AbsoluteUri, "#cancelnavacc", CompareMethod.Text) > 0 Then
                    NavegaReal = True
                    e.Cancel = True
                    Exit Sub
                End If
            Catch exeption As Exception
                e.Cancel = True
                Exit Sub
            End Try

            Try
                If InStr(e.Url.AbsoluteUri, "#cancelnav", CompareMethod.Text) > 0 Then
                    NavegaReal = True
                    e.Cancel = True
                    Exit Sub
                End If
            Catch exeption As Exception
                e.Cancel = True
                Exit Sub
            End Try

        Catch ex As Exception

        End Try

        Try

            ' Only URLs not claimed above reach this block. Those containing "http:" whose domain
            ' fails EsDominioValidoNavegacionInterna are cancelled and reopened through Navigate
            ' with newWindow True. Addresses starting with "https:" do not contain "http:", so
            ' they load in place.
            If NavegaReal = False Then
                If InStr(e.Url.AbsoluteUri, "http:", CompareMethod.Text) > 0 Then
                    If Not EsDominioValidoNavegacionInterna(e.Url.AbsoluteUri) Then
                        e.Cancel = True
                        Me.webCodi.Navigate(e.Url.AbsoluteUri, True)
                    End If
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Opens frmShowIMGUser for file Num by passing its full path and name through RutaShowIMG and
    ''' NomShowIMG.
    ''' </summary>
    Private Sub Show_File(ByVal Num As Integer)
        Try

            ' Num is 1-based and NomsInsertARX is 0-based, so file 1 is at index 0.
            RutaShowIMG = DirectoriIMGUser & NomsInsertARX(Num - 1)
            NomShowIMG = NomsInsertARX(Num - 1)

            frmShowIMGUser.StartPosition = FormStartPosition.CenterScreen
            frmShowIMGUser.ShowDialog(Me)
            frmShowIMGUser.Dispose()

            ' Cleared after the dialog closes so that a later opening does not reuse a stale path.
            RutaShowIMG = ""
            NomShowIMG = ""

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes file Num from the current user's store and redraws the listing so that its numbering
    ''' matches NomsInsertARX again.
    ''' </summary>
    Private Sub Quitar_File(ByVal Num As Integer)
        Try

            Eliminar_IMGUser(MatUsuarios(UserActual - 1), NomsInsertARX(Num - 1))
            Call Listar_Archivos_de_Usuario()

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "insert files"
    ''' <summary>
    ''' Chooses the markup for file Num by its extension and inserts it. The extension checks use
    ''' ToUpper, so case does not matter. The endings are all distinct, so a name matches at most
    ''' one branch.
    ''' </summary>
    Private Sub Insertar_File(ByVal Num As Integer)
        Dim Rst As String = ""
        Dim RstHTML As String = ""
        Try
            Me.SaveUndoRedo()

            ' Images do not get markup here. They go to the image-tag dialog, with the path given
            ' as the $rutaimguser$ marker followed by the file name.
            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".GIF") Or _
                NomsInsertARX(Num - 1).ToUpper.EndsWith(".JPG") Or _
                NomsInsertARX(Num - 1).ToUpper.EndsWith(".PNG") Or _
                NomsInsertARX(Num - 1).ToUpper.EndsWith(".JPEG") Or _
                NomsInsertARX(Num - 1).ToUpper.EndsWith(".BMP") Then
                RutaInsertIMG = "$rutaimguser$" & NomsInsertARX(Num - 1)
                NomInsertIMG = NomsInsertARX(Num - 1)
                Call InsertarTAGImagenUsuario()
            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".SWF") Then
                ' The 50x50 size is a placeholder, which is why the first inserted comment asks
                ' for width and height to be set.
                RstHTML = "<!-- ALERT: set width and height---->" & vbCrLf & _
                "<object classid='clsid:D27CDB6E-AE6D-11cf-96B8-444553540000' codebase='http://download.macromedia.com" & Chr(32) & _
                "/pub/shockwave/cabs/flash/swflash.cab#version=6,0,0,0' width='50' height='50'> <param name='movie' value='$rutaimguser$" & _
                NomsInsertARX(Num - 1) & "' /><param name='quality' value='high' /></object>"
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                ' Keeps the selected text and appends the markup after it. With SelT = 10, SelL =
                ' 5 and a 60-character block, the caret ends at 75 with nothing selected.
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".FLV") Then
                ' The video file is passed as the file query parameter to flvplayer.swf, which is
                ' expected in the same user directory.
                RstHTML = "<!-- ALERT: set width and height---->" & vbCrLf & "<object type=""application/x-shockwave-flash"" width=""400"" height=""350"" wmode=""transparent"" " & _
                "data=""$rutaimguser$flvplayer.swf?file=" & NomsInsertARX(Num - 1) & "&autoStart=true""><param name=""movie"" value=""$rutaimguser$flvplayer.swf?file=" & _
                NomsInsertARX(Num - 1) & "&autoStart=true""/><param name=""wmode"" value=""transparent"" />" & _
                "</object>"
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".CLASS") Then
                ' Inserts only comments and the xfile.htm path. No applet markup is written.
                RstHTML = "<!-- ALERT: for security applets are not supported ---->" & vbCrLf & _
                "<!-- you must add an htm file (xfile.htm) with the applet  -->" & vbCrLf & _
                "<!-- and say to the user that he must visit--> $rutaimguser$xfile.htm"
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".JAR") Then
                ' Like the .CLASS branch, writes only guidance comments and the xfile.htm path.
                RstHTML = "<!-- ALERT: applets are not supported ---->" & vbCrLf & "<!-- you must add an HTML file (xfile.htm) with the applet -->" &
                vbCrLf & "<!-- and say to the user that he must open the file --> $rutaimguser$xfile.htm" & vbCrLf & _
                "<!-- (to insert the HTML file with IFRAME only works with some IE versions) -->" & Chr(32)
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".JS") Then
                ' Script and stylesheet files are linked by reference through the $rutaimguser$
                ' marker, not copied inline.
                RstHTML = "<script language='JavaScript' src='$rutaimguser$" & NomsInsertARX(Num - 1) & "'> </script>"
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".CSS") Then
                RstHTML = "<link rel='stylesheet' href='$rutaimguser$" & NomsInsertARX(Num - 1) & "' type='text/css'>"
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".HTM") Or NomsInsertARX(Num - 1).ToUpper.EndsWith(".HTML") Then

                ' Embeds the page in an IFRAME with empty width and height, which are left for the
                ' user to fill in.
                RstHTML = "<IFRAME SRC='$rutaimguser$" & NomsInsertARX(Num - 1) & "' width='' height=''></IFRAME>"
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".MP3") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".WAV") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".MID") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".MIDI") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".ASF") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".RMI") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".AIF") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".AIFF") Then

                ' Rst starts empty and only one media branch can match, so it holds just this
                ' block. The ini and end comments frame the block in the code.
                Rst = Rst & "<!-- --------- ini code for " & NomsInsertARX(Num - 1) & " --------- -->" & vbCrLf
                Rst = Rst & "<OBJECT ID=""Player"" height=""45"" width=""300"" CLASSID = ""CLSID:22D6F312-B0F6-11D0-94AB-0080C74C7E95"">" & vbCrLf
                Rst = Rst & "<PARAM NAME=""FileName"" VALUE=""$rutaimguser$" & NomsInsertARX(Num - 1) & """>" & vbCrLf
                Rst = Rst & "<param name=""Autostart"" value=""false"">" & vbCrLf
                Rst = Rst & "<param name=""AutoSize"" value=""0"">" & vbCrLf
                Rst = Rst & "<param name=""stretchToFit"" value=""true"">" & vbCrLf
                Rst = Rst & "<param name=""ShowControls"" value=""1"">" & vbCrLf
                Rst = Rst & "<param name=""ShowDisplay"" value=""0"">" & vbCrLf
                Rst = Rst & "<param name=""ShowStatusBar"" value=""0"">" & vbCrLf
                Rst = Rst & "</OBJECT>" & vbCrLf
                Rst = Rst & "<!-- --------- end code for " & NomsInsertARX(Num - 1) & " --------- -->" & vbCrLf

                RstHTML = Rst
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If

            If NomsInsertARX(Num - 1).ToUpper.EndsWith(".AVI") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".MPG") Or _
              NomsInsertARX(Num - 1).ToUpper.EndsWith(".MPEG") Then

                ' Video uses the same player object as the audio branch, but with AutoSize 1, no
                ' fixed size, and ShowDisplay on.
                Rst = Rst & "<!-- --------- ini code for " & NomsInsertARX(Num - 1) & " --------- -->" & vbCrLf
                Rst = Rst & "<OBJECT ID=""Player""  CLASSID = ""CLSID:22D6F312-B0F6-11D0-94AB-0080C74C7E95"">" & vbCrLf
                Rst = Rst & "<PARAM NAME=""FileName"" VALUE=""$rutaimguser$" & NomsInsertARX(Num - 1) & """>" & vbCrLf
                Rst = Rst & "<param name=""Autostart"" value=""false"">" & vbCrLf
                Rst = Rst & "<param name=""AutoSize"" value=""1"">" & vbCrLf
                Rst = Rst & "<param name=""stretchToFit"" value=""true"">" & vbCrLf
                Rst = Rst & "<param name=""ShowControls"" value=""1"">" & vbCrLf
                Rst = Rst & "<param name=""ShowDisplay"" value=""1"">" & vbCrLf
                Rst = Rst & "<param name=""ShowStatusBar"" value=""0"">" & vbCrLf
                Rst = Rst & "</OBJECT>" & vbCrLf
                Rst = Rst & "<!-- --------- end code for " & NomsInsertARX(Num - 1) & " --------- -->" & vbCrLf

                RstHTML = Rst
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & RstHTML
                Me.txtCodi.SelectionStart = SelT + SelL + Len(RstHTML)
                Me.txtCodi.SelectionLength = 0

            End If
            ' Redraws the listing after inserting, through the same path used after adding or
            ' removing a file.
            Call Listar_Archivos_de_Usuario()

            Me.SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "insert images"
    ''' <summary>
    ''' Opens frmInsertarIMG in image-tag mode and appends the tag it returns after the current
    ''' selection.
    ''' </summary>
    Private Sub InsertarTAGImagenUsuario()
        Try
            ' Mode 2 asks the dialog for a finished tag in TAGInsertarIMG instead of a file to
            ' add.
            ModeInsertarIMG = 2
            TAGInsertarIMG = ""
            frmInsertarIMG.StartPosition = FormStartPosition.CenterParent
            frmInsertarIMG.ShowDialog(Me)
            frmInsertarIMG.Dispose()
        Catch ex As Exception

        End Try
        Try

            If TAGInsertarIMG <> "" Then
                Me.SaveUndoRedo()
                SelT = Me.txtCodi.SelectionStart
                SelL = Me.txtCodi.SelectionLength
                Me.txtCodi.SelectedText = Me.txtCodi.SelectedText & TAGInsertarIMG
                ' The caret moves past both the kept selection and the new tag, so repeated
                ' inserts follow one another.
                Me.txtCodi.SelectionStart = SelT + SelL + Len(TAGInsertarIMG)
                Me.txtCodi.SelectionLength = 0
                Me.SaveUndoRedo()
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "insert tables"
    ''' <summary>
    ''' Two-column version of TablaSimple. The selection or an empty line fills the left cell, and
    ''' the right cell is left empty.
    ''' </summary>
    Private Sub Tabla2Columnas()
        Try

            Me.SaveUndoRedo()
            SelT = Me.txtCodi.SelectionStart
            SelL = Me.txtCodi.SelectionLength

            If Me.txtCodi.SelectionLength = 0 Then
                Me.txtCodi.SelectedText = "<table width='100%'><tr><td width='50%'>" & vbCrLf & Me.txtCodi.SelectedText & vbCrLf & "</td><td width='50%'>" & vbCrLf & vbCrLf & "</td></tr></table>"
                ' The opening tag up to the first cell is 40 characters, so with the extra "x" the
                ' caret lands at SelT + 41, one position into the line break after it.
                Me.txtCodi.SelectionStart = SelT + Len("<table width='100%'><tr><td width='50%'>x")
            Else
                Me.txtCodi.SelectedText = "<table width='100%'><tr><td width='50%'>" & Me.txtCodi.SelectedText & "</td><td width='50%'>" & vbCrLf & vbCrLf & "</td></tr></table>"
                Me.txtCodi.SelectionStart = SelT + Len("<table width='100%'><tr><td width='50%'>")
            End If

            Me.txtCodi.SelectionLength = SelL

            Me.SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Menu handler that only forwards to Tabla2Columnas.
    ''' </summary>
    Private Sub Tabla2ColumnasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabla2ColumnasToolStripMenuItem.Click
        Try
            Call Tabla2Columnas()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a centred 2x2 table. The selection goes into the top-left cell and the other three
    ''' cells each hold an empty line.
    ''' </summary>
    Private Sub Tabla2x2()
        Try

            Me.SaveUndoRedo()
            SelT = Me.txtCodi.SelectionStart
            SelL = Me.txtCodi.SelectionLength

            Dim Cad As String

            If Me.txtCodi.SelectionLength = 0 Then
                ' The first row is built here. The next statement appends the second row and the
                ' closing table tag.
                Cad = "<table width='100%' border=''><tr><td width='50%' align='center' valign='middle'>" & vbCrLf & Me.txtCodi.SelectedText & vbCrLf & "</td><td width='50%' align='center' valign='middle'>" & vbCrLf & vbCrLf & "</td></tr>"
                Cad = Cad + "<tr><td width='50%' align='center' valign='middle'>" & vbCrLf & vbCrLf & "</td><td width='50%' align='center' valign='middle'>" & vbCrLf & vbCrLf & "</td></tr></table>"
                Me.txtCodi.SelectedText = Cad

                ' Puts the caret right after the top-left cell's opening tag, plus one character
                ' from the extra "x", the same way as the other table routines.
                Me.txtCodi.SelectionStart = SelT + Len("<table width='100%' border=''><tr><td width='50%' align='center' valign='middle'>x")
            Else
                Cad = "<table width='100%' border=''><tr><td width='50%' align='center' valign='middle'>" & Me.txtCodi.SelectedText & "</td><td width='50%' align='center' valign='middle'>" & vbCrLf & vbCrLf & "</td></tr>"
                Cad = Cad + "<tr><td width='50%' align='center' valign='middle'>" & vbCrLf & vbCrLf & "</td><td width='50%' align='center' valign='middle'>" & vbCrLf & vbCrLf & "</td></tr></table>"
                Me.txtCodi.SelectedText = Cad

                Me.txtCodi.SelectionStart = SelT + Len("<table width='100%' border=''><tr><td width='50%' align='center' valign='middle'>")
            End If

            ' Restores the original selection length so that wrapped text stays selected inside
            ' the first cell.
            Me.txtCodi.SelectionLength = SelL

            Me.SaveUndoRedo()

        Catch ex As Exception

        End Try
    End Sub


#End Region


End Class
