''' <summary>
''' Builds a snippet of text for a rounded box from one of four templates stored in the project
''' resources, replacing placeholder tokens in it with colours and sizes the user picks. The two
''' colour fields are set through the colour picker and cleared through the menu items, while the
''' combo box decides which template is used and which inputs are shown. The result goes into
''' TAGInsertarIMG, which is declared outside this class. Load clears it and fills the combo; the
''' button fills it again and closes the form.
''' </summary>
Public Class frmCajaRedondeada
    '**************************************************************************************************************************************
    '                                                                 ATRIBUTS
    '**************************************************************************************************************************************
    Private ColorFondo As String = ""
    ''' <summary>
    ''' Both colours are kept as strings from ColorTranslator.ToHtml, and an empty string means no
    ''' colour has been chosen. When a colour is missing, the template's token is simply replaced by
    ''' nothing.
    ''' </summary>
    Private ColorCaja As String = ""

    Private Sub Afegir_Items()
        Try
            Me.ComboTipo.Items.Add("Nifty Corners")
            Me.ComboTipo.Items.Add("Krazy Korner Inset")
            Me.ComboTipo.Items.Add("Krazy Korner Raised")
            Me.ComboTipo.Items.Add("Krazy Korner Pillar")
            ' Moving the selection from -1 to 0 raises ComboTipo_SelectedIndexChanged, which fills
            ' in the default Margin of 10 and Padding of 5 on first load.
            Me.ComboTipo.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Crea_TAG must run before Close so that TAGInsertarIMG holds the finished text once the
        ' form is gone.
        Crea_TAG()
        Me.Close()
    End Sub
    Private Sub Crea_TAG()
        Dim Codigo As String = ""

        Try
            ' The value is cleared first, so a selection outside cases 0 to 3 leaves it empty
            ' rather than keeping an earlier snippet.
            TAGInsertarIMG = ""

            Select Case Me.ComboTipo.SelectedIndex
                Case 0
                    TAGInsertarIMG = My.Resources.NiftyCorners
                    ' Replace swaps every occurrence of each token. For example, with ColorCaja
                    ' "#FF8000" and txtMargin "10", every "cdColorCaja" becomes "#FF8000" and
                    ' every "cdMargen" becomes "10". The text fields are inserted exactly as
                    ' typed, with no check that they are numbers.
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdColorFondo", ColorFondo)
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdColorCaja", ColorCaja)
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdMargen", Me.txtMargin.Text)
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdPadding", Me.txtPadding.Text)
                Case 1
                    TAGInsertarIMG = My.Resources.KrazyKornerInset
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdColorCaja", ColorCaja)
                    ' The Krazy Korner templates take a single size, read from txtMargin, whose
                    ' label reads "Width:" for these choices.
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdAncho", Me.txtMargin.Text)
                Case 2
                    TAGInsertarIMG = My.Resources.KrazyKornerRaised
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdColorCaja", ColorCaja)
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdAncho", Me.txtMargin.Text)
                Case 3
                    TAGInsertarIMG = My.Resources.KrazyKornerPillar
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdColorCaja", ColorCaja)
                    TAGInsertarIMG = Replace(TAGInsertarIMG, "cdAncho", Me.txtMargin.Text)
            End Select
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmCajaRedondeada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clearing the value here means that closing the form without pressing the button
            ' leaves TAGInsertarIMG empty.
            TAGInsertarIMG = ""

            Afegir_Items()


            ' Gray with no border marks a swatch with no colour chosen. The click and clear
            ' handlers switch between this look and a FixedSingle border.
            Me.pictFondo.BackColor = Color.Gray
            Me.pictFondo.BorderStyle = BorderStyle.None

            Me.pictCaja.BackColor = Color.Gray
            Me.pictCaja.BorderStyle = BorderStyle.None


        Catch ex As Exception

        End Try

        Try
            ' The designer's default link is replaced by one that covers the whole label text and
            ' carries the help page address as its LinkData.
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links.Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_cajaredondeada.htm")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub pictFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictFondo.Click
        Try
            Me.ColorDialog1.FullOpen = True
            Dim colorSeleccionado As DialogResult = Me.ColorDialog1.ShowDialog()

            If colorSeleccionado = Windows.Forms.DialogResult.OK Then
                ' The text form of the colour is what gets put into the template, while the Color
                ' value itself is shown only on the swatch.
                ColorFondo = ColorTranslator.ToHtml(Me.ColorDialog1.Color)
                Me.pictFondo.BackColor = Me.ColorDialog1.Color
                Me.pictFondo.BorderStyle = BorderStyle.FixedSingle

            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub pictCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictCaja.Click
        Try
            Me.ColorDialog1.FullOpen = True
            Dim colorSeleccionado As DialogResult = Me.ColorDialog1.ShowDialog()

            If colorSeleccionado = Windows.Forms.DialogResult.OK Then
                ColorCaja = ColorTranslator.ToHtml(Me.ColorDialog1.Color)
                Me.pictCaja.BackColor = Me.ColorDialog1.Color
                Me.pictCaja.BorderStyle = BorderStyle.FixedSingle
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BorrarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem1.Click
        Try
            ' Clearing the field back to "" makes Crea_TAG replace "cdColorCaja" with nothing.
            ColorCaja = ""
            Me.pictCaja.BackColor = Color.Gray
            Me.pictCaja.BorderStyle = BorderStyle.None
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BorrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripMenuItem.Click
        Try
            ColorFondo = ""
            Me.pictFondo.BackColor = Color.Gray
            Me.pictFondo.BorderStyle = BorderStyle.None
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboTipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTipo.SelectedIndexChanged
        Try
            Select Case Me.ComboTipo.SelectedIndex
                Case 0
                    Me.Label5.Text = "Margin:"
                    Me.Label8.Visible = True
                    Me.txtPadding.Visible = True
                    Me.Label7.Visible = True
                    Me.Label11.Visible = True
                    Me.pictFondo.Visible = True
                    ' Changing the type resets the size fields to that type's defaults, which
                    ' overwrites anything the user typed before.
                    Me.txtMargin.Text = "10"
                    Me.txtPadding.Text = "5"
                Case 1, 2, 3
                    Me.Label5.Text = "Width:"
                    Me.Label8.Visible = False
                    Me.txtPadding.Visible = False
                    Me.Label7.Visible = False
                    Me.Label11.Visible = False
                    ' The background swatch is hidden because the templates for cases 1 to 3 have
                    ' no "cdColorFondo" token. ColorFondo keeps its value while hidden.
                    Me.pictFondo.Visible = False
                    Me.txtMargin.Text = "80"
            End Select
        Catch ex As Exception
        End Try
    End Sub
    '**************************************************************************************************************************************
    '                                                             LINK A DOCUMENTACIÓ (EN CASTELLÀ)
    '**************************************************************************************************************************************
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' LinkData is the address set in the Load handler, passed to Process.Start. Any
            ' failure is dropped by the empty Catch.
            Dim psi As New ProcessStartInfo(e.Link.LinkData.ToString())
            Process.Start(psi)       'retorna procés
        Catch ex As Exception

        End Try
    End Sub


End Class
