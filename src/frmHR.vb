''' <summary>
''' Builds an HTML horizontal rule tag from width, size, color, alignment and shading choices and
''' leaves it in the shared TAGInsertarIMG for the caller. Loading clears that string and fills the
''' combos. The string stays empty unless Accept runs Crea_TAG before closing. The picked color is
''' kept in ColorHR, and the menu item resets it to none.
''' </summary>
Public Class frmHR

    ''' <summary>
    ''' Holds the color as ColorTranslator.ToHtml gives it. An empty value means no color attribute
    ''' is written.
    ''' </summary>
    Dim ColorHR As String = ""

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            ColorHR = ""
            ' The gray, borderless swatch shows that no color is chosen.
            Me.pictColor.BackColor = Color.Gray
            Me.pictColor.BorderStyle = BorderStyle.None
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Crea_TAG()
        Try
            TAGInsertarIMG = ""
            TAGInsertarIMG = "<hr"
            ' Index 0 is the blank entry and adds no width. Any other index adds its item text, so
            ' index 5 gives width='50%'.
            If ComboAncho.SelectedIndex > 0 Then TAGInsertarIMG = TAGInsertarIMG & " width='" & ComboAncho.Text & "'"
            ' A size of 0 leaves the attribute out.
            If NumSize.Value > 0 Then TAGInsertarIMG = TAGInsertarIMG & " size='" & NumSize.Value & "'"
            If ColorHR <> "" Then TAGInsertarIMG = TAGInsertarIMG & " color='" & ColorHR & "'"
            ' The indexes follow the items added in Afegir_Items. Index 0 is blank and adds
            ' nothing, and indexes 1 to 3 map to left, center and right.
            Select Case ComboAlign.SelectedIndex
                Case 1
                    TAGInsertarIMG = TAGInsertarIMG & " align='left'"
                Case 2
                    TAGInsertarIMG = TAGInsertarIMG & " align='center'"
                Case 3
                    TAGInsertarIMG = TAGInsertarIMG & " align='right'"
                Case Else
            End Select
            If CheckNoShade.Checked Then TAGInsertarIMG = TAGInsertarIMG & " noshade"
            ' With width index 10, size 2, no color, align 0 and noshade unchecked, the result is
            ' <hr width='100%' size='2'>.
            TAGInsertarIMG = TAGInsertarIMG & ">"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmHR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ----------- aspecte gràfic
        Try
            ' Cleared first, so a tag from an earlier opening is not returned if the form closes
            ' without Accept.
            TAGInsertarIMG = ""
            Call Afegir_Items()
            Me.pictColor.BackColor = Color.Gray
            Me.pictColor.BorderStyle = BorderStyle.None
        Catch ex As Exception

        End Try
        Try
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links.Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage & FILEHelpEditorHR)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Afegir_Items()
        Try
            Me.ComboAncho.Items.Add("")
            Me.ComboAncho.Items.Add("10%")
            Me.ComboAncho.Items.Add("20%")
            Me.ComboAncho.Items.Add("30%")
            Me.ComboAncho.Items.Add("40%")
            Me.ComboAncho.Items.Add("50%")
            Me.ComboAncho.Items.Add("60%")
            Me.ComboAncho.Items.Add("70%")
            Me.ComboAncho.Items.Add("80%")
            Me.ComboAncho.Items.Add("90%")
            Me.ComboAncho.Items.Add("100%")
            ' Index 10 preselects the 100% width.
            ComboAncho.SelectedIndex = 10

            Me.ComboAlign.Items.Add("")
            Me.ComboAlign.Items.Add(My.Resources.Texte225)
            Me.ComboAlign.Items.Add(My.Resources.Texte226)
            Me.ComboAlign.Items.Add(My.Resources.Texte227)
            ComboAlign.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pictColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictColor.Click
        Try
            Me.ColorDialog1.FullOpen = True
            ' Only an OK result changes the color. A cancelled dialog keeps the previous value.
            If Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ColorHR = System.Drawing.ColorTranslator.ToHtml(Me.ColorDialog1.Color)
                Me.pictColor.BackColor = Me.ColorDialog1.Color
                Me.pictColor.BorderStyle = BorderStyle.FixedSingle
            End If
        Catch
        End Try
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Crea_TAG()
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim psi As New System.Diagnostics.ProcessStartInfo
        Try
            psi.FileName = e.Link.LinkData.ToString
            Process.Start(psi)
        Catch ex As Exception

        End Try
    End Sub
End Class
