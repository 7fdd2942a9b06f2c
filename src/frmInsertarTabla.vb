''' <summary>
''' Lets the user describe an HTML table (rows, columns, width, padding, spacing, colours, border,
''' cell alignment) and turns it into markup in the shared TAGInsertarIMG string. Load clears that
''' string, fills the two combo boxes and shows both colour swatches as grey and borderless to mean
''' "no colour". The swatch click handlers store the chosen colours in ColorFondo and ColorBorde,
''' and the two menu items clear them. Accepting runs Crea_TAG and then closes the form, so the
''' caller reads TAGInsertarIMG once the form has closed.
''' </summary>
Public Class frmInsertarTabla
    ' ================= esdeveniments ===========================================

    Dim ColorFondo As String = ""
    ''' <summary>
    ''' Works the same way for the bordercolor attribute; empty means the attribute is left out.
    ''' </summary>
    Dim ColorBorde As String = ""

    ' =============== funcions i procediments ================================
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        Try
            ' Clearing the colour drops bgcolor from the table, and the grey borderless swatch
            ' matches how Load shows an unset colour.
            ColorFondo = ""
            Me.pictColorFondo.BackColor = Color.Gray
            Me.pictColorFondo.BorderStyle = BorderStyle.None

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Crea_TAG()
        Dim taula As String = ""
        Dim col As Integer = 0
        Dim fil As Integer = 0
        Dim totalCol As Integer = 0
        Dim totalFil As Integer = 0
        Try
            ' The string is reset first, so a row count of 0 returns an empty string rather than
            ' an earlier table.
            TAGInsertarIMG = ""
            If Convert.ToInt32(NumFil.Value) = 0 Then Exit Sub
            TAGInsertarIMG = "<table"
            ' The selected index maps to a tenth of the width, so index 3 gives width="30%". Index
            ' 0, the blank item, leaves width out. This depends on the item order set in
            ' Afegir_Items.
            If ComboAncho.SelectedIndex > 0 Then
                Select Case ComboAncho.SelectedIndex
                    Case 1
                        TAGInsertarIMG = TAGInsertarIMG & " width=""10%"""
                    Case 2
                        TAGInsertarIMG = TAGInsertarIMG & " width=""20%"""
                    Case 3
                        TAGInsertarIMG = TAGInsertarIMG & " width=""30%"""
                    Case 4
                        TAGInsertarIMG = TAGInsertarIMG & " width=""40%"""
                    Case 5
                        TAGInsertarIMG = TAGInsertarIMG & " width=""50%"""
                    Case 6
                        TAGInsertarIMG = TAGInsertarIMG & " width=""60%"""
                    Case 7
                        TAGInsertarIMG = TAGInsertarIMG & " width=""70%"""
                    Case 8
                        TAGInsertarIMG = TAGInsertarIMG & " width=""80%"""
                    Case 9
                        TAGInsertarIMG = TAGInsertarIMG & " width=""90%"""
                    Case 10
                        TAGInsertarIMG = TAGInsertarIMG & " width=""100%"""
                End Select
            End If
            ' Padding and spacing are always written, even when they are 0, unlike border.
            TAGInsertarIMG = TAGInsertarIMG & " cellpadding=""" & NumPad.Value & """"
            TAGInsertarIMG = TAGInsertarIMG & " cellspacing=""" & NumSpa.Value & """"
            If ColorFondo <> "" Then TAGInsertarIMG = TAGInsertarIMG & " bgcolor=""" & ColorFondo & """"
            ' A border attribute is added only when the width is above 0, while bordercolor is
            ' added whenever a colour is set, whatever the border width.
            If NumAnchoBorde.Value > 0 Then TAGInsertarIMG = TAGInsertarIMG & " border=""" & NumAnchoBorde.Value & """"
            If ColorBorde <> "" Then TAGInsertarIMG = TAGInsertarIMG & " bordercolor=""" & ColorBorde & """"
            TAGInsertarIMG = TAGInsertarIMG & ">"
            totalFil = Convert.ToInt32(NumFil.Value)
            totalCol = Convert.ToInt32(NumCol.Value)
            ' Limits the loops to at most 100 rows and 300 columns, whatever the spinners allow.
            If totalFil > 100 Then totalFil = 100
            If totalCol > 300 Then totalCol = 300

            For fil = 1 To totalFil
                TAGInsertarIMG = TAGInsertarIMG & "<tr>"

                For col = 1 To totalCol
                    TAGInsertarIMG = TAGInsertarIMG & "<td"

                    ' Index 1, 2 or 3 maps to left, center or right in the order Afegir_Items adds
                    ' the resource texts. Index 0 adds no align attribute.
                    If ComboAlign.SelectedIndex > 0 Then
                        Select Case ComboAlign.SelectedIndex
                            Case 1
                                TAGInsertarIMG = TAGInsertarIMG & " align=""left"""
                            Case 2
                                TAGInsertarIMG = TAGInsertarIMG & " align=""center"""
                            Case 3
                                TAGInsertarIMG = TAGInsertarIMG & " align=""right"""
                            Case Else
                        End Select
                    End If

                    ' The cell text and its HTML comment join the row and column numbers with no
                    ' separator, so row 2, column 3 gives "23". Row 1, column 12 and row 11,
                    ' column 2 both give "112".
                    TAGInsertarIMG = TAGInsertarIMG & ">" & vbNewLine & "<!---- " & fil & col & " ---->" & vbNewLine & fil & col & vbNewLine & "</td>"

                Next col
                TAGInsertarIMG = TAGInsertarIMG & "</tr>"
            Next fil
            TAGInsertarIMG = TAGInsertarIMG & "</table>"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmInsertarTabla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ----------- aspecte gràfic
        Try
            TAGInsertarIMG = ""
            Call Afegir_Items()
            Me.pictColorFondo.BackColor = Color.Gray
            Me.pictColorFondo.BorderStyle = BorderStyle.None
            Me.pictColorBorde.BackColor = Color.Gray
            Me.pictColorBorde.BorderStyle = BorderStyle.None
        Catch ex As Exception

        End Try
        Try
            ' Replaces the designer's default link with one covering the whole label text, whose
            ' LinkData is the help page address that LinkLabel1_LinkClicked later opens.
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links.Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edaptabla.htm")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The blank first item in each combo stands for "not set", and the order of the later items
    ''' must match the Select Case indexes in Crea_TAG.
    ''' </summary>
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
            ComboAncho.SelectedIndex = 0

            Me.ComboAlign.Items.Add("")
            Me.ComboAlign.Items.Add(My.Resources.Texte225)
            Me.ComboAlign.Items.Add(My.Resources.Texte226)
            Me.ComboAlign.Items.Add(My.Resources.Texte227)
            ComboAlign.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pictColorFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictColorFondo.Click
        Try
            ' FullOpen shows the custom-colour part of the dialog. Cancelling keeps the current
            ' colour and swatch.
            Me.ColorDialog1.FullOpen = True
            If Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ColorFondo = System.Drawing.ColorTranslator.ToHtml(Me.ColorDialog1.Color)
                Me.pictColorFondo.BackColor = Me.ColorDialog1.Color
                Me.pictColorFondo.BorderStyle = BorderStyle.FixedSingle
            End If

        Catch
        End Try
    End Sub

    Private Sub pictColorBorde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictColorBorde.Click
        Try
            Me.ColorDialog1.FullOpen = True
            If Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Same flow as the background picker, but it fills ColorBorde, which becomes the
                ' bordercolor attribute.
                ColorBorde = System.Drawing.ColorTranslator.ToHtml(Me.ColorDialog1.Color)
                Me.pictColorBorde.BackColor = Me.ColorDialog1.Color
                Me.pictColorBorde.BorderStyle = BorderStyle.FixedSingle
            End If
        Catch
        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try

            ' Clearing the colour removes bordercolor but keeps any border width from
            ' NumAnchoBorde.
            ColorBorde = ""
            Me.pictColorBorde.BackColor = Color.Gray
            Me.pictColorBorde.BorderStyle = BorderStyle.None
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Builds the markup before closing so that TAGInsertarIMG is ready when the form returns
        ' to its caller.
        Crea_TAG()
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim psi As New System.Diagnostics.ProcessStartInfo
        Try
            ' The link data is passed to Process.Start, which opens the help address with the
            ' system's default handler. Errors are swallowed.
            psi.FileName = e.Link.LinkData.ToString
            Process.Start(psi)
        Catch ex As Exception

        End Try
    End Sub
End Class
