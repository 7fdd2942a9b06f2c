Imports System.Net
Imports System.Reflection

Public Class ProfilesTests
    Implements IDisposable

    ''' <summary>
    ''' Answers for file dialogs and input boxes, taken in order by Contesta. Each test replaces the
    ''' queue before use, and Dequeue throws if a dialog asks for more entries than were queued.
    ''' </summary>
    Private Shared Entrades As New Queue(Of String)
    ''' <summary>
    ''' Count of shared dialog entries when this test began; Dispose trims back to it.
    ''' </summary>
    Private ReadOnly DialegsAbans As Integer

    ''' <summary>
    ''' xUnit makes a new instance for every test, so the count is taken fresh each time.
    ''' </summary>
    Public Sub New()
        Inicia()
        DialegsAbans = Dialogs.Count
    End Sub

    ''' <summary>Takes this test's dialogs off the shared list, which other tests read.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        SyncLock Dialogs
            ' Only entries past the recorded count are removed, so entries from earlier tests
            ' stay.
            If Dialogs.Count > DialegsAbans Then Dialogs.RemoveRange(DialegsAbans, Dialogs.Count - DialegsAbans)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Yields every descendant control of type X depth-first, each parent before its children.
    ''' </summary>
    Private Shared Iterator Function Tots(Of X As Control)(ByVal c As Control) As IEnumerable(Of X)
        For Each k As Control In c.Controls
            If TypeOf k Is X Then Yield CType(k, X)
            For Each z As X In Tots(Of X)(k) : Yield z : Next
        Next
    End Function

    ''' <summary>Answers a dialog as a user would: file dialogs and input boxes take the next
    ''' entry, message boxes get "Yes" when they ask.</summary>
    Private Shared Sub Contesta(ByVal f As Form)
        Dim botons As List(Of Button) = Tots(Of Button)(f).ToList()
        ' A label reading "File name:" marks a file dialog built from ordinary controls.
        Dim nom As Label = Tots(Of Label)(f).FirstOrDefault(Function(l) l.Text = "File name:")
        If nom IsNot Nothing Then
            ' The name box is the plain ComboBox nearest that label vertically; derived combo
            ' types are left out.
            Tots(Of ComboBox)(f).Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) Math.Abs(c.Top - nom.Top)).First().Text = Entrades.Dequeue()
            botons.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
        ElseIf f.GetType() Is GetType(Form) AndAlso Tots(Of TextBox)(f).Any() Then
            Tots(Of TextBox)(f).First().Text = Entrades.Dequeue()
            botons.First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
        Else
            ' Any other form gets Yes when it has that button and is closed otherwise, which
            ' answers plain message boxes.
            Dim si As Button = botons.FirstOrDefault(Function(b) b.Text = "Yes")
            If si IsNot Nothing Then si.PerformClick() Else f.Close()
        End If
    End Sub

    ''' <summary>Opens the profiles window from the menu and runs the steps in it, then closes it.</summary>
    Private Shared Sub Usuaris(ByVal passos As Action(Of frmUsers))
        Dim errada As Exception = Nothing
        ' The profiles window is modal, so the steps are posted with BeginInvoke and run once its
        ' dialog loop pumps messages. Forms those steps open come back to this callback and go to
        ' Contesta.
        UI(Sub() Ventana.GestiónDeUsuariosToolStripMenuItem.PerformClick(),
           Sub(f As Form)
               If TypeOf f Is frmUsers Then
                   f.BeginInvoke(New MethodInvoker(Sub()
                                                       Try
                                                           passos(CType(f, frmUsers))
                                                       Catch ex As Exception
                                                           errada = ex
                                                       End Try
                                                       ' Closed even when a step throws, so the modal call
                                                       ' returns. The failure is rethrown on the test
                                                       ' thread.
                                                       f.Close()
                                                   End Sub))
               Else
                   Contesta(f)
               End If
           End Sub)
        If errada IsNot Nothing Then Throw errada
    End Sub

    Private Shared Sub Navega(ByVal url As String)
        ' Calls the navigation handler directly, as Enlace does in the window tests.
        Crida(Ventana, "ctrlWEB_Navigating", Ventana.ctrlWEB, New WebBrowserNavigatingEventArgs(New Uri(url), ""))
    End Sub

    Private Shared Function Llista(ByVal u As frmUsers) As String
        Return String.Join(",", u.listUsers.Items.Cast(Of String)())
    End Function

    Private Shared Function Fitxer(ByVal ruta As String) As String
        ' Program paths are built with backslashes, so they are turned into slashes before
        ' reading.
        Return File.ReadAllText(ruta.Replace("\", "/"))
    End Function

    Private Shared Function PortLliure() As Integer
        ' Binding port 0 makes the system pick a free port, which is read and then released for
        ' the caller.
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        PortLliure = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Closes the message boxes the program's upload and import threads show, and
    ''' returns their texts.</summary>
    Private Shared Function TancaAvisos(ByVal segons As Integer) As String
        Dim text As String = ""
        Dim fi As Date = Now.AddSeconds(segons)
        Do
            ' Message boxes from the program's own threads can appear after the UI call has
            ' returned, so open forms are polled for them by type name.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(z) z.GetType().Name = "MessageBoxForm").ToArray()
                ' Each private string field's value is collected, separated by "|".
                For Each c As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(z) z.FieldType Is GetType(String))
                    text &= CStr(c.GetValue(f)) & "|"
                Next
                ' Closed through Invoke, because each box belongs to the thread that showed it.
                f.Invoke(New MethodInvoker(AddressOf f.Close))
            Next
            ' Returns after the first pass that found any box. Otherwise it polls every 100 ms
            ' until time runs out, then returns an empty string.
            If text <> "" Then Return text
            Threading.Thread.Sleep(100)
        Loop While Now < fi
        Return text
    End Function

    ''' <summary>A local FTP server (Debian's python3-pyftpdlib) with the login the program will use.</summary>
    Private Shared Function ServidorFTP(ByVal usuari As String, ByVal clau As String, ByVal carpeta As String, ByRef port As Integer) As Process
        Directory.CreateDirectory(carpeta)
        port = PortLliure()
        ' Uses /usr/bin/python3 when it exists, else whatever python3 is on the path.
        Dim py As String = If(File.Exists("/usr/bin/python3"), "/usr/bin/python3", "python3")
        ' pyftpdlib listens on loopback at the chosen port, with write access, serving the folder
        ' and accepting only the given login.
        Dim psi As New ProcessStartInfo(py, String.Format("-m pyftpdlib -i 127.0.0.1 -p {0} -w -d ""{1}"" -u ""{2}"" -P ""{3}""", port, carpeta, usuari, clau))
        ' Output is redirected and drained asynchronously, so a full pipe cannot stall the server.
        psi.UseShellExecute = False : psi.RedirectStandardError = True : psi.RedirectStandardOutput = True
        Dim p As Process = Process.Start(psi)
        p.BeginErrorReadLine() : p.BeginOutputReadLine()
        ' Up to 100 connection attempts, 100 ms apart, about ten seconds. Returns once the port
        ' accepts, or returns the process anyway when time runs out.
        For i As Integer = 1 To 100
            Try
                Using c As New Sockets.TcpClient("127.0.0.1", port)
                End Using
                Return p
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return p
    End Function

    <Fact>
    Public Sub PerfilesEnLaVentanaDeUsuarios()
        Dim exp As String = Path.Combine(Root, "bruna.user")
        Dim dirUsers As String = DirectoriUsers.Replace("\", "/")
        Dim vist As New List(Of String)
        Dim abans As String = String.Join(",", MatUsuarios) & "|" & (UserActual - 1)
        ' Entries in order: the new profile's name, the rename's new name, the export path, then
        ' the same path for import.
        Entrades = New Queue(Of String)({"Berta", "Bruna", exp, exp})
        Usuaris(Sub(u)
                    ' First snapshot: before any change, the list and its checked index must match
                    ' the global profile list and current user.
                    vist.Add(Llista(u) & "|" & u.listUsers.CheckedIndices(0))
                    u.btnNuevo.PerformClick()
                    vist.Add(Llista(u))
                    u.listUsers.SelectedItem = "Berta" : u.btnCambiarNombre.PerformClick()
                    u.listUsers.SelectedItem = "Bruna" : u.btnExportar.PerformClick()
                    u.btnImportar.PerformClick()
                    vist.Add(Llista(u))
                    u.listUsers.SelectedItem = "Bruna2" : u.btnCambiar.PerformClick()
                End Sub)
        Assert.Equal(abans, vist(0))
        Assert.Contains("Berta", vist(1).Split(","c))
        ' Renaming changes the name inside the profile but keeps its file name.
        Assert.Contains("<nombre>Bruna</nombre>", Fitxer(dirUsers & "Berta.xml"))
        ' The export wraps the profile in an exportuser document with the app id and version 100.
        Assert.Contains("<exportuser><app>fis02es</app><version>100</version><usuario app=""fis02es""", Fitxer(exp))
        Assert.Contains("<nombre>Bruna</nombre>", Fitxer(exp))
        ' Importing a name that already exists adds a copy with 2 appended, next to the original.
        Assert.Equal({"Bruna", "Bruna2"}, vist(2).Split(","c).Where(Function(n) n.StartsWith("Bru")).OrderBy(Function(n) n).ToArray())
        Dim importat As New Xml.XmlDocument
        importat.Load(dirUsers & "Bruna2.xml")
        ' The imported file carries the app attribute, the new name and the default style 1.
        Assert.Equal("fis02es", importat.SelectSingleNode("usuarios/usuario").Attributes(0).Value)
        Assert.Equal("Bruna2", importat.SelectSingleNode("usuarios/usuario/nombre").InnerText)
        Assert.Equal(GetXEstils(1, 0), importat.SelectSingleNode("usuarios/usuario/css").InnerText)
        ' Switching makes the imported profile current: it is recorded as last user, its file
        ' becomes ArxiuXML, and its name shows in the window caption.
        Assert.Equal("Bruna2", MatUsuarios(UserActual - 1))
        Assert.Equal("Bruna2", UltimoUsuario)
        Assert.EndsWith("Bruna2.xml", ArxiuXML)
        Assert.Contains("[ Bruna2 ]", UI(Function() Ventana.Text))
        Assert.Contains(Dialogs, Function(d) d.Contains(Global.SelveRen.My.Resources.Texte144))
        Assert.Contains(Dialogs, Function(d) d.Contains(Global.SelveRen.My.Resources.Texte248))

        Usuaris(Sub(u)
                    ' The first profile is made current, then the imported original is deleted,
                    ' then all are deleted.
                    u.listUsers.SelectedIndex = 0 : u.btnCambiar.PerformClick()
                    u.listUsers.SelectedItem = "Bruna" : u.btnEliminar.PerformClick()
                    vist.Add(Llista(u))
                    u.btnDelAll.PerformClick()
                    vist.Add(Llista(u))
                End Sub)
        Assert.DoesNotContain("Bruna", vist(3).Split(","c))
        Assert.Contains("Bruna2", vist(3).Split(","c))
        ' Deleting the renamed profile also removed its file. Delete-all leaves only the guest
        ' profile, its file, and user 1 as current.
        Assert.False(File.Exists(dirUsers & "Berta.xml"))
        Assert.Equal("Invitado", vist(4))
        Assert.Equal({"Invitado"}, MatUsuarios)
        Assert.Equal({"Invitado.xml"}, Directory.GetFiles(dirUsers).Select(Function(f) Path.GetFileName(f)).ToArray())
        Assert.Equal(1, UserActual)
    End Sub

    <Fact>
    Public Sub UnPerfilSeRenombraCambiandoSoloMayusculas()
        Dim vist As String = ""
        ' The profile is created in lowercase, and the list is reread so the profiles window shows
        ' it.
        UI(Sub() Nou_Usuari_v0("dora"))
        UI(Sub() Llegeix_Usuaris())
        Entrades = New Queue(Of String)({"Dora"})
        Usuaris(Sub(u)
                    u.listUsers.SelectedItem = "dora" : u.btnCambiarNombre.PerformClick()
                    vist = Llista(u)
                End Sub)
        Assert.Contains("Dora", vist.Split(","c))
        Assert.DoesNotContain("dora", vist.Split(","c))
        ' Only this test's dialogs are checked; none may carry the Texte68 text.
        Assert.DoesNotContain(Dialogs.Skip(DialegsAbans), Function(d) d.Contains(Global.SelveRen.My.Resources.Texte68))
    End Sub

    <Fact>
    Public Sub UnPerfilSeImportaDesdeUnaURLLocal()
        Dim port As Integer = PortLliure()
        Dim http As New HttpListener
        http.Prefixes.Add("http://127.0.0.1:" & port & "/")
        http.Start()
        Dim servidor As New Threading.Thread(Sub()
                                                 Try
                                                     Do
                                                         ' Serves the export document for /bueno.user and a
                                                         ' plain HTML page for any other path. The loop ends
                                                         ' when Stop makes GetContext throw.
                                                         Dim c As HttpListenerContext = http.GetContext()
                                                         Dim cos As String = "<html><body>no</body></html>"
                                                         If c.Request.Url.AbsolutePath = "/bueno.user" Then cos = "<?xml version='1.0' ?><exportuser><app>fis02es</app><version>100</version><usuario app=""fis02es"" version=""1.0.0.0""><nombre>Remota</nombre><accesible>si</accesible></usuario></exportuser>"
                                                         Dim b As Byte() = Text.Encoding.UTF8.GetBytes(cos)
                                                         c.Response.OutputStream.Write(b, 0, b.Length)
                                                         c.Response.Close()
                                                     Loop
                                                 Catch ex As Exception
                                                 End Try
                                             End Sub)
        ' Background, so a blocked GetContext cannot keep the test process alive.
        servidor.IsBackground = True
        servidor.Start()
        Try
            ' Navigating to a .user address starts an import, and Contesta answers its dialogs.
            ' The outcome arrives later as a message box, which TancaAvisos waits for.
            UI(Sub() Navega("http://127.0.0.1:" & port & "/bueno.user"), AddressOf Contesta)
            Assert.Contains(Global.SelveRen.My.Resources.Texte248, TancaAvisos(20))
            Assert.Contains("Remota", MatUsuarios)
            Assert.Contains("<accesible>si</accesible>", Fitxer(DirectoriUsers & "Remota.xml"))
            Dim n As Integer = NumUsers
            UI(Sub() Navega("http://127.0.0.1:" & port & "/malo.user"), AddressOf Contesta)
            Dim avis As String = TancaAvisos(20)
            ' An HTML answer gives Texte232 and no success text, adds no profile, and leaves the
            ' ImportantAra field back at 0.
            Assert.Contains(Global.SelveRen.My.Resources.Texte232, avis)
            Assert.DoesNotContain(Global.SelveRen.My.Resources.Texte248, avis & TancaAvisos(1))
            Assert.Equal(n, NumUsers)
            Assert.Equal(0, CInt(GetType(frmMain).GetField("ImportantAra", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Ventana)))
        Finally
            http.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub LasOpcionesYElUltimoPerfilSeConservanAlReiniciar()
        Dim config As String = ConfigXML.Replace("\", "/")
        ' Extra options set here: chat off and SaveIPs off.
        File.WriteAllText(config, "<?xml version='1.0'?><config><eula>yes</eula><webstats>no</webstats><nochat>yes</nochat><SaveIPs>no</SaveIPs></config>")
        UI(Sub() LlegirOpcionsConfig())
        UI(Sub() Nou_Usuari_v0("Carla"))
        UI(Sub() Llegeix_Usuaris())
        Usuaris(Sub(u)
                    u.CheckLastUser.Checked = True
                    u.listUsers.SelectedItem = "Carla" : u.btnCambiar.PerformClick()
                End Sub)
        ' The closing handler is called directly, so the window stays open while the config is
        ' written.
        UI(Sub() Crida(Ventana, "frmMain_FormClosing", Ventana, New FormClosingEventArgs(CloseReason.UserClosing, False)))
        Dim doc As New Xml.XmlDocument
        doc.Load(config)
        Assert.Equal("yes", doc.SelectSingleNode("config/openlastuser").InnerText)
        Assert.Equal("Carla", doc.SelectSingleNode("config/namelastuser").InnerText)
        ' The config written on closing has exactly 16 elements.
        Assert.Equal(16, doc.SelectSingleNode("config").ChildNodes.Count)

        UI(Sub()
               ' Every global the config sets is cleared and the guest made current, to act as a
               ' restart before the config is reread and Load is run.
               AceptadaLicencia = 0 : AbrirUltimoUsuario = 0 : UltimoUsuario = "" : NoPermitirChat = 0 : SaveIPs = 1 : NotUseWebAnalytics = 0
               UserActual = 1 : ArxiuXML = DirectoriUsers & "Invitado.xml" : ArxiuXML_BackUp = DirectoriUsers & "backup\Invitado.xml"
               Llegeix_Usuaris()
               LlegirOpcionsConfig()
               Crida(Ventana, "frmMain_Load", Ventana, EventArgs.Empty)
           End Sub)
        ' Order: licence, chat off, SaveIPs, web stats off, open last user; Load then made the
        ' last profile current again.
        Assert.Equal({1, 1, 0, 1, 1}, {AceptadaLicencia, NoPermitirChat, SaveIPs, NotUseWebAnalytics, AbrirUltimoUsuario})
        Assert.Equal("Carla", MatUsuarios(UserActual - 1))
        Assert.EndsWith("Carla.xml", ArxiuXML)

        ' With the file gone, saving recreates it, and eula comes from the in-memory flag.
        File.Delete(config)
        UI(Sub() GuardarOpcionesConfig())
        doc.Load(config)
        Assert.Equal("yes", doc.SelectSingleNode("config/eula").InnerText)

        ' The minimal config and the guest profile are restored for later tests.
        File.WriteAllText(config, "<?xml version='1.0'?><config><eula>yes</eula><webstats>no</webstats></config>")
        UI(Sub()
               LlegirOpcionsConfig()
               UserActual = 1 : ArxiuXML = DirectoriUsers & "Invitado.xml" : ArxiuXML_BackUp = DirectoriUsers & "backup\Invitado.xml"
               Ventana.Carga_Valors_Usuari(1)
           End Sub)
    End Sub

    ''' <summary>The chat passwords typed in the connect window are stored encrypted in the
    ''' profile, its backup and the program's settings, and come back when the profile loads.</summary>
    <Fact>
    Public Sub LasContrasenasDelChatSeGuardanCifradas()
        ' True when chat starts closed; the window is opened for the test and closed again at the
        ' end.
        Dim obert As Boolean = (ModeChat = 0)
        UI(Sub()
               NoPermitirChat = 0
               If obert Then Ventana.ChatToolStripMenuItem.PerformClick()
               Ventana.btnConnect.PerformClick()
           End Sub, Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                               Dim c = CType(f, frmConnect)
                                                               c.chkPassword.Checked = True
                                                               c.txtPassword.Text = "Tu70"
                                                               c.MaskedTextBox1.Text = "Al55"
                                                               c.Button1.PerformClick()
                                                           End Sub)))
        UI(Sub() Crida(Ventana, "frmMain_FormClosing", Ventana, New FormClosingEventArgs(CloseReason.UserClosing, False)))
        ' Neither password may appear in plain text in the profile, its backup or either setting.
        Dim guardado As String = File.ReadAllText(ArxiuXML.Replace("\", "/")) & File.ReadAllText(ArxiuXML_BackUp.Replace("\", "/")) &
                                 Global.SelveRen.My.MySettings.Default.NETUserPass & Global.SelveRen.My.MySettings.Default.txtPassServer
        Assert.DoesNotContain("Tu70", guardado)
        Assert.DoesNotContain("Al55", guardado)
        UI(Sub()
               ' The globals are cleared, and reloading the profile must bring back both
               ' passwords, decrypted.
               NETUserPass = "" : txtPassServer = ""
               Ventana.Carga_Valors_Usuari(UserActual)
           End Sub)
        Assert.Equal({"Al55", "Tu70"}, {NETUserPass, txtPassServer})
        UI(Sub()
               txtPassServer = "" : UsePassServer = 0 : NETUserPass = ""
               If obert And ModeChat = 1 Then Ventana.ChatToolStripMenuItem.PerformClick()
           End Sub)
    End Sub

    <Fact>
    Public Sub LaLicenciaSeMuestraAlPrimerInicioYDesdeElEnlace()
        Dim config As String = ConfigXML.Replace("\", "/")
        Dim ceula As String = (DirectoriSystem & "ceula.dat").Replace("\", "/")
        Dim texto As String = ""
        Dim resultado As DialogResult
        Dim acepta As Action(Of Form) = Sub(f As Form)
                                            If TypeOf f Is frmLicencia Then
                                                texto = CType(f, frmLicencia).TextBox1.Text
                                                CType(f, frmLicencia).btnOK.PerformClick()
                                            Else
                                                f.Close()
                                            End If
                                        End Sub
        ' Without a config file, the licence counts as not accepted.
        File.Delete(config)
        UI(Sub() LlegirOpcionsConfig())
        Assert.Equal(0, AceptadaLicencia)
        UI(Sub() Crida(Ventana, "frmMain_Load", Ventana, EventArgs.Empty), acepta)
        Assert.Equal(1, AceptadaLicencia)
        ' The licence form shows the text of seula.dat, compared after trimming.
        Assert.Equal(Fitxer(DirectoriSystem & "seula.dat").Trim(), texto.Trim())

        ' Cancelling a directly shown licence form sets acceptance to 0, and saving writes eula as
        ' no.
        resultado = UI(Function() New frmLicencia().ShowDialog(), Sub(f As Form) CType(f, frmLicencia).btnCancel.PerformClick())
        Assert.Equal(DialogResult.Cancel, resultado)
        Assert.Equal(0, AceptadaLicencia)
        UI(Sub() GuardarOpcionesConfig())
        Assert.Contains("<eula>no</eula>", Fitxer(config))
        UI(Sub() LlegirOpcionsConfig())
        Assert.Equal(0, AceptadaLicencia)

        texto = ""
        ' Load shows the licence again while it is not accepted.
        UI(Sub() Crida(Ventana, "frmMain_Load", Ventana, EventArgs.Empty), acepta)
        Assert.NotEqual("", texto)
        Assert.Equal(1, AceptadaLicencia)

        texto = ""
        ' A ceula.dat state of 1 makes Load show the licence even when it was accepted, and the
        ' state is rewritten to 0.
        File.WriteAllText(ceula, "<?xml version=""1.0"" encoding=""utf-8""?><eula><state>1</state></eula>")
        UI(Sub() Crida(Ventana, "frmMain_Load", Ventana, EventArgs.Empty), acepta)
        Assert.NotEqual("", texto)
        Assert.Contains("<state>0</state>", Fitxer(ceula))

        texto = ""
        ' The licence link shows it too. The minimal accepted config is then restored.
        UI(Sub() Navega("http://www.valdavio_showeula_valdavio.com/"), acepta)
        Assert.NotEqual("", texto)
        Assert.Equal(1, AceptadaLicencia)
        File.WriteAllText(config, "<?xml version='1.0'?><config><eula>yes</eula><webstats>no</webstats></config>")
    End Sub

    <Fact>
    Public Sub LosFormulariosDeComentariosYDudasSeConstruyen()
        ' GetConfigOtros 3 and 7 build pages titled with the two form resources.
        Assert.Contains("<title>" & Global.SelveRen.My.Resources.Texte326 & "</title>", GetConfigOtros(3))
        Assert.Contains("<title>" & Global.SelveRen.My.Resources.Texte327 & "</title>", GetConfigOtros(7))
        Dim n As Integer = Dialogs.Count
        UI(Sub() Ventana.OpineSobreElProgramaToolStripMenuItem.PerformClick())
        ' The opinion page is -8 and disables the notes menu. Its link to the doubts form switches
        ' to page -6 without a dialog.
        Assert.Equal(-8, IndexPagAct)
        Assert.False(Ventana.ApuntesToolStripMenuItem.Enabled)
        UI(Sub() Navega("http://www.valdavio_showformdoubt_valdavio.com/"))
        Assert.Equal(-6, IndexPagAct)
        Assert.Equal(n, Dialogs.Count)

        ' While an exam is running, the opinion item opens a Texte164 dialog and the page stays at
        ' -6.
        ExamenEnCurso = 1
        UI(Sub() Ventana.OpineSobreElProgramaToolStripMenuItem.PerformClick())
        ExamenEnCurso = 0
        Assert.Equal(-6, IndexPagAct)
        Assert.Contains(Global.SelveRen.My.Resources.Texte164, Dialogs.Last())

        Dim ncom As String = (DirectoriSystem & "ncom.dat").Replace("\", "/")
        ' After the send link, EnviarFormularioOpinion(0) returns an empty string and ncom.dat is
        ' not created.
        File.Delete(ncom)
        UI(Sub() Navega("http://www.valdavio_enviarcoments_valdavio.com/"))
        Assert.Equal("", UI(Function() CStr(Crida(Ventana, "EnviarFormularioOpinion", 0))))
        Assert.False(File.Exists(ncom))
        UI(Sub() Crida(Ventana, "Visita_Inici"))
    End Sub

    <Fact>
    Public Sub LosEnviosAlAutorLleganAlServidorFTPLocal()
        Dim mm As Type = Modul("modMain")
        Dim port As Integer
        ' Problem 3 is given a statement with markup, a solution and type 2, to be the reported
        ' problem.
        ReDim Problemas(NumProblemes)
        Problemas(3).Enunciado = "<b>Un móvil</b> parte del reposo."
        Problemas(3).Solucion = "v = 3 m/s"
        Problemas(3).TipoProb = 2
        Dim carpeta As String = Path.Combine(Root, "ftp-error")
        ' The local server accepts the login the program uses for error reports.
        Dim srv As Process = ServidorFTP(FTPUserNotifyError, FTPPassNotifyError, carpeta, port)
        Try
            RutaNotifyError = "ftp://127.0.0.1:" & port & "/"
            ' The error link for problem 3 opens frmNotifyError: a name is typed and OK pressed.
            ' Every form is closed afterwards.
            UI(Sub() Navega("http://www.valdavio_errorprob3_valdavio.com/"),
               Sub(f As Form)
                   If TypeOf f Is frmNotifyError Then
                       CType(f, frmNotifyError).TextBoxNom.Text = "Lola"
                       CType(f, frmNotifyError).btnOK.PerformClick()
                   End If
                   f.Close()
               End Sub)
            ' Success is Texte54 within 30 seconds, and one .htm file holds the name, the
            ' statement text, the solution after "Sol.:" and the installation id.
            Assert.Contains(Global.SelveRen.My.Resources.Texte54, TancaAvisos(30))
            Dim llegit As String = File.ReadAllText(Directory.GetFiles(carpeta, "*.htm").Single())
            Assert.Contains("Lola", llegit)
            Assert.Contains("parte del reposo.", llegit)
            Assert.Contains("Sol.:v = 3 m/s", llegit)
            Assert.Contains(vIDENINSTAL, llegit)
        Finally
            srv.Kill()
        End Try

        For Each k As String() In {({"FormComent", "ncom.dat"}), ({"FormDudas", "ndud.dat"})}
            carpeta = Path.Combine(Root, "ftp-" & k(1))
            ' For both forms, the module fields named FTPUser, FTPPass and Ruta plus the form name
            ' are read or redirected to the local server.
            srv = ServidorFTP(CStr(mm.GetField("FTPUser" & k(0)).GetValue(Nothing)), CStr(mm.GetField("FTPPass" & k(0)).GetValue(Nothing)), carpeta, port)
            Try
                mm.GetField("Ruta" & k(0)).SetValue(Nothing, "ftp://127.0.0.1:" & port & "/")
                ' The two name parts are fixed, so the uploaded file is Ini plus End plus ".xml".
                GetType(frmMain).GetField("NomArxiu" & k(0) & "Ini", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Ventana, "01_02_2026_")
                GetType(frmMain).GetField("NomArxiu" & k(0) & "End", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Ventana, "12345")
                File.WriteAllText((DirectoriSystem & k(1)).Replace("\", "/"), "<?xml version='1.0'?><formopinion><coment><![CDATA[Hola]]></coment></formopinion>")
                ' By the time this UI call returns, the upload has finished and its Texte284
                ' message is the last dialog.
                UI(Sub() Crida(Ventana, "Upload" & k(0) & "_ASYN"))
                Assert.Contains("<![CDATA[Hola]]>", File.ReadAllText(Path.Combine(carpeta, "01_02_2026_12345.xml")))
                Assert.Contains(Global.SelveRen.My.Resources.Texte284, Dialogs.Last())
            Finally
                srv.Kill()
            End Try
        Next

        ' A free port with no server behind it makes the upload fail with Texte285, and the
        ' ImportantAraFormComent field is back at 0.
        RutaFormComent = "ftp://127.0.0.1:" & PortLliure() & "/"
        UI(Sub() Crida(Ventana, "UploadFormComent_ASYN"))
        Assert.Contains(Global.SelveRen.My.Resources.Texte285, Dialogs.Last())
        Assert.Equal(0, CInt(GetType(frmMain).GetField("ImportantAraFormComent", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Ventana)))
    End Sub

End Class
