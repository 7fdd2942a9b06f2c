Imports SelveRen

''' <summary>Notes editor (frmApuntes), its dialogs and the CSS style editors.</summary>
Public Class ApuntesTests
    Implements IDisposable

    ''' <summary>
    ''' Name of the current user. UserActual counts from 1, so user 1 is element 0 of MatUsuarios.
    ''' The profile readers in the tests take this name to read back what the dialogs stored.
    ''' </summary>
    Private Shared ReadOnly Property Usuari As String
        Get
            Return MatUsuarios(UserActual - 1)
        End Get
    End Property

    ''' <summary>
    ''' xUnit creates a new instance for each test and disposes it afterwards. Clearing the shared
    ''' Dialogs list here limits each test's Dialogs assertions to the messages of that test. The
    ''' clear is done under a lock on the list itself.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SyncLock Dialogs
            Dialogs.Clear()
        End SyncLock
    End Sub

    ''' <summary>A dialog of type T gets the action; any other form (message boxes) is answered
    ''' with its accept button, typing the text first when there is a text box (InputBox) or a
    ''' file name box (Mono's file dialog).
    ''' The answer is posted, so the watcher also sees a dialog that the answer opens.</summary>
    Private Shared Function Amb(Of T As Form)(ByVal accio As Action(Of T), Optional ByVal texto As String = Nothing) As Action(Of Form)
        ' Returns a handler instead of running anything. The type test looks at the runtime form,
        ' so with T = frmInsertarIMG the dialog itself gets accio. A message box or file dialog
        ' that it opens in turn falls to Accepta with texto, which is how InsertarImagenDelDisco
        ' types its PNG path.
        Return Sub(f)
                   If TypeOf f Is T Then
                       ' BeginInvoke defers accio until the form's message loop runs, so it acts
                       ' on a form that is already shown. The handler itself returns at once
                       ' instead of running inside the modal ShowDialog call.
                       f.BeginInvoke(New MethodInvoker(Sub() accio(CType(f, T))))
                   Else
                       Accepta(f, texto)
                   End If
               End Sub
    End Function

    Private Shared Sub Accepta(ByVal f As Form, Optional ByVal texto As String = Nothing)
        f.BeginInvoke(New MethodInvoker(Sub()
                                            ' The first TextBox wins, and an editable ComboBox
                                            ' (DropDown style) is used only when there is no
                                            ' TextBox, since a DropDownList box takes no free
                                            ' text. The CType to Control gives both operands of
                                            ' the two-argument If one type; that If returns the
                                            ' second operand when the first is Nothing.
                                            Dim caixa As Control = If(CType(f.Controls.OfType(Of TextBox)().FirstOrDefault(), Control), f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown))
                                            If texto IsNot Nothing AndAlso caixa IsNot Nothing Then caixa.Text = texto
                                            ' A form without an accept button is closed, which
                                            ' leaves a ShowDialog caller with DialogResult.Cancel.
                                            If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                                        End Sub))
    End Sub

    ''' <summary>The notes editor of page 3, open (modeless) as the default instance the find
    ''' and replace windows work on.</summary>
    Private Shared Function Editor() As frmApuntes
        ' The handler closes any form other than frmApuntes that is passed to it while the editor
        ' is being fetched or opened.
        Return UI(Function()
                      ' This is the My.Forms default instance, so every call returns the same
                      ' object until it is closed or disposed. That lets Edita, the find tests and
                      ' the replace tests work on one editor.
                      Dim a As frmApuntes = Global.SelveRen.My.MyProject.Forms.frmApuntes
                      If Not a.Visible Then
                          ' The page and user are set only when the editor is not yet visible, so
                          ' a test that reuses an open editor keeps the page it was opened on.
                          IndexPagAct = 3 : ApuntesDefaultUser = 1
                          a.Show()
                      End If
                      Return a
                  End Function, Sub(f) If Not TypeOf f Is frmApuntes Then f.Close())
    End Function

    ''' <summary>Puts text in the editor, selects part of it, runs the job and returns the text
    ''' (less the line feeds that Mono's RTF recolouring appends).</summary>
    Private Shared Function Edita(ByVal text As String, ByVal selIni As Integer, ByVal selLon As Integer, ByVal accio As Action(Of frmApuntes), Optional ByVal dialeg As Action(Of Form) = Nothing) As String
        ' Editor makes its own UI call, so it is called outside the lambda; the two UI calls below
        ' then capture the editor it returns.
        Dim a As frmApuntes = Editor()
        ' Without a dialog handler, each form the job opens is answered by Accepta with no text.
        UI(Sub()
               a.txtCodi.Text = text
               ' The job gets the selection a user's drag would leave: Edita("abc", 1, 2, …)
               ' selects "bc".
               a.txtCodi.Select(selIni, selLon)
               accio(a)
           End Sub, If(dialeg, New Action(Of Form)(Sub(f) Accepta(f))))
        ' The text is read in a separate UI call, after the job and its dialogs have finished.
        ' TrimEnd(ChrW(10)) removes only trailing LFs, so CRs and line feeds inside the text are
        ' kept.
        Return UI(Function() a.txtCodi.Text).TrimEnd(ChrW(10))
    End Function

    Private Shared Sub Tanca()
        UI(Sub()
               ' ToArray copies the list first, because closing a form removes it from OpenForms
               ' while the loop would still be walking it. Any form that appears during the close
               ' is answered by Accepta.
               For Each f As frmApuntes In Application.OpenForms.OfType(Of frmApuntes)().ToArray()
                   f.Close()
               Next
           End Sub, AddressOf Accepta)
    End Sub

    Private Shared Function Png(ByVal carpeta As String, ByVal nom As String) As String
        ' Backslashes become slashes because on Linux under Mono a backslash is an ordinary file
        ' name character.
        Dim ruta As String = (carpeta & nom).Replace("\", "/")
        ' The 4×3 size is what ArchivosDelUsuario later finds as width="4" height="3" in the
        ' inserted tag.
        Using b As New Drawing.Bitmap(4, 3)
            b.Save(ruta, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return ruta
    End Function

    ' ---------- open, edit, save and delete the note of a theory page ----------

    <Fact>
    Public Sub NotaDeUnaPagina_AbrirEditarGuardarYBorrar()
        ' Inicia and Tanca run first so that the menu opens a fresh frmApuntes, not an instance
        ' another test left open.
        Inicia()
        Tanca()
        UI(Sub()
               IndexPagAct = 4 : ApuntesDefaultUser = 1
               Ventana.IntroducirApunteToolStripMenuItem1.PerformClick()
           End Sub, Amb(Of frmApuntes)(Sub(ap)
                                           ap.txtCodi.Text = "<p>Mi nota</p>"
                                           ap.btnAceptar.PerformClick()
                                       End Sub))
        ' Aceptar stored the note: it comes back from Mostrar_Apunte for user and page 4.
        Assert.Equal("<p>Mi nota</p>", Mostrar_Apunte(Usuari, 4))
        Dim abierta As String = Nothing
        UI(Sub() Ventana.IntroducirApunteToolStripMenuItem1.PerformClick(),
           Amb(Of frmApuntes)(Sub(ap)
                                  ' Reopening the editor shows the stored note. The check uses
                                  ' Contains because the editor text may carry extra line feeds.
                                  abierta = ap.txtCodi.Text
                                  ' Cancelling closes this second opening without saving again.
                                  ap.btnCancel.PerformClick()
                              End Sub))
        Assert.Contains("Mi nota", abierta)
        ' Deleting may bring up a confirmation, which Accepta answers with its accept button; the
        ' note then reads as empty.
        UI(Sub() Ventana.BorrarApunteToolStripMenuItem.PerformClick(), AddressOf Accepta)
        Assert.Equal("", Mostrar_Apunte(Usuari, 4))
    End Sub

    ' ---------- insert through each dialog ----------

    <Fact>
    Public Sub InsertarImagenDelDisco()
        Inicia()
        Dim ruta As String = Png(DirectoriTemp, "disco.png")
        Dim t = Edita("", 0, 0, Sub(a) a.ImageToolStripMenuItem.PerformClick(),
                      Amb(Of frmInsertarIMG)(Sub(d)
                                                 ' Button1 opens the file dialog, which Amb passes to
                                                 ' Accepta so that ruta is typed in.
                                                 d.Button1.PerformClick()
                                                 ' The angle brackets in the alt text are stripped
                                                 ' before the tag is written, as the expected
                                                 ' alt="alt" shows.
                                                 d.TextBox3.Text = "alt<>"
                                                 d.btnOK.PerformClick()
                                             End Sub, ruta))
        ' The src is the path exactly as given and is followed by a space and the other
        ' attributes.
        Assert.StartsWith("<img src=""" & ruta & """ ", t)
        Assert.Contains("alt=""alt""", t)
    End Sub

    ''' <summary>
    ''' Each row gives the menu to use and the src the dialog must write, with the program-path
    ''' placeholder ($rutaimgapp$ and so on) left unexpanded.
    ''' </summary>
    <Theory>
    <InlineData("imagen", "$rutaimgapp$trayectoria.gif")>
    <InlineData("problema", "$rutaimgprob$prob01.gif")>
    <InlineData("ecuacion", "$rutaecuacionesapp$ecuacion01.gif")>
    <InlineData("formula", "$rutaformulasapp$formula01.gif")>
    Public Sub InsertarImagenEcuacionYFormulaDelPrograma(ByVal que As String, ByVal src As String)
        Inicia()
        ' The file name after the last "$" is the list item to pick: "$rutaimgprob$prob01.gif"
        ' gives "prob01.gif".
        Dim nom As String = src.Substring(src.LastIndexOf("$") + 1)
        Dim t = Edita("sel", 0, 3, Sub(a)
                                       Select Case que
                                           Case "imagen" : a.InsertarUnaImagenDelProgramaToolStripMenuItem1.PerformClick()
                                           Case "problema" : a.InsertarUnaImagenDeLosProblemasToolStripMenuItem.PerformClick()
                                           Case "ecuacion" : a.InsertarUnaEcuaciónDelProgramaToolStripMenuItem.PerformClick()
                                           Case Else : a.InsertarUnaFórmulaDelProgramaToolStripMenuItem.PerformClick()
                                       End Select
                                   End Sub,
                      Amb(Of frmInsertarIMGApp)(Sub(d)
                                                    d.ListBox1.SelectedItem = nom
                                                    d.TextBox4.Text = "t"
                                                    d.Button1.PerformClick()
                                                End Sub))
        Dim tag As String = "<img src=""" & src & """ width=""120"" height=""80"" alt="""" title=""t"" align="""" border="""">"
        ' Image and problem inserts replace the selected "sel", while equation and formula inserts
        ' keep it and add the tag after it. With que = "ecuacion" the expected text is "sel"
        ' followed by the tag.
        Assert.Equal(If(que = "imagen" Or que = "problema", tag, "sel" & tag), t)
    End Sub

    <Fact>
    Public Sub InsertarImagenDelPrograma_CancelarNoInsertaNada()
        Inicia()
        Dim t = Edita("abc", 1, 1, Sub(a) a.InsertarUnaImagenDelProgramaToolStripMenuItem1.PerformClick(),
                      Amb(Of frmInsertarIMGApp)(Sub(d) d.Button2.PerformClick()))
        Assert.Equal("abc", t)
    End Sub

    <Fact>
    Public Sub InsertarEnlace()
        Inicia()
        ' Selection (4, 3) is "web" in "ver web", so only that word goes inside the anchor.
        Dim t = Edita("ver web", 4, 3, Sub(a) a.EnlaceToolStripMenuItem1.PerformClick(),
                      Amb(Of frmInsertarLink)(Sub(d)
                                                  d.txtHref.Text = "http://ejemplo.es/"
                                                  d.ComboTarget.SelectedItem = "_blank"
                                                  d.Button1.PerformClick()
                                              End Sub))
        Assert.Equal("ver <a href='http://ejemplo.es/' target='_blank'>web</a>", t)
        ' Cancelling with Button2 leaves the selected single character untouched.
        Assert.Equal("x", Edita("x", 0, 1, Sub(a) a.EnlaceToolStripMenuItem1.PerformClick(),
                                Amb(Of frmInsertarLink)(Sub(d) d.Button2.PerformClick())))
    End Sub

    <Fact>
    Public Sub InsertarEnlaceAOtraPaginaDeTeoria()
        Inicia()
        ' No form type is named, so every form is answered by Accepta typing "7", the target page
        ' number, into its text box.
        Dim t = Edita("", 0, 0, Sub(a) a.InsertarUnEnlaceAOtraPáginaToolStripMenuItem1.PerformClick(), Sub(f) Accepta(f, "7"))
        ' The page link keeps the $LinktoPage$ placeholder followed by the number typed.
        Assert.Contains("<a href='$LinktoPage$7'>", t)
    End Sub

    <Fact>
    Public Sub InsertarLineaHorizontal()
        Inicia()
        Dim t = Edita("", 0, 0, Sub(a) a.LíneaHorizontalHRToolStripMenuItem.PerformClick(),
                      Amb(Of frmHR)(Sub(d)
                                        ' Width index 5 becomes width='50%' and align index 1
                                        ' becomes align='left', going by the expected tag.
                                        d.ComboAncho.SelectedIndex = 5
                                        d.NumSize.Value = 2
                                        d.ComboAlign.SelectedIndex = 1
                                        d.CheckNoShade.Checked = True
                                        d.cmdAceptar.PerformClick()
                                    End Sub))
        Assert.Equal("<hr width='50%' size='2' align='left' noshade>", t)
    End Sub

    <Fact>
    Public Sub InsertarTablaMarqueeParrafoSombraCajaYAudioVideo()
        Inicia()
        ' Each Edita call is a separate edit; only the start of the table markup is checked.
        Assert.StartsWith("<table", Edita("", 0, 0, Sub(a) a.InsertarTablaToolStripMenuItem.PerformClick(), Amb(Of frmInsertarTabla)(Sub(d) d.cmdAceptar.PerformClick())))
        ' The marquee wraps the selected "m" with the width typed.
        Assert.Equal("<marquee width='200'>m</marquee>", Edita("m", 0, 1, Sub(a) a.MarqueeToolStripMenuItem1.PerformClick(),
                                                                 Amb(Of frmMarquee)(Sub(d)
                                                                                        d.txtWidth.Text = "200"
                                                                                        d.Button1.PerformClick()
                                                                                    End Sub)))
        Assert.Contains("class='xcss1'", Edita("p", 0, 1, Sub(a) a.PárrafoToolStripMenuItem.PerformClick(), Amb(Of frmParrafo)(Sub(d) d.Button1.PerformClick())))
        Assert.Contains("Shadow(", Edita("s", 0, 1, Sub(a) a.SombraToolStripMenuItem1.PerformClick(), Amb(Of frmSombra)(Sub(d) d.Button1.PerformClick())))
        Assert.Contains("cajaround1", Edita("c", 0, 1, Sub(a) a.CajaRedondeadaToolStripMenuItem.PerformClick(), Amb(Of frmCajaRedondeada)(Sub(d) d.Button1.PerformClick())))
        ' The comparison ignores case, so the object tag may be written in any case.
        Assert.Contains("<OBJECT", Edita("", 0, 0, Sub(a) a.ToolStripMenuItem4.PerformClick(), Amb(Of frmAddAudioVideo)(Sub(d) d.btnAccept.PerformClick())), StringComparison.OrdinalIgnoreCase)
    End Sub

    <Fact>
    Public Sub InsertarEstiloCSSDelEditorDeEstilos()
        Inicia()
        ' Leaving the style editor with Salir is enough to insert the style.
        Dim t = Edita("e", 0, 1, Sub(a) a.EstiloCSSToolStripMenuItem1.PerformClick(),
                      Amb(Of frmEditorEstilosCSS)(Sub(d) d.cmdSortir.PerformClick()))
        ' The style block comes first and defines class xcss1; then the selection is wrapped in a
        ' div of that class.
        Assert.Contains("<style type='text/css'>" & vbCrLf & ".xcss1 {", t)
        Assert.Contains("<div class='xcss1'>e</div>", t)
    End Sub

    ' ---------- find and replace ----------

    <Fact>
    Public Sub BuscarYReemplazar()
        Inicia()
        ' Fetched first so that a is the same default instance that Edita writes into.
        Dim a As frmApuntes = Editor()
        Edita("uno dos Uno", 0, 0, Sub(x) x.BuscarToolStripMenuItem.PerformClick())
        ' Last takes the newest find window, in case an older one is still open.
        Dim b As frmBuscar = UI(Function() Application.OpenForms.OfType(Of frmBuscar)().Last())
        UI(Sub()
               b.txtTexto.Text = "uno"
               b.btnBuscar.PerformClick()
           End Sub)
        ' Without match case, "uno" is first found at index 0 of "uno dos Uno".
        Assert.Equal(0, UI(Function() a.txtCodi.SelectionStart))
        UI(Sub() b.btnBuscarSig.PerformClick())
        ' Find next moves to "Uno" at index 8, since "uno dos " is eight characters.
        Assert.Equal(8, UI(Function() a.txtCodi.SelectionStart))
        UI(Sub()
               ' With match case the search runs again; then "tres", which is absent, raises a
               ' not-found box. Accepta answers that box, and its text must turn up in Dialogs.
               b.chkMayMin.Checked = True
               b.btnBuscar.PerformClick()
               b.txtTexto.Text = "tres"
               b.btnBuscar.PerformClick()
               b.Close()
           End Sub, AddressOf Accepta)
        Assert.Contains(Dialogs, Function(d) d.Contains("No se encuentra el texto 'tres'"))
        UI(Sub() a.ReemplazarToolStripMenuItem.PerformClick())
        UI(Sub()
               Dim r As frmReemplaza = Application.OpenForms.OfType(Of frmReemplaza)().Last()
               r.txtTexto.Text = "dos"
               r.txTextoNuevo.Text = "2"
               r.btnReemplazarTodo.PerformClick()
               r.Close()
           End Sub)
        ' Replace all turns "dos" into "2". Contains is used because the text may end with line
        ' feeds.
        Assert.Contains("uno 2 Uno", UI(Function() a.txtCodi.Text))
    End Sub

    ' ---------- wrap the selection, snippet menus and templates from config.dat ----------

    <Fact>
    Public Sub EnvolverSeleccionEnTags()
        Inicia()
        ' In "abc", selection (1, 2) is "bc", which is wrapped in b tags.
        Assert.Equal("a<b>bc</b>", Edita("abc", 1, 2, Sub(a) a.NegritaToolStripMenuItem.PerformClick()))
        Assert.Equal("<ruby><rb>v</rb><rt><FONT FACE=""Symbol"">&#174;</FONT></rt></ruby>", Edita("v", 0, 1, Sub(a) a.ToolStripButtonVector.PerformClick()))
        ' Crida is given the handler's name, its sender and right-button event args, which
        ' PerformClick cannot supply. The right button yields the other markup asserted here, with
        ' b in place of rb.
        Assert.Equal("<ruby><b>v</b><rt><FONT FACE=""Symbol"">&#174;</FONT></ruby>",
                     Edita("v", 0, 1, Sub(a) Crida(a, "ToolStripButtonVector_MouseDown", a.ToolStripButtonVector, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))))
    End Sub

    <Fact>
    Public Sub FragmentosYPlantillasDeConfig()
        Inicia()
        Assert.Contains("&nbsp;", Edita("", 0, 0, Sub(a) a.EspacioEnBlancoToolStripMenuItem.PerformClick()))
        ' GetEstilosTeoria is found by reflection on the modAccess module and invoked with 1. The
        ' title snippet must contain its trimmed result.
        Assert.Contains(Trim(Modul("modAccess").GetMethod("GetEstilosTeoria").Invoke(Nothing, {1})), Edita("", 0, 0, Sub(a) a.TítuloToolStripMenuItem.PerformClick()))
        Dim tip As String = Edita("", 0, 0, Sub(a) a.ToolTipToolStripMenuItem.PerformClick())
        Assert.Contains("mToolTip1", tip)
        Assert.DoesNotContain("cdNum", tip)
        Assert.Contains("CSSEcuacion01", Edita("", 0, 0, Sub(a) a.NormalToolStripMenuItem.PerformClick()))
        Dim test As String = Edita("", 0, 0, Sub(a) a.OpcionesToolStripMenuItem.PerformClick())
        ' Only checks that the test template is a non-trivial text and carries no idXX.
        Assert.True(test.Length > 10)
        Assert.DoesNotContain("idXX", test)
    End Sub

    ' ---------- user files: add, list, insert, remove ----------

    <Fact>
    Public Sub ArchivosDelUsuario()
        Inicia()
        Dim ruta As String = Png(DirectoriTemp, "mio.png")
        Dim a As frmApuntes = Editor()
        ' Button1 opens the file dialog, answered by Accepta with ruta; btnOK then adds the file
        ' to this user.
        Edita("", 0, 0, Sub(x) x.AñadirUnArchivoAEsteUsuarioToolStripMenuItem1.PerformClick(),
              Amb(Of frmInsertarIMG)(Sub(d)
                                         d.Button1.PerformClick()
                                         d.btnOK.PerformClick()
                                     End Sub, ruta))
        Dim n As Integer = NumInsertARX
        ' num is the 1-based position of mio.png in the list, or 0 when it is absent, hence the
        ' range check from 1 to n.
        Dim num As Integer = Array.IndexOf(NomsInsertARX, "mio.png") + 1
        Assert.InRange(num, 1, n)
        ' Adding copies the file into the user's image folder.
        Assert.True(File.Exists((DirectoriIMGUser & "mio.png").Replace("\", "/")))
        Dim pagina As String = Listar_IMGUser(Usuari, 0)
        ' enlace(que) takes the first href holding que, "arx", num and "_". For "insertar" with
        ' num 3 it matches an href containing "insertararx3_".
        Dim enlace = Function(que As String) Text.RegularExpressions.Regex.Match(pagina, "href='([^']*" & que & "arx" & num & "_[^']*)'").Groups(1).Value
        ' nav calls the preview's Navigating handler directly with the URL, as a click on that
        ' link in the listing would.
        Dim nav = Sub(url As String) Crida(a, "webCodi_Navigating", a.webCodi, New WebBrowserNavigatingEventArgs(New Uri(url), ""))
        ' The insert link opens frmInsertarIMG with this file's data already set, so clicking only
        ' btnOK gives the $rutaimguser$ path and the 4×3 size.
        Dim t = Edita("", 0, 0, Sub(x) nav(enlace("insertar")), Amb(Of frmInsertarIMG)(Sub(d) d.btnOK.PerformClick()))
        Assert.Contains("<img src=""$rutaimguser$mio.png"" width=""4"" height=""3""", t)
        ' A double-click in the shown file's window changes the layout; a click closes it.
        Dim vista As String = Nothing
        UI(Sub() nav(enlace("mostrar")),
           Amb(Of frmShowIMGUser)(Sub(v)
                                      Dim inicial As ImageLayout = v.pictIMG.BackgroundImageLayout
                                      ' A Click and then a DoubleClick are raised directly on the
                                      ' picture box.
                                      Crida(v, "pictIMG_Click", v.pictIMG, EventArgs.Empty)
                                      Crida(v, "pictIMG_DoubleClick", v.pictIMG, EventArgs.Empty)
                                      ' The timer waits past the system double-click time plus 300
                                      ' ms, so the last Click is not merged into a double-click.
                                      Dim espera As New Windows.Forms.Timer With {.Interval = SystemInformation.DoubleClickTime + 300}
                                      AddHandler espera.Tick, Sub()
                                                                  espera.Stop()
                                                                  ' Visibility and the layout change are read before
                                                                  ' that last Click, which must close the window.
                                                                  vista = v.Visible & " " & (v.pictIMG.BackgroundImageLayout <> inicial)
                                                                  Crida(v, "pictIMG_Click", v.pictIMG, EventArgs.Empty)
                                                              End Sub
                                      espera.Start()
                                  End Sub))
        Assert.Equal("True True", vista)
        Assert.Empty(Application.OpenForms.OfType(Of frmShowIMGUser)())
        ' The remove link opens no dialog; the file count drops by one.
        UI(Sub() nav(enlace("quitar")))
        Assert.Equal(n - 1, NumInsertARX)
    End Sub

    ' ---------- widgets: create, insert, delete ----------

    <Fact>
    Public Sub Widgets_CrearInsertarEliminar()
        Inicia()
        Dim n As Integer = WidgetCHAT_NumItems(Usuari)
        ' The body is the editor text; Accepta types "W1" into the prompt as the widget's id.
        Edita("<b>mi widget</b>", 0, 0, Sub(a) a.CrearWidgetToolStripMenuItem.PerformClick(), Sub(f) Accepta(f, "W1"))
        Assert.Equal(n + 1, WidgetCHAT_NumItems(Usuari))
        Dim elegido As String = Nothing
        ' Records the user shown in the combo, picks W1 and confirms. The insert and both deletes
        ' reuse it.
        Dim elige = Sub(d As frmWidgetCHAT)
                        elegido = d.ComboUsuario.Text
                        d.ComboId.SelectedItem = "W1"
                        d.Button1.PerformClick()
                    End Sub
        Dim t = Edita("", 0, 0, Sub(a) a.InsertarWidgetToolStripMenuItem.PerformClick(), Amb(Of frmWidgetCHAT)(elige))
        ' The widget dialog opens on the current user.
        Assert.Equal(Usuari, elegido)
        Assert.Contains("<b>mi widget</b>", t)
        ' A profile file that can't be written (immutable, which binds root too): the delete is
        ' reported as failed. Where chattr is missing or refused the case can't be set up.
        Dim ruta As String = Path.GetFullPath(ArxiuXML.Replace("\", "/"))
        ' chattr +i or -i sets or clears the immutable attribute. Success is exit code 0, and a
        ' chattr that cannot be started throws Win32Exception, which gives False.
        Dim chattr = Function(modo As String)
                         Try
                             Using p = Diagnostics.Process.Start("chattr", modo & " " & ruta)
                                 p.WaitForExit()
                                 Return p.ExitCode = 0
                             End Using
                         Catch ex As ComponentModel.Win32Exception
                             Return False
                         End Try
                     End Function
        If chattr("+i") Then
            Try
                Edita("", 0, 0, Sub(a) a.EliminarWidgetToolStripMenuItem.PerformClick(), Amb(Of frmWidgetCHAT)(elige))
            Finally
                ' The attribute is cleared in Finally, even if the delete or its dialogs throw, so
                ' that later tests can still write the profile.
                chattr("-i")
            End Try
            Assert.Contains(Dialogs, Function(d) d.Contains("No se ha podido eliminar el widget W1"))
            ' The failed delete leaves the count unchanged.
            Assert.Equal(n + 1, WidgetCHAT_NumItems(Usuari))
        End If
        ' Now the file is writable and the delete takes effect.
        Edita("", 0, 0, Sub(a) a.EliminarWidgetToolStripMenuItem.PerformClick(), Amb(Of frmWidgetCHAT)(elige))
        Assert.Equal(n, WidgetCHAT_NumItems(Usuari))
    End Sub

    ' ---------- supplementary problems: create, edit, delete ----------

    <Fact>
    Public Sub ProblemasSuplementarios_CrearEditarEliminar()
        Inicia()
        ' Every field is filled; ComboTypeq index 1 is the value read back as tipo when editing.
        Dim rellena = Amb(Of frmAddUserProblem)(Sub(d)
                                                    d.txtId.Text = "123456"
                                                    d.ComboTypeq.SelectedIndex = 1
                                                    d.txtTitle.Text = "Tiro"
                                                    d.txtQuestion.Text = "¿Altura?"
                                                    d.txtAnswerA.Text = "1" : d.txtAnswerB.Text = "2" : d.txtAnswerC.Text = "3" : d.txtAnswerD.Text = "4"
                                                    d.txtValue.Text = "1" : d.txtTime.Text = "5"
                                                    d.btnFor.PerformClick() : d.btnFor.PerformClick() : d.btnFor.PerformClick()
                                                    d.btnCrear.PerformClick()
                                                    d.Close()
                                                End Sub)
        Dim n As Integer = PROBSUPLE_NumItems(Usuari)
        Edita("", 0, 0, Sub(a) a.CrearToolStripMenuItem.PerformClick(), rellena)
        Assert.Equal(n + 1, PROBSUPLE_NumItems(Usuari))
        Dim elige = Sub(g As frmGestionProbSuple)
                        g.ComboId.SelectedItem = "123456"
                        g.Button1.PerformClick()
                    End Sub
        Dim titol As String = Nothing
        Dim tipo As Integer = -1
        ' The handler picks 123456 in the management dialog. The problem form that opens then
        ' records the stored title and type, changes the title and saves; any other form is
        ' accepted.
        Edita("", 0, 0, Sub(a) a.EditarToolStripMenuItem.PerformClick(),
              Sub(f)
                  If TypeOf f Is frmGestionProbSuple Then
                      elige(CType(f, frmGestionProbSuple))
                  ElseIf TypeOf f Is frmAddUserProblem Then
                      ' The work is posted as in Amb, so the form is shown before its fields are
                      ' read.
                      f.BeginInvoke(New MethodInvoker(Sub()
                                                          Dim d = CType(f, frmAddUserProblem)
                                                          titol = d.txtTitle.Text : tipo = d.ComboTypeq.SelectedIndex
                                                          d.txtTitle.Text = "Tiro 2"
                                                          d.btnFor.PerformClick() : d.btnFor.PerformClick() : d.btnFor.PerformClick()
                                                          d.btnCrear.PerformClick()
                                                          d.Close()
                                                      End Sub))
                  Else
                      Accepta(f)
                  End If
              End Sub)
        Assert.Equal("Tiro", titol)
        Assert.Equal(1, tipo)
        ' Editing replaces the problem; the count stays one above the start.
        Assert.Equal(n + 1, PROBSUPLE_NumItems(Usuari))
        ' After loading problem 123456, PSup_title carries the edited title.
        PROBSUPLE_Cargar(Usuari, "123456", 0)
        Assert.Equal("Tiro 2", PSup_title)
        Edita("", 0, 0, Sub(a) a.EliminarToolStripMenuItem.PerformClick(), Amb(Of frmGestionProbSuple)(elige))
        Assert.Equal(n, PROBSUPLE_NumItems(Usuari))
    End Sub

    ' ---------- my styles ----------

    <Fact>
    Public Sub MisEstilos()
        Inicia()
        Edita("", 0, 0, Sub(a) a.ToolStripButton24.PerformClick(),
              Amb(Of frmEditorMisEstilos)(Sub(d)
                                              d.txtCSS.Text = ".mio { background: url($rutaimgapp$logo.gif); }"
                                              d.btnAceptar.PerformClick()
                                          End Sub))
        ' The profile keeps the $rutaimgapp$ placeholder, while MisEstilos.css on disk has it
        ' replaced by DirectoriIMG.
        Assert.Equal(".mio { background: url($rutaimgapp$logo.gif); }", TornaMisEstilos(Usuari))
        Assert.Contains(".mio { background: url(" & DirectoriIMG & "logo.gif); }", File.ReadAllText((DirectoriDataUSR & "MisEstilos.css").Replace("\", "/")))
    End Sub

    ' ---------- the theory and notes style editors ----------

    ''' <summary>Theory styles: open example 5, change the box zoom, save a style file and open it again after
    ''' another change, edit the Selector text (Cancelar keeps it, Aceptar changes it), leave
    ''' with Salir, which keeps the state in dataapp\estilos\actteoria.est; frmMain then stores the profile's CSS. Notes styles: Salir stores the notes CSS.
    ''' Each editor opens with its element and font lists filled, and reopened shows the saved style.</summary>
    <Fact>
    Public Sub EditorDeEstilosDeTeoriaYDeApuntes()
        Inicia()
        Tanca()
        ' Scratch style file for the save and reopen round trip.
        Dim est As String = (DirectoriTemp & "mio.est").Replace("\", "/")
        ' Counts the openings of the selector prompt, and numbers each rule added in it.
        Dim selector As Integer = 0
        ' Each editor opening adds its element count, its font count and the zoom text shown; the
        ' last assertion lists all four.
        Dim vistos As New List(Of String)
        Dim dialeg = Sub(f As Form)
                         f.BeginInvoke(New MethodInvoker(
                             Sub()
                                 If TypeOf f Is frmEditorEstilosCSS Then
                                     Dim d = CType(f, frmEditorEstilosCSS)
                                     vistos.Add(d.comboElemento.Items.Count & " " & d.ComboFontHTML.Items.Count & " " & d.cTextZoomCaja.Text)
                                     ' Going by the order of openings and the expected list,
                                     ' QUIEditorEstils is 1 in the theory editor and 2 in the
                                     ' notes editor. The notes zoom is set on the notes editor's
                                     ' second opening (third entry), and the fourth entry, "2 24
                                     ' 120%", comes from the reopening after that.
                                     If QUIEditorEstils = 2 And vistos.Count = 3 Then d.cTextZoomCaja.Text = "120%"
                                     If QUIEditorEstils = 1 And vistos.Count = 1 Then
                                         ' Example 5 is applied and zoom 150% is saved to est. The
                                         ' zoom is then changed to 90% and est opened again, which
                                         ' brings back 150%, as zoom:150% in the CSS shows.
                                         d.Ejemplo5ToolStripMenuItem.PerformClick()
                                         d.cTextZoomCaja.Text = "150%"
                                         Crida(d, "Guardar_Estilo_CSS_TXT", est)
                                         d.cTextZoomCaja.Text = "90%"
                                         Crida(d, "Abrir_Estilo_CSS_TXT", est)
                                         ' The selector prompt opens twice. The first is cancelled
                                         ' with Button2 and the second confirmed with Button1, so
                                         ' only .miSelector2 reaches the CSS.
                                         d.SelectorToolStripMenuItem.PerformClick()
                                         d.SelectorToolStripMenuItem.PerformClick()
                                     End If
                                     d.cmdSortir.PerformClick()
                                 ElseIf TypeOf f Is frmIntroTXT Then
                                     Dim s = CType(f, frmIntroTXT)
                                     selector += 1
                                     s.TextBox1.Text &= vbCrLf & ".miSelector" & selector & " { color: red; }"
                                     If selector = 1 Then s.Button2.PerformClick() Else s.Button1.PerformClick()
                                 Else
                                     ' Any other form is confirmed by pressing its accept button.
                                     f.AcceptButton.PerformClick()
                                 End If
                             End Sub))
                     End Sub
        Dim act As String = (DirectoriData & "estilos\actteoria.est").Replace("\", "/")
        ' Both state files are deleted beforehand, so the Exists check proves this run wrote
        ' actteoria.est. File.Delete does nothing when the file is absent.
        File.Delete(act)
        File.Delete((DirectoriData & "estilosap\actapunte.est").Replace("\", "/"))
        UI(Sub() Ventana.ToolStripMenuItem4.PerformClick(), dialeg)
        Assert.True(File.Exists(act))
        ' The profile CSS has the background colour asserted below and the zoom restored from est.
        Dim css As String = TornaEstilUsuari(Usuari, VersioAccesible)
        Assert.Contains("background-color:#1E1E2E", css)
        Assert.Contains("zoom:150%", css)
        Assert.DoesNotContain(".miSelector1", css)
        Assert.Contains(".miSelector2 { color: red; }", css)
        ' The second theory opening shows the saved 150%, and leaving again keeps it.
        UI(Sub() Ventana.ToolStripMenuItem4.PerformClick(), dialeg)
        Assert.Contains("zoom:150%", TornaEstilUsuari(Usuari, VersioAccesible))
        ' The notes style editor opens twice, for page 3 and user 1.
        For i As Integer = 1 To 2
            UI(Sub()
                   IndexPagAct = 3 : ApuntesDefaultUser = 1
                   Ventana.CrearUnEstiloParaLosApuntesToolStripMenuItem.PerformClick()
               End Sub, dialeg)
        Next
        Assert.Contains(".CSSCajaApunte", TornaEstilUsuariApunte(Usuari, VersioAccesible))
        ' The theory editor lists 9 elements and the notes editor 2, each with 24 fonts; a zoom
        ' appears only where one had been saved.
        Assert.Equal({"9 24 ", "9 24 150%", "2 24 ", "2 24 120%"}, vistos)
    End Sub

    ' ---------- notes data kept in the profile ----------

    ''' <summary>A note whose text holds "]]>" (plain code in a note) is saved whole, and an
    ''' emptied note is saved empty.</summary>
    <Fact>
    Public Sub NotaConCorchetesDeCierreSeGuardaEntera()
        Inicia()
        Tanca()
        Dim guarda = Sub(texto As String)
                         UI(Sub()
                                IndexPagAct = 5 : ApuntesDefaultUser = 1
                                Ventana.IntroducirApunteToolStripMenuItem1.PerformClick()
                            End Sub, Amb(Of frmApuntes)(Sub(ap)
                                                            ap.txtCodi.Text = texto
                                                            ap.btnAceptar.PerformClick()
                                                        End Sub))
                         Assert.Equal(texto, Mostrar_Apunte(Usuari, 5))
                     End Sub
        ' The text holds "]]>", the sequence that ends an XML CDATA section; it must come back
        ' unchanged.
        guarda("<p>Si v[i[0]]>0 el cuerpo sube.</p>")
        ' An emptied note must read back as empty.
        guarda("")
        UI(Sub() Borrar_Apunte(Usuari, 5))
    End Sub

    ''' <summary>A stored problem without a title is left out, and the problems after it still load.</summary>
    <Fact>
    Public Sub ProblemasSuplementarios_UnoSinTituloNoOcultaLosSiguientes()
        Inicia()
        Dim err As Integer
        ' The first load makes n count the problems already stored.
        UI(Sub() Llegir_Problemes_Usuari(Usuari))
        Dim n As Integer = NumProblemasAdd
        UI(Sub()
               ' 900001 has no title; the two problems after it have one.
               PROBSUPLE_Crear(Usuari, "900001", "<question>¿Altura?</question><answerA>1</answerA>", err)
               PROBSUPLE_Crear(Usuari, "900002", "<title>Caída</title><question>¿Tiempo?</question><answerA>2</answerA>", err)
               PROBSUPLE_Crear(Usuari, "900003", "<title>Choque</title><question>¿Velocidad?</question><answerA>3</answerA>", err)
               Llegir_Problemes_Usuari(Usuari)
           End Sub)
        ' Only two are added: the untitled one is left out, and the other two land at indexes n
        ' and n + 1.
        Assert.Equal(n + 2, NumProblemasAdd)
        Assert.Equal({"Caída", "Choque"}, {ProblemasAdd(n).title, ProblemasAdd(n + 1).title})
        Assert.Equal("900003", ProblemasAdd(n + 1).Id)
        UI(Sub()
               For Each id As String In {"900001", "900002", "900003"}
                   ' Clean-up; the error codes in err are not checked.
                   PROBSUPLE_Eliminar(Usuari, id, err)
               Next
           End Sub)
    End Sub

    ''' <summary>A bold editor font chosen in the notes editor comes back bold when the profile is read again.</summary>
    <Fact>
    Public Sub FuenteNegritaDelEditorSeConservaEnElPerfil()
        Inicia()
        Dim antes As Drawing.Font = FontEditorApuntes
        UI(Sub()
               ' Bold and Italic are combined with Or, at 14 pt.
               FontEditorApuntes = New Drawing.Font("Arial", 14, Drawing.FontStyle.Bold Or Drawing.FontStyle.Italic)
               Agregar_OpcionesEditorApuntes(Usuari)
               ' The stored font is replaced with a regular 12 pt font, so the assertions pass
               ' only if the profile read restores what was stored.
               FontEditorApuntes = New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular)
               LlegirOpcionesEditorApuntes(Usuari)
           End Sub)
        Assert.True(FontEditorApuntes.Bold)
        Assert.True(FontEditorApuntes.Italic)
        Assert.Equal(14.0F, FontEditorApuntes.Size)
        UI(Sub()
               ' The previous font is stored again so that later tests see the profile as before.
               FontEditorApuntes = antes
               Agregar_OpcionesEditorApuntes(Usuari)
           End Sub)
    End Sub

    ' ---------- wrapped text, tag colouring, preview browser, CSS lists, clipboard, colours ----------

    <Fact>
    Public Sub EnvolverSeleccion_EjemploYRelieveSeleccionanElTexto()
        Inicia()
        Dim a As frmApuntes = Editor()
        ' Wrapping keeps the wrapped text selected, so after the samp wrap the selection is "b".
        Assert.Equal("a<samp>b</samp>c", Edita("abc", 1, 1, Sub(x) x.EjemploToolStripMenuItem.PerformClick()))
        Assert.Equal("b", UI(Function() a.txtCodi.SelectedText))
        ' Only the tail of the span's style attribute is checked; the selected "bc" ends up inside
        ' the span.
        Assert.EndsWith("();'>bc</span>", Edita("abc", 1, 2, Sub(x) x.RelieveToolStripMenuItem1.PerformClick()))
        Assert.Equal("bc", UI(Function() a.txtCodi.SelectedText))
    End Sub

    <Fact>
    Public Sub ColorearTags_ComillaAbiertaAlFinalNoDaError()
        Inicia()
        Dim antes As Integer = ColorearTAGs
        ' Tag colouring is switched on for this test only and restored in Finally.
        ColorearTAGs = 1
        Try
            ' The text ends inside an open attribute quote. The colouring pass must not raise its
            ' error box, which would be recorded in Dialogs.
            Edita("<p>Hola <a href='", 0, 0, Sub(x) x.ColoreaLosTAGsToolStripMenuItem.PerformClick())
        Finally
            ColorearTAGs = antes
        End Try
        Assert.DoesNotContain(Dialogs, Function(d) d.Contains("Error Color TAG"))
    End Sub

    <Fact>
    Public Sub VistaPrevia_RehacerNavegadorNoLosAcumula()
        Inicia()
        Dim a As frmApuntes = Editor()
        Dim primer As classWebFlashError = UI(Function() a.webCodi)
        UI(Sub()
               a.btnRefresh.PerformClick()
               a.btnRefresh.PerformClick()
           End Sub)
        ' No browser may sit directly on the form, and Panel2 holds only the current one, so each
        ' rebuild replaces the old control instead of adding another.
        Assert.Empty(UI(Function() a.Controls.OfType(Of classWebFlashError)().ToArray()))
        Assert.Equal({a.webCodi}, UI(Function() a.SplitContainer1.Panel2.Controls.OfType(Of classWebFlashError)().ToArray()))
        Assert.Same(a.ContextMenuStrip2, UI(Function() a.webCodi.ContextMenuStrip))
        ' A rebuild must either keep the first browser or dispose it.
        Assert.True(primer Is a.webCodi OrElse primer.IsDisposed)
    End Sub

    <Fact>
    Public Sub ListasCSS_ValoresSuperYXHigh()
        Inicia()
        Assert.Equal("super", Edita("", 0, 0, Sub(x)
                                                  ' List items carry two leading spaces and a trailing
                                                  ' " *". The click handler, called through Crida,
                                                  ' inserts the bare value: "  super *" gives "super".
                                                  x.M2TextCSS.SelectedItem = "  super *"
                                                  Crida(x, "M2TextCSS_Click", x.M2TextCSS, EventArgs.Empty)
                                              End Sub))
        Assert.Equal("x-high", Edita("", 0, 0, Sub(x)
                                                   x.M2SpeechCSS.SelectedItem = "  x-high *"
                                                   Crida(x, "M2SpeechCSS_Click", x.M2SpeechCSS, EventArgs.Empty)
                                               End Sub))
    End Sub

    <Fact>
    Public Sub PortapapelesHTML_LlevaCabeceraConPosiciones()
        Inicia()
        Dim html As String = Nothing
        ' Selection (0, 11) covers all of "<b>Hola</b>", which is 11 characters.
        Edita("<b>Hola</b>", 0, 11, Sub(x)
                                         x.HTMLToolStripMenuItem.PerformClick()
                                         ' The clipboard is read inside the job, on the UI thread.
                                         html = CStr(Clipboard.GetData(DataFormats.Html))
                                     End Sub)
        Assert.StartsWith("Version:", html)
        ' Reads the decimal number after a header key such as "StartFragment:".
        Dim pos = Function(clau As String) CInt(Text.RegularExpressions.Regex.Match(html, clau & ":(\d+)").Groups(1).Value)
        ' The fragment offsets cut out exactly the copied HTML from this string, and EndHTML
        ' equals its length.
        Assert.Equal("<b>Hola</b>", html.Substring(pos("StartFragment"), pos("EndFragment") - pos("StartFragment")))
        Assert.Equal(html.Length, pos("EndHTML"))
    End Sub

    <Fact>
    Public Sub VersionAccesible_TextoBlancoSobreFondoNegro()
        Inicia()
        ' The editor is closed first so that it is created again with the accessible settings in
        ' force.
        Tanca()
        Dim antes As Drawing.Color = ColorFontEditorACC
        Dim accesible As Integer = VersioAccesible
        ' White text in accessible mode must give the editor a black background.
        VersioAccesible = 1 : ColorFontEditorACC = Drawing.Color.White
        Try
            Assert.Equal(Drawing.Color.Black, UI(Function() Editor().txtCodi.BackColor))
        Finally
            Tanca()
            VersioAccesible = accesible : ColorFontEditorACC = antes
        End Try
    End Sub

    ' ---------- replace: accented words and the match-case box, a selection that does not match, adjacent matches ----------

    <Fact>
    Public Sub Reemplazar_AcentosMayusculasYSeleccionQueNoCoincide()
        Inicia()
        Dim a As frmApuntes = Editor()
        Edita("la aceleración y" & vbLf & "La aceleración", 0, 0, Sub(x) x.ReemplazarToolStripMenuItem.PerformClick())
        Dim r As frmReemplaza = UI(Function() Application.OpenForms.OfType(Of frmReemplaza)().Last())
        ' Sets the search text, the replacement and match case, then runs Replace all.
        Dim todo = Sub(buscar As String, nuevo As String, mayMin As Boolean)
                       UI(Sub()
                              r.txtTexto.Text = buscar : r.txTextoNuevo.Text = nuevo : r.chkMayMin.Checked = mayMin
                              r.btnReemplazarTodo.PerformClick()
                          End Sub)
                   End Sub
        ' The accented word is replaced on both lines, with case ignored.
        todo("aceleración", "a", False)
        Assert.Equal("la a y" & vbLf & "La a", UI(Function() a.txtCodi.Text).TrimEnd(ChrW(10)))
        ' With match case, only the lowercase "la" changes; "La" stays.
        todo("la", "el", True)
        Assert.Equal("el a y" & vbLf & "La a", UI(Function() a.txtCodi.Text).TrimEnd(ChrW(10)))
        ' Without match case, the remaining "La" becomes "el" too.
        todo("la", "el", False)
        Assert.Equal("el a y" & vbLf & "el a", UI(Function() a.txtCodi.Text).TrimEnd(ChrW(10)))
        UI(Sub()
               a.txtCodi.Text = "uno aa"
               ' The selection "uno" does not match "a", so Replace changes nothing and selects
               ' the next match, the "a" at index 4.
               a.txtCodi.Select(0, 3)
               r.txtTexto.Text = "a" : r.txTextoNuevo.Text = "b" : r.chkMayMin.Checked = False
               r.btnReemplazar.PerformClick()
           End Sub)
        Assert.Equal("uno aa", UI(Function() a.txtCodi.Text).TrimEnd(ChrW(10)))
        Assert.Equal(4, UI(Function() a.txtCodi.SelectionStart))
        ' With that match selected, Replace swaps it and selects the adjacent "a" at index 5,
        ' length 1.
        UI(Sub() r.btnReemplazar.PerformClick())
        Assert.Equal("uno ba", UI(Function() a.txtCodi.Text).TrimEnd(ChrW(10)))
        Assert.Equal(New Integer() {5, 1}, UI(Function() New Integer() {a.txtCodi.SelectionStart, a.txtCodi.SelectionLength}))
        UI(Sub()
               ' With the caret at 5 and nothing selected, Find next selects the match that starts
               ' at 5 instead of skipping past it.
               a.txtCodi.Select(5, 0)
               r.btnBuscarSig.PerformClick()
               r.Close()
           End Sub)
        Assert.Equal(New Integer() {5, 1}, UI(Function() New Integer() {a.txtCodi.SelectionStart, a.txtCodi.SelectionLength}))
    End Sub

    ' ---------- the style editor: a load that fails does not overwrite the saved style ----------

    <Fact>
    Public Sub EditorDeEstilos_CargaFallida_NoSobrescribeElEstiloGuardado()
        Inicia()
        Tanca()
        Dim act As String = (DirectoriData & "estilos\actteoria.est").Replace("\", "/")
        Dim fondo As String = (DirectoriFondos & "fondo60.jpg").Replace("\", "/")
        Dim sortir = Sub(f As Form)
                         f.BeginInvoke(New MethodInvoker(Sub()
                                                             If TypeOf f Is frmEditorEstilosCSS Then
                                                                 Dim d = CType(f, frmEditorEstilosCSS)
                                                                 d.cTextZoomCaja.Text = "150%"
                                                                 d.cmdSortir.PerformClick()
                                                             Else
                                                                 f.AcceptButton.PerformClick()
                                                             End If
                                                         End Sub))
                     End Sub
        ' The first run leaves a saved state with zoom 150%.
        UI(Sub() Ventana.ToolStripMenuItem4.PerformClick(), sortir)
        Dim guardat As String = File.ReadAllText(act)
        Assert.Contains("150%", guardat)
        ' The background image bytes are kept so that Finally can write them back.
        Dim imatge As Byte() = File.ReadAllBytes(fondo)
        Try
            ' An empty image file makes the editor's load fail.
            File.WriteAllBytes(fondo, New Byte() {})
            UI(Sub() Ventana.ToolStripMenuItem4.PerformClick(),
               Sub(f)
                   If TypeOf f Is frmEditorEstilosCSS Then
                       Dim sal As MethodInvoker = Sub() CType(f, frmEditorEstilosCSS).cmdSortir.PerformClick()
                       f.BeginInvoke(New MethodInvoker(Sub()
                                                           ' If a modal form, such as a message about the
                                                           ' failed load, is visible when the editor comes up,
                                                           ' Salir waits until the editor is shown. Otherwise
                                                           ' it runs at once.
                                                           If Application.OpenForms.OfType(Of Form)().Any(Function(x) x IsNot f AndAlso x.Visible AndAlso x.Modal) Then
                                                               AddHandler f.Shown, Sub() f.BeginInvoke(sal)
                                                           Else
                                                               sal()
                                                           End If
                                                       End Sub))
                   Else
                       Accepta(f)
                   End If
               End Sub)
        Finally
            File.WriteAllBytes(fondo, imatge)
        End Try
        ' After the failed load, the state file must read exactly as it did after the first exit.
        Assert.Equal(guardat, File.ReadAllText(act))
    End Sub

    ' ---------- the style editor: a filter list of several effects ----------

    <Fact>
    Public Sub EditorDeEstilos_VariosEfectosEnUnSoloFilter()
        Inicia()
        Dim t = Edita("e", 0, 1, Sub(a) a.EstiloCSSToolStripMenuItem1.PerformClick(),
                      Amb(Of frmEditorEstilosCSS)(Sub(d)
                                                      ' Effects 0 and 5 are checked. Going by the expected
                                                      ' text, both go into one filter property, separated
                                                      ' by two spaces.
                                                      d.listEfectos.SetItemChecked(0, True)
                                                      d.listEfectos.SetItemChecked(5, True)
                                                      d.cmdSortir.PerformClick()
                                                  End Sub))
        Assert.Contains("filter: progid:DXImageTransform.Microsoft.BasicImage(mirror=1)  progid:DXImageTransform.Microsoft.BasicImage(grayscale=1); }", t)
    End Sub

    ' ---------- the style editor: another element shows its own alpha levels ----------

    <Fact>
    Public Sub EditorDeEstilos_OtroElementoMuestraSuPropioAlpha()
        Inicia()
        Tanca()
        Dim vistos As String = ""
        UI(Sub()
               IndexPagAct = 3 : ApuntesDefaultUser = 1
               Ventana.CrearUnEstiloParaLosApuntesToolStripMenuItem.PerformClick()
           End Sub, Amb(Of frmEditorEstilosCSS)(Sub(d)
                                                   ' Levels are set for the current element, then
                                                   ' element 1 is selected. The combos then show that
                                                   ' element's own levels, 1 and 4, not the 2 and 1
                                                   ' just set, and Cancelar saves nothing.
                                                   d.comboAlpha.SelectedIndex = 2
                                                   d.comboAlphab.SelectedIndex = 1
                                                   d.comboElemento.SelectedIndex = 1
                                                   vistos = d.comboAlpha.SelectedIndex & " " & d.comboAlphab.SelectedIndex
                                                   d.cmdCancelar.PerformClick()
                                               End Sub))
        Assert.Equal("1 4", vistos)
    End Sub

    ' ---------- insert image: a file that is not an image does not keep the previous image's size ----------

    <Fact>
    Public Sub InsertarImagen_ArchivoQueNoEsImagenNoHeredaElTamano()
        Inicia()
        ' antes.png is a real 4×3 image, and roto.png is text under an image name.
        Dim ruta As String = Png(DirectoriTemp, "antes.png")
        Dim roto As String = (DirectoriTemp & "roto.png").Replace("\", "/")
        File.WriteAllText(roto, "no es una imagen")
        Dim t = Edita("", 0, 0, Sub(a) a.ImageToolStripMenuItem.PerformClick(),
                      Sub(f)
                          If TypeOf f Is frmInsertarIMG Then
                              f.BeginInvoke(New MethodInvoker(Sub()
                                                                  Dim d = CType(f, frmInsertarIMG)
                                                                  ' Button1 is pressed twice. The first file dialog
                                                                  ' gets the real PNG and the second the broken file.
                                                                  d.Button1.PerformClick()
                                                                  d.Button1.PerformClick()
                                                                  d.btnOK.PerformClick()
                                                              End Sub))
                          Else
                              ' The file dialog is answered with ruta first. torna then waits
                              ' until the same dialog is shown again and, after 300 ms, answers
                              ' with roto.
                              Accepta(f, ruta)
                              Dim torna As EventHandler = Nothing
                              torna = Sub()
                                          ' VisibleChanged is also raised when the form hides, and
                                          ' only a show counts.
                                          If Not f.Visible Then Exit Sub
                                          ' The handler is removed so that roto is typed only
                                          ' once.
                                          RemoveHandler f.VisibleChanged, torna
                                          Dim espera As New Windows.Forms.Timer With {.Interval = 300}
                                          AddHandler espera.Tick, Sub()
                                                                      espera.Stop()
                                                                      Accepta(f, roto)
                                                                  End Sub
                                          espera.Start()
                                      End Sub
                              AddHandler f.VisibleChanged, torna
                          End If
                      End Sub)
        ' The src is the broken file and alt follows directly, with no width or height kept from
        ' the earlier 4×3 image.
        Assert.StartsWith("<img src=""" & roto & """ alt=", t)
    End Sub

End Class
