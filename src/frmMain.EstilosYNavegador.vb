' Fills two style combo boxes, applies the chosen stylesheet and updates browser menus and status
' text after navigation. Choosing an entry in either combo runs one pipeline. It loads that
' style's CSS into ctrlText, rewrites its paths, stores it in the current user's record through
' Cambia_CSS and writes it to active.css in the user data folder. It then redisplays the current
' page. FillMenuEstils sets NOGuardisEstilCSS to 1 while rebuilding the lists and clears it
' afterwards.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub FillMenuEstils()

        Try

            ' The flag is reset to 0 in the Catch too, so an error while filling cannot leave it
            ' raised.
            modMain.NOGuardisEstilCSS = 1
            Me.ToolStripComboBox3.Items.Clear()
            Me.ToolStripComboBox2.Items.Clear()

            ' VersioAccesible picks the regular or accessible name array. Both combos get
            ' identical lists, so one position means the same style in either.
            If modMain.VersioAccesible = 0 Then
                ' The name arrays are 1-based: NomEstils(1) becomes combo item 0.
                For i As Integer = 1 To modMain.NumEstils
                    Me.ToolStripComboBox3.Items.Add(modMain.NomEstils(i))
                    Me.ToolStripComboBox2.Items.Add(modMain.NomEstils(i))
                Next
            Else
                For i As Integer = 1 To modMain.NumEstils
                    Me.ToolStripComboBox3.Items.Add(modMain.NomEstilsAcc(i))
                    Me.ToolStripComboBox2.Items.Add(modMain.NomEstilsAcc(i))
                Next
            End If

            ' Setting SelectedIndex fires each combo's SelectedIndexChanged handler, so style 1 is
            ' applied once per combo. With NumEstils at 0 the lists are empty, this throws, and
            ' the Catch clears the flag.
            Me.ToolStripComboBox3.SelectedIndex = 0
            Me.ToolStripComboBox2.SelectedIndex = 0

            modMain.NOGuardisEstilCSS = 0

        Catch

            modMain.NOGuardisEstilCSS = 0

        End Try

    End Sub

    Private Sub ToolStripComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox3.SelectedIndexChanged


        ' Any exception silently skips the remaining steps, so a failed file write leaves the user
        ' record changed but the display not redrawn.
        Try
            ' Converts the 0-based combo position to a 1-based style number: the third item (index
            ' 2) selects style 3.
            Me.NumEstilPreActual = Me.ToolStripComboBox3.SelectedIndex + 1

            ' ctrlText serves as a working buffer, so the user record and active.css receive the
            ' same rewritten text.
            Me.ctrlText.Text = modAccess.GetXEstils(Me.ToolStripComboBox3.SelectedIndex + 1, modMain.VersioAccesible)

            Me.ctrlText.Text = modAccess.ReemplazarRutas(Me.ctrlText.Text)

            modXML.Cambia_CSS(modMain.MatUsuarios(modMain.UserActual - 1), Me.ctrlText.Text, modMain.VersioAccesible)

            ' False overwrites the file instead of appending.
            My.Computer.FileSystem.WriteAllText(modMain.DirectoriDataUSR & "active.css", Me.ctrlText.Text, False, System.Text.Encoding.UTF8)

            ' Redisplay comes last, after active.css has been rewritten.
            Call Me.TornarMostrarPaginaActual()

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Applies style 1 through the same steps as the combo handlers, but leaves NumEstilPreActual
    ''' and both combo selections unchanged.
    ''' </summary>
    Private Sub Posa_Default_EstilCSS()
        Try
            Me.ctrlText.Text = modAccess.GetXEstils(1, modMain.VersioAccesible)
            Me.ctrlText.Text = modAccess.ReemplazarRutas(Me.ctrlText.Text)

            modXML.Cambia_CSS(modMain.MatUsuarios(modMain.UserActual - 1), Me.ctrlText.Text, modMain.VersioAccesible)

            My.Computer.FileSystem.WriteAllText(modMain.DirectoriDataUSR & "active.css", Me.ctrlText.Text, False, System.Text.Encoding.UTF8)

            Call Me.TornarMostrarPaginaActual()

        Catch

        End Try


    End Sub

    Private Sub ToolStripComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox2.SelectedIndexChanged
        Try

            ' Same sequence as the ToolStripComboBox3 handler.
            Me.NumEstilPreActual = Me.ToolStripComboBox2.SelectedIndex + 1

            Me.ctrlText.Text = modAccess.GetXEstils(Me.ToolStripComboBox2.SelectedIndex + 1, modMain.VersioAccesible)

            Me.ctrlText.Text = modAccess.ReemplazarRutas(Me.ctrlText.Text)
            modXML.Cambia_CSS(modMain.MatUsuarios(modMain.UserActual - 1), Me.ctrlText.Text, modMain.VersioAccesible)

            My.Computer.FileSystem.WriteAllText(modMain.DirectoriDataUSR & "active.css", Me.ctrlText.Text, False, System.Text.Encoding.UTF8)

            Call Me.TornarMostrarPaginaActual()

        Catch

        End Try


    End Sub

    ''' <summary>
    ''' Both back menu items mirror the browser's CanGoBack state.
    ''' </summary>
    Private Sub ctrlWEB_CanGoBackChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrlWEB.CanGoBackChanged
        Try
            Me.AtrasToolStripMenuItem.Enabled = Me.ctrlWEB.CanGoBack
            Me.NavegarAtrásToolStripMenuItem.Enabled = Me.ctrlWEB.CanGoBack

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctrlWEB_CanGoForwardChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrlWEB.CanGoForwardChanged
        Try
            Me.AdelanteToolStripMenuItem.Enabled = Me.ctrlWEB.CanGoForward
            Me.NavegarAdelanteToolStripMenuItem.Enabled = Me.ctrlWEB.CanGoForward

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ctrlWEB_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles ctrlWEB.DocumentCompleted
        Dim mWebDoc As HtmlDocument = Me.ctrlWEB.Document
        Try
            ' When the body's rendered text contains literal markup such as "<html>" or "<body",
            ' the page is replaced by a resource page with its own status text. Assigning
            ' DocumentText loads a new document, which raises this event again.
            If InStr(mWebDoc.Body.InnerText, "<html>", CompareMethod.Text) Or InStr(mWebDoc.Body.InnerText, "</html>", CompareMethod.Text) Or InStr(mWebDoc.Body.InnerText, "<body", CompareMethod.Text) Then

                Me.ctrlWEB.DocumentText = My.Resources.Resources.Texte84
                Me.ToolStripStatusLabel1.Text = My.Resources.Resources.Texte183
                Me.WEBProgressBar.Visible = False

            Else
                Me.ToolStripStatusLabel1.Text = My.Resources.Resources.Texte184
                Me.WEBProgressBar.Visible = False
            End If

        Catch ex As Exception
        End Try

        ' A separate Try lets the analytics call run even when the first block fails, for example
        ' on a null Body.
        Try


            ' The analytics call runs only when NotUseWebAnalytics is 0.
            If modMain.NotUseWebAnalytics = 0 Then
                Call RUNwebSeguntiempoUsoApp()
            End If


        Catch ex As Exception
        End Try

    End Sub

    Private Sub ctrlWEB_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles ctrlWEB.Navigated
        Dim mWebDoc As HtmlDocument = Me.ctrlWEB.Document
        Try
            ' Documents with a title show it. Otherwise, or with no document, a fixed application
            ' label is used.
            If Not (mWebDoc Is Nothing) AndAlso Not (String.IsNullOrEmpty(mWebDoc.Title)) Then


                ' The title appears when iMostrarSOLOApuntes is 0, or on page 1 when it is 1. The
                ' counter is appended only for IndexPagAct in 1..NumPagTeo: page 3 of 12 gives
                ' "Title  (3/12)".
                If modMain.iMostrarSOLOApuntes = 0 Or (modMain.iMostrarSOLOApuntes = 1 And modMain.IndexPagAct = 1) Then

                    If modMain.IndexPagAct >= 1 And modMain.IndexPagAct <= modMain.NumPagTeo Then
                        Me.LabStatus.Text = mWebDoc.Title & "  (" & CStr(modMain.IndexPagAct) & "/" & CStr(modMain.NumPagTeo) & ")"
                    Else
                        Me.LabStatus.Text = mWebDoc.Title
                    End If
                Else
                    ' On later pages in that mode, http pages keep the title and add a bracketed
                    ' counter without a range check. Other pages show the fixed label.
                    If (mWebDoc.Url.ToString.StartsWith("http://")) Then
                        Me.LabStatus.Text = mWebDoc.Title & "  [" & CStr(modMain.IndexPagAct) & "/" & CStr(modMain.NumPagTeo) & "]"
                    Else
                        If modMain.IndexPagAct >= 1 And modMain.IndexPagAct <= modMain.NumPagTeo Then
                            Me.LabStatus.Text = "GarvaTia Física  (" & CStr(modMain.IndexPagAct) & "/" & CStr(modMain.NumPagTeo) & ")"
                        Else
                            Me.LabStatus.Text = "GarvaTia Física"
                        End If
                    End If

                End If

            Else
                If modMain.IndexPagAct >= 1 And modMain.IndexPagAct <= modMain.NumPagTeo Then
                    Me.LabStatus.Text = "GarvaTia Física  (" & CStr(modMain.IndexPagAct) & "/" & CStr(modMain.NumPagTeo) & ")"
                Else
                    Me.LabStatus.Text = "GarvaTia Física"
                End If
            End If

            ' Keeps a copy of the displayed status in sStatusTextActual.
            Me.sStatusTextActual = Me.LabStatus.Text

        Catch ex As Exception
        End Try
    End Sub
End Class
