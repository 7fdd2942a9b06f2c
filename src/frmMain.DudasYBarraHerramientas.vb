' Handles the main form's menu and toolbar commands for display modes, chat inserts, the questions
' form and page styles. The two display toggles each flip a 0/1 flag, sync the menu check mark and
' redraw the current theory page. The chat inserts open a modal dialog and talk to it through
' shared fields: some are cleared or set before ShowDialog, and the result fields are read after
' it returns. The questions form goes through three steps. ShowFormularioEnviarDudas loads an HTML
' template into ctrlWEB, EnviarFormularioDudas reads the fields back into FormDudas and builds
' XML, and UploadFormDudas_ASYN sends the saved file on a worker thread. The style commands cycle
' a 1-based style number and rewrite active.css.
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Permissions
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Descripcions per Invidents Totals"
    ''' <summary>
    ''' Toggles the full-blind description mode, then rebuilds the view options for the current
    ''' user. MatUsuarios is read from zero while UserActual counts from one, so UserActual 3 reads
    ''' MatUsuarios(2); a failure there is swallowed.
    ''' </summary>
    Private Sub DescripcionesParaInvidentesTotalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescripcionesParaInvidentesTotalesToolStripMenuItem.Click
        PosaTotalBlind()
        Try : Agregar_OpcionesVer(MatUsuarios(UserActual - 1)) : Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Flips DescripcionsTotalBlind between 0 and 1 and keeps the menu check mark in step. Any
    ''' value other than 0 counts as on and is reset to 0. The current theory page is then reloaded
    ''' so it is drawn in the new mode.
    ''' </summary>
    Private Sub PosaTotalBlind()
        Try
            If DescripcionsTotalBlind = 0 Then
                DescripcionsTotalBlind = 1
                DescripcionesParaInvidentesTotalesToolStripMenuItem.Checked = True
            Else
                DescripcionsTotalBlind = 0
                DescripcionesParaInvidentesTotalesToolStripMenuItem.Checked = False
            End If
        Catch ex As Exception

        End Try
        Try
            ' Only a theory page numbered 1 to NumPagTeo is reloaded. Other indexes, such as the
            ' -6 set by ShowFormularioEnviarDudas, leave the view untouched.
            If IndexPagAct >= 1 And IndexPagAct <= NumPagTeo Then
                Visita_Pagina_Teoria_X(IndexPagAct)
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Versió per imprimir"
    Private Sub VersiónParaImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersiónParaImprimirToolStripMenuItem.Click
        PosaVersionImprimir()
    End Sub
    ''' <summary>
    ''' Same toggle-and-redraw pattern as PosaTotalBlind, applied to flagVersionImprimir and its
    ''' menu item.
    ''' </summary>
    Private Sub PosaVersionImprimir()
        Try
            If flagVersionImprimir = 0 Then
                flagVersionImprimir = 1
                VersiónParaImprimirToolStripMenuItem.Checked = True
            Else
                flagVersionImprimir = 0
                VersiónParaImprimirToolStripMenuItem.Checked = False

            End If
        Catch ex As Exception

        End Try
        Try
            If IndexPagAct >= 1 And IndexPagAct <= NumPagTeo Then
                Visita_Pagina_Teoria_X(IndexPagAct)
            End If

        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Funció per obrir El GarvaTia Mates"
    ''' <summary>
    ''' Opens frmFormulaCHAT modally, pointed at DirectoriEcuacions through DirGrafCHAT.
    ''' TextGrafCHAT is cleared first so an old caption cannot be resent. Sending happens only if
    ''' the dialog left CancelGrafCHAT at 1 and filled both RutaGrafCHAT and NomGrafCHAT.
    ''' </summary>
    Private Sub InsertarEcuaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarEcuaciónToolStripMenuItem.Click
        Dim VentanaH As New frmFormulaCHAT
        Try
            TextGrafCHAT = ""
            DirGrafCHAT = DirectoriEcuacions
            VentanaH.StartPosition = FormStartPosition.CenterParent
            ' ShowDialog blocks until the dialog closes, so the shared fields read below already
            ' hold its answer. Dispose is called because a form shown with ShowDialog is not
            ' disposed on closing.
            VentanaH.ShowDialog(Me)
            VentanaH.Dispose()
            If CancelGrafCHAT = 1 And RutaGrafCHAT <> "" And NomGrafCHAT <> "" Then
                Send_Grafico(RutaGrafCHAT, NomGrafCHAT, TextGrafCHAT)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Funció per posar i treure el sonido del chat"
    ''' <summary>
    ''' Sound on/off is handled entirely by PosaSoundChat.
    ''' </summary>
    Private Sub SonidoCHATToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonidoCHATToolStripMenuItem.Click
        PosaSoundChat()
    End Sub
#End Region


    ''' <summary>
    ''' Shows the questions form in ctrlWEB. The template from GetConfigOtros(7) has its placeholder
    ''' tokens replaced with the values saved in FormDudas, so earlier answers reappear. Its
    ''' visibility markers become CSS display values that depend on the accessible mode and on
    ''' network availability.
    ''' </summary>
    Private Sub ShowFormularioEnviarDudas()
        Dim connx As String = ""
        Try
            ' Rebuilds the browser first if it was never initialized, so DocumentText below
            ' reaches a live control.
            TornaCrear_WebBrowsers()
        Catch exr1 As Exception
        End Try
        Try
            ' Any nonzero ExamenEnCurso shows a warning and leaves without changing the page or
            ' any state.
            If ExamenEnCurso <> 0 Then
                MsgBox(My.Resources.Texte164, MsgBoxStyle.Exclamation, My.Resources.Texte165)
                Exit Sub
            End If
            If ExamenEnCurso = 1 And DinsExamenEnCurso = 1 Then
                Guarda_ExamenEnCurso()
            End If
            DinsExamenEnCurso = 0
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' An empty template shows nothing and leaves the page indexes as they were.
            connx = GetConfigOtros(7)
            If connx <> "" Then
                ' The current index becomes -6, outside the 1..NumPagTeo range the redraw checks
                ' use, and both neighbour indexes are cleared.
                IndexPagAct = -6
                IndexPagSeg = 0
                IndexPagAnt = 0
                Try
                    ' Each token is replaced as exact text by the stored value. For the section
                    ' list, the option matching FormDudas.Apartado gets a selected attribute, e.g.
                    ' Apartado "3" turns VALUE='selapart3' into VALUE='selapart3' selected. The
                    ' template must therefore spell that attribute exactly this way.
                    connx = Replace(connx, "cdTextoComent", FormDudas.Comentario)
                    connx = Replace(connx, "cdNombre", FormDudas.Nombre)
                    connx = Replace(connx, "cdEmail", FormDudas.Email)
                    connx = Replace(connx, "cdEdad", FormDudas.Edad)
                    connx = Replace(connx, "cdCiudad", FormDudas.Ciudad)
                    connx = Replace(connx, "cdPais", FormDudas.Pais)
                    connx = Replace(connx, "VALUE='selapart" & FormDudas.Apartado & "'", "VALUE='selapart" & FormDudas.Apartado & "' selected")
                Catch exr01 As Exception
                End Try
                ' With VersioAccesible 1, the accessible-only markers show and the others hide,
                ' and the other modes invert this. The inline pair uses inline/none and the block
                ' pair uses block/none.
                If VersioAccesible = 1 Then
                    connx = Replace(connx, "$showwhenacc$", "inline")
                    connx = Replace(connx, "$hidewhenacc$", "none")
                    connx = Replace(connx, "$showwhenaccblock$", "block")
                    connx = Replace(connx, "$hidewhenaccblock$", "none")
                Else
                    connx = Replace(connx, "$showwhenacc$", "none")
                    connx = Replace(connx, "$hidewhenacc$", "inline")
                    connx = Replace(connx, "$showwhenaccblock$", "none")
                    connx = Replace(connx, "$hidewhenaccblock$", "block")
                End If
                ' The showwhennoinet marker is visible only when no network is available, and
                ' hidewhennoinet does the opposite.
                If My.Computer.Network.IsAvailable = True Then
                    connx = Replace(connx, "$showwhennoinet$", "none")
                    connx = Replace(connx, "$hidewhennoinet$", "inline")
                Else
                    connx = Replace(connx, "$showwhennoinet$", "inline")
                    connx = Replace(connx, "$hidewhennoinet$", "none")
                End If
                ' The privacy link is built from URLHomeAppWEBPage plus a fixed page name.
                connx = Replace(connx, "cdPolPriv", URLHomeAppWEBPage & "ppdudas.htm")
                Try
                    ' The notes and hand-in-exam commands are disabled while the form is shown;
                    ' nothing here enables them again.
                    ApuntesToolStripMenuItem.Enabled = False
                    ToolStripButtonApuntes.Enabled = False


                    EntregarToolStripMenuItem.Enabled = False
                    ToolStripButtonEntregarExamen.Enabled = False
                Catch exrw As Exception
                End Try
                ' Assigning DocumentText loads the finished HTML. EnviarFormularioDudas later
                ' reads the fields back through ctrlWEB.Document.
                ctrlWEB.DocumentText = connx
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch exax As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the form fields into FormDudas and returns them as XML, which is also placed in
    ''' ctrlText. With CAS 0 the XML gains a date comment, the installation id and the raw option
    ''' markup. It is then saved, a background upload is started and the home page is shown. Any
    ''' other CAS only builds and returns the XML. The result is an empty string when no document is
    ''' loaded or when building the XML fails.
    ''' </summary>
    Private Function EnviarFormularioDudas(ByVal CAS As Integer) As String
        Dim objDoc As HtmlDocument = ctrlWEB.Document
        Dim result As String = ""
        Dim resultortg As String = ""
        Dim tmpty As String
        Dim b As Integer
        Dim result_DB As String
        result_DB = ""
        Try
            If objDoc Is Nothing = False Then
                'Coje los apartados y sus valores
                Try
                    ' The select's value is "selapart" followed by the section id, and the prefix
                    ' is stripped, so "selapart4" stores "4" and "selapartnone" stores "none". A
                    ' missing element shows its error, and reading of the remaining fields
                    ' continues.
                    tmpty = objDoc.All.Item("selapartado").GetAttribute("value")
                    If tmpty = "selapartnone" Then
                        FormDudas.Apartado = "none"
                    Else
                        FormDudas.Apartado = Replace(tmpty, "selapart", "")
                    End If
                    Try
                        ' InnerHtml keeps every option's markup; it is only sent when CAS is 0.
                        FormDudas.ApartadosHTML = objDoc.All.Item("selapartado").InnerHtml
                    Catch exr As Exception
                    End Try
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, "GarvaTia Física")
                End Try
                Try
                    ' Each field is read by element id from its value attribute, and an empty or
                    ' absent value is stored as an empty string.
                    If String.IsNullOrEmpty(objDoc.All.Item("idcoment").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idcoment").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormDudas.Comentario = tmpty
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, "GarvaTia Física")
                End Try
                Try
                    ' Name through country share one Try. If one element fails, the fields after
                    ' it keep whatever FormDudas held before.
                    If String.IsNullOrEmpty(objDoc.All.Item("idnombre").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idnombre").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormDudas.Nombre = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idemail").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idemail").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormDudas.Email = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idedad").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idedad").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormDudas.Edad = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idciudad").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idciudad").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormDudas.Ciudad = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idpais").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idpais").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormDudas.Pais = tmpty

                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, "GarvaTia Física")
                End Try
                Try
                    ' The XML is built by concatenation, with each text value inside CDATA. Any
                    ' "]]>" in a value is split so the section cannot close early: "a]]>b" becomes
                    ' <![CDATA[a]]]]><![CDATA[>b]]>, which a parser reads back as "a]]>b". The
                    ' iden value is written without CDATA.
                    result = "<?xml version='1.0'?>"
                    If CAS = 0 Then
                        result = result & "<!-- Form Date: " & Date.Now.ToString("dd/MM/yyy") & "-->"
                    End If
                    result = result & "<formopinion>"
                    If CAS = 0 Then
                        result = result & "<iden>" & vIDENINSTAL & "</iden>"
                    End If
                    result = result & "<apartado><![CDATA[" & Replace(FormDudas.Apartado, "]]>", "]]]]><![CDATA[>") & "]]></apartado>"
                    If CAS = 0 Then
                        result = result & "<apartadoshtml><![CDATA[" & Replace(FormDudas.ApartadosHTML, "]]>", "]]]]><![CDATA[>") & "]]></apartadoshtml>"
                    End If
                    result = result & "<coment><![CDATA[" & Replace(FormDudas.Comentario, "]]>", "]]]]><![CDATA[>") & "]]></coment>"
                    ' Sugerencia is not read from the page here, so whatever FormDudas already
                    ' holds is sent.
                    result = result & "<sugerencia><![CDATA[" & Replace(FormDudas.Sugerencia, "]]>", "]]]]><![CDATA[>") & "]]></sugerencia>"
                    result = result & "<nombre><![CDATA[" & Replace(FormDudas.Nombre, "]]>", "]]]]><![CDATA[>") & "]]></nombre>"
                    result = result & "<email><![CDATA[" & Replace(FormDudas.Email, "]]>", "]]]]><![CDATA[>") & "]]></email>"
                    result = result & "<edad><![CDATA[" & Replace(FormDudas.Edad, "]]>", "]]]]><![CDATA[>") & "]]></edad>"
                    result = result & "<ciudad><![CDATA[" & Replace(FormDudas.Ciudad, "]]>", "]]]]><![CDATA[>") & "]]></ciudad>"
                    result = result & "<pais><![CDATA[" & Replace(FormDudas.Pais, "]]>", "]]]]><![CDATA[>") & "]]></pais>"
                    result = result & "</formopinion>"
                    ' ctrlText must hold the XML at this point because its text is what gets
                    ' written to disk below.
                    ctrlText.Text = result
                    resultortg = result

                Catch ex As Exception
                End Try
                If CAS = 0 Then
                    Try
                        ' Builds the upload name as day_month_year_ followed by five digits. Each
                        ' digit is Int(9*Rnd()+1), always 1 to 9 because Rnd returns a value below
                        ' 1; for example, Rnd 0.5 gives Int(5.5) = 5.
                        NomArxiuFormDudasIni = ""
                        NomArxiuFormDudasIni = Date.Now.ToString("dd")
                        NomArxiuFormDudasIni = NomArxiuFormDudasIni & "_" & Date.Now.ToString("MM")
                        NomArxiuFormDudasIni = NomArxiuFormDudasIni & "_" & Date.Now.ToString("yyyy") & "_"
                        NomArxiuFormDudasEnd = ""
                        Dim x As Integer
                        For x = 1 To 5
                            b = Int((9 * Rnd()) + 1)
                            NomArxiuFormDudasEnd = NomArxiuFormDudasEnd & b
                        Next x

                    Catch excx As Exception
                    End Try
                    Try
                        ' The local copy is written only when the network is available; offline, a
                        ' notice is shown and the upload is skipped too. A write error shows its
                        ' message and returns the XML with no upload and no navigation.
                        If My.Computer.Network.IsAvailable = True Then
                            My.Computer.FileSystem.WriteAllText(DirectoriSystem & NomArxiuFormDudas, ctrlText.Text, False, System.Text.Encoding.UTF8)
                        Else
                            MsgBox(My.Resources.Texte243, vbInformation, "GarvaTia Física")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Return resultortg
                    End Try
                    Try
                        If My.Computer.Network.IsAvailable = True Then
                            ' The upload runs on its own thread so the form stays responsive for
                            ' up to the 60-second timeout. It reads the name fields set above, so
                            ' those must be filled before Start.
                            sendDudasThread = New Thread(AddressOf UploadFormDudas_ASYN)
                            sendDudasThread.Start()
                        Else
                            MsgBox(My.Resources.Texte243, vbInformation, "GarvaTia Física")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    Try
                        ' The home page replaces the form whether or not the upload was started.
                        Visita_Inici()
                    Catch exesad As Exception
                    End Try
                End If
            Else

            End If
        Catch exgen As Exception
            MsgBox(exgen.Message, vbExclamation, "GarvaTia Física")
        End Try
        Return resultortg
    End Function

    '***
    '*** SubRutina para enviar las Dudas de forma asíncrona
    '***
    Private Sub UploadFormDudas_ASYN()
        ' Runs on sendDudasThread. ImportantAraFormDudas stays 1 for the length of the upload and
        ' returns to 0 on both success and failure. The saved file goes to RutaFormDudas plus the
        ' generated name and ".xml", using the stored user and password, with no progress UI and a
        ' 60000 ms timeout. The outcome is reported by a message box raised from this worker
        ' thread.
        Try
            ImportantAraFormDudas = 1
            My.Computer.Network.UploadFile(DirectoriSystem & NomArxiuFormDudas, RutaFormDudas & NomArxiuFormDudasIni & NomArxiuFormDudasEnd & ".xml", FTPUserFormDudas, FTPPassFormDudas, False, 60000)
            MsgBox(My.Resources.Texte284 & vbCrLf & My.Resources.Texte55, vbInformation, "GarvaTia Física")
            ImportantAraFormDudas = 0
        Catch ex As Exception
            ImportantAraFormDudas = 0
            MsgBox(My.Resources.Texte285 & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back one predefined style, wrapping from 1 to NumEstils; with 5 styles, style 1
    ''' becomes 5. The CSS for that style and the accessible mode has its paths replaced and is
    ''' stored for the current user. It is then written to active.css, and only after that is the
    ''' page redisplayed.
    ''' </summary>
    Private Sub EstiloPredefinidoAnterior()
        Try
            If NumEstilPreActual > 1 Then
                NumEstilPreActual = NumEstilPreActual - 1
            Else
                NumEstilPreActual = NumEstils
            End If
            ctrlText.Text = GetXEstils(NumEstilPreActual, VersioAccesible)
            ctrlText.Text = ReemplazarRutas(ctrlText.Text)
            Cambia_CSS(MatUsuarios(UserActual - 1), ctrlText.Text, VersioAccesible)
            My.Computer.FileSystem.WriteAllText(DirectoriDataUSR & "active.css", ctrlText.Text, False, System.Text.Encoding.UTF8)
            TornarMostrarPaginaActual()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Steps forward one style, wrapping from NumEstils back to 1; with 5 styles, style 5 becomes
    ''' 1. The rest of the sequence matches EstiloPredefinidoAnterior.
    ''' </summary>
    Private Sub EstiloPredefinidoSiguiente()
        Try
            If NumEstilPreActual < NumEstils Then
                NumEstilPreActual = NumEstilPreActual + 1
            Else
                NumEstilPreActual = 1
            End If
            ctrlText.Text = GetXEstils(NumEstilPreActual, VersioAccesible)
            ctrlText.Text = ReemplazarRutas(ctrlText.Text)
            Cambia_CSS(MatUsuarios(UserActual - 1), ctrlText.Text, VersioAccesible)
            My.Computer.FileSystem.WriteAllText(DirectoriDataUSR & "active.css", ctrlText.Text, False, System.Text.Encoding.UTF8)
            TornarMostrarPaginaActual()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The unsuffixed style menu item goes to the previous style, and the item ending in 1 goes to
    ''' the next.
    ''' </summary>
    Private Sub EstiloPredefinidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstiloPredefinidoToolStripMenuItem.Click
        EstiloPredefinidoAnterior()
    End Sub

    Private Sub EstiloPredefinidoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstiloPredefinidoToolStripMenuItem1.Click
        EstiloPredefinidoSiguiente()
    End Sub

    ''' <summary>
    ''' Acts only when the browser's ReadyState reads "Uninitialized". A fresh classWebFlashError is
    ''' created, added to the content panel and set up again with name, accessibility role and tab
    ''' index. It is anchored top, left and right but not bottom, and SituaControls sets its
    ''' position. Script errors are suppressed so page script faults raise no dialogs.
    ''' </summary>
    Private Sub TornaCrear_WebBrowsers()
        Try
            If ctrlWEB.ReadyState.ToString = "Uninitialized" Then
                ctrlWEB = New SelveRen.classWebFlashError
                Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ctrlWEB)
                ctrlWEB.AccessibleName = "Ventana Principal"
                ctrlWEB.AccessibleRole = System.Windows.Forms.AccessibleRole.Document
                ctrlWEB.AllowWebBrowserDrop = False
                ctrlWEB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
                ctrlWEB.Name = "ctrlWEB"
                ctrlWEB.ScriptErrorsSuppressed = True
                SituaControls()
                ctrlWEB.TabIndex = 1
                ctrlWEB.Visible = True
                ctrlWEB.BringToFront()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TornaCrear_WebBrowsersChat()
        Try
        Catch ex As Exception
        End Try
    End Sub

#Region "Insertar Imagen del Usuario Activo"
    ''' <summary>
    ''' Same dialog exchange as the equation insert, but the image is picked from DirectoriIMGUser.
    ''' </summary>
    Private Sub InsertarImagenDelUsuarioActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarImagenDelUsuarioActualToolStripMenuItem.Click
        Dim VentanaH As New frmFormulaCHAT
        Try
            TextGrafCHAT = ""
            DirGrafCHAT = DirectoriIMGUser
            VentanaH.StartPosition = FormStartPosition.CenterParent
            VentanaH.ShowDialog(Me)
            VentanaH.Dispose()
            If CancelGrafCHAT = 1 And RutaGrafCHAT <> "" And NomGrafCHAT <> "" Then
                Send_Grafico(RutaGrafCHAT, NomGrafCHAT, TextGrafCHAT)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Widget CHAT"
    ''' <summary>
    ''' The widget dialog opens only when the current user has at least one widget; otherwise an
    ''' error naming the user is shown. Both caption fields are cleared first, and a widget is sent
    ''' only if the dialog accepted with non-empty text.
    ''' </summary>
    Private Sub InsertarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripMenuItem.Click
        Dim VentanaH As New frmWidgetCHAT
        Try
            If WidgetCHAT_NumItems(MatUsuarios(UserActual - 1)) > 0 Then
                TextGrafCHAT = ""
                TextGrafCHAT2 = ""
                VentanaH.StartPosition = FormStartPosition.CenterParent
                VentanaH.ShowDialog(Me)
                VentanaH.Dispose()
                If CancelGrafCHAT = 1 And TextGrafCHAT <> "" Then
                    Send_Widget(TextGrafCHAT)
                End If
            Else
                MsgBox(String.Format(My.Resources.Texte303, MatUsuarios(UserActual - 1)), MsgBoxStyle.Critical, My.Resources.Texte304)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "Funció CHAT insertar Anotació"
    ''' <summary>
    ''' Comment insertion is left entirely to CHAT_Inserta_Coment.
    ''' </summary>
    Private Sub InsertarAnotaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarAnotaciónToolStripMenuItem.Click
        CHAT_Inserta_Coment()
    End Sub
#End Region


#Region "Botones de la barra de herramientas"


    ''' <summary>
    ''' Each toolbar handler from here on only forwards to one routine, so any change in behaviour
    ''' belongs in that routine.
    ''' </summary>
    Private Sub ToolStripButtonAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAyuda.Click
        GoHelp()
    End Sub

    Private Sub ToolStripButtonSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSalir.Click
        SalirApp()
    End Sub

    Private Sub ToolStripButtonInicio_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonInicio.Click
        Visita_Inici()
    End Sub

    Private Sub ToolStripButtonIndice_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonIndice.Click
        Visita_Index()
    End Sub

    Private Sub ToolStripButtonAtras_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAtras.Click
        Pagina_Anterior_Teoria()
    End Sub

    Private Sub ToolStripButtonAdelante_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAdelante.Click
        Pagina_Siguiente_Teoria()
    End Sub

    Private Sub ToolStripButtonUsuarios_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonUsuarios.Click
        Abrir_Ventana_Usuarios()
    End Sub

    Private Sub ToolStripButtonApuntes_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonApuntes.Click
        EntrarEditorApuntes()
    End Sub

    Private Sub ToolStripButtonNuevoExamen_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonNuevoExamen.Click
        AbreNuevoExamen()
    End Sub

    Private Sub ToolStripButtonEntregarExamen_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonEntregarExamen.Click
        EntregarExamen()
    End Sub

    Private Sub ToolStripButtonESTAD_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonESTAD.Click
        Listar_Examenes_de_Usuario()
    End Sub

    Private Sub ToolStripButtonChat_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonChat.Click
        PosaVerChat()
    End Sub

    Private Sub ToolStripButtonIrExamen_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonIrExamen.Click
        IrAlExamen()
    End Sub

    Private Sub ToolStripButtonFullScreen_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonFullScreen.Click
        PosaFullScreen()
    End Sub
#End Region

#Region "Botones de Retroceso y Avance del Historial"
    ''' <summary>
    ''' Back and forward move through the page history kept by EnreraHistorial and
    ''' EndavantHistorial.
    ''' </summary>
    Private Sub ToolStripButtonBack_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonBack.Click
        EnreraHistorial()
    End Sub

    Private Sub ToolStripButtonForward_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonForward.Click
        EndavantHistorial()
    End Sub

#End Region

End Class
