''' <summary>
''' Lets the user configure an embedded audio or video player and builds the HTML markup for it. On
''' load the form fills the player list, copies the shared addAV_ values into the controls and
''' points the help link at a page. Changing the player calls PosaReproductor, which relabels or
''' hides options to suit that player. Accept copies the controls back into the addAV_ values, then
''' Crea_TAG builds the markup into TAGInsertarIMG from the current controls. Load clears
''' TAGInsertarIMG, and in this form only Crea_TAG fills it, so closing without Accept leaves it
''' empty.
''' </summary>
Public Class frmAddAudioVideo

    ''' <summary>
    ''' Fallback size, kept as strings, that TAG_RP and TAG_QT use when auto size is checked,
    ''' because those tags always carry explicit dimensions. For example, QuickTime with auto size
    ''' checked gets width="320" height="240". TAG_WMP never uses these and instead leaves out the
    ''' size attributes.
    ''' </summary>
    Dim defW As String = "320"
    Dim defH As String = "240"


    ''' <summary>
    ''' Stored flags are 0/1 integers: only 1 checks a box, and any other value unchecks it. Tipo 0
    ''' means audio and any other value means video. This must run after Afegir_Items, since
    ''' SelectedIndex needs the items. If addAV_Player is out of range, the assignment throws and
    ''' the empty Catch skips every later assignment.
    ''' </summary>
    Private Sub Posa_Valors_Inicials()

        Try
            If (addAV_Tipo = 0) Then
                RadioTipoAudio.Checked = True
            Else
                RadioTipoVideo.Checked = True
            End If

            TextURI.Text = addAV_URI
            ComboReproductor.SelectedIndex = addAV_Player
            ' Called explicitly because SelectedIndexChanged fires only when the index actually
            ' changes. Afegir_Items already set index 0, so a stored player of 0 would otherwise
            ' never relabel the options.
            PosaReproductor()

            ' If this changes the check state, CheckAutoSize_CheckedChanged runs and enables or
            ' disables the width and height boxes to match.
            If (addAV_AutoSize = 1) Then
                CheckAutoSize.Checked = True
            Else
                CheckAutoSize.Checked = False
            End If

            TextWidth.Text = addAV_W
            TextHeight.Text = addAV_H

            If (addAV_AutoStart = 1) Then
                CheckAutoStart.Checked = True
            Else
                CheckAutoStart.Checked = False
            End If

            If (addAV_ShowControls = 1) Then
                CheckShowControls.Checked = True
            Else
                CheckShowControls.Checked = False
            End If

            If (addAV_ShowDisplay = 1) Then
                CheckShowDisplay.Checked = True
            Else
                CheckShowDisplay.Checked = False
            End If

            If (addAV_ShowStatusBar = 1) Then
                CheckShowStatusBar.Checked = True
            Else
                CheckShowStatusBar.Checked = False
            End If

            If (addAV_NoINet = 1) Then
                CheckHideNoINet.Checked = True
            Else
                CheckHideNoINet.Checked = False
            End If

            If (addAV_Centrar = 1) Then
                CheckCentrar.Checked = True
            Else
                CheckCentrar.Checked = False
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Mirrors Posa_Valors_Inicials, turning each check state back into 1 or 0. Width and height
    ''' are copied as raw text even when auto size has disabled their boxes, so typed sizes survive
    ''' a later reopen.
    ''' </summary>
    Private Sub Guarda_Valors_Inicials()

        Try
            If (RadioTipoAudio.Checked = True) Then
                addAV_Tipo = 0
            Else
                addAV_Tipo = 1
            End If

            addAV_URI = TextURI.Text
            addAV_Player = ComboReproductor.SelectedIndex

            If (CheckAutoSize.Checked = True) Then
                addAV_AutoSize = 1
            Else
                addAV_AutoSize = 0
            End If

            addAV_W = TextWidth.Text
            addAV_H = TextHeight.Text

            If (CheckAutoStart.Checked = True) Then
                addAV_AutoStart = 1
            Else
                addAV_AutoStart = 0
            End If

            If (CheckShowControls.Checked = True) Then
                addAV_ShowControls = 1
            Else
                addAV_ShowControls = 0
            End If

            If (CheckShowDisplay.Checked = True) Then
                addAV_ShowDisplay = 1
            Else
                addAV_ShowDisplay = 0
            End If

            If (CheckShowStatusBar.Checked = True) Then
                addAV_ShowStatusBar = 1
            Else
                addAV_ShowStatusBar = 0
            End If

            If (CheckHideNoINet.Checked = True) Then
                addAV_NoINet = 1
            Else
                addAV_NoINet = 0
            End If

            If (CheckCentrar.Checked = True) Then
                addAV_Centrar = 1
            Else
                addAV_Centrar = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The order of these items fixes the index meanings used in Crea_TAG, PosaReproductor and
    ''' addAV_Player: 0 Windows Media Player, 1 Real Player, 2 QuickTime. Each call appends the
    ''' items again, and Load calls it once.
    ''' </summary>
    Private Sub Afegir_Items()
        Try
            ComboReproductor.Items.Add("Windows Media Player")
            ComboReproductor.Items.Add("Real Player")
            ComboReproductor.Items.Add("QuickTime")
            ComboReproductor.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Chooses the generator by player index; an index outside 0 to 2 leaves the result empty.
    ''' Wrappers are added only to non-empty markup, and a generator that fails returns "".
    ''' Centering wraps first and the hide wrapper second, so with both checked the output nests as
    ''' the hide div, then the center div, then the player tag.
    ''' </summary>
    Private Sub Crea_TAG()
        Dim str As String = ""

        Try
            TAGInsertarIMG = ""

            Select Case ComboReproductor.SelectedIndex
                Case 0
                    TAGInsertarIMG = TAG_WMP()
                Case 1
                    TAGInsertarIMG = TAG_RP()
                Case 2
                    TAGInsertarIMG = TAG_QT()
            End Select

            If (CheckCentrar.Checked = True) And (TAGInsertarIMG <> "") Then
                TAGInsertarIMG = "<div align=""center"">" + (ChrW(13) + ChrW(10)) + TAGInsertarIMG + (ChrW(13) + ChrW(10)) + "</div>"
            End If

            If (CheckHideNoINet.Checked = True) And (TAGInsertarIMG <> "") Then
                ' The $hidewhennoinet$ token is written literally as the display value; nothing in
                ' this form replaces it.
                TAGInsertarIMG = "<div style=""display: $hidewhennoinet$;"">" + (ChrW(13) + ChrW(10)) + TAGInsertarIMG + (ChrW(13) + ChrW(10)) + "</div>"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds an OBJECT tag for Windows Media Player, one element per CRLF-terminated line, with no
    ''' newline after the closing tag. Auto size drops the height and width attributes entirely. The
    ''' text boxes' contents go into the attributes as typed.
    ''' </summary>
    Private Function TAG_WMP() As String
        Dim str As String = ""
        Dim intH, intW As Integer

        intH = 70
        intW = 300

        Try
            'Windows Media Player

            str = ""

            If CheckAutoSize.Checked = True Then
                str = str & "<OBJECT ID=""Player""  CLASSID = ""CLSID:22D6F312-B0F6-11D0-94AB-0080C74C7E95"">" + (ChrW(13) + ChrW(10))
            Else
                str = str & "<OBJECT ID=""Player"" height=""" + TextHeight.Text + """ width=""" + TextWidth.Text + """ CLASSID = ""CLSID:22D6F312-B0F6-11D0-94AB-0080C74C7E95"">" + (ChrW(13) + ChrW(10))
            End If

            str = str & "<PARAM NAME=""FileName"" VALUE=""" + TextURI.Text + """ />" + (ChrW(13) + ChrW(10))

            If CheckAutoStart.Checked = True Then
                str = str & "<param name=""Autostart"" value=""true"" />" + (ChrW(13) + ChrW(10))
            Else
                str = str & "<param name=""Autostart"" value=""false"" />" + (ChrW(13) + ChrW(10))
            End If


            ' The AutoSize and stretchToFit params, like Volume 100 below, are written whatever
            ' the checkboxes say.
            str = (str & "<param name=""AutoSize"" value=""true"" />" + (ChrW(13) + ChrW(10)))
            str = (str & "<param name=""stretchToFit"" value=""true"" />" + (ChrW(13) + ChrW(10)))
            

            If CheckShowControls.Checked = True Then
                str = str & "<param name=""ShowControls"" value=""1"" />" + (ChrW(13) + ChrW(10))
            Else
                str = str & "<param name=""ShowControls"" value=""0"" />" + (ChrW(13) + ChrW(10))
            End If

            If CheckShowDisplay.Checked = True Then
                str = str & "<param name=""ShowDisplay"" value=""1"" />" + (ChrW(13) + ChrW(10))
            Else
                str = str & "<param name=""ShowDisplay"" value=""0"" />" + (ChrW(13) + ChrW(10))
            End If

            If CheckShowStatusBar.Checked = True Then
                str = str & "<param name=""ShowStatusBar"" value=""1"" />" + (ChrW(13) + ChrW(10))
            Else
                str = str & "<param name=""ShowStatusBar"" value=""0"" />" + (ChrW(13) + ChrW(10))
            End If


            str = (str & "<param name=""Volume"" value=""100"" />" + (ChrW(13) + ChrW(10)))


            str = str & "</OBJECT>"

            Return str
        Catch ex As Exception
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Real Player markup has two layouts. Audio uses a fixed 250x100 OBJECT holding control-panel
    ''' EMBEDs and ignores the height and the ShowControls box. Video sizes the OBJECT w by h with
    ''' an image window, closes it, and places any control EMBEDs after it. For example, video with
    ''' auto size, controls and status bar checked and display unchecked yields a 320x240 OBJECT,
    ''' then a ControlPanel EMBED 320x36, a &lt;br&gt; and a StatusBar EMBED 320x36.
    ''' </summary>
    Private Function TAG_RP() As String
        Dim str As String = ""
        Dim w As String = ""
        Dim h As String = ""
        Dim bautostart As String
        ' This default is always overwritten by the AutoStart check below.
        bautostart = "true"


        Try
            'Real Player

            str = ""


            If CheckAutoStart.Checked = True Then
                bautostart = "true"
            Else
                bautostart = "false"
            End If


            If CheckAutoSize.Checked = True Then
                w = defW
                h = defH
            Else
                w = TextWidth.Text
                h = TextHeight.Text
            End If


            If (RadioTipoAudio.Checked = True) Then



                str = (str & "<OBJECT ID=RPPlayer CLASSID=""clsid:CFCDAA03-8BE4-11cf-B84B-0020AFBBCCFA"" WIDTH=250 HEIGHT=100>" + (ChrW(13) + ChrW(10)))
                str = (str & "<PARAM NAME=""SRC"" VALUE=""" + TextURI.Text + """>" + (ChrW(13) + ChrW(10)))
                str = (str & "<PARAM NAME=""AUTOSTART"" VALUE=""" + bautostart + """>" + (ChrW(13) + ChrW(10)))

                If CheckShowDisplay.Checked = False Then
                    str = (str & "<EMBED SRC=""plugin.rpm"" WIDTH=" + w + " HEIGHT=36 NOJAVA=true CONTROLS=ControlPanel CONSOLE=one>" + (ChrW(13) + ChrW(10)))
                Else
                    str = (str & "<EMBED SRC=""plugin.rpm"" WIDTH=" + w + " HEIGHT=100 NOJAVA=true CONTROLS=All CONSOLE=one>" + (ChrW(13) + ChrW(10)))
                End If

                ' The separate status bar EMBED is added only with the compact panel, since the
                ' all-controls EMBED already covers it.
                If CheckShowStatusBar.Checked = True And CheckShowDisplay.Checked = False Then
                    str = str & "<br>" + (ChrW(13) + ChrW(10))
                    str = (str & "<EMBED SRC=""plugin.rpm"" WIDTH=" + w + " HEIGHT=36 NOJAVA=true CONTROLS=StatusBar CONSOLE=one>" + (ChrW(13) + ChrW(10)))
                End If


                str = (str & "</OBJECT>")


            Else
                str = (str & "<OBJECT ID=RPPlayer CLASSID=""clsid:CFCDAA03-8BE4-11cf-B84B-0020AFBBCCFA"" WIDTH=""" + w + """ HEIGHT=""" + h + """>" + (ChrW(13) + ChrW(10)))
                str = (str & "<PARAM NAME=""SRC"" VALUE=""" + TextURI.Text + """>" + (ChrW(13) + ChrW(10)))
                str = (str & "<PARAM NAME=""CONTROLS"" VALUE=""ImageWindow"">" + (ChrW(13) + ChrW(10)))
                str = (str & "<PARAM NAME=""CONSOLE"" VALUE=""one"">" + (ChrW(13) + ChrW(10)))
                str = (str & "<PARAM NAME=""AUTOSTART"" VALUE=""" + bautostart + """>" + (ChrW(13) + ChrW(10)))

                ' The inner EMBED height is fixed at 240, whatever h is, while its width follows
                ' w.
                str = (str & "<EMBED SRC=""plugin.rpm"" WIDTH=" + w + " HEIGHT=240 NOJAVA=true CONTROLS=ImageWindow CONSOLE=one AUTOSTART=" + bautostart + ">" + (ChrW(13) + ChrW(10)))

                str = (str & "</OBJECT><br>" + (ChrW(13) + ChrW(10)))

                ' Outside the OBJECT, video controls appear only when ShowControls is checked,
                ' which is relabelled "Mostrar controles de video" for this player.
                If CheckShowControls.Checked = True Then
                    If CheckShowDisplay.Checked = False Then
                        str = (str & "<EMBED SRC=""plugin.rpm"" WIDTH=" + w + " HEIGHT=36 NOJAVA=true CONTROLS=ControlPanel CONSOLE=one>" + (ChrW(13) + ChrW(10)))
                    Else
                        str = (str & "<EMBED SRC=""plugin.rpm"" WIDTH=" + w + " HEIGHT=100 NOJAVA=true CONTROLS=All CONSOLE=one>" + (ChrW(13) + ChrW(10)))
                    End If


                    If CheckShowStatusBar.Checked = True And CheckShowDisplay.Checked = False Then
                        str = str & "<br>" + (ChrW(13) + ChrW(10))
                        str = (str & "<EMBED SRC=""plugin.rpm"" WIDTH=" + w + " HEIGHT=36 NOJAVA=true CONTROLS=StatusBar CONSOLE=one>" + (ChrW(13) + ChrW(10)))
                    End If
                End If
            End If

            Return str
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' QuickTime markup carries only source, size and autoplay. The controls, display and status
    ''' bar boxes are ignored, matching PosaReproductor hiding them for this player. Its params use
    ''' single-quoted values, unlike the other generators.
    ''' </summary>
    Private Function TAG_QT() As String
        Dim str As String = ""
        Dim w As String = ""
        Dim h As String = ""

        Try
            'QuickTime

            str = ""

            If CheckAutoSize.Checked = True Then
                w = defW
                h = defH
            Else
                w = TextWidth.Text
                h = TextHeight.Text
            End If

            str = (str & "<OBJECT classid=""clsid:02BF25D5-8C17-4B23-BC80-D3488ABDDC6B"" codebase=http://www.apple.com/qtactivex/qtplugin.cab#version=6,0,2,0 width=""" + w + """ height=""" + h + """ align=''>" + (ChrW(13) + ChrW(10)))
            str = (str & "<PARAM NAME='src' value='" + TextURI.Text + "' />" + (ChrW(13) + ChrW(10)))

            If CheckAutoStart.Checked = True Then
                str = (str & "<PARAM NAME='autoplay' value='true' />" + (ChrW(13) + ChrW(10)))
            Else
                str = (str & "<PARAM NAME='autoplay' value='false' />" + (ChrW(13) + ChrW(10)))
            End If

            str = str & "</OBJECT>"

            Return str
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Passes the link's target, set in the Load handler, to Process.Start. Any failure to open it
    ''' is silently ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim info = New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString())
            System.Diagnostics.Process.Start(info)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears TAGInsertarIMG first so a form closed without Accept yields no markup. The items must
    ''' exist before Posa_Valors_Inicials sets SelectedIndex. The help link setup is in its own Try,
    ''' so it still runs if loading values fails.
    ''' </summary>
    Private Sub frmAddAudio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TAGInsertarIMG = ""
            Afegir_Items()
            Posa_Valors_Inicials()
        Catch ex As Exception

        End Try
        Try
            ' Replaces the first existing link with one spanning the whole label text and pointing
            ' at the help page. If the label has no link, Links(0) throws and the setup is
            ' skipped.
            LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edapaddaudiovideo.htm")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Values must be saved before the form closes. Crea_TAG reads the controls directly, so it too
    ''' must run before Close disposes them.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        Guarda_Valors_Inicials()
        Crea_TAG()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the Enabled state changes. The boxes keep their text, which Guarda_Valors_Inicials
    ''' still stores.
    ''' </summary>
    Private Sub CheckAutoSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAutoSize.CheckedChanged
        Try
            If (CheckAutoSize.Checked = True) Then
                TextWidth.Enabled = False
                TextHeight.Enabled = False
            Else
                TextWidth.Enabled = True
                TextHeight.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the options that matter for the chosen generator. Real Player relabels two boxes to
    ''' their TAG_RP meaning and shows GroupBox1. QuickTime hides the three display boxes, and any
    ''' index other than 0 or 1, including -1, takes that branch. Hidden boxes keep their check
    ''' state and are still saved on Accept.
    ''' </summary>
    Private Sub PosaReproductor()
        Try
            If (ComboReproductor.SelectedIndex = 0) Then
                CheckAutoSize.Visible = True
                CheckShowControls.Text = "Mostrar controles"
                CheckShowDisplay.Text = "Mostrar display"
                CheckShowControls.Visible = True
                CheckShowDisplay.Visible = True
                CheckShowStatusBar.Visible = True

                GroupBox1.Visible = False
            ElseIf (ComboReproductor.SelectedIndex = 1) Then
                CheckAutoSize.Visible = True
                CheckShowControls.Text = "Mostrar controles de video"
                CheckShowDisplay.Text = "Mostrar todos los controles"
                CheckShowControls.Visible = True
                CheckShowDisplay.Visible = True
                CheckShowStatusBar.Visible = True

                GroupBox1.Visible = True
            Else
                CheckAutoSize.Visible = True
                CheckShowControls.Text = "Mostrar controles"
                CheckShowDisplay.Text = "Mostrar display"
                CheckShowControls.Visible = False
                CheckShowDisplay.Visible = False
                CheckShowStatusBar.Visible = False

                GroupBox1.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Re-applies the labels and visibility whenever the player index changes, whether the user or
    ''' Posa_Valors_Inicials changed it.
    ''' </summary>
    Private Sub ComboReproductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboReproductor.SelectedIndexChanged
        PosaReproductor()
    End Sub

End Class
