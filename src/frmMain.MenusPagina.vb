' Builds the main window and handles its page, print and view menus. The constructor calls `Main`,
' shows or hides the user-files menu item, fills the styles menu and sets up two tooltips. The
' next/previous theory-page commands share one path: they save an exam in progress, record the
' visit in the `MatHistorial` history array, and load the page's HTML from `GetAccessData` into
' `ctrlWEB`. The print, preview, setup, refresh and stop items pass straight to `ctrlWEB`, and
' full screen saves and restores the window layout through form fields. Almost every step sits in
' a Try with an empty Catch, so a failure is silently ignored and the following step still runs.
Imports System.Net.Sockets
Imports System.Deployment.Application
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' `InitializeComponent` must run before the menu items and tooltips below are touched. Each
    ''' later step has its own Try, so an exception in `Main` does not stop the menu and tooltip
    ''' setup.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Llamada requerida por el Diseñador.
        InitializeComponent()

        Try
            Main()
        Catch eOuter As Exception
        End Try

        Try

            ' When `VersionUsers` is 0, the item and its separator are hidden together, so no
            ' separator is left standing on its own in the menu.
            If VersionUsers = 0 Then
                Me.ArchivosDeLosUsuariosToolStripMenuItem.Visible = False
                Me.ToolStripSeparator32.Visible = False
            Else
                Me.ArchivosDeLosUsuariosToolStripMenuItem.Visible = True
                Me.ToolStripSeparator32.Visible = True

            End If

        Catch eOuter As Exception
        End Try

        Try
            FillMenuEstils()
        Catch eOuter As Exception
        End Try

        Try
            ' The delays are in milliseconds: the tip appears after 1 s, stays for 5 s, and takes
            ' 0.5 s to reappear when moving between controls. `ShowAlways` lets it show while the
            ' form is inactive.
            ToolTip1.AutoPopDelay = 5000
            ToolTip1.InitialDelay = 1000
            ToolTip1.ReshowDelay = 500
            ToolTip1.ShowAlways = True
            ToolTip1.ToolTipTitle = My.Resources.Tip07
            ToolTip1.SetToolTip(Me.StatusStrip1, My.Resources.Tip03)


            ' This tip stays up for 20 s because its text joins two resource strings on two lines.
            ToolTip2.AutoPopDelay = 20000
            ToolTip2.InitialDelay = 1000
            ToolTip2.ReshowDelay = 5000
            ToolTip2.ShowAlways = True
            ToolTip2.ToolTipTitle = My.Resources.Tip08
            ToolTip2.SetToolTip(Me.MenuStrip1, My.Resources.Tip01 & vbNewLine & My.Resources.Tip02)
        Catch e As Exception
        End Try


    End Sub
    Private Sub SiguienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SiguienteToolStripMenuItem.Click
        Pagina_Siguiente_Teoria()
    End Sub
    ''' <summary>
    ''' Goes to the page held in `IndexPagSeg`, records it in history and shows its HTML. Any target
    ''' outside the valid range sends the user to the index instead.
    ''' </summary>
    Private Sub Pagina_Siguiente_Teoria()
        Dim i As Integer = 0
        Dim StrTmp As String

        ' The browsers are recreated before any check. A failure here is ignored, and navigation
        ' still proceeds.
        Try
            TornaCrear_WebBrowsers()
        Catch err As Exception
        End Try

        Try
            ' Only a target from 1 to `NumPagTeo` is accepted. For example, `IndexPagSeg` = 0 or
            ' `NumPagTeo` + 1 falls through to `Visita_Index`.
            If IndexPagSeg <> 0 And IndexPagSeg > 0 And IndexPagSeg <= NumPagTeo Then
                ' The exam is saved only when both flags are 1. `DinsExamenEnCurso` is then always
                ' cleared, because the user is leaving the page.
                If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then
                    Guarda_ExamenEnCurso()
                End If
                DinsExamenEnCurso = 0

                IndexPagAct = IndexPagSeg

                Try
                    ' `IndexPagHis` points at the current history entry, and type 1 marks a theory
                    ' page. A new entry is added only when it differs from the current one, so
                    ' revisiting the same page adds no duplicate.
                    If IndexPagHis < MaxPagHis Then
                        If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> IndexPagAct Then
                            IndexPagHis = IndexPagHis + 1
                            NumPagHis = IndexPagHis
                            MatHistorial(IndexPagHis).TipusPag = 1
                            MatHistorial(IndexPagHis).NumPag = IndexPagAct
                            ' Zeroing every entry after the new one discards the forward history.
                            ' For example, with `IndexPagHis` = 3 after stepping back, the new
                            ' page is written to entry 4 and entries 5 through `MaxPagHis` are
                            ' cleared.
                            For i = (IndexPagHis + 1) To MaxPagHis
                                MatHistorial(i).TipusPag = 0
                                MatHistorial(i).NumPag = 0
                            Next
                        End If
                    Else
                        ' When the history is full, entries 1 to 99 each take the value of the
                        ' next entry. This drops the oldest entry, and the new page is then
                        ' written at `MaxPagHis`; for example, old entry 2 becomes entry 1.
                        If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> IndexPagAct Then
                            For i = 1 To 99
                                MatHistorial(i).TipusPag = MatHistorial(i + 1).TipusPag
                                MatHistorial(i).NumPag = MatHistorial(i + 1).NumPag
                            Next
                            NumPagHis = MaxPagHis
                            IndexPagHis = NumPagHis
                            MatHistorial(IndexPagHis).TipusPag = 1
                            MatHistorial(IndexPagHis).NumPag = IndexPagAct
                        End If
                    End If
                Catch err As Exception
                End Try

                ' If `GetAccessData` returns an empty string, the browser keeps its old page even
                ' though `IndexPagAct` and the history have already changed.
                StrTmp = GetAccessData(IndexPagAct)

                If StrTmp <> "" Then
                    Me.ctrlWEB.DocumentText = StrTmp
                    ' After the new document is set, the large chat layout is applied again when
                    ' both chat flags are 1.
                    If ChatGrande = 1 And ModeChat = 1 Then
                        Call PosaChatGrande()
                    End If
                End If

            Else
                Visita_Index()
            End If
        Catch err As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as `Pagina_Siguiente_Teoria` but uses `IndexPagAnt`. Going back therefore pushes
    ''' a new history entry rather than moving `IndexPagHis` down.
    ''' </summary>
    Private Sub Pagina_Anterior_Teoria()
        Dim i As Integer = 0
        Dim StrTmp As String

        Try
            TornaCrear_WebBrowsers()
        Catch err As Exception
        End Try

        Try
            If IndexPagAnt <> 0 And IndexPagAnt > 0 And IndexPagAnt <= NumPagTeo Then
                If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then
                    Guarda_ExamenEnCurso()
                End If
                DinsExamenEnCurso = 0

                IndexPagAct = IndexPagAnt

                Try
                    If IndexPagHis < MaxPagHis Then
                        If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> IndexPagAct Then
                            IndexPagHis = IndexPagHis + 1
                            NumPagHis = IndexPagHis
                            MatHistorial(IndexPagHis).TipusPag = 1
                            MatHistorial(IndexPagHis).NumPag = IndexPagAct
                            For i = (IndexPagHis + 1) To MaxPagHis
                                MatHistorial(i).TipusPag = 0
                                MatHistorial(i).NumPag = 0
                            Next
                        End If
                    Else
                        If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> IndexPagAct Then
                            For i = 1 To 99
                                MatHistorial(i).TipusPag = MatHistorial(i + 1).TipusPag
                                MatHistorial(i).NumPag = MatHistorial(i + 1).NumPag
                            Next
                            NumPagHis = MaxPagHis
                            IndexPagHis = NumPagHis
                            MatHistorial(IndexPagHis).TipusPag = 1
                            MatHistorial(IndexPagHis).NumPag = IndexPagAct
                        End If
                    End If
                Catch err As Exception
                End Try

                StrTmp = GetAccessData(IndexPagAct)

                If StrTmp <> "" Then
                    Me.ctrlWEB.DocumentText = StrTmp
                    If ChatGrande = 1 And ModeChat = 1 Then
                        Call PosaChatGrande()
                    End If
                End If

            Else
                Visita_Index()
            End If
        Catch err As Exception
        End Try
    End Sub

    Private Sub AnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnteriorToolStripMenuItem.Click
        Pagina_Anterior_Teoria()
    End Sub
    ''' <summary>
    ''' The print, preview and page-setup items open the `WebBrowser` control's built-in dialogs for
    ''' the current document.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        Try
            Me.ctrlWEB.ShowPrintDialog()
        Catch err As Exception
        End Try
    End Sub
    Private Sub VistaPreviaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreviaToolStripMenuItem.Click
        Try
            Me.ctrlWEB.ShowPrintPreviewDialog()
        Catch err As Exception
        End Try
    End Sub
    Private Sub ConfigurarPáginaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarPáginaToolStripMenuItem.Click
        Try
            Me.ctrlWEB.ShowPageSetupDialog()
        Catch err As Exception
        End Try
    End Sub
    ''' <summary>
    ''' `Refresh` reloads the document shown in `ctrlWEB`; any error is ignored.
    ''' </summary>
    Private Sub ActualizarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarToolStripMenuItem.Click
        Try
            Me.ctrlWEB.Refresh()
        Catch err As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Both full-screen menu items call the same toggle.
    ''' </summary>
    Private Sub PantallaCompletaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaCompletaToolStripMenuItem.Click
        PosaFullScreen()
    End Sub
    Private Sub PaginaSiguienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaginaSiguienteToolStripMenuItem.Click
        Pagina_Siguiente_Teoria()
    End Sub
    Private Sub PantallaCompletaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaCompletaToolStripMenuItem1.Click
        PosaFullScreen()
    End Sub
    ''' <summary>
    ''' Switches on the `FullScreen` flag (0 or 1). On entry it saves position, size and a state
    ''' code (0 normal, 1 maximized, 2 anything else), then hides the menus, toolbar, panel and
    ''' status bar and removes the border.
    ''' </summary>
    Private Sub PosaFullScreen()
        Try
            If FullScreen = 0 Then
                MeTop = Me.Top
                MeLeft = Me.Left
                MeWidth = Me.Width
                MeHeight = Me.Height

                If Me.WindowState = FormWindowState.Normal Then
                    MeState = 0
                ElseIf Me.WindowState = FormWindowState.Maximized Then
                    MeState = 1
                Else
                    MeState = 2
                End If

                MenuStrip1.Visible = False
                ToolStrip1.Visible = False
                Panel1.Visible = False
                StatusStrip1.Visible = False
                PantallaCompletaToolStripMenuItem.Checked = True
                ChatToolStripMenuItem1.Enabled = False
                Me.FormBorderStyle = FormBorderStyle.None

                ' If the form is already maximized, it is set to Normal first. Setting Maximized
                ' again then makes a fresh maximize with the border removed.
                If Me.WindowState = FormWindowState.Maximized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                Me.WindowState = FormWindowState.Maximized

                ctrlWEB.Visible = True

                ' With all the bars hidden, the browser is stretched to the full client height.
                ctrlWEB.Height = Me.ClientSize.Height

                FullScreen = 1
            Else
                ' The saved layout is restored only when the stored width and height are both
                ' nonzero. State code 2 comes back as Minimized.
                If Me.MeWidth <> 0 And Me.MeHeight <> 0 Then
                    Me.Top = MeTop
                    Me.Left = MeLeft
                    Me.Width = MeWidth
                    Me.Height = MeHeight

                    If MeState = 0 Then
                        Me.WindowState = FormWindowState.Normal
                    ElseIf MeState = 1 Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Minimized
                    End If
                End If

                ToolStrip1.Visible = True
                MenuStrip1.Visible = True
                StatusStrip1.Visible = True
                ' `Panel1` and `ctrlWEB` are shown again only in chat mode, and a large chat keeps
                ' the browser hidden. Outside chat mode, `Panel1` stays hidden from full-screen
                ' entry.
                If ModeChat = 1 Then
                    Panel1.Visible = True
                    If ChatGrande = 0 Then
                        ctrlWEB.Visible = True
                    Else
                        ctrlWEB.Visible = False
                    End If
                End If

                PantallaCompletaToolStripMenuItem.Checked = False
                ChatToolStripMenuItem1.Enabled = True
                Me.FormBorderStyle = FormBorderStyle.Sizable

                FullScreen = 0

                ' `SituaControls` lays the controls out again now that the bars and border are
                ' back.
                Call SituaControls()

            End If
        Catch err As Exception
        End Try
    End Sub
    Private Sub PaginaAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaginaAnteriorToolStripMenuItem.Click
        Pagina_Anterior_Teoria()
    End Sub
    Private Sub ConfigurarPaginaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarPaginaToolStripMenuItem1.Click
        Try
            Me.ctrlWEB.ShowPageSetupDialog()
        Catch err As Exception
        End Try
    End Sub
    Private Sub ImprimirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem1.Click
        Try
            Me.ctrlWEB.ShowPrintDialog()
        Catch err As Exception
        End Try
    End Sub
    Private Sub VistaPreliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreliminarToolStripMenuItem.Click
        Try
            Me.ctrlWEB.ShowPrintPreviewDialog()
        Catch err As Exception
        End Try

    End Sub
    ''' <summary>
    ''' `Stop` stops the current load in `ctrlWEB`.
    ''' </summary>
    Private Sub DetenerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetenerToolStripMenuItem.Click
        Try
            Me.ctrlWEB.Stop()
        Catch err As Exception
        End Try
    End Sub
    Private Sub ActualizarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarToolStripMenuItem1.Click
        Try
            Me.ctrlWEB.Refresh()
        Catch err As Exception
        End Try
    End Sub
    Private Sub DetenerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetenerToolStripMenuItem1.Click
        Try
            Me.ctrlWEB.Stop()
        Catch err As Exception
        End Try
    End Sub
    Private Sub SalirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem1.Click
        SalirApp()
    End Sub
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        SalirApp()
    End Sub
    ''' <summary>
    ''' Both exit menu items end here. Closing the form is the only action taken.
    ''' </summary>
    Private Sub SalirApp()

        Me.Close()

    End Sub
End Class
