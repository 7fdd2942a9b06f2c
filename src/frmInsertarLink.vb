''' <summary>
''' Builds an opening HTML anchor tag from the address, target and title, and stores it in
''' TAGInsertarIMG. Load clears that variable, fills the target choices and pre-fills the address.
''' Button1 writes the tag, and Button2 leaves it empty.
''' </summary>
Public Class frmInsertarLink

    Private Sub Afegir_Items()
        Try
            ' The empty first entry is the default, and it means no target attribute is written.
            ComboTarget.Items.Add("")
            ComboTarget.Items.Add("_blank")
            ComboTarget.Items.Add("_self")
            ComboTarget.Items.Add("_parent")
            ComboTarget.Items.Add("_top")
            ComboTarget.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Crea_TAG()
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TAGInsertarIMG = ""
        Me.Close()
    End Sub

    Private Sub Crea_TAG()
        Dim RTitle As String = ""
        Try
            RTitle = txtTitle.Text
            RTitle = Replace(RTitle, "<", "")
            RTitle = Replace(RTitle, ">", "")
            RTitle = Replace(RTitle, "'", "")
            RTitle = Replace(RTitle, Chr(34), "")

            TAGInsertarIMG = ""
            ' The address is inserted exactly as typed. For example, "x.html" with "_blank" gives
            ' <a href='x.html' target='_blank'>.
            TAGInsertarIMG = "<a href='" & txtHref.Text & "'"
            If ComboTarget.Text <> "" Then TAGInsertarIMG = TAGInsertarIMG & " target='" & ComboTarget.Text & "'"
            ' The title loses <, >, ' and double quotes. If nothing is left, the attribute is
            ' omitted.
            If RTitle <> "" Then TAGInsertarIMG = TAGInsertarIMG & " title='" & RTitle & "'"
            TAGInsertarIMG = TAGInsertarIMG & ">"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmInsertarLink_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TAGInsertarIMG = ""
            Call Afegir_Items()
            txtHref.Text = "http://"
        Catch ex As Exception
        End Try
    End Sub

End Class
