' Handles the main form's view-option toggles, its chat attachment dialogs, user switching, the
' exam statistics listing and emoticon insertion. The view options are kept in shared 0/1 flags,
' and each Cambia* method flips one flag and mirrors it on a menu check mark. The click handlers
' that use them follow a fixed order: flip the flag, pass the current user's MatUsuarios entry to
' Agregar_OpcionesVer, then redraw with TornarMostrarPaginaActual. User numbers such as UserActual
' and Num are 1-based, so every MatUsuarios lookup subtracts one. Carga_Valors_Usuari applies a
' user's stored settings to the menus, titles, styles, history and image folder, and wraps each
' stage in its own Try so one failure does not stop the rest.
#Region "Imports"
Imports System
Imports System.Drawing
#End Region
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Generales"

#Region "Constants i Variables Globals de l'Aplicació"
#End Region

    ''' <summary>
    ''' Flips iNOMostrarApuntes between 0 and 1 and keeps VerApuntesToolStripMenuItem checked to
    ''' match. It also keeps this flag and iMostrarSOLOApuntes from both being 1 at once. Example:
    ''' with iNOMostrarApuntes = 0 and iMostrarSOLOApuntes = 1, the call leaves 1 and 0, and both
    ''' check marks are updated.
    ''' </summary>
    Private Sub CambiaNOMostrarApuntes()
        Try
            If iNOMostrarApuntes = 0 Then
                iNOMostrarApuntes = 1
                ' The nested call always lands in CambiaMostrarSOLOApuntes' Else branch, because
                ' that flag is 1 here. That branch only clears the flag, so the two methods never
                ' call each other back and forth.
                If iMostrarSOLOApuntes = 1 Then
                    CambiaMostrarSOLOApuntes()
                End If
                Me.VerApuntesToolStripMenuItem.Checked = True
            Else
                iNOMostrarApuntes = 0
                Me.VerApuntesToolStripMenuItem.Checked = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirror of CambiaNOMostrarApuntes. Turning "only notes" on also clears iNOMostrarApuntes
    ''' through the other toggle, so at most one of the two flags is 1 after any call.
    ''' </summary>
    Private Sub CambiaMostrarSOLOApuntes()
        Try
            If iMostrarSOLOApuntes = 0 Then
                iMostrarSOLOApuntes = 1
                ' iNOMostrarApuntes is 1 here, so CambiaNOMostrarApuntes takes its Else branch and
                ' only resets that flag and its check mark.
                If iNOMostrarApuntes = 1 Then
                    CambiaNOMostrarApuntes()
                End If
                Me.MostrarSóloLosApuntesToolStripMenuItem.Checked = True
            Else
                iMostrarSOLOApuntes = 0
                Me.MostrarSóloLosApuntesToolStripMenuItem.Checked = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Flips iExternalLinksinNewWin between 0 and 1 and mirrors it on the menu check mark. Unlike
    ''' the notes toggles, it has no interaction with other flags.
    ''' </summary>
    Private Sub CambiaExternalLinksinNewWin()
        Try
            If iExternalLinksinNewWin = 0 Then
                iExternalLinksinNewWin = 1
                Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem.Checked = True
            Else
                iExternalLinksinNewWin = 0
                Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem.Checked = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The flag is flipped before Agregar_OpcionesVer runs, so that call receives the new value.
    ''' The inner Try lets the page still be redrawn if that call fails, for example when UserActual
    ''' is 0 and the index becomes -1.
    ''' </summary>
    Private Sub AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem.Click
        Try
            CambiaExternalLinksinNewWin()
            Try : Agregar_OpcionesVer(MatUsuarios(UserActual - 1)) : Catch ex As Exception : End Try
            TornarMostrarPaginaActual()
        Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Same toggle, store and redraw sequence as the external-links handler, applied to the
    ''' navigation-controls flag.
    ''' </summary>
    Private Sub NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Click
        Try
            CambiaNOMostrarMenusNavegacion()
            Try : Agregar_OpcionesVer(MatUsuarios(UserActual - 1)) : Catch ex As Exception : End Try
            TornarMostrarPaginaActual()
        Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Flips iNOMostrarMenusNavegacion between 0 and 1 with a matching check mark. It has no
    ''' coupling to the notes flags.
    ''' </summary>
    Private Sub CambiaNOMostrarMenusNavegacion()
        Try
            If iNOMostrarMenusNavegacion = 0 Then
                iNOMostrarMenusNavegacion = 1
                Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Checked = True
            Else
                iNOMostrarMenusNavegacion = 0
                Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Checked = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Toggles "no notes", which may also clear "only notes". Agregar_OpcionesVer then receives
    ''' both flags already adjusted.
    ''' </summary>
    Private Sub VerApuntesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerApuntesToolStripMenuItem.Click
        Try
            CambiaNOMostrarApuntes()
            Try : Agregar_OpcionesVer(MatUsuarios(UserActual - 1)) : Catch ex As Exception : End Try
            TornarMostrarPaginaActual()
        Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Toggles "only notes", which may also clear "no notes", then stores the options and redraws
    ''' the current page.
    ''' </summary>
    Private Sub MostrarSóloLosApuntesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarSóloLosApuntesToolStripMenuItem.Click
        Try
            CambiaMostrarSOLOApuntes()
            Try : Agregar_OpcionesVer(MatUsuarios(UserActual - 1)) : Catch ex As Exception : End Try
            TornarMostrarPaginaActual()
        Catch ex As Exception : End Try
    End Sub
#Region "Afegir Grafs al CHAT"
    ''' <summary>
    ''' Clears TextGrafCHAT and points DirGrafCHAT at the formulas folder, then shows frmFormulaCHAT
    ''' modally. The dialog is disposed after it returns. Only TextGrafCHAT is reset beforehand;
    ''' CancelGrafCHAT, RutaGrafCHAT and NomGrafCHAT are read as they stand after the dialog closes.
    ''' </summary>
    Private Sub InsertarFormulaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarFormulaToolStripMenuItem.Click
        Dim VentanaH As New frmFormulaCHAT()
        Try
            TextGrafCHAT = ""
            DirGrafCHAT = DirectoriFormulas
            VentanaH.StartPosition = FormStartPosition.CenterParent
            VentanaH.ShowDialog(Me)
            VentanaH.Dispose()
            ' Sends only when CancelGrafCHAT equals 1 and both the path and the name are
            ' non-empty. VB's And evaluates all three tests, which is harmless here because they
            ' are plain comparisons.
            If CancelGrafCHAT = 1 And RutaGrafCHAT <> "" And NomGrafCHAT <> "" Then Send_Grafico(RutaGrafCHAT, NomGrafCHAT, TextGrafCHAT)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same dialog flow as the formula insert, but DirGrafCHAT points at DirectoriIMG, so the
    ''' dialog browses that folder instead.
    ''' </summary>
    Private Sub InsertarGráficoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarGráficoToolStripMenuItem.Click
        Dim VentanaH As New frmFormulaCHAT()
        Try
            TextGrafCHAT = ""
            DirGrafCHAT = DirectoriIMG
            VentanaH.StartPosition = FormStartPosition.CenterParent
            VentanaH.ShowDialog(Me)
            VentanaH.Dispose()
            If CancelGrafCHAT = 1 And RutaGrafCHAT <> "" And NomGrafCHAT <> "" Then Send_Grafico(RutaGrafCHAT, NomGrafCHAT, TextGrafCHAT)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same dialog flow again, using DirectoriImgProb as the folder.
    ''' </summary>
    Private Sub InsertarImagenDeProblemaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarImagenDeProblemaToolStripMenuItem.Click
        Dim VentanaH As New frmFormulaCHAT()
        Try
            TextGrafCHAT = ""
            DirGrafCHAT = DirectoriImgProb
            VentanaH.StartPosition = FormStartPosition.CenterParent
            VentanaH.ShowDialog(Me)
            VentanaH.Dispose()
            If CancelGrafCHAT = 1 And RutaGrafCHAT <> "" And NomGrafCHAT <> "" Then Send_Grafico(RutaGrafCHAT, NomGrafCHAT, TextGrafCHAT)
        Catch ex As Exception

        End Try
    End Sub
#End Region
#End Region

#Region "Gestió del MENU Usuari"
    Private Sub UsuaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuaToolStripMenuItem.Click
        Abrir_Ventana_Usuarios()
    End Sub
    ''' <summary>
    ''' Any exception from PosaChatGrande is swallowed, so the menu click never surfaces an error.
    ''' </summary>
    Private Sub PantallaGrandeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaGrandeToolStripMenuItem.Click
        Try
            PosaChatGrande()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChatToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChatToolStripMenuItem1.Click
        PosaVerChat()
    End Sub
    ''' <summary>
    ''' Applies the settings of user number Num, which is 1-based, so MatUsuarios(Num - 1) is that
    ''' user's entry. The accessibility mode is settled first, because the style rebuild and the CSS
    ''' saves further down depend on VersioAccesible.
    ''' </summary>
    Public Sub Carga_Valors_Usuari(ByVal Num As Integer)
        Dim TestAcces As Boolean = False
        ' Holds the accessibility mode that was active before this user was loaded, as a Boolean.
        ' Comparing it with TestAcces shows whether the mode changed.
        Dim CampsReplegarEstils1 As Boolean
        Dim ContamReplegarEstil As Integer = 0
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        CampsReplegarEstils1 = False
        Try
            ' If this throws, TestAcces stays False and the Catch forces VersioAccesible to 0. The
            ' menu check marks keep whatever state they had.
            TestAcces = TornaEstat_Accesible(MatUsuarios(Num - 1))
            If VersioAccesible = 0 Then
                CampsReplegarEstils1 = False
            Else
                CampsReplegarEstils1 = True
            End If
            ' Both accessibility menu items are restyled together, blue and bold when on, black
            ' and regular when off, so they always show the same state.
            If TestAcces = True Then
                VersioAccesible = 1
                Me.VersiónAccesibleToolStripMenuItem.Checked = True
                Me.VersiónAccesibleToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
                Me.VersiónAccesibleToolStripMenuItem.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                Me.VersiónAccesibleToolStripMenuItem1.Checked = True
                Me.VersiónAccesibleToolStripMenuItem1.ForeColor = System.Drawing.Color.Blue
                Me.VersiónAccesibleToolStripMenuItem1.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            Else
                VersioAccesible = 0
                Me.VersiónAccesibleToolStripMenuItem.Checked = False
                Me.VersiónAccesibleToolStripMenuItem.ForeColor = System.Drawing.Color.Black
                Me.VersiónAccesibleToolStripMenuItem.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
                Me.VersiónAccesibleToolStripMenuItem1.Checked = False
                Me.VersiónAccesibleToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
                Me.VersiónAccesibleToolStripMenuItem1.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
            End If
        Catch ex As Exception
            VersioAccesible = 0
        End Try
        ' The style menu is rebuilt only when the mode changes. Example: the previous mode was 0
        ' (False) and the new user is accessible (True), so FillMenuEstils runs. If both are True,
        ' it is skipped.
        If CampsReplegarEstils1 <> TestAcces Then
            Try
                FillMenuEstils()
            Catch ex As Exception

            End Try
        End If
        Try
            ' Accessible mode forces the solution display flags to 1, 0 and 1. When the mode is
            ' off, these flags are left as they were.
            If VersioAccesible = 1 Then
                SolucionsSenseQuadredeText = 1
                SolucionsSenseRadioButtons = 0
                SolucionsSenseLlistaDesplegable = 1
            End If
        Catch ex As Exception
        End Try
        ' Each option read has its own Try, so a failure in one still lets the next run. The menu
        ' visibility code below works on whatever flag values are present afterwards.
        Try : LlegirOpcionsSelContent(MatUsuarios(Num - 1)) : Catch ex As Exception : End Try
        Try : LlegirOpcionsVer(MatUsuarios(Num - 1)) : Catch ex As Exception : End Try
        Try : LlegirOpcionsEdit(MatUsuarios(Num - 1)) : Catch ex As Exception : End Try
        Try
            ' With both editing and styles disabled, the whole options menu is hidden. Within this
            ' branch NoEdit is 1, so the notes button and its separator are also hidden.
            If NoEdit = 1 And NoEstilos = 1 Then
                OpcionesToolStripMenuItem.Visible = False
                ToolStripComboBox2.Enabled = False
                If NoEdit = 1 Then
                    Me.ToolStripButtonApuntes.Visible = False
                    ToolStripSeparator41.Visible = False
                Else
                    Me.ToolStripButtonApuntes.Visible = True
                    ToolStripSeparator41.Visible = True
                End If
            Else
                OpcionesToolStripMenuItem.Visible = True
                ' Separator 27 is shown only when editing and styles are both allowed. Example:
                ' NoEdit = 0 and NoEstilos = 1 hides it.
                If NoEdit = 1 Or NoEstilos = 1 Then
                    ToolStripSeparator27.Visible = False
                Else
                    ToolStripSeparator27.Visible = True
                End If
                If NoEdit = 1 Then
                    Me.ApuntesToolStripMenuItem.Visible = False
                    ToolStripButtonApuntes.Visible = False
                    ToolStripSeparator41.Visible = False
                Else
                    Me.ApuntesToolStripMenuItem.Visible = True
                    ToolStripButtonApuntes.Visible = True
                    ToolStripSeparator41.Visible = True
                End If
                If NoEstilos = 1 Then
                    Me.ToolStripMenuItem3.Visible = False
                    ToolStripComboBox2.Enabled = False
                Else
                    Me.ToolStripMenuItem3.Visible = True
                    ToolStripComboBox2.Enabled = True
                End If
            End If
            ' NoExam = 1 hides the exams menu and all four exam toolbar buttons together.
            If NoExam = 1 Then
                Me.ExamenesToolStripMenuItem.Visible = False
                ToolStripButtonNuevoExamen.Visible = False
                ToolStripButtonIrExamen.Visible = False
                ToolStripButtonEntregarExamen.Visible = False
                ToolStripButtonESTAD.Visible = False
            Else
                Me.ExamenesToolStripMenuItem.Visible = True
                ToolStripButtonNuevoExamen.Visible = True
                ToolStripButtonIrExamen.Visible = True
                ToolStripButtonEntregarExamen.Visible = True
                ToolStripButtonESTAD.Visible = True
            End If
            ' NoVer only disables the view options; their check marks are still updated below.
            If NoVer = 1 Then
                VerApuntesToolStripMenuItem.Enabled = False
                MostrarSóloLosApuntesToolStripMenuItem.Enabled = False
                Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Enabled = False
                Me.SeleccionarElContenidoAMostrarToolStripMenuItem.Enabled = False
            Else
                VerApuntesToolStripMenuItem.Enabled = True
                MostrarSóloLosApuntesToolStripMenuItem.Enabled = True
                Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Enabled = True
                Me.SeleccionarElContenidoAMostrarToolStripMenuItem.Enabled = True
            End If
            If NoAcces = 1 Then
                Me.VersiónAccesibleToolStripMenuItem.Enabled = False
                Me.VersiónAccesibleToolStripMenuItem1.Enabled = False
                Me.DescripcionesParaInvidentesTotalesToolStripMenuItem.Enabled = False
            Else
                Me.VersiónAccesibleToolStripMenuItem.Enabled = True
                Me.VersiónAccesibleToolStripMenuItem1.Enabled = True
                Me.DescripcionesParaInvidentesTotalesToolStripMenuItem.Enabled = True
            End If
        Catch ex As Exception
        End Try
        Try
            ' The check marks are set straight from the flags rather than through the Cambia*
            ' methods, which would flip the values instead of just displaying them.
            If iNOMostrarApuntes = 0 Then
                Me.VerApuntesToolStripMenuItem.Checked = False
            Else
                Me.VerApuntesToolStripMenuItem.Checked = True
            End If
            If iMostrarSOLOApuntes = 0 Then
                Me.MostrarSóloLosApuntesToolStripMenuItem.Checked = False
            Else
                Me.MostrarSóloLosApuntesToolStripMenuItem.Checked = True
            End If
            If iNOMostrarMenusNavegacion = 0 Then
                Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Checked = False
            Else
                Me.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem.Checked = True
            End If
            If iExternalLinksinNewWin = 0 Then
                Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem.Checked = False
            Else
                Me.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem.Checked = True
            End If
            If DescripcionsTotalBlind = 0 Then
                Me.DescripcionesParaInvidentesTotalesToolStripMenuItem.Checked = False
            Else
                Me.DescripcionesParaInvidentesTotalesToolStripMenuItem.Checked = True
            End If
        Catch ex As Exception
        End Try
        Try
            If SoundCHAT = 1 Then
                Me.SonidoCHATToolStripMenuItem.Checked = True
            Else
                Me.SonidoCHATToolStripMenuItem.Checked = False
            End If
        Catch ex As Exception
        End Try
        Try
            ' All steps share one Try, so a failure in any of them skips the rest of the block.
            ' That includes the window title and the problem loading.
            PosaXMLMidaFormMain()
            LlegirOpcionsChat(MatUsuarios(Num - 1))
            MostraVerChat()
            LlegirOpcionesEditorApuntes(MatUsuarios(Num - 1))
            CalLlegirEstadUsuari = 1
            Text = "GarvaTia Física - Cinemática 2D - [ " & MatUsuarios(Num - 1) & " ]"
            Llegir_Problemes_Usuari(MatUsuarios(Num - 1))
        Catch
        End Try
        Try
            ' Both CSS saves receive the VersioAccesible value resolved above, so they must stay
            ' after the accessibility block.
            Guarda_EstilCSS_dUsuari(MatUsuarios(Num - 1), VersioAccesible)
            Guarda_EstilCSS_dUsuariApunte(MatUsuarios(Num - 1), VersioAccesible)
        Catch
        End Try
        Try
            Guarda_MisEstilos(MatUsuarios(Num - 1))
        Catch ex As Exception

        End Try
        Try
            ' Discards the previous user's navigation history. The new array has slots 0 to 100,
            ' and the position restarts at 1.
            ' The current page is copied into slot 1 before the other slots are emptied.
            If MatHistorial IsNot Nothing Then
                ' NumPagHis still points at the previous user's position, so its page is copied
                ' into slot 1 before the ReDim below keeps only slots 0 and 1. Example: NumPagHis
                ' = 7 moves slot 7's page to slot 1.
                MatHistorial(1).NumPag = MatHistorial(NumPagHis).NumPag
                MatHistorial(1).TipusPag = MatHistorial(NumPagHis).TipusPag
                MatHistorial(1).sURL = MatHistorial(NumPagHis).sURL
            End If
            ' Shrinking with Preserve drops every slot above 1. Growing back to MaxPagHis then
            ' adds empty slots, so no old history survives past slot 1. If MatHistorial was
            ' Nothing, ReDim Preserve simply creates the array.
            ReDim Preserve MatHistorial(1)
            MatHistorial(0) = Nothing
            ReDim Preserve MatHistorial(MaxPagHis)
            NumPagHis = 1
            IndexPagHis = 1
        Catch ex As Exception

        End Try
        Try
            ' The user image folder is emptied before extraction. The extraction indexes with
            ' UserActual rather than Num, so it matches the rest of this method only when the
            ' caller has already set UserActual to Num.
            EliminarTotsArxiusDirectori(DirectoriIMGUser)
            ExtreureTOTS_IMGUser(MatUsuarios(UserActual - 1), 0)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub EstadísticasDeExámenesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadísticasDeExámenesToolStripMenuItem.Click
        Listar_Examenes_de_Usuario()
    End Sub
    ''' <summary>
    ''' Shows the current user's exam listing in ctrlWEB. The browsers are recreated first, and the
    ''' method refuses with a message while ExamenEnCurso is non-zero.
    ''' </summary>
    Private Sub Listar_Examenes_de_Usuario()
        Dim Respuesta As String = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try : TornaCrear_WebBrowsers() : Catch ex As Exception : End Try
        Try
            If ExamenEnCurso <> 0 Then
                MsgBox(My.Resources.Texte164, MsgBoxStyle.Exclamation, My.Resources.Texte165)
                Exit Sub
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then Guarda_ExamenEnCurso()
            DinsExamenEnCurso = 0
            ' An empty result leaves the browser and the controls untouched. Any other value is
            ' shown as the page's HTML.
            Respuesta = Listar_ExamenesUser(MatUsuarios(UserActual - 1))
            If Respuesta <> "" Then
                Try
                    ' The notes and submit-exam controls are disabled while the listing is on
                    ' screen. The page indexes are reset just before the content is replaced.
                    Me.ApuntesToolStripMenuItem.Enabled = False
                    Me.ToolStripButtonApuntes.Enabled = False
                    Me.EntregarToolStripMenuItem.Enabled = False
                    Me.ToolStripButtonEntregarExamen.Enabled = False
                Catch ex As Exception
                End Try
                IndexPagAct = -3
                IndexPagSeg = 0
                IndexPagAnt = 0
                ctrlWEB.DocumentText = Respuesta
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "EMOTICONES"
    ''' <summary>
    ''' Replaces the selection with the selection itself followed by the token "$emo&lt;Index&gt;$",
    ''' so the selected text is kept and the token goes right after it. The caret is then placed
    ''' after the token. Example: caret at 4 with no selection and Index 3 gives the six-character
    ''' token "$emo3$" and the caret ends at 10. Indexes 10 to 24 give seven-character tokens.
    ''' </summary>
    Private Sub InsertaEmoticon(ByVal Index As Integer)
        Try
            SelT = Me.txtSend.SelectionStart
            ' SelT and SelL are saved before SelectedText is assigned, because that assignment
            ' changes the selection. They are needed to place the caret afterwards.
            SelL = Me.txtSend.SelectionLength
            Me.txtSend.SelectedText = Me.txtSend.SelectedText & "$emo" & Index & "$"
            Me.txtSend.SelectionStart = (SelT + SelL + Len("$emo" & Index & "$"))
            Me.txtSend.SelectionLength = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each emoticon menu item N passes its own number N to InsertaEmoticon, for items 1 through
    ''' 24.
    ''' </summary>
    Private Sub Emoticon1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon1ToolStripMenuItem.Click
        InsertaEmoticon(1)
    End Sub
    Private Sub Emoticon2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon2ToolStripMenuItem.Click
        InsertaEmoticon(2)
    End Sub
    Private Sub Emoticon3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon3ToolStripMenuItem.Click
        InsertaEmoticon(3)
    End Sub
    Private Sub Emoticon4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon4ToolStripMenuItem.Click
        InsertaEmoticon(4)
    End Sub
    Private Sub Emoticon5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon5ToolStripMenuItem.Click
        InsertaEmoticon(5)
    End Sub
    Private Sub Emoticon6ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon6ToolStripMenuItem.Click
        InsertaEmoticon(6)
    End Sub
    Private Sub Emoticon7ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon7ToolStripMenuItem.Click
        InsertaEmoticon(7)
    End Sub
    Private Sub Emoticon8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon8ToolStripMenuItem.Click
        InsertaEmoticon(8)
    End Sub
    Private Sub Emoticon9ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon9ToolStripMenuItem.Click
        InsertaEmoticon(9)
    End Sub
    Private Sub Emoticon10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon10ToolStripMenuItem.Click
        InsertaEmoticon(10)
    End Sub
    Private Sub Emoticon11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon11ToolStripMenuItem.Click
        InsertaEmoticon(11)
    End Sub
    Private Sub Emoticon12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon12ToolStripMenuItem.Click
        InsertaEmoticon(12)
    End Sub
    Private Sub Emoticon13ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon13ToolStripMenuItem.Click
        InsertaEmoticon(13)
    End Sub
    Private Sub Emoticon14ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon14ToolStripMenuItem.Click
        InsertaEmoticon(14)
    End Sub
    Private Sub Emoticon15ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon15ToolStripMenuItem.Click
        InsertaEmoticon(15)
    End Sub
    Private Sub Emoticon16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon16ToolStripMenuItem.Click
        InsertaEmoticon(16)
    End Sub
    Private Sub Emoticon17ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon17ToolStripMenuItem.Click
        InsertaEmoticon(17)
    End Sub
    Private Sub Emoticon18ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon18ToolStripMenuItem.Click
        InsertaEmoticon(18)
    End Sub
    Private Sub Emoticon19ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon19ToolStripMenuItem.Click
        InsertaEmoticon(19)
    End Sub
    Private Sub Emoticon20ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon20ToolStripMenuItem.Click
        InsertaEmoticon(20)
    End Sub
    Private Sub Emoticon21ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon21ToolStripMenuItem.Click
        InsertaEmoticon(21)
    End Sub
    Private Sub Emoticon22ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon22ToolStripMenuItem.Click
        InsertaEmoticon(22)
    End Sub
    Private Sub Emoticon23ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon23ToolStripMenuItem.Click
        InsertaEmoticon(23)
    End Sub
    Private Sub Emoticon24ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Emoticon24ToolStripMenuItem.Click
        InsertaEmoticon(24)
    End Sub
#End Region

#Region "Components del FORMULARI"
#End Region

End Class
