Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class ChatTests

    ''' <summary>A student (or tutor) on the other end of the loopback, speaking the protocol:
    ''' writes lines ending in CR as the program's client does (CRLF as its server does), reads
    ''' lines ending in CR or LF.</summary>
    Private Class Extrem
        Implements IDisposable
        Public C As TcpClient
        Private S As NetworkStream
        ''' <summary>
        ''' Bytes already read from the socket but not yet returned as a line; one Read can bring
        ''' several lines or half of one, so the remainder stays here for the next Espera call.
        ''' </summary>
        Private ReadOnly Pendent As New List(Of Byte)

        Public Sub New(ByVal c As TcpClient)
            ' The 300 ms read timeout makes a Read with no data throw instead of blocking, which
            ' lets Espera go back and check its own deadline.
            Me.C = c : S = c.GetStream() : S.ReadTimeout = 300
        End Sub

        ''' <summary>
        ''' Retries for up to five seconds, because the listener may not be accepting yet when the
        ''' test first dials; after the deadline the last SocketException is rethrown unchanged.
        ''' </summary>
        Public Shared Function Connecta(ByVal port As Integer) As Extrem
            Dim fi As Date = Now.AddSeconds(5)
            Do
                Try
                    Return New Extrem(New TcpClient("127.0.0.1", port))
                Catch ex As SocketException
                    If Now > fi Then Throw
                    Thread.Sleep(50)
                End Try
            Loop
        End Function

        ''' <summary>
        ''' The terminator defaults to CR like the program's client; passing "" sends a fragment
        ''' whose rest follows in a later call, and vbCrLf mimics the program's server.
        ''' </summary>
        Public Sub Envia(ByVal linia As String, Optional ByVal fi As String = vbCr)
            Dim b() As Byte = New UTF8Encoding(False).GetBytes(linia & fi)
            S.Write(b, 0, b.Length)
        End Sub

        ''' <summary>The next line starting with prefix (others are skipped), or Nothing.</summary>
        Public Function Espera(ByVal prefix As String, Optional ByVal segons As Integer = 10) As String
            Dim fi As Date = Now.AddSeconds(segons)
            Do
                ' Splits at the first CR or LF, so a CRLF ending yields the line and then an empty
                ' one: "JOIN|Tutor" CR LF gives i = 10, removes 11 bytes, leaves LF, which next
                ' time gives i = 0 and an empty line.
                Dim i As Integer = Pendent.FindIndex(Function(x) x = 13 OrElse x = 10)
                If i >= 0 Then
                    ' Cutting only at CR or LF never splits a UTF-8 character, since those byte
                    ' values never occur inside a multibyte sequence, so accented text such as
                    ' "buenos días" decodes whole.
                    Dim linia As String = Encoding.UTF8.GetString(Pendent.Take(i).ToArray())
                    Pendent.RemoveRange(0, i + 1)
                    ' Empty lines are the second half of CRLF endings and are dropped.
                    If linia = "" Then Continue Do
                    If linia.StartsWith(prefix) Then Return linia
                    ' A line that does not match is discarded for good, so callers must wait for
                    ' messages in the order they arrive or a later wait for the dropped one will
                    ' time out.
                    Continue Do
                End If
                ' The deadline is checked only when no complete line is buffered, so lines already
                ' received are still searched after time runs out.
                If Now > fi Then Return Nothing
                Dim b(1023) As Byte
                Try
                    Dim n As Integer = S.Read(b, 0, b.Length)
                    ' A zero-byte read means the peer closed the connection; no later line can
                    ' come.
                    If n = 0 Then Return Nothing
                    Pendent.AddRange(b.Take(n))
                Catch ex As IOException
                End Try
            Loop
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Closing the TcpClient also ends the stream S reads from.
            C.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Lets the OS pick a free loopback port and releases it at once so the program's server can
    ''' bind it; another socket may take it in between, which IniciaTutor retries around.
    ''' </summary>
    Private Shared Function PortLliure() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>
    ''' True only when ObreXat itself opened the chat, so TancaXat closes it only in that case and
    ''' leaves a chat the test found open as it was.
    ''' </summary>
    Private Shared ObertXat As Boolean

    Private Shared Sub ObreXat()
        ' The menu item is clicked when ModeChat is 0 here and again in TancaXat when it is 1, so
        ' the same click opens and closes the chat.
        ObertXat = (ModeChat = 0)
        If ObertXat Then Ventana.ChatToolStripMenuItem.PerformClick()
    End Sub

    Private Shared Sub TancaXat()
        If ObertXat And ModeChat = 1 Then Ventana.ChatToolStripMenuItem.PerformClick()
        ObertXat = False
    End Sub

    Private Shared Function Chat() As String
        Return UI(Function() txtHTMLChat)
    End Function

    ''' <summary>The tutor opens frmConnect from btnConnect and starts the server.</summary>
    Private Shared Function IniciaTutor() As Integer
        Inicia()
        ' The server's listener is a non-public instance field of frmMain, so reflection is the
        ' only way to see whether it bound its port.
        Dim listener As Reflection.FieldInfo = GetType(frmMain).GetField("listener", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Three attempts, each on a fresh free port, before the test gives up.
        For intent As Integer = 1 To 3
            Dim port As Integer = PortLliure()
            UI(Sub()
                   ObreXat()
                   ' No password, no entry confirmation and chat allowed, so students in the tests
                   ' join without extra prompts; the tutor's name "Tutor" is what Entra later
                   ' expects in JOIN.
                   NoPermitirChat = 0 : ConfirmarEntrades = 0 : UsePassServer = 0 : txtPassServer = ""
                   NETUserName = "Tutor" : NETUserDesc = "Fisica" : PORT_NUM_Server = port
                   Ventana.btnConnect.PerformClick()
               End Sub, Sub(f)
                            ' The handler for forms opened by the click: the connect dialog starts
                            ' the server, any other form is closed so the test cannot hang on it.
                            If TypeOf f Is frmConnect Then CType(f, frmConnect).btnServidor.PerformClick() Else f.Close()
                        End Sub)
            ' EstatConnexio 1 with ModeClient 0 is the state right after choosing the server role.
            Assert.Equal(1, EstatConnexio)
            Assert.Equal(0, ModeClient)
            ' The free port can be taken by another socket before the server binds it: then the
            ' server starts again on another one.
            If Espera(Function() listener.GetValue(Ventana) IsNot Nothing AndAlso CType(listener.GetValue(Ventana), TcpListener).Server.IsBound, 5) Then Return port
            ' Tears down the failed start so the next attempt begins disconnected.
            Atura()
        Next
        Throw New Xunit.Sdk.XunitException("the chat server did not bind its port")
    End Function

    Private Shared Sub Atura()
        UI(Sub()
               ' ProbaConnexions is run only in server mode, so students whose sockets died are
               ' dropped before Desconnectar walks the list.
               If ModeClient = 0 And EstatConnexio <> 0 Then Crida(Ventana, "ProbaConnexions")
               If EstatConnexio <> 0 Then Ventana.Desconnectar()
               ' Desconnectar stops at a student whose connection died after the check above; the
               ' program's own routine then leaves the connected state, so the next test starts
               ' with its connect dialog open to both sides.
               If EstatConnexio <> 0 Then Crida(Ventana, "Entrar_a_NO_Connectat")
               ' Closing the chat last restores the window state ObreXat changed, even when
               ' disconnecting failed partway.
               TancaXat()
           End Sub)
    End Sub

    ''' <summary>A student connects as the client does: at once the CONNECT line AttemptLogin
    ''' builds (its IP as frmConnect took it from the box it filled), JOINED after JOIN.</summary>
    Private Shared Function Entra(ByVal port As Integer, ByVal nom As String) As Extrem
        Dim a As Extrem = Extrem.Connecta(port)
        ' The program's client socket field is non-public, so it is reached by reflection.
        Dim client As Reflection.FieldInfo = GetType(frmMain).GetField("client", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        UI(Sub()
               ' The test socket is planted as the program's own client so AttemptLogin writes its
               ' CONNECT line onto it; the field and name are put back at once so the program
               ' stays the server named "Tutor".
               client.SetValue(Ventana, a.C) : NETUserName = nom
               Ventana.AttemptLogin()
               client.SetValue(Ventana, Nothing) : NETUserName = "Tutor"
           End Sub)
        ' The server answers CONNECT with JOIN and its own user name; the student must reply
        ' JOINED before it receives the user list.
        Assert.Equal("JOIN|Tutor", a.Espera("JOIN"))
        a.Envia("JOINED|" & nom)
        Assert.StartsWith("LISTUSERS|", a.Espera("LISTUSERS"))
        Return a
    End Function

    ''' <summary>Answers an InputBox with "hola Berta".</summary>
    Private Shared Sub Respon(ByVal f As Form)
        ' Takes the first TextBox in a depth-first walk of the dialog's controls and presses its
        ' AcceptButton, so the dialog must have one set.
        Dim caixa As TextBox = Controls(f).OfType(Of TextBox)().First()
        caixa.Text = "hola Berta"
        f.AcceptButton.PerformClick()
    End Sub

    Private Shared Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        ' Flattens the control tree in pre-order: each control comes before its children, which
        ' come before its next sibling.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    Private Shared Function Usuaris() As String()
        ' Sorted, so comparisons do not depend on the order the program added names.
        Return UI(Function() Ventana.lstUsers.Items.Cast(Of String)().OrderBy(Function(x) x).ToArray())
    End Function

    <Fact>
    Public Sub ElTutorAbreElServidorYLosAlumnosEntranYChatean()
        Dim port As Integer = IniciaTutor()
        Try
            Using ana As Extrem = Entra(port, "Ana"), berta As Extrem = Entra(port, "Berta")
                ' Ana gets NEWENTER for Berta before the new user list, so that order of waits
                ' matters; Espera would drop the earlier line if LISTUSERS were awaited first.
                Assert.Equal("NEWENTER|Berta", ana.Espera("NEWENTER"))
                ' Skip(1) drops the LISTUSERS tag, leaving only names.
                Assert.Equal({"Ana", "Berta"}, ana.Espera("LISTUSERS").Split("|"c).Skip(1).OrderBy(Function(x) x).ToArray())
                Assert.True(Espera(Function() Usuaris().Length = 2))
                Assert.Equal({"Ana", "Berta"}, Usuaris())
                Assert.Contains("Berta" & Global.SelveRen.My.Resources.Chat18, Chat())

                ana.Envia("CHAT|Arial|10|Blue|0|0|0|hola a|todos" & vbCr & "CHAT|Arial|10|Blue|0|0|0|dos" & vbCr & "CHAT|Arial|10|Bl", "")
                Thread.Sleep(100)
                ana.Envia("ue|0|0|0|tres")
                ' The server relays CHAT to the other students with the sender's name inserted
                ' after the tag.
                Assert.Equal("CHAT|Ana|Arial|10|Blue|0|0|0|hola a|todos", berta.Espera("CHAT|"))
                Assert.Equal("CHAT|Ana|Arial|10|Blue|0|0|0|dos", berta.Espera("CHAT|"))
                Assert.Equal("CHAT|Ana|Arial|10|Blue|0|0|0|tres", berta.Espera("CHAT|"))
                Assert.True(Espera(Function() Chat().Contains("tres")))
                Assert.Contains("hola a|todos", Chat())

                UI(Sub()
                       Ventana.txtSend.Text = "buenos días"
                       Ventana.btnSend.PerformClick()
                   End Sub)
                ' The tutor's own message reaches every student as BROAD.
                Assert.EndsWith("|buenos días", ana.Espera("BROAD|"))
                Assert.EndsWith("|buenos días", berta.Espera("BROAD|"))

                ' A private message to a named student arrives as CHATFROM with the sender's name;
                ' an unknown name comes back to the sender as a RETREQINFO error.
                ana.Envia("CHATTO|Berta|Arial|10|Red|0|0|0|secreto")
                Assert.Equal("CHATFROM|Ana|Arial|10|Red|0|0|0|secreto", berta.Espera("CHATFROM"))
                ana.Envia("CHATTO|Nadie|Arial|10|Red|0|0|0|x")
                Assert.Equal("RETREQINFO|No existe el usuario Nadie", ana.Espera("RETREQINFO"))
                ' CHATTOSERVER is not relayed to students; it only shows in the tutor's chat with
                ' the Chat14 text before the sender.
                ana.Envia("CHATTOSERVER|Arial|10|Red|0|0|0|una duda")
                Assert.True(Espera(Function() Chat().Contains("una duda")))
                Assert.Contains(Global.SelveRen.My.Resources.Chat14 & "Ana", Chat())
                UI(Sub()
                       Ventana.lstUsers.ClearSelected()
                       Ventana.lstUsers.SetSelected(Ventana.lstUsers.Items.IndexOf("Berta"), True)
                       Ventana.MensajePrivadoToolStripMenuItem.PerformClick()
                   End Sub, AddressOf Respon)
                ' The tutor's private message, typed by Respon into the input box, reaches Berta
                ' as CHATFROMSERVER from Tutor.
                Assert.EndsWith("|hola Berta", berta.Espera("CHATFROMSERVER|Tutor|"))

                ana.Envia("INFOSERVER")
                Dim info As String = ana.Espera("INFOSERVER")
                ' The reply carries the tutor's name first and the description "Fisica" last.
                Assert.StartsWith("INFOSERVER|Tutor|0|", info)
                Assert.EndsWith("|Fisica", info)
                ' Information requests between students are relayed: Berta gets the asker's name,
                ' answers with RETREQINFO naming Ana, and the server strips that name before
                ' forwarding to Ana.
                ana.Envia("REQINFO|Berta")
                Assert.Equal("REQINFO|Ana", berta.Espera("REQINFO"))
                berta.Envia("RETREQINFO|Ana|<b>Nombre:</b> Berta<br>")
                Assert.Equal("RETREQINFO|<b>Nombre:</b> Berta<br>", ana.Espera("RETREQINFO"))
                UI(Sub()
                       Ventana.lstUsers.ClearSelected()
                       Ventana.lstUsers.SetSelected(Ventana.lstUsers.Items.IndexOf("Ana"), True)
                       Ventana.InformaciónToolStripMenuItem1.PerformClick()
                   End Sub)
                ' An information request from the tutor goes straight to the selected student as
                ' SERVREQINFO.
                Assert.Equal("SERVREQINFO|Ana", ana.Espera("SERVREQINFO"))
                ana.Envia("RETSERVREQINFO|<b>Nombre:</b> Ana<br>IP 127.0.0.1")
                Assert.True(Espera(Function() Chat().Contains("<b>Nombre:</b> Ana<br>IP 127.0.0.1")))
                UI(Sub()
                       Ventana.lstUsers.ClearSelected()
                       Ventana.lstUsers.SetSelected(Ventana.lstUsers.Items.IndexOf("Ana"), True)
                       Ventana.lstUsers.SetSelected(Ventana.lstUsers.Items.IndexOf("Berta"), True)
                       Ventana.InformaciónToolStripMenuItem1.PerformClick()
                   End Sub)
                ' With two students selected, each receives its own request; the three-second
                ' waits keep a failure short.
                Assert.Equal("SERVREQINFO|Ana", ana.Espera("SERVREQINFO", 3))
                Assert.Equal("SERVREQINFO|Berta", berta.Espera("SERVREQINFO", 3))

                ana.Envia("REQUESTUSERS")
                ' Subtracting one for the tag leaves the number of users, two here.
                Assert.Equal(2, ana.Espera("LISTUSERS").Split("|"c).Length - 1)
            End Using
        Finally
            Atura()
        End Try
    End Sub

    <Fact>
    Public Sub ConContrasenaIncorrectaElAlumnoSoloRecibeBADPASS()
        Dim port As Integer = IniciaTutor()
        Try
            UI(Sub()
                   ' Turns on entry confirmation and a server password; the student below then
                   ' logs in with a wrong one.
                   ConfirmarEntrades = 1 : UsePassServer = 1 : txtPassServer = "clave"
               End Sub)
            Using ana As Extrem = Extrem.Connecta(port)
                Dim client As Reflection.FieldInfo = GetType(frmMain).GetField("client", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                UI(Sub()
                       client.SetValue(Ventana, ana.C) : NETUserName = "Ana" : NETUserPass = "mala"
                       Ventana.AttemptLogin()
                       client.SetValue(Ventana, Nothing) : NETUserName = "Tutor" : NETUserPass = ""
                   End Sub)
                Assert.Equal("BADPASS", ana.Espera("BADPASS"))
                ' A wrong password yields only BADPASS: no SERVREFUSE within two seconds, and no
                ' user is added to the tutor's list.
                Assert.Null(ana.Espera("SERVREFUSE", 2))
                Assert.Empty(Usuaris())
            End Using
        Finally
            UI(Sub()
                   ' Restored in Finally so a failed assertion still leaves later tests without a
                   ' password.
                   ConfirmarEntrades = 0 : UsePassServer = 0 : txtPassServer = ""
               End Sub)
            Atura()
        End Try
    End Sub

    <Fact>
    Public Sub PingPruebaDeConexionExpulsionYDesconexionPorAmbosLados()
        Dim port As Integer = IniciaTutor()
        ' Resource strings are looked up by name here through the resource manager.
        Dim R = Global.SelveRen.My.Resources.ResourceManager
        Try
            Using ana As Extrem = Entra(port, "Ana"), berta As Extrem = Entra(port, "Berta"), carla As Extrem = Entra(port, "Carla")
                ' Ping sends PING to each student; Ana's echo makes the tutor log "Ana - PING: ".
                UI(Sub() Ventana.PingToolStripMenuItem.PerformClick())
                Assert.Equal("PING", ana.Espera("PING"))
                ana.Envia("PING")
                Assert.True(Espera(Function() Chat().Contains("Ana - PING: ")))

                ' A polite exit is DISCONNECT then ENDSESSION; the other students get USEREXIT.
                berta.Envia("DISCONNECT")
                berta.Envia("ENDSESSION")
                Assert.Equal("USEREXIT|Berta", ana.Espera("USEREXIT"))
                Assert.True(Espera(Function() Not Usuaris().Contains("Berta")))
                Thread.Sleep(300)
                Dim sortida As String = "Berta" & R.GetString("Chat35")
                ' Removing every copy of the exit text shortens the chat by exactly one copy's
                ' length only if it appears once; two copies would double the difference.
                Assert.Equal(sortida.Length, Chat().Length - Chat().Replace(sortida, "").Length)

                ' Carla's socket is closed with no protocol message, so only the connection test
                ' finds her; it is clicked on each poll until the Chat45 note for her appears.
                carla.C.Close()
                Assert.True(Espera(Function()
                                       Ventana.ProbarConexionesToolStripMenuItem.PerformClick()
                                       Return Chat().Contains("Carla" & R.GetString("Chat45"))
                                   End Function))
                ana.Envia("REQUESTUSERS")
                ' Waiting on the prefix "LISTUSERS|Ana" and then requiring an exact match shows
                ' the list now holds Ana alone.
                Assert.Equal("LISTUSERS|Ana", ana.Espera("LISTUSERS|Ana"))

                UI(Sub()
                       Ventana.lstUsers.ClearSelected()
                       Ventana.lstUsers.SetSelected(Ventana.lstUsers.Items.IndexOf("Ana"), True)
                       Ventana.ExpulsarToolStripMenuItem.PerformClick()
                   End Sub)
                ' Expelling sends EXPULSADO with the Chat40 text, logs Chat20 and empties the
                ' tutor's list.
                Assert.Equal("EXPULSADO|" & R.GetString("Chat40"), ana.Espera("EXPULSADO"))
                Assert.Contains("Ana" & R.GetString("Chat20"), Chat())
                Assert.Empty(Usuaris())
                ' Lines from the expelled student's still-open socket must not reach the chat.
                ana.Envia("CHAT|Arial|10|Blue|0|0|0|sigo aqui")
                Thread.Sleep(500)
                Assert.DoesNotContain("sigo aqui", Chat())
            End Using

            Using dani As Extrem = Entra(port, "Dani")
                ' Pressing the server button again while serving stops the server: connected
                ' students get ENDSESSION with the Chat08 text and the port then refuses
                ' connections.
                UI(Sub() Ventana.btnConnect.PerformClick(), Sub(f) CType(f, frmConnect).btnServidor.PerformClick())
                Assert.Equal("ENDSESSION|" & R.GetString("Chat08"), dani.Espera("ENDSESSION"))
                Assert.Equal(0, EstatConnexio)
                Assert.Throws(Of SocketException)(Function() New TcpClient("127.0.0.1", port))
            End Using
        Finally
            Atura()
        End Try
    End Sub

    <Fact>
    Public Sub GraficosWidgetsEmoticonosYBorrarElChat()
        Dim port As Integer = IniciaTutor()
        Try
            Using ana As Extrem = Entra(port, "Ana"), berta As Extrem = Entra(port, "Berta")
                ' GRAF carries a path placeholder, the image file and the text style; it is
                ' relayed with the sender's name after the tag.
                ana.Envia("GRAF|$rutaecuaciones$|ecuacion01.gif|Arial|10|Blue|0|0|0|mira|esto")
                Assert.Equal("GRAF|Ana|$rutaecuaciones$|ecuacion01.gif|Arial|10|Blue|0|0|0|mira|esto", berta.Espera("GRAF"))
                Assert.True(Espera(Function() Chat().Contains("ecuacion01.gif")))
                Assert.Contains("mira|esto", Chat())

                UI(Sub()
                       Ventana.txtSend.Text = "hola "
                       ' The emoticon code is inserted at the caret, here after "hola ", giving
                       ' "hola $emo3$".
                       Ventana.txtSend.SelectionStart = 5
                       Ventana.Emoticon3ToolStripMenuItem.PerformClick()
                       Assert.Equal("hola $emo3$", Ventana.txtSend.Text)
                       Ventana.btnSend.PerformClick()
                   End Sub)
                Assert.EndsWith("|hola $emo3$", berta.Espera("BROAD"))
                berta.Envia("CHAT|Arial|10|Blue|0|0|0|genial $emo5$")
                ' An incoming $emo5$ is shown as an image from DirectoriEmoticons with a two-digit
                ' file name, emo05.gif.
                Assert.True(Espera(Function() Chat().Contains("genial <img src='" & DirectoriEmoticons & "emo05.gif'")))
                Assert.Contains("emo03.gif", Chat())

                Dim err As Integer
                ' Creates the widget "Vectores" for the current user; the Finally below deletes it
                ' so later tests do not find it.
                UI(Sub() WidgetCHAT_Crear(MatUsuarios(UserActual - 1), "Vectores", "<b>suma de vectores</b>", err))
                Try
                    UI(Sub() Ventana.InsertarToolStripMenuItem.PerformClick(),
                       Sub(f)
                           Dim w As frmWidgetCHAT = CType(f, frmWidgetCHAT)
                           w.ComboId.SelectedItem = "Vectores"
                           w.Button1.PerformClick()
                       End Sub)
                    Assert.StartsWith("WIDGET|Tutor|Vectores|", ana.Espera("WIDGET"))
                    ' A student sends a widget by its id alone; other students receive only the
                    ' tag, sender and id.
                    berta.Envia("WIDGET|Vectores|Arial|10|Blue|0|0|0|")
                    Assert.Equal("WIDGET|Berta|Vectores", ana.Espera("WIDGET"))
                    ' Three pieces after the split mean the widget text is in the chat twice, once
                    ' from the tutor's insert and once from Berta's: "a X b X c" splits into a, b,
                    ' c.
                    Assert.True(Espera(Function() Chat().Split({"suma de vectores"}, StringSplitOptions.None).Length = 3))
                Finally
                    UI(Sub() WidgetCHAT_Eliminar(MatUsuarios(UserActual - 1), "Vectores", err))
                End Try

                UI(Sub() Ventana.BorrarToolStripMenuItem.PerformClick())
                ' Clearing empties the chat text, yet later messages still appear and earlier ones
                ' do not return.
                Assert.Equal("", Chat())
                ana.Envia("CHAT|Arial|10|Blue|0|0|0|de nuevo")
                Assert.True(Espera(Function() Chat().Contains("de nuevo")))
                Assert.DoesNotContain("genial", Chat())
            End Using
        Finally
            Atura()
        End Try
    End Sub

    <Fact>
    Public Sub UnaFormulaDelTutorLlegaALosAlumnos()
        Dim port As Integer = IniciaTutor()
        Try
            Using ana As Extrem = Entra(port, "Ana")
                UI(Sub() Ventana.InsertarFormulaToolStripMenuItem.PerformClick(),
                   Sub(f)
                       Dim g As frmFormulaCHAT = CType(f, frmFormulaCHAT)
                       ' Students get the $rutaformulas$ placeholder in GRAF, while the tutor's
                       ' own chat uses the real DirectoriFormulas path.
                       g.ListBox1.SelectedItem = "formula01.gif"
                       g.TextBox1.Text = "la velocidad"
                       g.Button1.PerformClick()
                   End Sub)
                Dim graf As String = ana.Espera("GRAF")
                Assert.StartsWith("GRAF|Tutor|$rutaformulas$|formula01.gif|", graf)
                Assert.EndsWith("|la velocidad", graf)
                Assert.Contains(DirectoriFormulas & "formula01.gif", Chat())
            End Using
        Finally
            Atura()
        End Try
    End Sub

    <Fact>
    Public Sub ExamenPorChatDelTutorConResultados()
        Dim port As Integer = IniciaTutor()
        Try
            Using ana As Extrem = Entra(port, "Ana"), berta As Extrem = Entra(port, "Berta")
                Dim id As String = ProponExamenDeDosProblemas()
                ' Proposing sends OKEXAMEN with the exam id and, for two problems, "0|2".
                Assert.StartsWith("OKEXAMEN|" & id & "|0|2|", ana.Espera("OKEXAMEN"))
                Assert.StartsWith("OKEXAMEN|" & id & "|", berta.Espera("OKEXAMEN"))

                ana.Envia("YESEXAMEN|" & id & "|Ana|127.0.0.1")
                ' Berta refuses with NOEXAMEN, so the tutor's chat gains a link to propose again
                ' to her, next to the link that starts the exam.
                berta.Envia("NOEXAMEN|" & id & "|Berta|127.0.0.1|0")
                Assert.True(Espera(Function() Chat().Contains("http://www.valdavio_reproponerexamenchat_valdavio.www/Berta' style='reproposarex'")))
                Assert.Contains("<a href='http://www.valdavio_iniciarexamenchat_valdavio.www/' style='linkinitex'>", Chat())
                ' Only students who answered YESEXAMEN are counted; the refusal is kept in a
                ' separate list.
                Assert.Equal(1, NumUsersExamenCHAT)
                Assert.Equal("Ana", UsersExamenCHAT(1))
                Assert.Equal("Berta", UsersNOExamenCHAT(1))

                ' Following the propose-again link sends a new OKEXAMEN to Berta.
                Navega("http://www.valdavio_reproponerexamenchat_valdavio.www/Berta")
                Assert.StartsWith("OKEXAMEN|" & id & "|", berta.Espera("OKEXAMEN"))
                berta.Envia("YESEXAMEN|" & id & "|Berta|127.0.0.1")
                Assert.True(Espera(Function() NumUsersExamenCHAT = 2))

                Navega("http://www.valdavio_iniciarexamenchat_valdavio.www/")
                Dim ini As String = ana.Espera("INIEXAMEN")
                Assert.StartsWith("INIEXAMEN|" & id & "|2|", ini)
                ' INIEXAMEN has four fixed fields (tag, id, problem count, one more) and three per
                ' problem: 4 + 3 × 2 = 10 for two problems.
                Assert.Equal(4 + 3 * 2, ini.Split("|"c).Length)
                Assert.StartsWith("INIEXAMEN|" & id & "|2|", berta.Espera("INIEXAMEN"))
                ' The students are told the tutor started, and the start link is removed from the
                ' chat.
                Assert.Equal("USRINITEX|Tutor|" & id, ana.Espera("USRINITEX"))
                Assert.DoesNotContain("linkinitex", Chat())

                ana.Envia("INITEX|Ana|" & id)
                Assert.True(Espera(Function() Chat().Contains("Ana" & Global.SelveRen.My.Resources.Chat75 & " (" & id & ")")))
                ' Flag 1 means Ana handed in: 125 seconds appear as 00:02:05, the grade 7.50 uses
                ' the local decimal separator, and 3 and 4 are the two problem grades; Berta's
                ' flag 0 with 30 s marks her as withdrawn at 00:00:30.
                ana.Envia("NOTAEX|" & id & "|1|125|2|7" & SepDecimal & "50|3|4")
                berta.Envia("NOTAEX|" & id & "|0|30")
                Assert.True(Espera(Function() ResultsEXCHAT(2).Entregat = "Y" AndAlso ResultsEXCHAT(1).Entregat = "Y"))
                Dim a As tResultsEXCHAT = ResultsEXCHAT(1)
                Assert.Equal({"Ana", "N", "7" & SepDecimal & "50", "00:02:05", "3", "4"}, {a.Nom, a.Retirado, a.NotaFinal, a.Tiempo, a.NotaP(1), a.NotaP(2)})
                Assert.Equal({"Berta", "Y", "00:00:30"}, {ResultsEXCHAT(2).Nom, ResultsEXCHAT(2).Retirado, ResultsEXCHAT(2).Tiempo})
                Assert.Contains(Global.SelveRen.My.Resources.Texte28, Chat())

                ' The results message lists the exam header and then one block per student with
                ' its flags, name, grade, time, problem count and problem grades.
                UI(Sub() Ventana.EnvíaResultadosDelExamenToolStripMenuItem.PerformClick())
                Dim res As String = ana.Espera("RESEXCHAT")
                Assert.StartsWith("RESEXCHAT|" & id & "|2|2|N|N|Tutor|", res)
                Assert.Contains("|Y|N|Ana|7" & SepDecimal & "50|00:02:05|2|3|4|Y|Y|Berta|", res)

                UI(Sub() Ventana.FinDelExamenCHATToolStripMenuItem.PerformClick())
                ' Ending the exam sends FINEXCHAT with its id to every student.
                Assert.Equal("FINEXCHAT|" & id, berta.Espera("FINEXCHAT"))
            End Using
        Finally
            Atura()
        End Try
    End Sub

    <Fact>
    Public Sub LaTablaDeResultadosOrdenaLasNotasComoNumeros()
        Dim port As Integer = IniciaTutor()
        Try
            Using ana As Extrem = Entra(port, "Ana"), berta As Extrem = Entra(port, "Berta")
                Dim id As String = ProponExamenDeDosProblemas()
                ana.Envia("YESEXAMEN|" & id & "|Ana|127.0.0.1")
                berta.Envia("YESEXAMEN|" & id & "|Berta|127.0.0.1")
                Assert.True(Espera(Function() NumUsersExamenCHAT = 2))
                Navega("http://www.valdavio_iniciarexamenchat_valdavio.www/")
                Assert.StartsWith("INIEXAMEN|" & id & "|", berta.Espera("INIEXAMEN"))

                ana.Envia("NOTAEX|" & id & "|1|125|2|7" & SepDecimal & "50|3|4")
                ' Berta's 10.00 must come before Ana's 7.50: as numbers 10 > 7.5, but as text
                ' "7,50" sorts after "10,00", so a text sort in descending order would put Ana
                ' first.
                berta.Envia("NOTAEX|" & id & "|1|200|2|10" & SepDecimal & "00|5|5")
                Assert.True(Espera(Function() ResultsEXCHAT(1).Entregat = "Y" AndAlso ResultsEXCHAT(2).Entregat = "Y"))
                ' Only the last table is examined, the one shown after both hand-ins.
                Dim taula As String = Chat().Substring(Chat().LastIndexOf("<table"))
                Assert.Contains(">Berta<", taula)
                Assert.True(taula.IndexOf(">Berta<") < taula.IndexOf(">Ana<"))

                UI(Sub() Ventana.FinDelExamenCHATToolStripMenuItem.PerformClick())
            End Using
        Finally
            Atura()
        End Try
    End Sub

    ''' <summary>The tutor proposes a new chat exam of two problems and gets its id.</summary>
    Private Shared Function ProponExamenDeDosProblemas() As String
        UI(Sub() Ventana.NuevoExamenToolStripMenuItem.PerformClick(),
           Sub(f)
               Dim x As frmExamen = CType(f, frmExamen)
               ' Index 1 of the problem count box means two problems; the exam id is read back
               ' after the form closes.
               x.ComboNumProb.SelectedIndex = 1
               x.btnAceptar.PerformClick()
           End Sub)
        Return CStr(IdExamenCHAT)
    End Function

    ''' <summary>Plays the browser's part: a click on a link of the chat page.</summary>
    Private Shared Sub Navega(ByVal url As String)
        ' The page's navigating handler is called directly with the link's address, as a click in
        ' the browser would.
        UI(Sub() Crida(Ventana, "WebChat_Navigating", Ventana.WebChat, New WebBrowserNavigatingEventArgs(New Uri(url), "")))
    End Sub

    <Fact>
    Public Sub ElAlumnoEntraEnElChatDelTutorChateaHaceElExamenRecibeResultadosYSale()
        Inicia()
        ' Here the test plays the tutor on a port it listens on, and the program connects to it as
        ' a client.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        Try
            UI(Sub()
                   ObreXat()
                   NoPermitirChat = 0 : txtPassServer = ""
                   NETUserName = "Eva" : NETUserDesc = "" : NETUserIPServ = "127.0.0.1" : PORT_NUM_Client = port
                   Ventana.btnConnect.PerformClick()
               End Sub, Sub(f) CType(f, frmConnect).btnCliente.PerformClick())
            ' The program's connection is accepted only once it is pending, so AcceptTcpClient
            ' does not block.
            Assert.True(Espera(Function() l.Pending()))
            Using tutor As New Extrem(l.AcceptTcpClient())
                Assert.StartsWith("CONNECT|Eva|", tutor.Espera("CONNECT"))
                Assert.Equal(1, ModeClient)
                ' Lines from the tutor end in CRLF, as the program's server writes them.
                tutor.Envia("JOIN|Profe", vbCrLf)
                Assert.Equal("JOINED|Eva", tutor.Espera("JOINED"))
                ' State 2 is reached once the JOIN and JOINED exchange is done.
                Assert.True(Espera(Function() EstatConnexio = 2))
                Assert.Equal("Profe", UI(Function() Ventana.txtTutorName.Text))
                ' Two lines in one write: the program must split them and apply both.
                tutor.Envia("NEWENTER|Pau" & vbCrLf & "LISTUSERS|Eva|Pau", vbCrLf)
                Assert.True(Espera(Function() Usuaris().Length = 2))
                Assert.Equal({"Eva", "Pau"}, Usuaris())
                Assert.Contains("Pau" & Global.SelveRen.My.Resources.Chat18, Chat())

                tutor.Envia("CHAT|Pau|Arial|10|Blue|0|0|0|hola Eva", vbCrLf)
                Assert.True(Espera(Function() Chat().Contains("hola Eva")))
                UI(Sub()
                       Ventana.txtSend.Text = "hola Pau"
                       Ventana.btnSend.PerformClick()
                   End Sub)
                Assert.EndsWith("|hola Pau", tutor.Espera("CHAT|"))
                UI(Sub() Ventana.EnviarMensajeToolStripMenuItem.PerformClick(), AddressOf Respon)
                Assert.EndsWith("|hola Berta", tutor.Espera("CHATTOSERVER|"))
                UI(Sub()
                       Ventana.lstUsers.ClearSelected()
                       Ventana.lstUsers.SetSelected(0, True)
                       Ventana.lstUsers.SetSelected(1, True)
                       Ventana.MensajePrivadoToolStripMenuItem.PerformClick()
                   End Sub, AddressOf Respon)
                Assert.EndsWith("|hola Berta", tutor.Espera("CHATTO|Pau|"))
                ' The chat logs the private message with the Chat53 text before the recipient's
                ' name.
                Assert.Contains(Global.SelveRen.My.Resources.Chat53 & "Pau<", Chat())

                ' Exam of id 77 with two problems, immediately followed by the start notice from
                ' "Profe"; the client answers INITEX with its own name.
                tutor.Envia("INIEXAMEN|77|2|0|1|3|1|1|7|2" & vbCrLf & "USRINITEX|Profe|77", vbCrLf)
                Assert.Equal("INITEX|Eva|77", tutor.Espera("INITEX"))
                Assert.True(Espera(Function() Chat().Contains("Profe" & Global.SelveRen.My.Resources.Chat75 & " (77)")))
                ' Times are fixed-width hh:mm:ss, so comparing them as strings orders them like
                ' times.
                Assert.True(Espera(Function() Ventana.txtTiempoTool.Text >= "00:00:01"))
                UI(Sub() Ventana.EntregarToolStripMenuItem.PerformClick(), Sub(f) f.Controls.OfType(Of Button)().First().PerformClick())
                ' Field 3 of NOTAEX is the elapsed seconds, at least 1 since the timer already
                ' showed 00:00:01.
                Assert.True(CDbl(tutor.Espera("NOTAEX|77|1|").Split("|"c)(3)) >= 1)

                tutor.Envia("RESEXCHAT|77|1|1|Y|N|Profe|8" & SepDecimal & "00|00:01:00|1|5|Y|N|Eva|6" & SepDecimal & "00|00:02:00|1|3|", vbCrLf)
                Assert.True(Espera(Function() Chat().Contains(Global.SelveRen.My.Resources.Texte32 & " (77)")))
                ' After RESEXCHAT the results hold exactly the two entries in message order, with
                ' Eva's first problem grade "3".
                Assert.Equal({"Profe", "Eva"}, ResultsEXCHAT.Select(Function(r) r.Nom).ToArray())
                Assert.Equal("3", ResultsEXCHAT(1).NotaP(1))

                ' Pressing the client button while connected ends the session: the tutor receives
                ' ENDSESSION and the state returns to 0.
                UI(Sub() Ventana.btnConnect.PerformClick(), Sub(f) CType(f, frmConnect).btnCliente.PerformClick())
                Assert.Equal("ENDSESSION", tutor.Espera("ENDSESSION"))
                Assert.Equal(0, EstatConnexio)
            End Using
        Finally
            l.Stop()
            UI(Sub()
                   If EstatConnexio <> 0 Then Ventana.Desconnectar()
                   ' ModeClient is reset so the next IniciaTutor, which asserts server mode,
                   ' starts clean.
                   ModeClient = 0
                   TancaXat()
               End Sub)
        End Try
    End Sub

End Class
