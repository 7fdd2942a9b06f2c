''' <summary>
''' Shows the image file named by the shared RutaShowIMG in a window captioned with NomShowIMG. A
''' single click starts a timer that closes the form, while a double-click stops that timer and
''' cycles the picture's layout. On closing, the timer and image are disposed and RutaShowIMG is
''' cleared.
''' </summary>
Public Class frmShowIMGUser
    Private WithEvents tmrClose As New System.Windows.Forms.Timer()

    Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        tmrClose.Stop()
        Me.Close()
    End Sub

    Private Sub pictIMG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictIMG.Click
        Try
            ' The delay equals the system double-click time, so a second click in time raises
            ' DoubleClick, which stops the timer before Tick can close the form.
            tmrClose.Interval = SystemInformation.DoubleClickTime
            tmrClose.Start()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub pictIMG_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictIMG.DoubleClick
        Try
            tmrClose.Stop()
            ' Cycles Center, None, Stretch, Tile, Zoom, then back to Center; Zoom is reached
            ' through Case Else.
            Select Case pictIMG.BackgroundImageLayout
                Case ImageLayout.Center
                    pictIMG.BackgroundImageLayout = ImageLayout.None
                Case ImageLayout.None
                    pictIMG.BackgroundImageLayout = ImageLayout.Stretch
                Case ImageLayout.Stretch
                    pictIMG.BackgroundImageLayout = ImageLayout.Tile
                Case ImageLayout.Tile
                    pictIMG.BackgroundImageLayout = ImageLayout.Zoom
                Case Else
                    pictIMG.BackgroundImageLayout = ImageLayout.Center
            End Select
        Catch ex As Exception
        End Try

    End Sub

    Sub New()
        InitializeComponent()
        Try
            Me.Text = NomShowIMG
            pictIMG.BackgroundImage = System.Drawing.Image.FromFile(RutaShowIMG)
            pictIMG.SizeMode = PictureBoxSizeMode.StretchImage
            pictIMG.BackgroundImageLayout = ImageLayout.Stretch
            ' The form takes the image's pixel size, clamped to the screen's working area; a
            ' 3000x800 image on a 1920-wide area gives a width of 1920.
            Me.Width = pictIMG.BackgroundImage.Width
            Me.Height = pictIMG.BackgroundImage.Height
            If Me.Width > My.Computer.Screen.WorkingArea.Width Then
                Me.Width = My.Computer.Screen.WorkingArea.Width
            End If
            If Me.Height > My.Computer.Screen.WorkingArea.Height Then
                Me.Height = My.Computer.Screen.WorkingArea.Height
            End If
            pictIMG.Width = Me.ClientSize.Width
            pictIMG.Height = Me.ClientSize.Height
            pictIMG.Top = 0
            pictIMG.Left = 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmShowIMGUser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            tmrClose.Stop()
            tmrClose.Dispose()
            ' The image is detached before disposal so the control never paints a disposed image;
            ' disposing also releases the file FromFile holds open.
            Dim img As System.Drawing.Image = pictIMG.BackgroundImage
            pictIMG.BackgroundImage = Nothing
            If img IsNot Nothing Then img.Dispose()
            RutaShowIMG = ""
        Catch ex As Exception
        End Try
    End Sub

End Class
