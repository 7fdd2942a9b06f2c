''' <summary>
''' Lets the user pick an image from a folder and builds an HTML img tag for it in the shared
''' TAGInsertarIMG variable, which serves as both input and output. Load reads TAGInsertarIMG to
''' choose the folder, path placeholder, caption and help page, then clears it and lists the image
''' files found there. Selecting an entry loads a preview and fills the width and height boxes.
''' Button1 then builds the tag through Crea_TAG, while Button2 or closing the window leaves
''' TAGInsertarIMG empty.
''' </summary>
Public Class frmInsertarIMGApp
    ''' <summary>
    ''' Folder picked in Load. It is joined directly to the file name when reading the image, so it
    ''' must end with a path separator.
    ''' </summary>
    Private DirIMG As String = ""
    ''' <summary>
    ''' Placeholder text written in front of the file name inside the src attribute.
    ''' </summary>
    Private RutaIMG As String = ""
    ''' <summary>
    ''' Name of the selected file. While it is empty, Crea_TAG produces no tag.
    ''' </summary>
    Private NomIMG As String = ""
    ''' <summary>
    ''' Natural image size as text. It is cleared when a selected file cannot be loaded.
    ''' </summary>
    Private ImgWidth As String = ""
    Private ImgHeight As String = ""

    Private Sub frmInsertarIMGApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Help page for general images. Only the equation and formula cases replace it.
        Dim HelpIMG As String = FILEHelpEditorApInsertIMGApp

        Try
            ' For example, "$EqApp$" selects the equation folder with a centred preview. Any other
            ' value, including an empty one, falls through to the general image folder.
            Select Case TAGInsertarIMG
                Case "$ImgProbApp$"
                    DirIMG = DirectoriImgProb
                    RutaIMG = "$rutaimgprob$"
                    Me.Text = My.Resources.Chat76
                Case "$EqApp$"
                    DirIMG = DirectoriEcuacions
                    RutaIMG = "$rutaecuacionesapp$"
                    HelpIMG = FILEHelpEditorApInsertEqApp
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Center
                    Me.Text = My.Resources.Chat79
                Case "$FormApp$"
                    DirIMG = DirectoriFormulas
                    RutaIMG = "$rutaformulasapp$"
                    HelpIMG = FILEHelpEditorApInsertFormApp
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Center
                    Me.Text = My.Resources.Chat77
                Case Else
                    DirIMG = DirectoriIMG
                    RutaIMG = "$rutaimgapp$"
                    Me.Text = My.Resources.Chat76
            End Select
            Me.Button1.Text = My.Resources.Texte95
        Catch ex As Exception

        End Try

        Try
            ' Cleared straight after being read, so the form returns nothing unless Button1 runs.
            TAGInsertarIMG = ""

            Dim NombreIMG As String = ""
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(DirIMG)
                ' Keeps the text after the last backslash or slash, so "C:\img\a.png" gives
                ' "a.png". With neither character, Max gives -1 and the whole string is kept.
                NombreIMG = foundFile.Substring(Math.Max(foundFile.LastIndexOf("\"), foundFile.LastIndexOf("/")) + 1)
                ' Upper-casing makes ".Png" match as well. ".JPEG" needs five characters. A
                ' missing folder throws, and the list stays empty.
                If UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".GIF" Or _
                     UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".JPG" Or _
                      UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".PNG" Or _
                          UCase(Microsoft.VisualBasic.Right(NombreIMG, 5)) = ".JPEG" Or _
                     UCase(Microsoft.VisualBasic.Right(NombreIMG, 4)) = ".BMP" Then
                    ListBox1.Items.Add(NombreIMG)
                End If
            Next
        Catch ex As Exception

        End Try

        'Ayuda
        Try
            ' Swaps the designer link for one that spans the whole label text and points to the
            ' base URL plus the help file name.
            Me.LinkLabel1.Links.Remove(Me.LinkLabel1.Links(0))
            Me.LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & HelpIMG)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Crea_TAG()
        Dim RAlt As String
        Dim RTitle As String

        Try
            TAGInsertarIMG = ""
            ' With no selection, TAGInsertarIMG stays empty.
            If NomIMG = "" Then Exit Sub

            RAlt = TextBox3.Text
            RTitle = TextBox4.Text

            ' Removing these characters keeps alt and title text from closing the quoted attribute
            ' or the tag.
            RAlt = Replace(RAlt, "<", "")
            RAlt = Replace(RAlt, ">", "")
            RAlt = Replace(RAlt, "'", "")
            RAlt = Replace(RAlt, Chr(34), "")

            RTitle = Replace(RTitle, "<", "")
            RTitle = Replace(RTitle, ">", "")
            RTitle = Replace(RTitle, "'", "")
            RTitle = Replace(RTitle, Chr(34), "")

            ' Size attributes are written whenever at least one box has text. Width "120" with an
            ' empty height gives width="120" height="".
            If TextBox1.Text = "" And TextBox2.Text = "" Then
                TAGInsertarIMG = "<img src=""" & RutaIMG & NomIMG & """ "
            Else
                TAGInsertarIMG = "<img src=""" & RutaIMG & NomIMG & """ " & "width=""" & TextBox1.Text & """ " & "height=""" & TextBox2.Text & """ "
            End If

            ' align and border are always written empty.
            TAGInsertarIMG = TAGInsertarIMG & "alt=""" & RAlt & """ title=""" & RTitle & """ align="""" border="""">"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        TAGInsertarIMG = ""
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Crea_TAG()
        Me.Close()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Try
            Me.ToolTip1.AutoPopDelay = 800
            Me.ToolTip1.InitialDelay = 5000
            Me.ToolTip1.ReshowDelay = 1000
            Me.ToolTip1.ShowAlways = False
            Me.ToolTip1.ToolTipTitle = My.Resources.Texte89
            Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        Try
            ' If SelectedItem is Nothing, this throws and the catch clears the preview.
            NomIMG = Me.ListBox1.SelectedItem.ToString
            ' Loading from a MemoryStream copy means the image does not hold the file open.
            Me.pictIMG.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirIMG & NomIMG)))
            ImgWidth = Me.pictIMG.BackgroundImage.Width
            ImgHeight = Me.pictIMG.BackgroundImage.Height
            TextBox1.Text = ImgWidth
            TextBox2.Text = ImgHeight
        Catch ex As Exception
            ' NomIMG already holds the new name, so Button1 still builds a tag for it, just
            ' without width and height.
            Me.pictIMG.BackgroundImage = Nothing
            ImgWidth = ""
            ImgHeight = ""
            TextBox1.Text = ""
            TextBox2.Text = ""
        End Try
    End Sub

    Private Sub pictIMG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictIMG.Click
        Try
            ' Each click moves to the next layout: Center, None, Stretch, Tile, Zoom, then back to
            ' Center through Else. The tooltip title changes to match.
            Select Case Me.pictIMG.BackgroundImageLayout
                Case ImageLayout.Center
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.None
                    ToolTip1.ToolTipTitle = My.Resources.Texte86
                Case ImageLayout.None
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Stretch
                    ToolTip1.ToolTipTitle = My.Resources.Texte87
                Case ImageLayout.Stretch
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Tile
                    ToolTip1.ToolTipTitle = My.Resources.Texte88
                Case ImageLayout.Tile
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Zoom
                    ToolTip1.ToolTipTitle = My.Resources.Texte89
                Case Else
                    Me.pictIMG.BackgroundImageLayout = ImageLayout.Center
                    ToolTip1.ToolTipTitle = My.Resources.Texte90
            End Select
            ' The tooltip is set again so the new title shows.
            Me.ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' Opens the help address attached in Load with the system's default handler. Failures
            ' are ignored.
            Dim psi As New ProcessStartInfo(e.Link.LinkData.ToString())
            Process.Start(psi)
        Catch ex As Exception
            'No se pudo abrir el navegador
        End Try
    End Sub

End Class
