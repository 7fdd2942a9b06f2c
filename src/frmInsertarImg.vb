' A dialog lets the user pick a local file and hands the result back through shared module-level
' variables. ModeInsertarIMG selects the behaviour: 0 builds an HTML img tag from a chosen
' picture, 1 picks and size-checks any file for adding, and 2 shows an already stored image and
' builds a tag for it without browsing. The load handler lays out the controls for the mode, and
' OpenIMG fills the path, name, preview, size and folder fields. On OK, btnOK_Click either calls
' Crea_TAG, which writes TAGInsertarIMG, or copies the path and name into RutaInsertIMG and
' NomInsertIMG. The form closes afterwards in every case.
Imports System.IO
Imports System.Environment

Public Class frmInsertarIMG

#Region "Variables"

    ''' <summary>
    ''' File name part of the chosen path, cut after the last slash or backslash; OpenIMG strips it
    ''' from RutaGrafFons to get the folder.
    ''' </summary>
    Private NomGrafFons As String = ""
    ''' <summary>
    ''' Full chosen path; in mode 0 it can also be typed into txtRuta, whose change handler
    ''' overwrites it.
    ''' </summary>
    Private RutaGrafFons As String = ""
    ''' <summary>
    ''' Folder offered when the dialog next opens; it is seeded from LastRutaInserIMG on load and
    ''' written back on OK.
    ''' </summary>
    Private LastRuta As String = ""
    ''' <summary>
    ''' Natural pixel size of the loaded image, held as text; in mode 2 Crea_TAG writes these rather
    ''' than the edited box values.
    ''' </summary>
    Private ImgWidth As String = ""
    Private ImgHeight As String = ""
    ''' <summary>
    ''' Size in whole kilobytes, compared with File_Size_Max on OK in modes other than 0; reset to 0
    ''' on load.
    ''' </summary>
    Private File_Size As Integer = 0

#End Region

#Region "Procedures"


    ''' <summary>
    ''' Shows the file dialog and, on a confirmed pick, updates the preview, the name, the size
    ''' label and the next starting folder; Cancel leaves every field as it was.
    ''' </summary>
    Private Sub OpenIMG()

        Try

            If ModeInsertarIMG = 0 Then
                OpenFileDialog1.Filter = My.Resources.EEIdiomaArchivoGraficos
            Else
                OpenFileDialog1.Filter = My.Resources.FiltreAfegirArxiu
            End If


            ' FilterIndex is one-based, so this preselects the second entry of whichever filter
            ' string was set above.
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.FileName = ""

            If LastRuta = "" Then
                OpenFileDialog1.InitialDirectory = GetFolderPath(SpecialFolder.MyPictures)
            Else
                OpenFileDialog1.InitialDirectory = LastRuta
            End If


        Catch ex As Exception
        End Try


        Try

            ' The Cancel branch is empty on purpose so that nothing below runs.
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then

            Else

                ' ***************************  Comprovació de arxiu graphic   *************************

                Dim MyFI_Path() As String
                Dim I As Integer
                RutaGrafFons = OpenFileDialog1.FileName

                If ModeInsertarIMG = 0 Then

                    Try
                        ' The previous bitmap is disposed only after the new one is in place;
                        ' Image.FromFile keeps its file open until disposed, so this also releases
                        ' the earlier file.
                        Dim OldImg As Image = pictIMG.BackgroundImage
                        pictIMG.BackgroundImage = Image.FromFile(OpenFileDialog1.FileName)
                        If OldImg IsNot Nothing Then OldImg.Dispose()
                        ImgWidth = pictIMG.BackgroundImage.Width
                        ImgHeight = pictIMG.BackgroundImage.Height

                        TextBox1.Text = ImgWidth
                        TextBox2.Text = ImgHeight

                    Catch ex As Exception
                        ImgWidth = ""
                        ImgHeight = ""
                        TextBox1.Text = ""
                        TextBox2.Text = ""
                    End Try

                Else

                    ' RutaInsertIMG takes the chosen path before the validity check, so it keeps
                    ' this path even when the check below rejects the file.
                    RutaInsertIMG = OpenFileDialog1.FileName

                    ' Only a result of 1 counts as valid; any other value clears the path and name
                    ' and leaves through Exit Sub, so the size, labels and LastRuta keep their
                    ' earlier values.
                    If EsArxiuValidAfegirUSer(RutaGrafFons) = 1 Then

                        'S'ha premut ok, comprovem que sigui gif, jpg, png, jpeg, bmp, o una imatge amb format d'imatge

                        If ((RutaGrafFons.ToUpper.EndsWith(".GIF") = True) Or (RutaGrafFons.ToUpper.EndsWith(".JPG") = True) Or (RutaGrafFons.ToUpper.EndsWith(".PNG") = True) Or (RutaGrafFons.ToUpper.EndsWith(".JPEG") = True) Or (RutaGrafFons.ToUpper.EndsWith(".BMP") = True)) Then

                            ' A valid file without one of the listed image extensions keeps the
                            ' old preview but still gets its name and size recorded below.
                            Try
                                Dim OldImg As Image = pictIMG.BackgroundImage
                                pictIMG.BackgroundImage = Image.FromFile(OpenFileDialog1.FileName)
                                If OldImg IsNot Nothing Then OldImg.Dispose()
                            Catch ex As Exception
                            End Try

                        End If

                    Else

                        'No es un arxiu grafic amb un format correcte

                        RutaGrafFons = ""
                        NomGrafFons = ""

                        Exit Sub

                    End If

                End If


                Try
                    MyFI_Path = OpenFileDialog1.FileNames
                    I = MyFI_Path(0).LastIndexOfAny(New Char() {"\"c, "/"c})
                    NomGrafFons = MyFI_Path(0).Substring(I + 1)
                Catch ex As Exception
                    NomGrafFons = ""
                End Try

                Try

                    Dim fileinf As System.IO.FileInfo
                    fileinf = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName)
                    ' Math.Round rounds halves to even: 1536 bytes gives 1.5 and becomes 2 KB,
                    ' while 2560 bytes gives 2.5 and becomes 2 KB.
                    File_Size = Math.Round((fileinf.Length / 1024), 0)
                    labSize.Text = File_Size & "Kb"

                Catch ex As Exception
                End Try


                ' Removes the name from the end of the path: "C:\Pics\a.png" minus "a.png" leaves
                ' "C:\Pics\". If the name is empty, the whole path is kept.
                LastRuta = RutaGrafFons.Substring(0, RutaGrafFons.Length - NomGrafFons.Length)

                labRuta.Text = RutaGrafFons
                txtRuta.Text = RutaGrafFons


            End If

        Catch ex As Exception
        End Try


    End Sub


    ''' <summary>
    ''' Builds TAGInsertarIMG for modes 0 and 2 from the chosen path, optional width and height, and
    ''' the alt and title texts; an empty path yields an empty tag.
    ''' </summary>
    Private Sub Crea_TAG()

        Dim RAlt As String
        Dim RTitle As String

        Try

            RAlt = TextBox3.Text
            RTitle = TextBox4.Text

            ' Angle brackets and both quote characters are removed so the text cannot close the
            ' quoted attribute or the tag early.
            RAlt = Replace(RAlt, "<", "")
            RAlt = Replace(RAlt, ">", "")
            RAlt = Replace(RAlt, "'", "")
            RAlt = Replace(RAlt, Chr(34), "")

            RTitle = Replace(RTitle, "<", "")
            RTitle = Replace(RTitle, ">", "")
            RTitle = Replace(RTitle, "'", "")
            RTitle = Replace(RTitle, Chr(34), "")

            TAGInsertarIMG = ""

            Select Case ModeInsertarIMG

                Case 0

                    If RutaGrafFons = "" Then

                        TAGInsertarIMG = ""

                    Else

                        ' Width and height are left out only when both boxes are empty; if only
                        ' one is filled, both attributes are written and one is empty, for example
                        ' width="" height="200".
                        If TextBox1.Text = "" And TextBox2.Text = "" Then

                            TAGInsertarIMG = "<img src=""" & RutaGrafFons & """ "

                        Else

                            TAGInsertarIMG = "<img src=""" & RutaGrafFons & """ " & "width=""" & TextBox1.Text & """ " & "height=""" & TextBox2.Text & """ "

                        End If

                        TAGInsertarIMG = TAGInsertarIMG & "alt=""" & RAlt & """ title=""" & RTitle & """ align="""" border="""">"

                    End If


                Case 2

                    If RutaInsertIMG = "" Then

                        TAGInsertarIMG = ""

                    Else

                        If TextBox1.Text = "" And TextBox2.Text = "" Then

                            TAGInsertarIMG = "<img src=""" & RutaInsertIMG & """ "

                        Else

                            ' Unlike mode 0, the values come from ImgWidth and ImgHeight read at
                            ' load time, so edits in the boxes only decide whether sizes are
                            ' written.
                            TAGInsertarIMG = "<img src=""" & RutaInsertIMG & """ " & "width=""" & ImgWidth & """ " & "height=""" & ImgHeight & """ "

                        End If

                        TAGInsertarIMG = TAGInsertarIMG & "alt=""" & RAlt & """ title=""" & RTitle & """ align="""" border="""">"


                    End If


                Case Else

                    TAGInsertarIMG = ""


            End Select


        Catch ex As Exception

        End Try

    End Sub

#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        OpenIMG()

    End Sub

    ''' <summary>
    ''' Stores the folder, then either rejects an oversized file with a message or produces the
    ''' result for the mode; the form closes whether or not the size check passed.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        Try

            LastRutaInserIMG = LastRuta

            ' In mode 2 File_Size stays 0 from load, because OpenIMG never runs there, so this
            ' check never stops that mode.
            If ((File_Size > File_Size_Max) And (ModeInsertarIMG <> 0)) Then

                MsgBox(My.Resources.Texte105, MsgBoxStyle.Exclamation, My.Resources.Texte93)

            Else

                If ((ModeInsertarIMG = 0) Or (ModeInsertarIMG = 2)) Then

                    Crea_TAG()

                Else

                    ' Mode 1 returns the path and name; if the chosen file was rejected, both are
                    ' empty strings here.
                    RutaInsertIMG = RutaGrafFons
                    NomInsertIMG = NomGrafFons

                End If
            End If
        Catch ex As Exception

        End Try

        Me.Close()


    End Sub

    ''' <summary>
    ''' Resets the path fields, restores the last folder, starts the preview in Zoom and configures
    ''' the labels, boxes and captions for the current mode.
    ''' </summary>
    Private Sub frmInsertarIMG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Try

            labRuta.Text = ""
            txtRuta.Text = ""

            LastRuta = LastRutaInserIMG

            pictIMG.BackgroundImageLayout = ImageLayout.Zoom

            File_Size = 0

            Select Case ModeInsertarIMG

                Case 0

                    RutaInsertIMG = ""
                    NomInsertIMG = ""

                    Label1.Visible = True
                    TextBox1.Visible = True
                    Label2.Visible = True
                    TextBox2.Visible = True
                    Label3.Visible = True
                    TextBox3.Visible = True
                    Label4.Visible = True
                    TextBox4.Visible = True

                    Text = My.Resources.Texte91
                    Button1.Text = My.Resources.Texte92
                    btnOK.Text = My.Resources.Texte95

                    ' Puts the size caption below the lowest visible control, which is the title
                    ' box in modes 0 and 2 and the browse button in mode 1.
                    Label5.Top = TextBox4.Top + TextBox4.Height + 10
                    labSize.Top = Label5.Top

                    Button1.Visible = True
                    labRuta.Visible = False

                    txtRuta.Visible = True

                Case 1

                    RutaInsertIMG = ""
                    NomInsertIMG = ""

                    Label1.Visible = False
                    TextBox1.Visible = False
                    Label2.Visible = False
                    TextBox2.Visible = False
                    Label3.Visible = False
                    TextBox3.Visible = False
                    Label4.Visible = False
                    TextBox4.Visible = False

                    Text = My.Resources.Texte93
                    Button1.Text = My.Resources.Texte94
                    btnOK.Text = My.Resources.Texte96

                    Label5.Top = Button1.Top + Button1.Height + 10
                    labSize.Top = Label5.Top

                    Button1.Visible = True
                    labRuta.Visible = True

                    txtRuta.Visible = False


                ' Mode 2 expects NomInsertIMG to be filled already and reads the file from
                ' DirectoriIMGUser, with the browse button hidden.
                Case 2   'Reutilizar imatges per a formularis de LockedPRO

                    Label1.Visible = True
                    TextBox1.Visible = True
                    Label2.Visible = True
                    TextBox2.Visible = True
                    Label3.Visible = True
                    TextBox3.Visible = True
                    Label4.Visible = True
                    TextBox4.Visible = True

                    Text = My.Resources.Texte91
                    Button1.Text = My.Resources.Texte92
                    btnOK.Text = My.Resources.Texte95

                    Label5.Top = TextBox4.Top + TextBox4.Height + 10
                    labSize.Top = Label5.Top

                    Button1.Visible = False

                    labRuta.Text = NomInsertIMG
                    txtRuta.Text = NomInsertIMG

                    labRuta.Visible = True
                    txtRuta.Visible = False


                    Try
                        ' The bytes are read into memory first, so the image does not hold the
                        ' file on disk open.
                        pictIMG.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriIMGUser & NomInsertIMG)))
                        ImgWidth = pictIMG.BackgroundImage.Width
                        ImgHeight = pictIMG.BackgroundImage.Height

                        TextBox1.Text = ImgWidth
                        TextBox2.Text = ImgHeight

                    Catch ex As Exception
                    End Try


                    Try

                        Dim fileinf As System.IO.FileInfo
                        fileinf = My.Computer.FileSystem.GetFileInfo(DirectoriIMGUser & NomInsertIMG)
                        labSize.Text = Math.Round((fileinf.Length / 1024), 0) & "Kb"


                    Catch ex As Exception
                    End Try


            End Select


        Catch ex As Exception
        End Try


        Try

            ' Replaces the first link of the help label with one that spans its whole text and
            ' points to the help page for this mode.
            Select Case ModeInsertarIMG

                Case 1

                    LinkLabel1.Links.Remove(LinkLabel1.Links.Item(0))
                    LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edapaddfile.htm")

                Case Else

                    LinkLabel1.Links.Remove(LinkLabel1.Links.Item(0))
                    LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edapimg.htm")


            End Select


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sets the tooltip timings in milliseconds and gives the preview the title that matches its
    ''' starting Zoom layout.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Try
            ToolTip1.AutoPopDelay = 1200
            ToolTip1.InitialDelay = 5000
            ToolTip1.ReshowDelay = 1000
            ToolTip1.ShowAlways = False

            ToolTip1.ToolTipTitle = My.Resources.Texte89
            ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each double-click moves the preview layout one step through Center, None, Stretch, Tile,
    ''' Zoom and back to Center; Zoom falls into Case Else.
    ''' </summary>
    Private Sub pictIMG_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictIMG.DoubleClick

        Try

            Select Case pictIMG.BackgroundImageLayout

                Case ImageLayout.Center

                    pictIMG.BackgroundImageLayout = ImageLayout.None
                    ToolTip1.ToolTipTitle = My.Resources.Texte86
                    ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)

                Case ImageLayout.None

                    pictIMG.BackgroundImageLayout = ImageLayout.Stretch
                    ToolTip1.ToolTipTitle = My.Resources.Texte87
                    ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)

                Case ImageLayout.Stretch

                    pictIMG.BackgroundImageLayout = ImageLayout.Tile
                    ToolTip1.ToolTipTitle = My.Resources.Texte88
                    ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)

                Case ImageLayout.Tile

                    pictIMG.BackgroundImageLayout = ImageLayout.Zoom
                    ToolTip1.ToolTipTitle = My.Resources.Texte89
                    ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)

                Case Else

                    pictIMG.BackgroundImageLayout = ImageLayout.Center
                    ToolTip1.ToolTipTitle = My.Resources.Texte90
                    ToolTip1.SetToolTip(Me.pictIMG, My.Resources.Texte85)

            End Select

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Opens the link's stored address with the shell's default handler; failures are ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Try

            Dim startInfo As New ProcessStartInfo(e.Link.LinkData.ToString)

            Process.Start(startInfo)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only mode 0 lets a typed path replace RutaGrafFons; OpenIMG's own update to txtRuta passes
    ''' through here too and sets the same value.
    ''' </summary>
    Private Sub txtRuta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRuta.TextChanged
        Try
            If ModeInsertarIMG = 0 Then
                RutaGrafFons = txtRuta.Text
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
