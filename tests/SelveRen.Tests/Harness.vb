Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Begins behind the expiry check: a temp copy of dataapp, the Directori* folders set where Main
''' sets them (user data under a temp home), the steps Main runs after the check, and the frmMain
''' default instance made without its constructor, on one UI thread that the tests call into.
''' </summary>
Public Module Harness
    ''' <summary>
    ''' Folder created once by Prepara under the temp directory. The copied app data and the fake
    ''' user home live under it, so tests that check files read them from here.
    ''' </summary>
    Public Root As String
    ''' <summary>
    ''' The single frmMain that every test shares. It is built on the UI thread and also stored as
    ''' the project's default frmMain instance.
    ''' </summary>
    Public Ventana As frmMain
    ''' <summary>
    ''' One description per form that opened during a UI call, in order. Vigilant adds entries under
    ''' a lock, and tests read or clear them, so entries a test leaves behind change the counts
    ''' later tests take.
    ''' </summary>
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>
    ''' Forms seen while the window was being created. They are moved out of Dialogs once, so tests
    ''' start from an empty list.
    ''' </summary>
    Public ReadOnly DialegsInici As New List(Of String)
    ''' <summary>
    ''' Hidden control whose handle belongs to the UI thread. Every call reaches that thread through
    ''' its Invoke, and its being set marks the harness as started.
    ''' </summary>
    Private Pont As Control
    ''' <summary>
    ''' Startup failure kept here, so every later Inicia rethrows it instead of trying to start a
    ''' second time.
    ''' </summary>
    Private Fallada As Exception
    Private ReadOnly Bloqueig As New Object
    ''' <summary>
    ''' Covers every member, public or not, instance or shared; used by all the reflection lookups
    ''' here.
    ''' </summary>
    Private Const Tots As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>
    ''' Starts the harness at most once and returns the shared window. The lock keeps two concurrent
    ''' first calls from each creating a UI thread.
    ''' </summary>
    Public Function Inicia() As frmMain
        SyncLock Bloqueig
            If Fallada IsNot Nothing Then Throw New Exception("Harness: " & Fallada.ToString())
            If Pont IsNot Nothing Then Return Ventana
            ' Signalled by the UI thread once setup has finished or failed, so the caller never
            ' gets back a half-built window.
            Dim llest As New ManualResetEvent(False)
            Dim errada As Exception = Nothing
            Dim fil As New Thread(Sub()
                                      Try
                                          ' Creating the handle here binds the control to this
                                          ' thread; Invoke marshals to whichever thread owns the
                                          ' handle.
                                          Pont = New Control : Pont.CreateControl()
                                          Prepara()
                                          ' Window creation runs under Vigilant, so dialogs raised
                                          ' while the window loads are recorded and closed instead
                                          ' of blocking startup.
                                          Vigilant(Sub() Ventana = CreaVentana(), Nothing)
                                      Catch ex As Exception
                                          errada = ex
                                      End Try
                                      ' Set before Application.Run, because Run does not return
                                      ' while the harness lives; it keeps pumping messages for
                                      ' later Invoke calls.
                                      llest.Set()
                                      Application.Run()
                                  End Sub)
            ' WinForms and its WebBrowser control need a single-threaded apartment. The background
            ' flag lets the test process end while the message loop is still running.
            fil.SetApartmentState(ApartmentState.STA)
            fil.IsBackground = True
            fil.Start()
            llest.WaitOne()
            If errada IsNot Nothing Then Fallada = errada : Throw New Exception("Harness: " & errada.ToString())
            ' Whatever startup reported is kept apart, so the first test sees an empty Dialogs.
            DialegsInici.AddRange(Dialogs) : Dialogs.Clear()
            Return Ventana
        End SyncLock
    End Function

    ''' <summary>Runs the action on the UI thread. A form that opens meanwhile goes to onDialog,
    ''' or is closed; either way its caption and texts are added to Dialogs.</summary>
    Public Sub UI(ByVal action As Action, Optional ByVal onDialog As Action(Of Form) = Nothing)
        ' Starting here lets any test call UI without setting up first.
        Inicia()
        Dim errada As Exception = Nothing
        ' Invoke blocks until the delegate has finished on the UI thread. On return, the caller
        ' sees its effects and any entries it added to Dialogs.
        Pont.Invoke(New MethodInvoker(Sub()
                                          Try
                                              Vigilant(action, onDialog)
                                          Catch ex As Exception
                                              errada = ex
                                          End Try
                                      End Sub))
        ' Rethrown on the test thread. The message carries the UI-thread exception's text and
        ' stack, and the original is kept as the inner exception.
        If errada IsNot Nothing Then Throw New Exception(errada.ToString(), errada)
    End Sub

    Public Function UI(Of T)(ByVal f As Func(Of T), Optional ByVal onDialog As Action(Of Form) = Nothing) As T
        Dim r As T = Nothing
        ' The result comes out through the closure, because the Sub overload returns nothing.
        UI(Sub() r = f(), onDialog)
        Return r
    End Function

    ''' <summary>Waits, pumping the UI thread, until the condition holds or the seconds pass.</summary>
    Public Function Espera(ByVal cond As Func(Of Boolean), Optional ByVal segons As Integer = 10) As Boolean
        Dim fi As Date = Now.AddSeconds(segons)
        Do
            ' Each check runs on the UI thread, and the thread handles messages between the 50 ms
            ' sleeps. The condition is tried at least once, even with zero seconds.
            If UI(Function() cond()) Then Return True
            Thread.Sleep(50)
        Loop While Now < fi
        Return False
    End Function

    Public Function Crida(ByVal objecte As Object, ByVal nom As String, ParamArray args() As Object) As Object
        ' A Type means a shared or module member, so Invoke gets Nothing as its target.
        Dim t As Type = If(TypeOf objecte Is Type, CType(objecte, Type), objecte.GetType())
        ' Takes the first method that matches both the name and the argument count, so overloads
        ' with the same count are not told apart. First throws when nothing matches.
        Dim m As MethodInfo = t.GetMethods(Tots).First(Function(x) x.Name = nom AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(If(TypeOf objecte Is Type, Nothing, objecte), args)
        Catch ex As TargetInvocationException
            ' Unwraps the reflection wrapper, so callers and assertions see the exception the
            ' called method threw.
            Throw ex.InnerException
        End Try
    End Function

    Public Function Modul(ByVal nom As String) As Type
        ' Module types are looked up under the SelveRen root namespace; an unknown name gives
        ' Nothing.
        Return GetType(frmMain).Assembly.GetType("SelveRen." & nom)
    End Function

    Private Sub Vigilant(ByVal action As Action, ByVal onDialog As Action(Of Form))
        ' Forms already open before the action are counted as seen, so only new ones are reported.
        Dim vistos As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' A WinForms timer ticks on the UI thread only while messages are pumped. The action runs
        ' on that same thread, so dialogs are caught when the action shows a modal form or calls
        ' DoEvents.
        Dim rellotge As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler rellotge.Tick, Sub()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                          ' The main window is never reported. A hidden form is
                                          ' skipped until a later tick finds it visible, and each
                                          ' form is reported at most once.
                                          If TypeOf f Is frmMain OrElse vistos.Contains(f) OrElse Not f.Visible Then Continue For
                                          vistos.Add(f)
                                          SyncLock Dialogs
                                              Dialogs.Add(Descriu(f))
                                          End SyncLock
                                          ' Closing is the default, so an unexpected modal form
                                          ' cannot hang the test.
                                          If onDialog IsNot Nothing Then onDialog(f) Else f.Close()
                                      Next
                                  End Sub
        rellotge.Start()
        Try
            action()
        Finally
            ' Stopped even when the action throws, so no timer outlives its call and handles forms
            ' from a later one.
            rellotge.Stop() : rellotge.Dispose()
        End Try
    End Sub

    Private Function Descriu(ByVal f As Form) As String
        Dim s As String = f.GetType().Name & ": " & f.Text
        For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
            ' The value of each private string field of the form is appended after the caption, so
            ' assertions can match texts that the caption alone lacks.
            If fi.FieldType Is GetType(String) Then s &= " | " & CStr(fi.GetValue(f))
        Next
        Return s
    End Function

    Private Function CarpetaDades() As String
        Dim c As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dataapp")
        ' The data folder must sit beside the test binaries and hold config.dat; otherwise setup
        ' fails and names the folder it looked for.
        If File.Exists(Path.Combine(c, "config.dat")) Then Return c
        Throw New DirectoryNotFoundException(c)
    End Function

    Private Sub Copia(ByVal desde As String, ByVal cap As String)
        Directory.CreateDirectory(cap)
        For Each f As String In Directory.GetFiles(desde)
            ' File.Copy without overwrite throws if the file exists; the target is under the newly
            ' made Root.
            File.Copy(f, Path.Combine(cap, Path.GetFileName(f)))
        Next
        For Each d As String In Directory.GetDirectories(desde)
            Copia(d, Path.Combine(cap, Path.GetFileName(d)))
        Next
    End Sub

    Private Sub Prepara()
        ' Eight hex characters of a new GUID keep the folders of separate runs apart.
        Root = Path.Combine(Path.GetTempPath(), "selveren-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Copia(CarpetaDades(), Path.Combine(Root, "app", "dataapp"))
        Dim usr As String = Path.Combine(Root, "home", "GarvaTia", "fis02es", "datausr")
        ' Folders the program writes into are created, whether or not the copied data has them.
        For Each d As String In {"banners", "imguser", "temp"}
            Directory.CreateDirectory(Path.Combine(Root, "app", "dataapp", d))
        Next
        For Each d As String In {"estilos/estilos_teoria", "estilosap/estilos_apuntes", "estilosap/xestilos", "system", "users/backup"}
            Directory.CreateDirectory(Path.Combine(usr, d))
        Next

        URLHomeAppWEBPage = "http://help.garvatia.com/apps/fis02es/"
        ' Folder paths end in a backslash because the program builds file names by concatenation,
        ' as in DirectoriSystem + "iden.dat" just below. Tests therefore swap backslashes for
        ' slashes before touching files.
        DirectoriApp = Path.Combine(Root, "app") & "\"
        DirectoriData = DirectoriApp + "dataapp\"
        DirectoriFondos = DirectoriData + "fondos\"
        DirectoriIMG = DirectoriData + "imatges\"
        DirectoriRelFondos = "fondos\"
        DirectoriImgProb = DirectoriData + "probimg\"
        DirectoriSystem = DirectoriData + "system\"
        DirectoriBanners = DirectoriData + "banners\"
        DirectoriIMGUser = DirectoriData + "imguser\"
        DirectoriFormulas = DirectoriData + "formulas\"
        DirectoriEcuacions = DirectoriData + "ecuaciones\"
        DirectoriSound = DirectoriData + "sonido\"
        DirectoriEmoticons = DirectoriData + "emoticons\"
        DirectoriTemp = DirectoriData + "temp\"
        DirectoriDataUSR = usr & "\"
        DirectoriUsers = DirectoriDataUSR + "users\"
        DirectoriSystemUSR = DirectoriDataUSR + "system\"
        FullScreen = 0
        Dim mm As Type = Modul("modMain")
        ' The four parts are joined in A, B, C, D order.
        TornilloAccessDB = Crida(mm, "FerTornilloA") & Crida(mm, "FerTornilloB") & Crida(mm, "FerTornilloC") & Crida(mm, "FerTornilloD")
        Crida(mm, "FerClausEnviarErrors")

        sDocIDENINSTAL = DirectoriSystem + "iden.dat"
        vIDENINSTAL = LlegirIDENINSTAL()
        ' An installation id of "0" or empty is replaced by a generated one, which is saved to
        ' iden.dat.
        If vIDENINSTAL = "0" Or vIDENINSTAL = "" Then vIDENINSTAL = Crida(mm, "GenerateIdResource") : GuardarIDENINSTAL(vIDENINSTAL)
        NumEstils = GetNumEstils()
        ' The name arrays are sized from the style count before the Get calls fill them.
        ReDim NomEstils(NumEstils) : ReDim NomEstilsAcc(NumEstils)
        GetNomEstils() : GetNomEstilsAcc()
        SepDecimal = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' The thousands separator is whichever of comma and period the decimal separator is not: a
        ' culture with a "," decimal gets ".".
        If SepDecimal = "." Then SepMiles = "," Else SepMiles = "."
        CargaValorsPubli(0)
        CargaValorsPubli(1)
        ' Remote banners are turned off for sponsors 1 to NumSponsor.
        For hh As Integer = 1 To NumSponsor
            Sponsor(hh).OnOffRemoteBanners = 0
        Next
        ArxiuXML = DirectoriSystemUSR + "users.xml"
        ArxiuXML_BackUp = DirectoriSystemUSR + "users_back.xml"
        Inicialitza_UserGuest()
        Llegeix_Usuaris()
        ' When no profiles could be read, a single guest profile is put in place and made current,
        ' so MatUsuarios(UserActual - 1) indexes a real entry.
        If MatUsuarios Is Nothing Then
            UserGuest_EMERGENCY() : NumUsers = 1 : ReDim MatUsuarios(0) : ReDim MatUsuariosFile(0)
            MatUsuarios(0) = UserGuest : MatUsuariosFile(0) = "Invitado.xml" : UserActual = 1
        End If
        ConfigXML = DirectoriSystemUSR + "config.xml"
        ' Written before LlegirOpcionsConfig reads it, so the licence counts as accepted before
        ' the window's Load runs. The licence tests show that Load otherwise opens the licence
        ' form.
        File.WriteAllText(Path.Combine(usr, "system", "config.xml"), "<?xml version='1.0'?><config><eula>yes</eula><webstats>no</webstats></config>")
        LlegirOpcionsConfig()
        Inicia_SelContent()
        Crida(mm, "Inicia_Estadistiques")
    End Sub

    Private Function CreaVentana() As frmMain
        ' The object is allocated without running frmMain's constructor. Form's own parameterless
        ' constructor is then run on it, so the base window state exists.
        Dim f As frmMain = CType(FormatterServices.GetUninitializedObject(GetType(frmMain)), frmMain)
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(f, Nothing)
        Crida(f, "InitializeComponent")
        Dim formes As Object = GetType(frmMain).Assembly.GetType("SelveRen.My.MyProject").GetProperty("Forms", Tots).GetValue(Nothing)
        ' Storing the object in My.Forms' backing field makes code that uses the default frmMain
        ' instance reach this window.
        formes.GetType().GetField("m_frmMain", Tots).SetValue(formes, f)
        ' With the constructor skipped, these four form events are attached here to their
        ' handlers, looked up by name.
        For Each h As String() In {({"Load", "frmMain_Load"}), ({"FormClosing", "frmMain_FormClosing"}), ({"Resize", "frmMain_Resize"}), ({"Closing", "frmMain_Closing"})}
            Dim ev As EventInfo = GetType(Form).GetEvent(h(0))
            ev.AddEventHandler(f, [Delegate].CreateDelegate(ev.EventHandlerType, f, GetType(frmMain).GetMethod(h(1), Tots)))
        Next
        ' Each of these Try blocks repeats a window setup step and ignores its failure, so the
        ' window still opens.
        Try
            f.ArchivosDeLosUsuariosToolStripMenuItem.Visible = (VersionUsers <> 0)
            f.ToolStripSeparator32.Visible = (VersionUsers <> 0)
        Catch ex As Exception
        End Try
        Try
            Crida(f, "FillMenuEstils")
        Catch ex As Exception
        End Try
        Try
            f.ToolTip1.AutoPopDelay = 5000 : f.ToolTip1.InitialDelay = 1000 : f.ToolTip1.ReshowDelay = 500
            f.ToolTip1.ShowAlways = True : f.ToolTip1.ToolTipTitle = Global.SelveRen.My.Resources.Tip07
            f.ToolTip1.SetToolTip(f.StatusStrip1, Global.SelveRen.My.Resources.Tip03)
            f.ToolTip2.AutoPopDelay = 20000 : f.ToolTip2.InitialDelay = 1000 : f.ToolTip2.ReshowDelay = 5000
            f.ToolTip2.ShowAlways = True : f.ToolTip2.ToolTipTitle = Global.SelveRen.My.Resources.Tip08
            f.ToolTip2.SetToolTip(f.MenuStrip1, Global.SelveRen.My.Resources.Tip01 & vbNewLine & Global.SelveRen.My.Resources.Tip02)
        Catch ex As Exception
        End Try
        ' Show raises Load, which runs the handler attached above. DoEvents then processes the
        ' messages that Load queued.
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
