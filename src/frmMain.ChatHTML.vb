Imports System.IO
Imports System.Net
Partial Public Class frmMain
    Inherits Form

#Region "Gestio Discussio CHAT docent"
    ''' <summary>
    ''' Writes the current chat HTML to savechat.htm in DirectoriTemp, points WebChat at that file,
    ''' opens the browser's Save As dialog, then puts the in-memory page back and deletes the file.
    ''' If the write fails, the dialog opens on the current document and the method returns. An
    ''' exception from any later step ends the method silently and skips the steps after it.
    ''' </summary>
    Private Sub Guarda_WEBChat()
        Try
            Dim Nom As String = "savechat.htm"
            Dim Altre As String
            ' Altre keeps the page text so it can be put back after WebChat has been navigated to
            ' the temporary file.
            Altre = WebChat.DocumentText
            Try
                ' Append is False, so an earlier savechat.htm is overwritten. DirectoriTemp is
                ' joined to the name with no separator, so it has to end with one already.
                Using Arxiu As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(DirectoriTemp & Nom, False)
                    Arxiu.Write(WebChat.DocumentText)
                    Arxiu.Flush()
                    Arxiu.Close()
                End Using
            Catch
                WebChat.ShowSaveAsDialog()
                Exit Sub
            End Try
            ' The dialog is shown only after the browser has been pointed at the written file. The
            ' original text is restored afterwards.
            WebChat.Navigate(DirectoriTemp & Nom)
            WebChat.ShowSaveAsDialog()
            WebChat.DocumentText = Altre
            My.Computer.FileSystem.DeleteFile(DirectoriTemp & Nom)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Adds another user's message to the chat log. The ChatTUser template is filled in, the entry
    ''' is appended to txtHTMLChat, and Crea_Pagina_CHAT redraws the whole page. Name, text, font
    ''' family and colour are HTML-encoded before they go into the template. ChatEstilNoms styles
    ''' other people's entries, while the Propi variants use ChatEstilPropi. Font size is clamped to
    ''' 6–24, so 30 becomes 24 and 3 becomes 6. Bold, italic and underline apply only when their
    ''' flag is exactly 1.
    ''' </summary>
    Private Sub DisplayTextHTML(ByVal Usuario As String, ByVal Texto As String, ByVal FontFamily As String, ByVal FontSize As Integer, ByVal FontColor As String, ByVal FontBold As Integer, ByVal FontItalic As Integer, ByVal FontUnderLine As Integer)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            Texto = WebUtility.HtmlEncode(Texto)
            FontFamily = WebUtility.HtmlEncode(FontFamily)
            FontColor = WebUtility.HtmlEncode(FontColor)
            Dim Entrada As String
            Entrada = My.Resources.ChatTUser
            ' With Start 1 and Count omitted, Replace substitutes every occurrence.
            ' CompareMethod.Binary makes the placeholder match case-sensitive.
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdUserChat", Texto, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilNoms, 1, , CompareMethod.Binary)
            ' Emoticons are expanded after the text is inserted, so $emo codes typed by the user
            ' are found. InStr with CompareMethod.Text matches regardless of case, and HtmlEncode
            ' leaves '$' unchanged, so the codes survive encoding.
            If InStr(Entrada, "$emo", CompareMethod.Text) > 0 Then
                Entrada = Replace_Emoticon(Entrada)
            End If
            ' Example: family "Arial", size 30, colour "#FF0000", bold 1 gives "font-family:Arial;
            ' font-size:24pt; color:#FF0000; font-weight: bold;". An empty family or colour leaves
            ' that property out, but font-size is always present.
            Dim CadenaStyle As String = ""
            If FontSize < 6 Then FontSize = 6
            If FontSize > 24 Then FontSize = 24
            If FontFamily <> "" Then CadenaStyle = "font-family:" & FontFamily & "; "
            CadenaStyle &= "font-size:" & FontSize & "pt; "
            If FontColor <> "" Then CadenaStyle &= "color:" & FontColor & "; "
            If FontBold = 1 Then CadenaStyle &= "font-weight: bold;"
            If FontItalic = 1 Then CadenaStyle &= "font-style: italic;"
            If FontUnderLine = 1 Then CadenaStyle &= "text-decoration: underline"
            ' cdEstilU is filled only after the emoticon pass, so the style text is never scanned
            ' for $emo codes.
            Entrada = Replace(Entrada, "cdEstilU", CadenaStyle, 1, , CompareMethod.Binary)
            ' txtHTMLChat collects every entry of the session. Each Display method appends to it,
            ' then rebuilds the full page from it.
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
            ' A separate Try keeps a sound failure from affecting the page that has already been
            ' updated.
            Try
                ' Ordinary messages use Beep, private messages use Question, and join notices use
                ' Exclamation, and only when SoundCHAT is 1.
                If SoundCHAT = 1 Then System.Media.SystemSounds.Beep.Play()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds another user's graphic plus caption text, using the ChatTGraf template. A file name
    ''' that ends in ".swf", in any case, is embedded as an object element. Any other name becomes
    ''' an img tag. The markup joins RutaGraf with the encoded name and is passed through
    ''' ReemplazarRutas before it goes into the template. This path has no emoticon pass.
    ''' </summary>
    Private Sub DisplayGraficoHTML(ByVal Usuario As String, ByVal RutaGraf As String, ByVal NomGraf As String, ByVal Texto As String, ByVal FontFamily As String, ByVal FontSize As Integer, ByVal FontColor As String, ByVal FontBold As Integer, ByVal FontItalic As Integer, ByVal FontUnderLine As Integer)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            NomGraf = WebUtility.HtmlEncode(NomGraf)
            Texto = WebUtility.HtmlEncode(Texto)
            FontFamily = WebUtility.HtmlEncode(FontFamily)
            FontColor = WebUtility.HtmlEncode(FontColor)
            Dim Entrada As String
            Dim Gr As String = ""
            ' Strings.Right returns the whole string when the name is shorter than 4 characters,
            ' so such names always take the img branch.
            If UCase(Strings.Right(NomGraf, 4)) = ".SWF" Then
                Gr = "<object classid='clsid:D27CDB6E-AE6D-11cf-96B8-444553540000' codebase='http://download.macromedia.com /pub/shockwave/cabs/flash/swflash.cab#version=6,0,0,0'><param name='movie' value='" & RutaGraf & NomGraf & "' /><param name='quality' value='high' /></object>"
            Else
                Gr = "<img src='" & RutaGraf & NomGraf & "'>"
            End If
            Gr = ReemplazarRutas(Gr)
            Entrada = My.Resources.ChatTGraf
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario, 1, , CompareMethod.Binary)
            ' The graphic is substituted before the caption. Each Replace rescans the whole entry,
            ' so placeholder text inside earlier substitutions would also be replaced.
            Entrada = Replace(Entrada, "cdGrafChat", Gr, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdUserChat", Texto, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilNoms, 1, , CompareMethod.Binary)
            Dim CadenaStyle As String = ""
            If FontSize < 6 Then FontSize = 6
            If FontSize > 24 Then FontSize = 24
            If FontFamily <> "" Then CadenaStyle = "font-family:" & FontFamily & "; "
            CadenaStyle &= "font-size:" & FontSize & "pt; "
            If FontColor <> "" Then CadenaStyle &= "color:" & FontColor & "; "
            If FontBold = 1 Then CadenaStyle &= "font-weight: bold;"
            If FontItalic = 1 Then CadenaStyle &= "font-style: italic;"
            If FontUnderLine = 1 Then CadenaStyle &= "text-decoration: underline"
            Entrada = Replace(Entrada, "cdEstilU", CadenaStyle, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
            Try
                If SoundCHAT = 1 Then System.Media.SystemSounds.Beep.Play()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as DisplayGraficoHTML, except the entry takes the ChatEstilPropi style and no sound is
    ''' played.
    ''' </summary>
    Private Sub DisplayGraficoPropiHTML(ByVal Usuario As String, ByVal RutaGraf As String, ByVal NomGraf As String, ByVal Texto As String, ByVal FontFamily As String, ByVal FontSize As Integer, ByVal FontColor As String, ByVal FontBold As Integer, ByVal FontItalic As Integer, ByVal FontUnderLine As Integer)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            NomGraf = WebUtility.HtmlEncode(NomGraf)
            Texto = WebUtility.HtmlEncode(Texto)
            FontFamily = WebUtility.HtmlEncode(FontFamily)
            FontColor = WebUtility.HtmlEncode(FontColor)
            Dim Entrada As String
            Dim Gr As String = ""
            If UCase(Strings.Right(NomGraf, 4)) = ".SWF" Then
                Gr = "<object classid='clsid:D27CDB6E-AE6D-11cf-96B8-444553540000' codebase='http://download.macromedia.com /pub/shockwave/cabs/flash/swflash.cab#version=6,0,0,0'><param name='movie' value='" & RutaGraf & NomGraf & "' /><param name='quality' value='high' /></object>"
            Else
                Gr = "<img src='" & RutaGraf & NomGraf & "'>"
            End If
            Gr = ReemplazarRutas(Gr)
            Entrada = My.Resources.ChatTGraf
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdGrafChat", Gr, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdUserChat", Texto, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilPropi, 1, , CompareMethod.Binary)
            Dim CadenaStyle As String = ""
            If FontSize < 6 Then FontSize = 6
            If FontSize > 24 Then FontSize = 24
            If FontFamily <> "" Then CadenaStyle = "font-family:" & FontFamily & "; "
            CadenaStyle &= "font-size:" & FontSize & "pt; "
            If FontColor <> "" Then CadenaStyle &= "color:" & FontColor & "; "
            If FontBold = 1 Then CadenaStyle &= "font-weight: bold;"
            If FontItalic = 1 Then CadenaStyle &= "font-style: italic;"
            If FontUnderLine = 1 Then CadenaStyle &= "text-decoration: underline"
            Entrada = Replace(Entrada, "cdEstilU", CadenaStyle, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a widget entry for another user. WidgetCHAT_Mostrar supplies the markup for
    ''' TitleWidget, based on the current user's MatUsuarios entry, which is indexed at UserActual -
    ''' 1. The sender's name is followed by Texte304 in lower case, in parentheses. The widget
    ''' markup itself is not HTML-encoded.
    ''' </summary>
    Private Sub DisplayWidgetHTML(ByVal Usuario As String, ByVal TitleWidget As String)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            Dim Entrada As String
            Dim Gr As String = ""
            Dim Estat As Integer = 0
            ' Estat starts at 0 and is read by the check below after this call.
            Gr = WidgetCHAT_Mostrar(MatUsuarios(UserActual - 1), TitleWidget, Estat)
            ' Only empty markup with Estat 1 or 2 switches to the Texte305 fallback text. Any
            ' other result, including empty markup with Estat 0, goes through ReemplazarRutas.
            If Gr = "" And (Estat = 1 Or Estat = 2) Then
                Gr = My.Resources.Texte305
                ' The title is encoded here because it is placed directly into the fallback HTML.
                Gr = Replace(Gr, "$titlewidget$", WebUtility.HtmlEncode(TitleWidget), 1, , CompareMethod.Binary)
            Else
                Gr = ReemplazarRutas(Gr)
            End If
            Entrada = My.Resources.ChatTWidget
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario & "  (" & My.Resources.Texte304.ToLower & ")", 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdWidgetChat", Gr, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilNoms, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
            Try
                If SoundCHAT = 1 Then System.Media.SystemSounds.Beep.Play()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as DisplayWidgetHTML, except the entry takes the ChatEstilPropi style and no sound is
    ''' played.
    ''' </summary>
    Private Sub DisplayWidgetPropiHTML(ByVal Usuario As String, ByVal TitleWidget As String)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            Dim Entrada As String
            Dim Gr As String = ""
            Dim Estat As Integer = 0
            Gr = WidgetCHAT_Mostrar(MatUsuarios(UserActual - 1), TitleWidget, Estat)
            If Gr = "" And (Estat = 1 Or Estat = 2) Then
                Gr = My.Resources.Texte305
                Gr = Replace(Gr, "$titlewidget$", WebUtility.HtmlEncode(TitleWidget), 1, , CompareMethod.Binary)
            Else
                Gr = ReemplazarRutas(Gr)
            End If
            Entrada = My.Resources.ChatTWidget
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario & "  (" & My.Resources.Texte304.ToLower & ")", 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdWidgetChat", Gr, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilPropi, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a private message received from another user, using the ChatT10 template and the
    ''' ChatEstilNoms style. Otherwise it follows DisplayTextHTML, but plays the Question sound.
    ''' </summary>
    Private Sub DisplayPrivatHTML(ByVal Usuario As String, ByVal Texto As String, ByVal FontFamily As String, ByVal FontSize As Integer, ByVal FontColor As String, ByVal FontBold As Integer, ByVal FontItalic As Integer, ByVal FontUnderLine As Integer)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            Texto = WebUtility.HtmlEncode(Texto)
            FontFamily = WebUtility.HtmlEncode(FontFamily)
            FontColor = WebUtility.HtmlEncode(FontColor)
            Dim Entrada As String
            Entrada = My.Resources.ChatT10
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdUserChat", Texto, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilNoms, 1, , CompareMethod.Binary)
            If InStr(Entrada, "$emo", CompareMethod.Text) > 0 Then
                Entrada = Replace_Emoticon(Entrada)
            End If
            Dim CadenaStyle As String = ""
            If FontSize < 6 Then FontSize = 6
            If FontSize > 24 Then FontSize = 24
            If FontFamily <> "" Then CadenaStyle = "font-family:" & FontFamily & "; "
            CadenaStyle &= "font-size:" & FontSize & "pt; "
            If FontColor <> "" Then CadenaStyle &= "color:" & FontColor & "; "
            If FontBold = 1 Then CadenaStyle &= "font-weight: bold;"
            If FontItalic = 1 Then CadenaStyle &= "font-style: italic;"
            If FontUnderLine = 1 Then CadenaStyle &= "text-decoration: underline"
            Entrada = Replace(Entrada, "cdEstilU", CadenaStyle, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
            Try
                If SoundCHAT = 1 Then System.Media.SystemSounds.Question.Play()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a private message in the local user's own style, using the ChatT11 template with
    ''' ChatEstilPropi. No sound is played.
    ''' </summary>
    Private Sub DisplayPrivatPropiHTML(ByVal Usuario As String, ByVal Texto As String, ByVal FontFamily As String, ByVal FontSize As Integer, ByVal FontColor As String, ByVal FontBold As Integer, ByVal FontItalic As Integer, ByVal FontUnderLine As Integer)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            Texto = WebUtility.HtmlEncode(Texto)
            FontFamily = WebUtility.HtmlEncode(FontFamily)
            FontColor = WebUtility.HtmlEncode(FontColor)
            Dim Entrada As String
            Entrada = My.Resources.ChatT11
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdUserChat", Texto, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilPropi, 1, , CompareMethod.Binary)
            If InStr(Entrada, "$emo", CompareMethod.Text) > 0 Then
                Entrada = Replace_Emoticon(Entrada)
            End If
            Dim CadenaStyle As String = ""
            If FontSize < 6 Then FontSize = 6
            If FontSize > 24 Then FontSize = 24
            If FontFamily <> "" Then CadenaStyle = "font-family:" & FontFamily & "; "
            CadenaStyle &= "font-size:" & FontSize & "pt; "
            If FontColor <> "" Then CadenaStyle &= "color:" & FontColor & "; "
            If FontBold = 1 Then CadenaStyle &= "font-weight: bold;"
            If FontItalic = 1 Then CadenaStyle &= "font-style: italic;"
            If FontUnderLine = 1 Then CadenaStyle &= "text-decoration: underline"
            Entrada = Replace(Entrada, "cdEstilU", CadenaStyle, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds the local user's own public message with the ChatTUser template and ChatEstilPropi
    ''' style. No sound is played.
    ''' </summary>
    Private Sub DisplayTextPropiHTML(ByVal Usuario As String, ByVal Texto As String, ByVal FontFamily As String, ByVal FontSize As Integer, ByVal FontColor As String, ByVal FontBold As Integer, ByVal FontItalic As Integer, ByVal FontUnderLine As Integer)
        Try
            Usuario = WebUtility.HtmlEncode(Usuario)
            Texto = WebUtility.HtmlEncode(Texto)
            FontFamily = WebUtility.HtmlEncode(FontFamily)
            FontColor = WebUtility.HtmlEncode(FontColor)
            Dim Entrada As String
            Entrada = My.Resources.ChatTUser
            Entrada = Replace(Entrada, "cdNomUsuari", Usuario, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdUserChat", Texto, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilPropi, 1, , CompareMethod.Binary)
            If InStr(Entrada, "$emo", CompareMethod.Text) > 0 Then
                Entrada = Replace_Emoticon(Entrada)
            End If
            Dim CadenaStyle As String = ""
            If FontSize < 6 Then FontSize = 6
            If FontSize > 24 Then FontSize = 24
            If FontFamily <> "" Then CadenaStyle = "font-family:" & FontFamily & "; "
            CadenaStyle &= "font-size:" & FontSize & "pt; "
            If FontColor <> "" Then CadenaStyle &= "color:" & FontColor & "; "
            If FontBold = 1 Then CadenaStyle &= "font-weight: bold;"
            If FontItalic = 1 Then CadenaStyle &= "font-style: italic;"
            If FontUnderLine = 1 Then CadenaStyle &= "text-decoration: underline"
            Entrada = Replace(Entrada, "cdEstilU", CadenaStyle, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a comment entry from the ChatTComent template. The fixed Texte306 resource fills the
    ''' name slot, so there is no user name to encode.
    ''' </summary>
    Private Sub DisplayComentarioHTML(ByVal Texto As String, ByVal FontFamily As String, ByVal FontSize As Integer, ByVal FontColor As String, ByVal FontBold As Integer, ByVal FontItalic As Integer, ByVal FontUnderLine As Integer)
        Try
            Texto = WebUtility.HtmlEncode(Texto)
            FontFamily = WebUtility.HtmlEncode(FontFamily)
            FontColor = WebUtility.HtmlEncode(FontColor)
            Dim Entrada As String
            Entrada = My.Resources.ChatTComent
            Entrada = Replace(Entrada, "cdNomUsuari", My.Resources.Texte306, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdUserChat", Texto, 1, , CompareMethod.Binary)
            Entrada = Replace(Entrada, "cdEstilG", ChatEstilPropi, 1, , CompareMethod.Binary)
            If InStr(Entrada, "$emo", CompareMethod.Text) > 0 Then
                Entrada = Replace_Emoticon(Entrada)
            End If
            Dim CadenaStyle As String = ""
            If FontSize < 6 Then FontSize = 6
            If FontSize > 24 Then FontSize = 24
            If FontFamily <> "" Then CadenaStyle = "font-family:" & FontFamily & "; "
            CadenaStyle &= "font-size:" & FontSize & "pt; "
            If FontColor <> "" Then CadenaStyle &= "color:" & FontColor & "; "
            If FontBold = 1 Then CadenaStyle &= "font-weight: bold;"
            If FontItalic = 1 Then CadenaStyle &= "font-style: italic;"
            If FontUnderLine = 1 Then CadenaStyle &= "text-decoration: underline"
            Entrada = Replace(Entrada, "cdEstilU", CadenaStyle, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the whole chat page on every call. The ChatT00 head gets a timestamped title, then
    ''' come ChatT01, every entry in txtHTMLChat, ChatT02 and ChatT03, followed by closing body and
    ''' html tags. The page therefore grows with the session, and each call rewrites all of it.
    ''' </summary>
    Private Sub Crea_Pagina_CHAT()
        Dim CadenaIniciPPag As String = ""
        Try
            Dim CadenaPPag As String = ""
            CadenaPPag = My.Resources.ChatT01 & txtHTMLChat & My.Resources.ChatT02
            CadenaIniciPPag = My.Resources.ChatT00
            ' The title is swapped only if ChatT00 contains exactly "<title>CHAT</title>". "hh" is
            ' a 12-hour clock, so 15:05 shows as "03_05".
            CadenaIniciPPag = Replace(CadenaIniciPPag, "<title>CHAT</title>", "<title>GarvaTia Física - Cinemática 2D - " & Date.Now.ToString("dd") & "_" & Date.Now.ToString("MM") & "_" & Date.Now.ToString("yyyy") & " - " & Date.Now.ToString("hh") & "_" & Date.Now.ToString("mm") & "</title>", 1, , CompareMethod.Binary)
            CadenaPPag = CadenaIniciPPag & CadenaPPag & My.Resources.ChatT03 & "</body></html>"
            ' Assigning DocumentText replaces and reloads the entire document in WebChat.
            WebChat.DocumentText = CadenaPPag
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds an information line from the ChatT04 template. Texto is inserted without encoding, so
    ''' callers must pass ready-made HTML. The server command handler does this, encoding user names
    ''' and adding its own links. Emoticons are expanded, and no sound is played.
    ''' </summary>
    Private Sub DisplayInfoHTML(ByVal Texto As String)
        Try
            Dim Entrada As String
            Entrada = My.Resources.ChatT04
            Entrada = Replace(Entrada, "cdTexto", Texto, 1, , CompareMethod.Binary)
            If InStr(Entrada, "$emo", CompareMethod.Text) > 0 Then
                Entrada = Replace_Emoticon(Entrada)
            End If
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Wraps the ChatT04 template in a span and inserts Texto unencoded. There is no emoticon pass
    ''' and no sound.
    ''' </summary>
    Private Sub DisplayIniciarExamenHTML(ByVal Texto As String)
        Dim CadenaStyle As String = ""
        Try
            Dim Entrada As String
            CadenaStyle = "<span style='lastpropostaex'>"
            Entrada = CadenaStyle & My.Resources.ChatT04 & "</span>"
            Entrada = Replace(Entrada, "cdTexto", Texto, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a join notice from the ChatT05 template and plays the Exclamation sound. The JOINED
    ''' handler calls it with the name already encoded.
    ''' </summary>
    Private Sub DisplayEntradaHTML(ByVal Texto As String)
        Try
            Dim Entrada As String
            Entrada = My.Resources.ChatT05
            Entrada = Replace(Entrada, "cdTexto", Texto, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
            Try
                If SoundCHAT = 1 Then System.Media.SystemSounds.Exclamation.Play()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a connection notice from the ChatT09 template. DoListen calls it for each accepted
    ''' connection.
    ''' </summary>
    Private Sub DisplayInfoEntradaHTML(ByVal Texto As String)
        Try
            Dim Entrada As String
            Entrada = My.Resources.ChatT09
            Entrada = Replace(Entrada, "cdTexto", Texto, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a leave notice from the ChatT06 template. DisconnectUser calls it with the name already
    ''' encoded.
    ''' </summary>
    Private Sub DisplaySalidaHTML(ByVal Texto As String)
        Try
            Dim Entrada As String
            Entrada = My.Resources.ChatT06
            Entrada = Replace(Entrada, "cdTexto", Texto, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a notice from the ChatT07 template. Texto is inserted as given.
    ''' </summary>
    Private Sub DisplayExpulsionHTML(ByVal Texto As String)
        Try
            Dim Entrada As String
            Entrada = My.Resources.ChatT07
            Entrada = Replace(Entrada, "cdTexto", Texto, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds a connection-failure notice from the ChatT08 template. ConnectUser passes in HTML it
    ''' has already built with encoded client fields.
    ''' </summary>
    Private Sub DisplayIntConnHTML(ByVal Texto As String)
        Try
            Dim Entrada As String
            Entrada = My.Resources.ChatT08
            Entrada = Replace(Entrada, "cdTexto", Texto, 1, , CompareMethod.Binary)
            txtHTMLChat &= Entrada
            Crea_Pagina_CHAT()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
