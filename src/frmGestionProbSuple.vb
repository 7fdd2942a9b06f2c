' Lets the current user pick one item from their stored list for an edit or delete, and passes the
' choice back through shared variables. On load, ComboId is filled from the store, Button1 is
' relabelled from the mode in TextGrafCHAT, and the shared variables are then cleared. Changing
' the selection shows the item's second value in labName. Closing through Button1 sets
' CancelGrafCHAT to 1 and TextGrafCHAT to the chosen text; Button2 sets CancelGrafCHAT to 0.
Imports System.Windows.Forms

Public Class frmGestionProbSuple

    ''' <summary>
    ''' Entry i holds the store position of combo item i. Skipped items make indexes drift: if
    ''' position 1 fails, combo index 1 maps to position 2.
    ''' </summary>
    Private mPosicionesItems As New List(Of Integer)

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A value of 0 tells the caller the dialog was cancelled.
        CancelGrafCHAT = 0
        Me.Close()
    End Sub

    Private Sub frmGestionProbSuple_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mindexCursor As Integer = 0
        Dim NumMaxCursor As Integer = 0
        Dim tmpWork As String = ""
        Dim tmpWork2 As String = ""

        Try

            Me.ComboId.DropDownStyle = ComboBoxStyle.DropDownList

            ' UserActual is reduced by one to index MatUsuarios.
            NumMaxCursor = PROBSUPLE_NumItems(MatUsuarios(UserActual - 1))
            For mindexCursor = 1 To NumMaxCursor
                Try
                    ' Item positions are zero-based, so cursor 1 reads position 0. A failing item
                    ' is left out and the loop continues; each added item records its store position.
                    PROBSUPLE_IdTitleItemX(MatUsuarios(UserActual - 1), mindexCursor - 1, tmpWork, tmpWork2)
                    Me.ComboId.Items.Add(tmpWork)
                    mPosicionesItems.Add(mindexCursor - 1)
                Catch ex2 As Exception
                End Try
            Next

            ' This raises SelectedIndexChanged, so labName is filled for the first item. An empty
            ' combo throws here, and the mode label and the clearing below are skipped.
            Me.ComboId.SelectedIndex = 0

            Select Case TextGrafCHAT
                Case "deleteprobsuple"
                    Me.Button1.Text = My.Resources.Texte308
                Case "editprobsuple"
                    Me.Button1.Text = My.Resources.Texte322
                Case Else
            End Select

            ' The mode has been read, so clearing it lets TextGrafCHAT carry back only the chosen
            ' text.
            TextGrafCHAT = ""
            TextGrafCHAT2 = ""
            CancelGrafCHAT = 0

        Catch ex7 As Exception
        End Try

        Try
            ' The single default link is replaced by one over the whole text that points at the
            ' help page anchor.
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links.Add(0, Me.LinkLabel1.Text.Length, URLHomeAppWEBPage + "help_probsuple.htm#editareliminar")
        Catch ex100 As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The caller reads this flag and TextGrafCHAT after Close.
            CancelGrafCHAT = 1
            TextGrafCHAT = Me.ComboId.Text
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' LinkData is the help URL that was set in Load.
            Dim remoteAddress As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString())
            System.Diagnostics.Process.Start(remoteAddress)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboId.SelectedIndexChanged
        Dim XWork As String = ""
        Dim XWork2 As String = ""
        Try
            ' The combo index is mapped to the store position recorded when the item was added.
            PROBSUPLE_IdTitleItemX(MatUsuarios(UserActual - 1), mPosicionesItems(ComboId.SelectedIndex), XWork, XWork2)
            ' The fourth output is shown, while the combo lists the third.
            labName.Text = XWork2
        Catch ex As Exception
        End Try
    End Sub

End Class
