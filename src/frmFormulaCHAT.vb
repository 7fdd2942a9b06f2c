''' <summary>
''' A picker dialog that lists the image files in the folder named by the shared DirGrafCHAT,
''' previews the selected one, and passes the choice back through shared variables. Load reads
''' DirGrafCHAT and TextGrafCHAT, then picks the caption and help link by comparing that folder with
''' the known directories. Selecting a list item sets RutaGrafCHAT to a folder token and NomGrafCHAT
''' to the file name. Button1 sets CancelGrafCHAT to 1 and writes TextBox1 back to TextGrafCHAT,
''' while Button2 clears the selection. The caller must set DirGrafCHAT and TextGrafCHAT before
''' showing the form and read the results after it closes.
''' </summary>
Public Class frmFormulaCHAT
    ''' <summary>
    ''' Holds the preview's pixel width as text, for example a width of 640 becomes "640"; it is
    ''' blanked when loading fails.
    ''' </summary>
    Private ImgWidth As String = ""
    Private ImgHeight As String = ""
    Private Sub frmFormulaCHAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Button1.BringToFront()

            ' Starts at 0 so that any way of closing except Button1 reports 0 to the caller.
            CancelGrafCHAT = 0

            Me.TextBox1.Text = TextGrafCHAT

            Dim DirCHAT As String = DirGrafCHAT

            ' Exact string equality, so a path that differs only in case or in a trailing
            ' separator falls to Else and gets the Chat76 caption.
            If DirCHAT = DirectoriIMG Or DirCHAT = DirectoriImgProb Then
                Me.Text = My.Resources.Chat76
            ElseIf DirCHAT = DirectoriFormulas Then
                Me.Text = My.Resources.Chat77
                ' Formula and equation previews start centered, which is also where the
                ' pictIMG_Click cycle begins.
                Me.pictIMG.BackgroundImageLayout = ImageLayout.Center
            ElseIf DirCHAT = DirectoriEcuacions Then
                Me.Text = My.Resources.Chat79
                Me.pictIMG.BackgroundImageLayout = ImageLayout.Center

            ElseIf DirCHAT = DirectoriIMGUser Then
                Me.Text = My.Resources.Chat80
            Else
                Me.Text = My.Resources.Chat76
            End If

            Dim NombreIMG As String = ""
            Dim NP As Integer

            TAGInsertarIMG = ""

            RutaInsertIMG = ""

            ' GetFiles lists only the top level of the folder. If the folder is missing, the
            ' exception ends this Try with an empty list, but the help link below is still set
            ' because it has its own Try.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(DirGrafCHAT)
                ' Takes the name after the last slash, for example "C:\img\a.PNG" gives NP = 6 and
                ' "a.PNG".
                NP = foundFile.LastIndexOfAny({"\"c, "/"c})
                NombreIMG = foundFile.Substring(NP + 1)
                ' UCase makes the extension test case-insensitive, and ".JPEG" compares five
                ' characters. Files with any other extension are left out.
                If UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".GIF" Or _
                     UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".JPG" Or _
                      UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".PNG" Or _
                          UCase(Microsoft.VisualBasic.Right(NombreIMG, 5)) = ".JPEG" Or _
                     UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".BMP" Or _
                      UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".SWF" Then
                    ListBox1.Items.Add(NombreIMG)
                End If
            Next

        Catch ex As Exception

        End Try

        'Ayuda
        Try
            ' Removes the first existing link before adding one that spans the whole label text.
            ' If there is no link to remove, the exception skips the rest of this block.
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))

            Dim DirCHAT As String = DirGrafCHAT

            If DirCHAT = DirectoriIMG Or DirCHAT = DirectoriImgProb Then
                ' The URL is stored as the link data and opened by LinkLabel1_LinkClicked.
                Me.LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, (URLHomeAppWEBPage & "help_graficochat.htm"))

            ElseIf DirCHAT = DirectoriFormulas Then
                Me.LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, (URLHomeAppWEBPage & "help_formulachat.htm"))

            ElseIf DirCHAT = DirectoriEcuacions Then
                Me.LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, (URLHomeAppWEBPage & "help_ecuacionchat.htm"))

            ElseIf DirCHAT = DirectoriIMGUser Then
                Me.LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, (URLHomeAppWEBPage & "help_imguserchat.htm"))
            Else
                Me.LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, (URLHomeAppWEBPage & "help_formulachat.htm"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clears the name and folder token so the caller gets no image, even if an item had been
        ' selected.
        CancelGrafCHAT = 0
        RutaGrafCHAT = ""
        NomGrafCHAT = ""
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            ' A value of 1 is the only accept signal, and TextGrafCHAT receives the edited text.
            CancelGrafCHAT = 1
            TextGrafCHAT = Me.TextBox1.Text
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Try
            ' Delays are in milliseconds.
            Me.ToolTip1.AutoPopDelay = 800
            Me.ToolTip1.InitialDelay = 5000
            Me.ToolTip1.ReshowDelay = 1000
            Me.ToolTip1.ShowAlways = False
            Me.ToolTip1.ToolTipTitle = My.Resources.Texte89
            Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85) 'TEXTO TOOLTIP
        Catch ex As Exception
        End Try
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        Try
            ' SWF files are not loaded as an Image, so the preview is cleared, but the name is
            ' still recorded below.
            If UCase(Microsoft.VisualBasic.Right(Me.ListBox1.SelectedItem.ToString, 4)) = ".SWF" Then
                Me.pictIMG.BackgroundImage = Nothing
            Else
                ' Reading the whole file into memory first means the image does not keep the file
                ' open. DirGrafCHAT is concatenated directly, so it must end with a separator.
                Me.pictIMG.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirGrafCHAT & Me.ListBox1.SelectedItem.ToString)))

                ImgWidth = Me.pictIMG.BackgroundImage.Width
                ImgHeight = Me.pictIMG.BackgroundImage.Height
            End If

            Dim RutaIMG As String = DirGrafCHAT
            If RutaIMG = DirectoriIMG Then
                ' Stores a placeholder token for the folder rather than its path.
                RutaGrafCHAT = "$rutaimgapp$"
            ElseIf RutaIMG = DirectoriImgProb Then
                RutaGrafCHAT = "$rutaimgprob$"
            ElseIf RutaIMG = DirectoriFormulas Then
                RutaGrafCHAT = "$rutaformulas$"

            ElseIf RutaIMG = DirectoriEcuacions Then
                RutaGrafCHAT = "$rutaecuaciones$"

            ElseIf RutaIMG = DirectoriIMGUser Then
                RutaGrafCHAT = "$rutaimguser$"
            Else
                RutaGrafCHAT = ""
            End If
            NomGrafCHAT = Me.ListBox1.SelectedItem.ToString


        Catch ex As Exception
            ' Any failure, including SelectedItem being Nothing, resets every output so no partial
            ' choice is left behind.
            Me.pictIMG.BackgroundImage = Nothing
            ImgWidth = ""
            ImgHeight = ""
            RutaGrafCHAT = ""
            NomGrafCHAT = ""
        End Try
    End Sub

    Private Sub pictIMG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictIMG.Click
        Try
            ' Each click moves the layout on one step: Center, None, Stretch, Tile, Zoom, then
            ' back to Center. Zoom reaches Case Else, and the tooltip title changes with each
            ' step.
            Select Case Me.pictIMG.BackgroundImageLayout
                Case ImageLayout.Center
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.None
                    ToolTip1.ToolTipTitle = My.Resources.Texte86
                    Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)
                Case ImageLayout.None
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Stretch
                    ToolTip1.ToolTipTitle = My.Resources.Texte87
                    Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)
                Case ImageLayout.Stretch
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Tile
                    ToolTip1.ToolTipTitle = My.Resources.Texte88
                    Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)
                Case ImageLayout.Tile
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Zoom
                    ToolTip1.ToolTipTitle = My.Resources.Texte89
                    Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)
                Case Else
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Center
                    ToolTip1.ToolTipTitle = My.Resources.Texte90
                    Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)
            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Hands the help URL to the system, and any failure to start it is ignored.
            Dim psi As New ProcessStartInfo(e.Link.LinkData.ToString())
            Process.Start(psi)
        Catch ex As Exception
            'No se pudo abrir el navegador
        End Try
    End Sub

End Class
