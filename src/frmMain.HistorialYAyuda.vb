' Drives the main form's embedded browser ctrlWEB and chat browser WebChat from the help,
' navigation, history and user menus. It keeps a page history in MatHistorial: IndexPagHis is the
' current slot, NumPagHis the last valid slot, MaxPagHis the capacity, and TipusPag holds a type
' code (0 marks an empty slot). Visita_Credits and GoBuscarenlaRed push entries unless
' NoSavePagHis is 1, then reset that flag. EndavantHistorial and EnreraHistorial replay the
' adjacent entry, setting NoSavePagHis first for some types so the replay does not push a
' duplicate. Page-showing methods first save a running exam with Guarda_ExamenEnCurso when
' ExamenEnCurso and DinsExamenEnCurso are both 1, then clear DinsExamenEnCurso; most handlers
' swallow every exception.
Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    'Aturar Emnoticons de text
    Private Function Replace_Emoticon(ByVal Texto As String) As String
        ' Each $emoN$ token becomes an <img> tag whose file name is DirectoriEmoticons followed
        ' directly by the two-digit zero-padded name, so that directory string must already end in
        ' a separator. Example: "hi $emo3$" becomes "hi <img src='...emo03.gif' width='16'
        ' height='16'>". Because both ends of every token are delimited by $, "$emo1$" cannot
        ' match inside "$emo10$", so the order of the replacements does not change the result. Any
        ' exception returns the input text unchanged.
        Try
            Dim NouTexto As String = Texto
            NouTexto = Replace(NouTexto, "$emo1$", "<img src='" & DirectoriEmoticons & "emo01.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo2$", "<img src='" & DirectoriEmoticons & "emo02.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo3$", "<img src='" & DirectoriEmoticons & "emo03.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo4$", "<img src='" & DirectoriEmoticons & "emo04.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo5$", "<img src='" & DirectoriEmoticons & "emo05.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo6$", "<img src='" & DirectoriEmoticons & "emo06.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo7$", "<img src='" & DirectoriEmoticons & "emo07.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo8$", "<img src='" & DirectoriEmoticons & "emo08.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo9$", "<img src='" & DirectoriEmoticons & "emo09.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo10$", "<img src='" & DirectoriEmoticons & "emo10.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo11$", "<img src='" & DirectoriEmoticons & "emo11.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo12$", "<img src='" & DirectoriEmoticons & "emo12.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo13$", "<img src='" & DirectoriEmoticons & "emo13.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo14$", "<img src='" & DirectoriEmoticons & "emo14.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo15$", "<img src='" & DirectoriEmoticons & "emo15.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo16$", "<img src='" & DirectoriEmoticons & "emo16.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo17$", "<img src='" & DirectoriEmoticons & "emo17.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo18$", "<img src='" & DirectoriEmoticons & "emo18.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo19$", "<img src='" & DirectoriEmoticons & "emo19.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo20$", "<img src='" & DirectoriEmoticons & "emo20.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo21$", "<img src='" & DirectoriEmoticons & "emo21.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo22$", "<img src='" & DirectoriEmoticons & "emo22.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo23$", "<img src='" & DirectoriEmoticons & "emo23.gif' width='16' height='16'>")
            NouTexto = Replace(NouTexto, "$emo24$", "<img src='" & DirectoriEmoticons & "emo24.gif' width='16' height='16'>")
            Replace_Emoticon = NouTexto
        Catch ex As Exception
            Replace_Emoticon = Texto
        End Try
    End Function

    ''' <summary>
    ''' Uses the browser control's own back/forward list, not MatHistorial; a failure, such as
    ''' having no page to go to, is silently ignored.
    ''' </summary>
    Private Sub NavegarAdelanteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavegarAdelanteToolStripMenuItem.Click
        Try
            ctrlWEB.GoForward()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NavegarAtrásToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavegarAtrásToolStripMenuItem.Click
        Try
            ctrlWEB.GoBack()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub InicioToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InicioToolStripMenuItem3.Click
        Visita_Inici()
    End Sub

    Private Sub ÍndiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÍndiceToolStripMenuItem.Click
        Visita_Index()
    End Sub

    ''' <summary>
    ''' Pressed while the chat browser has input focus: F7 moves focus to the main browser and F8
    ''' keeps it on the chat. The Focused checks skip calling Focus on a control that already has
    ''' it.
    ''' </summary>
    Private Sub WebChat_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebChat.PreviewKeyDown
        Try
            If e.KeyCode = Keys.F7 Then
                If ctrlWEB.Focused = False Then ctrlWEB.Focus()
            End If
            If e.KeyCode = Keys.F8 Then
                If WebChat.Focused = False Then WebChat.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ActivarLaVentanaPrincipalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivarLaVentanaPrincipalToolStripMenuItem.Click
        Try
            If ctrlWEB.Focused = False Then ctrlWEB.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ActivarLaVentanaDelChatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivarLaVentanaDelChatToolStripMenuItem.Click
        Try
            If WebChat.Focused = False Then WebChat.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When the network is unavailable, the Navigate overload with True asks the browser to open
    ''' the home page in a new window instead of in ctrlWEB.
    ''' </summary>
    Private Sub AppWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppWebToolStripMenuItem.Click
        Try
            If My.Computer.Network.IsAvailable = True Then
                ctrlWEB.Navigate(URLHomeAppWEBPage)
            Else
                ctrlWEB.Navigate(URLHomeAppWEBPage, True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AyudaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem1.Click
        GoHelp()
    End Sub

    ''' <summary>
    ''' Rebuilds the browsers in a separate Try, so a failure there does not prevent the navigation
    ''' below. VersioAccesible = 0 selects ayuda.htm and any other value selects ayudaacc.htm.
    ''' URLHomeAppWEBPage is concatenated directly, so it must end with a slash. As in
    ''' AppWebToolStripMenuItem_Click, an unavailable network opens the page in a new window.
    ''' </summary>
    Private Sub GoHelp()
        Try
            TornaCrear_WebBrowsers()
        Catch ex As Exception
        End Try
        Try
            If My.Computer.Network.IsAvailable = True Then
                If VersioAccesible = 0 Then
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "ayuda.htm")
                Else
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "ayudaacc.htm")
                End If
            Else
                If VersioAccesible = 0 Then
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "ayuda.htm", True)
                Else
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "ayudaacc.htm", True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EnlacesÚtilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnlacesÚtilesToolStripMenuItem.Click
        GoBuscarenlaRed()
    End Sub

    ''' <summary>
    ''' Shows the page returned by GetConfigOtros(11) and records it in the history as type 8, page
    ''' 1, using the same push logic as Visita_Credits.
    ''' </summary>
    Private Sub GoBuscarenlaRed()
        Dim Index As Integer = 0
        Dim sArxiu As String
        Try
            TornaCrear_WebBrowsers()
        Catch ex As Exception
        End Try
        Try
            ' -4 marks the current page as not being a numbered theory page; Visita_Credits uses
            ' the same value.
            IndexPagAct = -4
            If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then Guarda_ExamenEnCurso()
            Try
                ' EndavantHistorial and EnreraHistorial set NoSavePagHis to 1 before calling this
                ' method, so replaying history does not push a new entry.
                If NoSavePagHis = 0 Then
                If IndexPagHis < MaxPagHis Then
                    ' If the current slot already holds type 8, page 1, nothing is pushed, so
                    ' repeated visits leave a single entry. Because Or is used, a different type
                    ' or a different page number is enough to push.
                    If MatHistorial(IndexPagHis).TipusPag <> 8 Or MatHistorial(IndexPagHis).NumPag <> 1 Then
                        IndexPagHis = IndexPagHis + 1
                        ' Pushing truncates the forward history. Example: with IndexPagHis = 3 and
                        ' NumPagHis = 5 after going back twice, the new entry goes into slot 4,
                        ' NumPagHis becomes 4, and the loop clears slots 5 through MaxPagHis.
                        NumPagHis = IndexPagHis
                        MatHistorial(IndexPagHis).TipusPag = 8
                        MatHistorial(IndexPagHis).NumPag = 1
                        For Index = IndexPagHis + 1 To MaxPagHis
                            MatHistorial(Index).TipusPag = 0
                            MatHistorial(Index).NumPag = 0
                        Next
                    End If
                Else
                    ' When the history is full, slots 2 through 100 are copied down into 1 through
                    ' 99, dropping the oldest entry. The new entry is then written at MaxPagHis.
                    ' Only TipusPag and NumPag are shifted.
                    If MatHistorial(IndexPagHis).TipusPag <> 8 Or MatHistorial(IndexPagHis).NumPag <> 1 Then
                        For Index = 1 To 99
                            MatHistorial(Index).TipusPag = MatHistorial(Index + 1).TipusPag
                            MatHistorial(Index).NumPag = MatHistorial(Index + 1).NumPag
                        Next
                        NumPagHis = MaxPagHis
                        IndexPagHis = NumPagHis
                        MatHistorial(IndexPagHis).TipusPag = 8
                        MatHistorial(IndexPagHis).NumPag = 1
                    End If
                End If
                End If
                ' Clears the flag whether or not a push happened, so only one call is exempted.
                NoSavePagHis = 0
            Catch ex As Exception
            End Try
            DinsExamenEnCurso = 0
            sArxiu = GetConfigOtros(11)
            ' An empty string leaves the current page displayed, although the history entry above
            ' has already been written.
            If sArxiu <> "" Then
                Try
                    ' Disables the notes and hand-in exam commands, since no exam page is shown
                    ' now.
                    ApuntesToolStripMenuItem.Enabled = False
                    ToolStripButtonApuntes.Enabled = False
                    EntregarToolStripMenuItem.Enabled = False
                    ToolStripButtonEntregarExamen.Enabled = False
                Catch ex As Exception
                End Try
                ' Switches to the large chat layout first when ChatGrande and ModeChat are both 1.
                If ChatGrande = 1 And ModeChat = 1 Then PosaChatGrande()
                ctrlWEB.DocumentText = sArxiu
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Chat help follows the GoHelp pattern with help_chat.htm or help_chatacc.htm, but does not
    ''' rebuild the browsers first.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem2.Click
        Try
            If My.Computer.Network.IsAvailable = True Then
                If VersioAccesible = 0 Then
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "help_chat.htm")
                Else
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "help_chatacc.htm")
                End If
            Else
                If VersioAccesible = 0 Then
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "help_chat.htm", True)
                Else
                    ctrlWEB.Navigate(URLHomeAppWEBPage & "help_chatacc.htm", True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AdelanteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdelanteToolStripMenuItem1.Click
        EndavantHistorial()
    End Sub

    Private Sub AtrásToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtrásToolStripMenuItem.Click
        EnreraHistorial()
    End Sub

    Private Sub EndavantHistorial()
        ' Moves forward only from a valid slot (greater than 0) that has a later recorded entry
        ' (below NumPagHis) within capacity. The target slot is therefore at most NumPagHis.
        If IndexPagHis < NumPagHis And IndexPagHis < MaxPagHis And IndexPagHis > 0 Then
            ' Type 0 marks a cleared slot, which is skipped without moving the index.
            If MatHistorial(IndexPagHis + 1).TipusPag > 0 Then
                ' Types 2 and 5 show nothing but still advance the index. Types 3, 6 and 8 set
                ' NoSavePagHis so the methods they call do not push a duplicate. Type 10 reloads
                ' the stored sURL.
                Select Case MatHistorial(IndexPagHis + 1).TipusPag
                    Case 1 : 'Página de Teoría
                        Visita_Pagina_Teoria_X(MatHistorial(IndexPagHis + 1).NumPag)
                    Case 2 : 'Pantalla Ejercicios y Problemas
                    Case 3 : 'Llista de l'examen
                        If ExamenEnCurso = 0 Then
                            NoSavePagHis = 1
                            Llista_Problemes()
                        End If
                    Case 4 : 'Solución a un problema de la lista del examen ya realizado
                        Show_Problema_Solucionat(MatHistorial(IndexPagHis + 1).NumPag)
                    Case 5 : 'Resolver Examen en Curso
                    Case 6 : 'Página de Créditos
                        NoSavePagHis = 1
                        Visita_Credits()
                    Case 7 : 'Página de Teoría Offline
                        Visita_Pagina_Teoria_Fora_Linea_X(MatHistorial(IndexPagHis + 1).NumPag)
                    Case 8 : 'Buscar en la Red 
                        NoSavePagHis = 1
                        GoBuscarenlaRed()
                    Case 10 : 'Página web remota
                        ctrlWEB.Navigate(MatHistorial(IndexPagHis + 1).sURL)
                End Select
                ' A type 3 entry (exam list) is neither shown nor stepped over while an exam is
                ' running, so the index stays put. Example: with IndexPagHis = 2 and slot 3 of
                ' type 6, credits are shown without a push and IndexPagHis becomes 3.
                If MatHistorial(IndexPagHis + 1).TipusPag = 3 And ExamenEnCurso <> 0 Then
                Else
                    IndexPagHis = IndexPagHis + 1
                End If
            End If
        End If
    End Sub

    Private Sub EnreraHistorial()
        ' Requires IndexPagHis > 1 so that the target slot is at least 1. The recorded history
        ' starts at slot 1, and slot 0 is never a target.
        If IndexPagHis <= MaxPagHis And IndexPagHis > 1 Then
            If MatHistorial(IndexPagHis - 1).TipusPag > 0 Then
                ' Uses the same case handling as EndavantHistorial, applied to the previous slot.
                Select Case MatHistorial(IndexPagHis - 1).TipusPag
                    Case 1 : 'Página de Teoría
                        Visita_Pagina_Teoria_X(MatHistorial(IndexPagHis - 1).NumPag)
                    Case 2 : 'Pantalla Ejercicios y Problemas
                    Case 3 : 'Llista de l'examen
                        If ExamenEnCurso = 0 Then
                            NoSavePagHis = 1
                            Llista_Problemes()
                        End If
                    Case 4 : 'Solución a un problema de la lista del examen ya realizado
                        Show_Problema_Solucionat(MatHistorial(IndexPagHis - 1).NumPag)
                    Case 5 : 'Resolver Examen en Curso
                    Case 6 : 'Página de Créditos
                        NoSavePagHis = 1
                        Visita_Credits()
                    Case 7 : 'Página de Teoría Offline
                        Visita_Pagina_Teoria_Fora_Linea_X(MatHistorial(IndexPagHis - 1).NumPag)
                    Case 8 : 'Buscar en la Red 
                        NoSavePagHis = 1
                        GoBuscarenlaRed()
                    Case 10 : 'Pàgina web remota
                        ctrlWEB.Navigate(MatHistorial(IndexPagHis - 1).sURL)
                End Select
                ' As with forward navigation, a type 3 entry during a running exam blocks the
                ' move, so the index does not decrease.
                If MatHistorial(IndexPagHis - 1).TipusPag = 3 And ExamenEnCurso <> 0 Then
                Else
                    IndexPagHis = IndexPagHis - 1
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Accepts page numbers from 1 to NumPagTeo; any other value falls back to Visita_Index.
    ''' IndexPagAct becomes the page number and serves as the key passed to modAccess.GetAccessData.
    ''' This method does not touch MatHistorial.
    ''' </summary>
    Private Sub Visita_Pagina_Teoria_X(ByVal Index As Integer)
        Dim strHtml As String
        Try
            If Index > 0 And Index <= NumPagTeo Then
                If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then Guarda_ExamenEnCurso()
                DinsExamenEnCurso = 0
                IndexPagAct = Index
                strHtml = modAccess.GetAccessData(IndexPagAct)
                If strHtml <> "" Then
                    ctrlWEB.DocumentText = strHtml
                End If
            Else
                Visita_Index()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Identical to Visita_Pagina_Teoria_X, except that the upper bound is NumTotalPag instead of
    ''' NumPagTeo.
    ''' </summary>
    Private Sub Visita_Pagina_Teoria_Fora_Linea_X(ByVal Index As Integer)
        Dim strHtml As String
        Try
            If Index > 0 And Index <= NumTotalPag Then
                If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then Guarda_ExamenEnCurso()
                DinsExamenEnCurso = 0
                IndexPagAct = Index
                strHtml = modAccess.GetAccessData(IndexPagAct)
                If strHtml <> "" Then
                    ctrlWEB.DocumentText = strHtml
                End If
            Else
                Visita_Index()
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub AdelanteToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdelanteToolStripMenuItem2.Click
        EndavantHistorial()
    End Sub

    Private Sub AtrásToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtrásToolStripMenuItem1.Click
        EnreraHistorial()
    End Sub

    'Fer accions de les Pàgines
    Private Sub Visita_Credits()
        ' Shows the HTML from GetCreditos and records it as history type 6, page 1. The push,
        ' duplicate check, truncation and full-history shift match GoBuscarenlaRed step by step.
        Dim Index As Integer = 0
        Dim strHtml As String
        Try
            TornaCrear_WebBrowsers()
        Catch ex As Exception
        End Try
        Try
            IndexPagAct = -4
            If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then Guarda_ExamenEnCurso()
            Try
                If NoSavePagHis = 0 Then
                If IndexPagHis < MaxPagHis Then
                    If MatHistorial(IndexPagHis).TipusPag <> 6 Or MatHistorial(IndexPagHis).NumPag <> 1 Then
                        IndexPagHis = IndexPagHis + 1
                        NumPagHis = IndexPagHis
                        MatHistorial(IndexPagHis).TipusPag = 6
                        MatHistorial(IndexPagHis).NumPag = 1
                        For Index = IndexPagHis + 1 To MaxPagHis
                            MatHistorial(Index).TipusPag = 0
                            MatHistorial(Index).NumPag = 0
                        Next
                    End If
                Else
                    If MatHistorial(IndexPagHis).TipusPag <> 6 Or MatHistorial(IndexPagHis).NumPag <> 1 Then
                        For Index = 1 To 99
                            MatHistorial(Index).TipusPag = MatHistorial(Index + 1).TipusPag
                            MatHistorial(Index).NumPag = MatHistorial(Index + 1).NumPag
                        Next
                        NumPagHis = MaxPagHis
                        IndexPagHis = NumPagHis
                        MatHistorial(IndexPagHis).TipusPag = 6
                        MatHistorial(IndexPagHis).NumPag = 1
                    End If
                End If
                End If
                NoSavePagHis = 0
            Catch ex As Exception
            End Try
            ' As with the other page methods, leaving this page means the exam view is no longer
            ' active.
            DinsExamenEnCurso = 0
            strHtml = GetCreditos()
            ' An empty credits string leaves the menus and page unchanged, although the history
            ' has already been updated.
            If strHtml <> "" Then
                Try
                    ApuntesToolStripMenuItem.Enabled = False
                    ToolStripButtonApuntes.Enabled = False
                    EntregarToolStripMenuItem.Enabled = False
                    ToolStripButtonEntregarExamen.Enabled = False
                Catch ex As Exception
                End Try
                If ChatGrande = 1 And ModeChat = 1 Then PosaChatGrande()
                ctrlWEB.DocumentText = strHtml
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Importar usuari d'altra màquina
    Private Sub ImportarUsuarioRemoto()
        ' Index starts at 0 and is passed to Importar_Usuari. The success message is shown only if
        ' Index is still 0 after the call.
        Dim Index As Integer = 0
        Try
            If RutaRemoteImport <> "" Then
                ' ImportantAra stays 1 for the import and the user-list reload. It is reset to 0
                ' on both the normal and the exception path.
                ImportantAra = 1
                Importar_Usuari(RutaRemoteImport, 1, Index)
                Llegeix_Usuaris()
                ImportantAra = 0
                If Index = 0 Then
                    MsgBox(My.Resources.Texte248, MsgBoxStyle.Information, My.Resources.Texte145)
                End If
            End If
        Catch ex As Exception
            ImportantAra = 0
            ' The failure message appends RutaRemoteImport on a new line so the user sees which
            ' path failed.
            MsgBox(My.Resources.Texte232 & vbCrLf & "" & RutaRemoteImport, MsgBoxStyle.Critical, My.Resources.Texte145)
        End Try
    End Sub

    'Mostrar Informació general d'Usuaris
    Private Sub MostraInformacionUsers()
        ' Builds the users' information page only when the ArxiuXML file exists, and refuses with
        ' a warning while an exam is running.
        Dim HL As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            If My.Computer.FileSystem.FileExists(ArxiuXML) = True Then
                If ExamenEnCurso <> 0 Then
                    MsgBox(My.Resources.Texte164, MsgBoxStyle.Exclamation, My.Resources.Texte165)
                    Exit Sub
                End If
                HL = MakeHTMLInfoUsers()
                If HL <> "" Then
                    ' -5 marks the current page as the users' information page. IndexPagSeg and
                    ' IndexPagAnt are set to 0.
                    IndexPagAct = -5
                    IndexPagSeg = 0
                    IndexPagAnt = 0
                    ctrlWEB.DocumentText = HL
                End If
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ArchivosDeLosUsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivosDeLosUsuariosToolStripMenuItem.Click
        ' The users' files view is offered only when VersionUsers is 1; any other value makes the
        ' menu item do nothing.
        If VersionUsers = 1 Then
            MostraInformacionUsers()
        End If
    End Sub

    Private Sub GestiónDeUsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestiónDeUsuariosToolStripMenuItem.Click
        Abrir_Ventana_Usuarios()
    End Sub

    Private Sub OpineSobreElProgramaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpineSobreElProgramaToolStripMenuItem.Click
        ShowFormularioEnviarComents()
    End Sub

    Private Sub DudasSobreLaTeoríaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DudasSobreLaTeoríaToolStripMenuItem.Click
        ShowFormularioEnviarDudas()
    End Sub

End Class
