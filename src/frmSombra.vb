''' <summary>
''' Lets the user pick a shadow direction, a strength and an optional color, then builds an HTML
''' span whose style applies the DXImageTransform Shadow filter. On load, the form restores its
''' controls from the shared SombraDireccion, SombraFuerza and SombraColor values, and clears
''' TAGInsertarIMG. Only Button1 fills TAGInsertarIMG and writes the values back. Gray serves as the
''' "no color" marker: it leaves ColorHTML empty, so the Color parameter is left out of the filter.
''' </summary>
Public Class frmSombra

#Region "************************* MODULE LEVEL VARIABLES / CONSTANTS  ***********************************************************"
    ''' <summary>
    ''' Empty means no color chosen, which makes Crea_TAG omit the Color parameter.
    ''' </summary>
    Private ColorHTML As String = ""
#End Region

#Region "************************* CONTROLES DE FORMULARIO ***********************************************************"

    Private Sub HScrollShadow_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollShadow.Scroll
        Try
            ' The label shows the value in single quotes, e.g. 45 becomes '45'.
            labShadow02.Text = "'" & HScrollShadow.Value & "'"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HScrollShadowb_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollShadowb.Scroll
        Try
            labShadow02b.Text = "'" & HScrollShadowb.Value & "'"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub picColorShadow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picColorShadow.Click
        Try
            ColorDialog1.FullOpen = True
            If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' ColorTranslator.ToHtml gives a color name for known colors, otherwise the
                ' #RRGGBB form.
                ColorHTML = ColorTranslator.ToHtml(ColorDialog1.Color)
                picColorShadow.BackColor = ColorDialog1.Color
                picColorShadow.BorderStyle = BorderStyle.FixedSingle
            End If
        Catch
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Crea_TAG reads the controls directly, so running it before the shared values are saved
        ' does not change its output.
        Crea_TAG()
        Try
            SombraDireccion = HScrollShadow.Value
            SombraFuerza = HScrollShadowb.Value
            ' If the color was reset, gray is stored here, and the next Load treats it as no
            ' color.
            SombraColor = picColorShadow.BackColor
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub
    Private Sub Crea_TAG()
        Dim TAGInsertarIMG1 As String
        TAGInsertarIMG1 = ""
        Try
            TAGInsertarIMG = ""
            ' For example, direction 90, color #FF0000 and strength 5 give the opening tag <span
            ' style=' height: 100%; filter: progid:DXImageTransform.Microsoft.Shadow(Direction=90,
            ' Color=#FF0000, Strength=5)'>.
            TAGInsertarIMG = "<span style=' height: 100%;"
            TAGInsertarIMG = TAGInsertarIMG & " filter: progid:DXImageTransform.Microsoft.Shadow("
            TAGInsertarIMG = TAGInsertarIMG & "Direction=" & HScrollShadow.Value & ", "
            If ColorHTML <> "" Then
                TAGInsertarIMG = TAGInsertarIMG & "Color=" & ColorHTML & ", "
            End If

            TAGInsertarIMG = TAGInsertarIMG & "Strength=" & HScrollShadowb.Value & ")"
            TAGInsertarIMG = TAGInsertarIMG & "'>"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmSombra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Closing the form any way other than Button1 therefore leaves the tag empty.
            TAGInsertarIMG = ""
            picColorShadow.BackColor = Color.Gray
            picColorShadow.BorderStyle = BorderStyle.None
            Try
                ' A stored value outside a scrollbar's range throws, and the rest of this inner
                ' block, including the color restore, is skipped.
                HScrollShadow.Value = SombraDireccion
                HScrollShadowb.Value = SombraFuerza
                If SombraColor <> Color.Gray Then
                    picColorShadow.BackColor = SombraColor
                    ColorHTML = ColorTranslator.ToHtml(picColorShadow.BackColor)
                Else
                    ColorHTML = ""
                End If
            Catch ex As Exception

            End Try
            labShadow02.Text = "'" & HScrollShadow.Value & "'"
            labShadow02b.Text = "'" & HScrollShadowb.Value & "'"
        Catch ex As Exception
        End Try
        Try
            ' This replaces the designer link with the help page URL, which LinkLabel1_LinkClicked
            ' later reads from LinkData.
            Me.LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            ' Add the new Web site and count the length. 
            Me.LinkLabel1.Links.Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edapsombra.htm")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            ColorHTML = ""
            ' Resetting to gray makes Button1 store the no-color marker.
            picColorShadow.BackColor = Color.Gray
            picColorShadow.BorderStyle = BorderStyle.None
        Catch ex As Exception

        End Try
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Starting the URL as a process hands it to the shell's default handler.
            Dim sInfo As New ProcessStartInfo(e.Link.LinkData.ToString())
            System.Diagnostics.Process.Start(sInfo)
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
