''' <summary>
''' Lets the current user edit their style sheet text. The form loads that text into a text box;
''' Accept passes the edited text back, saves it, then closes, while Cancel closes with nothing
''' stored. Every step swallows its own errors, so the form still opens and closes when one fails.
''' </summary>
Public Class frmEditorMisEstilos

    Private Sub frmEditorMisEstilos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' UserActual is one-based, so user 1 is read from array slot 0.
            Me.txtCSS.Text = TornaMisEstilos(MatUsuarios(UserActual - 1))
            ' An empty selection at position 0 leaves the text unselected with the caret at the
            ' start.
            Me.txtCSS.SelectionStart = 0
            Me.txtCSS.SelectionLength = 0
        Catch ex As Exception

        End Try

        'Ayuda
        Try
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links.Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage & FILEHelpEditorMisEstilos)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            Cambia_CSS_MisEstilos(MatUsuarios(UserActual - 1), Me.txtCSS.Text)
        Catch ex As Exception

        End Try
        Try
            ' Saving has its own Try, so it still runs when the change above throws.
            Guarda_MisEstilos(MatUsuarios(UserActual - 1))
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim psi As New ProcessStartInfo(e.Link.LinkData.ToString())
            Process.Start(psi)
        Catch ex As Exception
        End Try
    End Sub

End Class
