''' <summary>
''' Drives the shared main window through its menus, toolbar and link handler, then asserts on the
''' module globals it changes (current page, history, view flags, styles) and on the files it
''' writes. Every call runs on the harness UI thread through UI. A form that opens during a call is
''' either answered by the callback passed in or closed and recorded in Dialogs. All tests share one
''' window and one set of globals, so each test first sets the state it relies on, such as the
''' history counters, and puts back anything later tests read.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' Feeds a navigation straight to ctrlWEB_Navigating, bypassing the browser, and returns the
    ''' event args so callers can check Cancel.
    ''' </summary>
    Private Shared Function Enlace(ByVal f As frmMain, ByVal url As String) As WebBrowserNavigatingEventArgs
        Dim e As New WebBrowserNavigatingEventArgs(New Uri(url), "")
        Crida(f, "ctrlWEB_Navigating", f.ctrlWEB, e)
        Return e
    End Function

    <Fact>
    Public Sub NavegaInicioIndiceSiguienteAnteriorEHistorial()
        Dim f = Inicia()
        Dim pags As New List(Of Integer)
        UI(Sub()
               ' History is reset to one entry, so the trace does not depend on earlier tests.
               IndexPagHis = 1 : NumPagHis = 1
               ' Expected trace: Indice goes to 2, Adelante twice to 3 and 4, Atras to 3, Inicio
               ' to 1. History Back then gives 3 and 4, and Forward gives 3. The first five clicks
               ' each appended an entry, so NumPagHis is the starting entry plus five, 6.
               For Each b As ToolStripItem In {f.ToolStripButtonIndice, f.ToolStripButtonAdelante, f.ToolStripButtonAdelante, f.ToolStripButtonAtras, f.ToolStripButtonInicio, f.ToolStripButtonBack, f.ToolStripButtonBack, f.ToolStripButtonForward}
                   b.PerformClick() : pags.Add(IndexPagAct)
               Next
           End Sub)
        Assert.Equal({2, 3, 4, 3, 1, 3, 4, 3}, pags.ToArray())
        Assert.Equal(6, NumPagHis)
        ' Navigated rewrites the status label, here showing current page 3 out of NumPagTeo.
        UI(Sub() Crida(f, "ctrlWEB_Navigated", f.ctrlWEB, New WebBrowserNavigatedEventArgs(New Uri("about:blank"))))
        Assert.Equal("GarvaTia Física  (3/" & NumPagTeo & ")", f.LabStatus.Text)
    End Sub

    <Fact>
    Public Sub IrALaPaginaN()
        Dim f = Inicia()
        UI(Sub() f.InicioToolStripMenuItem1.PerformClick())
        ' The page-number dialog is answered by typing 7 into its text box and pressing its accept
        ' button.
        UI(Sub() f.PáginaNºXToolStripMenuItem.PerformClick(),
           Sub(d)
               d.Controls.OfType(Of TextBox)().First().Text = "7"
               CType(d.AcceptButton, Button).PerformClick()
           End Sub)
        ' The dialog's entry is dropped, so later tests that count Dialogs are unaffected.
        Dialogs.Clear()
        Assert.Equal(7, IndexPagAct)
    End Sub

    <Fact>
    Public Sub ConElHistorialLlenoSeDesplazaUnPuesto()
        Dim f = Inicia()
        ' Each of these four items opens a page, and each must shift a full history in the same
        ' way.
        For Each it As ToolStripMenuItem In {f.InicioToolStripMenuItem1, f.IndiceToolStripMenuItem, f.EnlacesÚtilesToolStripMenuItem, f.AcercaDeToolStripMenuItem}
            UI(Sub()
                   For i As Integer = 1 To 100
                       ' Entry i gets page 10 + (i Mod 20): entry 1 is 11, entry 2 is 12, entry 99
                       ' is 29 and entry 100 is 10.
                       MatHistorial(i).TipusPag = 1 : MatHistorial(i).NumPag = 10 + (i Mod 20)
                   Next
                   IndexPagHis = 100 : NumPagHis = 100
                   it.PerformClick()
               End Sub)
            ' After a one-place shift, entry k holds old entry k+1: entry 1 holds 12, entry 98
            ' holds 29 and entry 99 holds 10. The new page takes entry 100, and the index stays at
            ' 100.
            Assert.Equal(12, MatHistorial(1).NumPag)
            Assert.Equal(29, MatHistorial(98).NumPag)
            Assert.Equal(10, MatHistorial(99).NumPag)
            Assert.Equal(100, IndexPagHis)
        Next
    End Sub

    <Fact>
    Public Sub AlCargarElUsuarioElHistorialConservaLaPaginaActual()
        Dim f = Inicia()
        Dim url As String = "http://www.garvatia.com/cursos"
        UI(Sub()
               ' After the link ending in 7 is followed and the profile reloaded, Indice and then
               ' Back must come back to page 7, so reloading kept the history.
               Enlace(f, "http://www.valdavio_linkintern_valdavio.com/7")
               f.Carga_Valors_Usuari(UserActual)
               f.ToolStripButtonIndice.PerformClick()
               f.ToolStripButtonBack.PerformClick()
           End Sub)
        Assert.Equal(7, IndexPagAct)
        UI(Sub()
               ' After an outside address followed by a reload, history is a single entry of type
               ' 10 that holds that URL.
               Enlace(f, url)
               f.Carga_Valors_Usuari(UserActual)
           End Sub)
        Assert.Equal({10, 1, 1}, {MatHistorial(1).TipusPag, IndexPagHis, NumPagHis})
        Assert.Equal(url, MatHistorial(1).sURL)
    End Sub

    <Fact>
    Public Sub LosEnlacesCanceladosNoMuestranLaCarga()
        Dim f = Inicia()
        Dim n As Integer = STATNumExamenes
        Dim h As Integer = IndexPagHis
        UI(Sub() f.ToolStripStatusLabel1.Text = "")
        ' A link to an outside site is cancelled without adding to history or writing the loading
        ' text.
        Assert.True(UI(Function() Enlace(f, "https://www.example.org/")).Cancel)
        Assert.Equal(h, IndexPagHis)
        Assert.Equal("", f.ToolStripStatusLabel1.Text)
        Try
            ' The exam count is forced to at least 1 for this link, its prompt is answered "No",
            ' and the old count is put back in Finally.
            STATNumExamenes = Math.Max(n, 1)
            UI(Sub() Enlace(f, "http://www.valdavio_delexamen_valdavio.com/1"),
               Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "No").PerformClick())
        Finally
            STATNumExamenes = n
        End Try
        Assert.Contains(Global.SelveRen.My.Resources.Texte252, Dialogs.Last())
        Dialogs.Clear()
        Assert.Equal("", f.ToolStripStatusLabel1.Text)
    End Sub

    <Fact>
    Public Sub VersionParaImprimirSeAlternaYRecargaLaPagina()
        Dim f = Inicia()
        UI(Sub() f.InicioToolStripMenuItem1.PerformClick())
        UI(Sub() f.VersiónParaImprimirToolStripMenuItem.PerformClick())
        Assert.Equal(1, flagVersionImprimir)
        Assert.True(f.VersiónParaImprimirToolStripMenuItem.Checked)
        ' Spaces are removed, so the match does not depend on spacing in the generated HTML.
        Assert.Contains("display:inline;"">Cinemática", UI(Function() GetAccessData(IndexPagAct)).Replace(" ", ""))
        UI(Sub() f.VersiónParaImprimirToolStripMenuItem.PerformClick())
        Assert.Equal(0, flagVersionImprimir)
        Assert.False(f.VersiónParaImprimirToolStripMenuItem.Checked)
    End Sub

    <Fact>
    Public Sub PantallaCompletaYVuelta()
        Dim f = Inicia()
        UI(Sub() f.ToolStripButtonFullScreen.PerformClick())
        Assert.Equal(1, FullScreen)
        ' Full screen hides the menu, the toolbar and the status strip, and drops the border.
        Assert.False(UI(Function() f.MenuStrip1.Visible Or f.ToolStrip1.Visible Or f.StatusStrip1.Visible))
        Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
        Assert.True(f.PantallaCompletaToolStripMenuItem.Checked)
        ' The full screen item must also be in the browser's context menu.
        Assert.Contains(f.PantallaCompletaToolStripMenuItem, f.ctrlWEBContextMnuStrip1.Items.Cast(Of ToolStripItem)())
        UI(Sub() f.PantallaCompletaToolStripMenuItem.PerformClick())
        Assert.Equal(0, FullScreen)
        Assert.True(UI(Function() f.MenuStrip1.Visible And f.ToolStrip1.Visible And f.StatusStrip1.Visible))
        Assert.Equal(FormBorderStyle.Sizable, f.FormBorderStyle)
    End Sub

    <Fact>
    Public Sub PanelDelChatYChatGrande()
        Dim f = Inicia()
        UI(Sub() f.ToolStripButtonChat.PerformClick())
        Assert.Equal(1, ModeChat)
        Assert.True(UI(Function() f.Panel1.Visible And f.WebChat.Visible And f.ChatToolStripMenuItem.Checked))
        ' The chat panel starts right below the browser, and the Send button ends 5 pixels above
        ' the panel's inner bottom.
        Assert.Equal(f.ctrlWEB.Height, f.Panel1.Top)
        Assert.Equal(f.Panel1.ClientSize.Height - 5, f.btnSend.Bottom)
        UI(Sub() f.Size = New Drawing.Size(632, 480))
        ' At 632x480, the connect button, the user list and the Send button must each lie wholly
        ' inside the window's client area.
        Assert.True(UI(Function() {f.btnConnect, f.lstUsers, f.btnSend}.All(Function(c) f.ClientRectangle.Contains(f.RectangleToClient(c.RectangleToScreen(c.ClientRectangle))))))
        UI(Sub() f.PantallaGrandeToolStripMenuItem.PerformClick())
        Assert.Equal(1, ChatGrande)
        ' Big chat hides the browser and moves the panel to the top.
        Assert.False(UI(Function() f.ctrlWEB.Visible))
        Assert.Equal(0, f.Panel1.Top)
        ' Big chat is left before chat is closed, so the browser shows again.
        UI(Sub() f.PantallaGrandeToolStripMenuItem.PerformClick())
        UI(Sub() f.ChatToolStripMenuItem.PerformClick())
        Assert.Equal(0, ModeChat)
        Assert.False(UI(Function() f.Panel1.Visible))
        Assert.True(UI(Function() f.ctrlWEB.Visible))
    End Sub

    <Fact>
    Public Sub EstilosCombinadoAnteriorSiguienteYPorDefecto()
        Dim f = Inicia()
        ' The active stylesheet is read back from disk after every change.
        Dim activo = Function() File.ReadAllText((DirectoriDataUSR & "active.css").Replace("\", "/"))
        Dim estilo = Function(n As Integer) UI(Function() ReemplazarRutas(GetXEstils(n, VersioAccesible)))
        ' Combo index 2 selects style 3. The next-style item then goes 3 to 4 and wraps from 4 to
        ' 1, the previous-style item wraps from 1 to 4, and ToolStripMenuItem5 returns to 1.
        UI(Sub() f.ToolStripComboBox2.SelectedIndex = 2)
        Assert.Equal(estilo(3), activo())
        UI(Sub() f.EstiloPredefinidoToolStripMenuItem1.PerformClick())
        Assert.Equal(estilo(4), activo())
        UI(Sub() f.EstiloPredefinidoToolStripMenuItem1.PerformClick())
        Assert.Equal(estilo(1), activo())
        UI(Sub() f.EstiloPredefinidoToolStripMenuItem.PerformClick())
        Assert.Equal(estilo(4), activo())
        UI(Sub() f.ToolStripMenuItem5.PerformClick())
        Assert.Equal(estilo(1), activo())
        ' The last choice is also stored in the current profile.
        Assert.Equal(estilo(1), UI(Function() TornaEstilUsuari(MatUsuarios(UserActual - 1), VersioAccesible)))
    End Sub

    <Fact>
    Public Sub VersionAccesible()
        Dim f = Inicia()
        UI(Sub() f.VersiónAccesibleToolStripMenuItem.PerformClick())
        Try
            Assert.Equal(1, VersioAccesible)
            Assert.True(f.VersiónAccesibleToolStripMenuItem.Checked And f.VersiónAccesibleToolStripMenuItem1.Checked)
            Assert.True(UI(Function() TornaEstat_Accesible(MatUsuarios(UserActual - 1))))
            Assert.Equal(NomEstilsAcc(1), CStr(f.ToolStripComboBox2.Items(0)))
        Finally
            ' Accessible mode is switched off in Finally, so later tests see the normal style
            ' list.
            UI(Sub() f.VersiónAccesibleToolStripMenuItem1.PerformClick())
        End Try
        Assert.Equal(0, VersioAccesible)
        Assert.False(UI(Function() TornaEstat_Accesible(MatUsuarios(UserActual - 1))))
    End Sub

    <Fact>
    Public Sub OpcionesDeVerSeGuardanYSeMarcan()
        Dim f = Inicia()
        Dim items = {f.MostrarSóloLosApuntesToolStripMenuItem, f.NoMostrarControlesDeNavegaciónEnLasPáginasToolStripMenuItem, f.AbrirEnlacesWebEnUnaNuevaVentanaDelNavegadorToolStripMenuItem, f.VerApuntesToolStripMenuItem, f.DescripcionesParaInvidentesTotalesToolStripMenuItem}
        Dim flags = Function() {iMostrarSOLOApuntes, iNOMostrarMenusNavegacion, iExternalLinksinNewWin, iNOMostrarApuntes, DescripcionsTotalBlind}
        UI(Sub()
               ' Clicking all five leaves the first unchecked and the other four checked.
               For Each it In items : it.PerformClick() : Next
           End Sub)
        Assert.Equal({False, True, True, True, True}, items.Select(Function(it) it.Checked).ToArray())
        UI(Sub()
               ' The globals are set to other values before the profile is read back, so the
               ' values that come out are the ones the clicks saved.
               iNOMostrarApuntes = 0 : iMostrarSOLOApuntes = 1 : iNOMostrarMenusNavegacion = 0 : iExternalLinksinNewWin = 0 : DescripcionsTotalBlind = 0
               LlegirOpcionsVer(MatUsuarios(UserActual - 1))
           End Sub)
        Assert.Equal({0, 1, 1, 1, 1}, flags())
        UI(Sub()
               ' Clicking the last four again clears every flag and every check mark.
               For Each it In items.Skip(1) : it.PerformClick() : Next
           End Sub)
        Assert.Equal({0, 0, 0, 0, 0}, flags())
        Assert.All(items, Sub(it) Assert.False(it.Checked))
    End Sub

    <Fact>
    Public Sub SeleccionDeContenidosYSusEnlaces()
        Dim f = Inicia()
        UI(Sub() f.InicioToolStripMenuItem1.PerformClick())
        Dialogs.Clear()
        ' For the guest profile, the item stays on page 1 and shows one dialog.
        UI(Sub() f.SeleccionarElContenidoAMostrarToolStripMenuItem.PerformClick())
        Assert.Equal(1, IndexPagAct)
        Assert.Single(Dialogs)
        Dim usuarios = MatUsuarios, arxius = MatUsuariosFile, arxiu = ArxiuXML
        Try
            UI(Sub()
                   ' A second profile is created and made current; content selection then opens
                   ' page -7.
                   Nou_Usuari_v0("Alumna")
                   MatUsuarios = {usuarios(0), "Alumna"} : MatUsuariosFile = {arxius(0), "Alumna.xml"}
                   UserActual = 2 : ArxiuXML = DirectoriUsers & "Alumna.xml"
                   f.SeleccionarElContenidoAMostrarToolStripMenuItem.PerformClick()
               End Sub)
            Assert.Equal(-7, IndexPagAct)
            Assert.True(UI(Function() Enlace(f, "http://www.valdavio_selcontenthideall_valdavio.com/")).Cancel)
            UI(Sub()
                   ' The flags are cleared in memory and the profile reread, which shows the
                   ' hide-all link saved Ocultar = 1 for items 0 to 64.
                   For i As Integer = 0 To 64 : SelContent(i).Ocultar = 0 : Next
                   LlegirOpcionsSelContent("Alumna")
               End Sub)
            Assert.All(SelContent.Take(65), Sub(c) Assert.Equal(1, c.Ocultar))
            Assert.True(UI(Function() Enlace(f, "http://www.valdavio_aplicaselcontent_valdavio.com/")).Cancel)
            Assert.Equal(-7, IndexPagAct)
            Assert.Single(Dialogs)
        Finally
            UI(Sub()
                   ' The guest profile and the content flags are restored for later tests.
                   UserActual = 1 : MatUsuarios = usuarios : MatUsuariosFile = arxius : ArxiuXML = arxiu
                   Inicia_SelContent()
               End Sub)
            Dialogs.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub CreditosBuscarEnLaRedYDudas()
        Dim f = Inicia()
        UI(Sub() f.DudasSobreLaTeoríaToolStripMenuItem.PerformClick())
        Assert.Equal(-6, IndexPagAct)
        UI(Sub() f.AcercaDeToolStripMenuItem.PerformClick())
        ' The about page is history type 6, and the links page is type 8 with page -4.
        Assert.Equal(6, MatHistorial(IndexPagHis).TipusPag)
        UI(Sub() f.EnlacesÚtilesToolStripMenuItem.PerformClick())
        Assert.Equal(8, MatHistorial(IndexPagHis).TipusPag)
        Assert.Equal(-4, IndexPagAct)
        Dim h As Integer = IndexPagHis
        UI(Sub() f.ToolStripButtonBack.PerformClick())
        ' Back moves the index down one place without shortening history, and Forward moves it
        ' back.
        Assert.Equal({6, h - 1, h}, {MatHistorial(IndexPagHis).TipusPag, IndexPagHis, NumPagHis})
        UI(Sub() f.ToolStripButtonForward.PerformClick())
        Assert.Equal({8, h, h}, {MatHistorial(IndexPagHis).TipusPag, IndexPagHis, NumPagHis})
        Assert.NotEqual("", UI(Function() GetConfigOtros(11)))
    End Sub

    <Fact>
    Public Sub SalirGuardaTamanoYOpciones()
        Dim f = Inicia()
        ' Closing is cancelled so the shared window stays open, while the exit path still saves
        ' size and options.
        Dim cancela As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        UI(Sub()
               f.WindowState = FormWindowState.Normal
               f.Size = New Drawing.Size(700, 500)
               AddHandler f.FormClosing, cancela
               f.SalirToolStripMenuItem.PerformClick()
               RemoveHandler f.FormClosing, cancela
           End Sub)
        Assert.Equal(700, Global.SelveRen.My.MySettings.Default.Anchura)
        Assert.Equal(500, Global.SelveRen.My.MySettings.Default.Altura)
        Assert.Equal("no", Global.SelveRen.My.MySettings.Default.Maximitzat)
        Dim m, l, t, w, h As Integer
        ' The size is also stored in the current profile.
        UI(Sub() LlegirMidaMainForm(MatUsuarios(UserActual - 1), m, l, t, w, h))
        Assert.Equal({700, 500}, {w, h})
        Assert.Contains("<eula>", File.ReadAllText(ConfigXML.Replace("\", "/")))
    End Sub
End Class
