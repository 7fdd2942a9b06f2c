''' <summary>
''' Builds an HTML marquee opening tag from the form's fields and stores it in the shared
''' TAGInsertarIMG variable. Loading the form clears that variable, fills the direction and behavior
''' combos and resets the colour swatch. The swatch's click picks a background colour and the menu
''' item clears it. Button1 builds the tag and then closes the form. The link label opens a help
''' page.
''' </summary>
Public Class frmMarquee

    Dim ColorHTML As String = ""

    Private Sub Afegir_Items()
        Try
            '.......................pengem els Items al combobox
            ComboDirection.Items.Add("")
            ' The blank entry added just before is index 0, the default selection, and it makes
            ' Crea_TAG leave out the direction attribute.
            ComboDirection.Items.Add("right")
            ComboDirection.Items.Add("left")
            ComboDirection.Items.Add("down")
            ComboDirection.Items.Add("up")
            '.........................deixam el ComboDirection amb el centrar // per defecte 0
            ComboDirection.SelectedIndex = 0
            '.......................pengem els Items al combobox
            ComboBehavior.Items.Add("")
            ' As with direction, the leading blank item selected by default means no behavior
            ' attribute is written.
            ComboBehavior.Items.Add("scroll")
            ComboBehavior.Items.Add("slide")
            ComboBehavior.Items.Add("alternate")
            '.........................deixam el ComboBehavior amb el centrar //per defecte 0
            ComboBehavior.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            ' FullOpen shows the custom-colour panel as soon as the dialog opens.
            ColorDialog1.FullOpen = True
            If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' An empty ColorHTML means no colour was chosen, and bgcolor is left out.
                ColorHTML = ColorTranslator.ToHtml(ColorDialog1.Color)
                ' The coloured swatch with a border shows that a colour is set; the gray,
                ' borderless look means none is set.
                PictureBox1.BackColor = ColorDialog1.Color
                PictureBox1.BorderStyle = BorderStyle.FixedSingle
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            ' This restores the swatch to its load-time state, so the next tag has no bgcolor.
            ColorHTML = ""
            PictureBox1.BackColor = Color.Gray
            PictureBox1.BorderStyle = BorderStyle.None
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The tag is built before Close, so it holds its final value once the form is gone.
        ' Closing the form any other way leaves the empty value set in Load.
        Crea_TAG()
        Me.Close()
    End Sub

    Private Sub Crea_TAG()
        Dim StrWidth = ""
        Try
            TAGInsertarIMG = ""
            TAGInsertarIMG = "<marquee"
            ' Each non-empty field adds one attribute in this fixed order, with its value copied
            ' as typed. For example, width 300 and behavior alternate give <marquee width='300'
            ' behavior='alternate'>.
            If txtWidth.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " width='" & txtWidth.Text & "'"
            If txtHeight.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " height='" & txtHeight.Text & "'"
            If ColorHTML <> "" Then TAGInsertarIMG = TAGInsertarIMG & " bgcolor='" & ColorHTML & "'"
            If ComboDirection.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " direction='" & ComboDirection.Text & "'"
            If ComboBehavior.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " behavior='" & ComboBehavior.Text & "'"
            If txtScrollDelay.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " scrolldelay='" & txtScrollDelay.Text & "'"
            If txtScrollAmount.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " scrollamount='" & txtScrollAmount.Text & "'"
            If txtLoop.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " loop='" & txtLoop.Text & "'"
            ' Only the opening tag is produced here.
            TAGInsertarIMG = TAGInsertarIMG & ">"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmMarquee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TAGInsertarIMG = ""
            Call Afegir_Items()
            PictureBox1.BackColor = Color.Gray
            PictureBox1.BorderStyle = BorderStyle.None
        Catch ex As Exception
        End Try

        'Seteos para poder llamar al navegador desde el programa
        Try
            ' This replaces the label's default link with one that spans its whole text and points
            ' to the help page under URLHomeAppWEBPage.
            LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edapmarquee.htm")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' LinkData holds the URL set in Load, and Process.Start opens it with the shell's
            ' default handler. Any failure is silently ignored.
            Dim sInfo As New ProcessStartInfo(e.Link.LinkData.ToString())
            Process.Start(sInfo)
        Catch ex As Exception
        End Try
    End Sub

End Class
