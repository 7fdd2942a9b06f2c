Imports System.Windows.Forms

Public Class frmWidgetCHAT

    ''' <summary>
    ''' Holds the mode the caller passed in through TextGrafCHAT, because Load clears that shared
    ''' field. Only "insertwidget" and "deletewidget" change behaviour.
    ''' </summary>
    Private ModeWidget As String = ""

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A CancelGrafCHAT value of 0 tells the caller the dialog was dismissed. TextGrafCHAT and
        ' TextGrafCHAT2 stay empty from Load.
        CancelGrafCHAT = 0
        Me.Close()
    End Sub

    Private Sub frmWidgetCHAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mindexCursor As Integer = 0

        Try
            Me.ComboId.DropDownStyle = ComboBoxStyle.DropDownList
            Me.ComboUsuario.DropDownStyle = ComboBoxStyle.DropDownList

            ' The mode is copied before the shared fields are cleared, so the caller's input is
            ' read once. The same fields then carry the result back.
            ModeWidget = TextGrafCHAT
            TextGrafCHAT = ""
            TextGrafCHAT2 = ""
            CancelGrafCHAT = 0

            Select Case ModeWidget
                Case "deletewidget"
                    Me.Button1.Text = My.Resources.Texte308
                Case Else
            End Select
        Catch ex7 As Exception
        End Try

        Try
            If ModeWidget = "insertwidget" Then
                For mindexCursor = 0 To NumUsers - 1
                    Me.ComboUsuario.Items.Add(MatUsuarios(mindexCursor))
                Next
                ' UserActual is 1-based. Setting SelectedIndex raises SelectedIndexChanged, which
                ' fills ComboId.
                Me.ComboUsuario.SelectedIndex = UserActual - 1
            Else
                ' Outside insert mode, only the current user is offered, and the combo is locked.
                Me.ComboUsuario.Items.Add(MatUsuarios(UserActual - 1))
                Me.ComboUsuario.SelectedIndex = 0
                Me.ComboUsuario.Enabled = False
            End If
        Catch ex8 As Exception
        End Try

        Try
            ' Replaces the designer's first link with one that spans the whole label and carries
            ' the help URL as LinkData for LinkClicked.
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links.Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage + FILEHelpWidgetChat)
        Catch ex100 As Exception
        End Try
    End Sub

    Private Sub Omplir_Widgets(ByVal Nom As String)
        Dim mindexCursor As Integer = 0
        Dim NumMaxCursor As Integer = 0
        Try
            Me.ComboId.Items.Clear()
            NumMaxCursor = WidgetCHAT_NumItems(Nom)
            For mindexCursor = 1 To NumMaxCursor
                Try
                    ' Titles are read at indexes 0 to count - 1. A title that fails is skipped on
                    ' its own.
                    Me.ComboId.Items.Add(WidgetCHAT_TitelItemX(Nom, mindexCursor - 1))
                Catch ex2 As Exception
                End Try
            Next
            ' With no items this throws, and the outer Catch leaves ComboId empty.
            Me.ComboId.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboUsuario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboUsuario.SelectedIndexChanged
        Try
            If ModeWidget = "insertwidget" And VersionUsers = 0 Then
                ' The combo index matches MatUsuariosFile here, because insert mode filled the
                ' combo from MatUsuarios in the same order.
                ArxiuXML = DirectoriUsers & MatUsuariosFile(ComboUsuario.SelectedIndex)
                ArxiuXML_BackUp = DirectoriUsers & "backup\" & MatUsuariosFile(ComboUsuario.SelectedIndex)
            End If
            Omplir_Widgets(ComboUsuario.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            CancelGrafCHAT = 1
            TextGrafCHAT = Me.ComboId.Text
            ' TextGrafCHAT2 is set only in insert mode. Otherwise it stays the empty string set in
            ' Load.
            If ModeWidget = "insertwidget" Then TextGrafCHAT2 = Me.ComboUsuario.Text
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim remoteAddress As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString())
            System.Diagnostics.Process.Start(remoteAddress)
        Catch ex As Exception
        End Try
    End Sub

End Class
