' Runs the load and close steps of a CSS style editor form whose layout, directories and file
' names depend on the shared mode value QUIEditorEstils (1, 2 or 3). On load,
' Inicializar_Formulario calls Read_Elements to pick that mode's directories, file names and
' element tables. It then lays out the controls and preloads background thumbnails, after which
' Load reads the active style file if one exists and opens the preview page. Load also sets the
' help link and the ALinkCSS text. On close the user must confirm with OK, and the style is saved
' only if loading did not fail.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging


Partial Public Class frmEditorEstilosCSS

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' WithEvents lets methods handle this picture box's events with a Handles clause;
    ''' Inicializar_Formulario starts it hidden.
    ''' </summary>
    Public WithEvents cmdObrirGrafUser As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Set True when the main block of Load throws; FormClosing then skips all saving, so a form
    ''' that did not load fully never overwrites the style file or the CSS output.
    ''' </summary>
    Private bErrorCarrega As Boolean = False

    Private Sub frmEditorEstilosCSS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim opcio As Int16

        ' MsgBox returns a MsgBoxResult, where OK is 1 and Cancel is 2; it is stored as Int16 and
        ' compared with 1 below.
        opcio = MsgBox(My.Resources.Resources.EEIdiomaSalidaEditor, MsgBoxStyle.OkCancel + MsgBoxStyle.Question, My.Resources.Resources.EEIdiomaNombreForm)

        If opcio = 1 Then

            ' Files are written only when TipusSortida is 1 and loading succeeded. With any other
            ' TipusSortida the form closes without writing anything.
            If TipusSortida = 1 And Not bErrorCarrega Then
                ' Writes the style settings back to the same path Load read them from, then builds
                ' the CSS output file in DirectoriSortida.
                Guardar_Estilo_CSS_TXT(DirectoriEstilos & ArchivoACTCSS)

                Crear_Archivo_CSS(DirectoriSortida & ArchivoSalidaCSS)

                ' In mode 3 the generated CSS text is also kept in XEstilCSS. If Crear_Estilo_CSS
                ' throws, the error is swallowed, closing goes on, and XEstilCSS keeps its
                ' previous value; the other modes clear it.
                If QUIEditorEstils = 3 Then
                    Try
                        XEstilCSS = Crear_Estilo_CSS(0, True, True, True, True)
                    Catch ex As Exception

                    End Try
                Else
                    XEstilCSS = ""
                End If

            End If
        Else
            ' Choosing Cancel keeps the form open.
            e.Cancel = True
        End If

    End Sub

    Private Sub frmEditorEstilosCSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim MyCaption As String

        ' Cleared first, so only a failure during this load can block saving on close.
        bErrorCarrega = False

        Try
            ' Makes the application folder the current directory, so relative paths resolve there;
            ' ChDrive uses only the first letter of the path it is given.
            ChDir(My.Application.Info.DirectoryPath)
            ChDrive(My.Application.Info.DirectoryPath)

            Me.Text = My.Resources.Resources.EEIdiomaNombreForm

            ToolTip1.SetToolTip(Me.CheckColorFondoNO, My.Resources.Resources.EEText01)
            ToolTip1.SetToolTip(Me.CheckColorFondoNADA, My.Resources.Resources.EEText02)

            ' Must run before the file check below, because Read_Elements inside it sets
            ' DirectoriEstilos and ArchivoACTCSS.
            Inicializar_Formulario()

            ' Runs before the active file is read, so that when no such file exists the form keeps
            ' whatever Estilo_Vacio_CSS sets.
            Estilo_Vacio_CSS()


            ' Dir$ returns an empty string when the file does not exist, and then the style file
            ' is not opened.
            If Dir$(DirectoriEstilos & ArchivoACTCSS) <> "" And ArchivoACTCSS <> Nothing And ArchivoACTCSS <> "" Then
                Abrir_Estilo_CSS_TXT(DirectoriEstilos & ArchivoACTCSS)
            End If

            ' The preview browser shows the test page for the current mode, read from the styles
            ' directory.
            WebProba.Navigate(DirectoriEstilos & ProbaCSS_HTM)
        Catch ex As Exception
            ' Any exception in this block skips the steps after it, shows the message, and blocks
            ' saving on close.
            bErrorCarrega = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, My.Resources.Resources.EEIdiomaNombreForm)

        End Try

        Try
            ' Replaces the first link with one spanning the whole label text, pointing to the help
            ' page for the mode. A mode outside 1 to 3 ends up with no link. If the collection is
            ' empty, Links(0) throws and the catch skips the block.
            LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            Select Case QUIEditorEstils
                Case 1
                    LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edcss1.htm")
                Case 2
                    LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edcss2.htm")
                Case 3
                    LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edcss3.htm")
            End Select
        Catch ex As Exception

        End Try

        Try
            ' Only mode 1 fills ALinkCSS: the menu-box class rules built here, a blank line, then
            ' the resource text TxTALinkCSS. Every other mode sets it to an empty string, and
            ' errors leave it unchanged.
            If QUIEditorEstils = 1 Then

                MyCaption = ""

                MyCaption = MyCaption & ".MenuCajaCSS { background-color: #FFFFFF; border: 1px #FF0000 solid; margin: 2px; padding: 4px;}" & vbCrLf

                MyCaption = MyCaption & ".MCajaBackward { border-right-width: 1px; border-right-style: solid; }" & vbCrLf
                MyCaption = MyCaption & ".MCajaHome { border-right-width: 1px; border-right-style: solid; }" & vbCrLf
                MyCaption = MyCaption & ".MCajaIndex { border-right-width: 1px; border-right-style: solid; }" & vbCrLf

                MyCaption = MyCaption & ".McajaForward {  }" & vbCrLf

                MyCaption = MyCaption & ".MTexto { font-family: sans-serif; }" & vbCrLf


                ALinkCSS = MyCaption & vbCrLf & My.Resources.Resources.TxTALinkCSS

            Else
                ALinkCSS = ""
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Inicializar_Formulario()

        ' On Error Resume Next

        Dim myOffset As Integer

        ' Comes first so that the mode's directories, file names and element tables exist before
        ' the rest of setup and Afegir_Items use them.
        Read_Elements()

        ' The shadow panel has the same size as the preview browser and is moved 5 pixels right
        ' and 5 pixels down from it.
        myOffset = 5
        SombraWEB.Left = WebProba.Left + myOffset
        SombraWEB.Top = WebProba.Top + myOffset
        SombraWEB.Height = WebProba.Height
        SombraWEB.Width = WebProba.Width

        myOffset = 5

        ' All effect pictures share one spot: 10 pixels from the top and 5 pixels to the right of
        ' listEfectos.
        picDropShadow.Top = 10
        picDropShadow.Left = listEfectos.Left + listEfectos.Width + myOffset
        picChroma.Top = 10
        picChroma.Left = listEfectos.Left + listEfectos.Width + myOffset
        picGlow.Top = 10
        picGlow.Left = listEfectos.Left + listEfectos.Width + myOffset
        picShadow.Top = 10
        picShadow.Left = listEfectos.Left + listEfectos.Width + myOffset
        picAlpha.Top = 10
        picAlpha.Left = listEfectos.Left + listEfectos.Width + myOffset
        picWave.Top = 10
        picWave.Left = listEfectos.Left + listEfectos.Width + myOffset
        picBlur40.Top = 10
        picBlur40.Left = listEfectos.Left + listEfectos.Width + myOffset
        picGradiente.Top = 10
        picGradiente.Left = listEfectos.Left + listEfectos.Width + myOffset
        picBlur55.Top = 10
        picBlur55.Left = listEfectos.Left + listEfectos.Width + myOffset

        ' The background-image box fills the client area of its container and starts with no
        ' image.
        imgGrafFons.Top = 0
        imgGrafFons.Left = 0
        imgGrafFons.Width = picGrafFons.ClientSize.Width
        imgGrafFons.Height = picGrafFons.ClientSize.Height
        imgGrafFons.BackgroundImage = Nothing

        bAplicarIE55 = True

        iNumElementoAct = 1

        ' ReDim with 22 gives indices 0 to 22, and Inicializar_MatEstiloVB then fills the array.
        ReDim MatEstiloVB(22)

        Call Inicializar_MatEstiloVB()

        ' Background images are named fondoN.jpg, with N from 1 to 60, matching the scroll bar
        ' range.
        iNumFondos = 60
        HScrollImgProg.Maximum = iNumFondos
        HScrollImgProg.Minimum = 1

        iNumFondoAct = 1


        cTextFuente.Text = ""
        cTextSizeFuente.Text = ""

        ' The three thumbnails show the image before, at and after the current one, wrapping
        ' around. With iNumFondoAct = 1, imgFondo shows fondo60.jpg, imgFondob shows fondo1.jpg
        ' and imgFondoc shows fondo2.jpg. A missing file leaves that box empty.
        If Dir$(DirectoriFondos & "fondo" & iNumFondos & ".jpg") = "" Then
            imgFondo.BackgroundImage = Nothing
        Else
            ' Reading the bytes into a MemoryStream means the image does not hold the file open,
            ' unlike Image.FromFile.
            imgFondo.BackgroundImage = System.Drawing.Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondos & ".jpg")))
        End If

        If Dir$(DirectoriFondos & "fondo" & iNumFondoAct & ".jpg") = "" Then
            imgFondob.BackgroundImage = Nothing
        Else
            imgFondob.BackgroundImage = System.Drawing.Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct & ".jpg")))
        End If

        If Dir$(DirectoriFondos & "fondo" & (iNumFondoAct + 1) & ".jpg") = "" Then
            imgFondoc.BackgroundImage = Nothing
        Else
            imgFondoc.BackgroundImage = System.Drawing.Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & (iNumFondoAct + 1) & ".jpg")))
        End If

        ' The form opens with the background-image, custom-font and border controls hidden, and
        ' only the HTML font combo boxes shown.
        cmdObrirGrafFons.Visible = False
        cmdObrirGrafUser.Visible = False
        LabNomGrafFons.Visible = False
        picGrafFons.Visible = False
        picFondoProg.Visible = False
        HScrollImgProg.Visible = False
        ComboFontHTML.Visible = True
        ComboSizeFontHTML.Visible = True
        cTextFuente.Visible = False
        cmdFuentes.Visible = False
        cTextSizeFuente.Visible = False
        labAnchoRecuadro.Visible = False
        comboAnchoRecuadro.Visible = False
        labEstiloRecuadro.Visible = False
        comboEstiloRecuadro.Visible = False
        labColorRecuadro.Visible = False
        pictColorRecuadro.Visible = False

        Afegir_Items()

        NoMostrisEstilEncara = 0

    End Sub


    ''' <summary>
    ''' Sets the shared paths, file names and element tables for the current mode. Any value other
    ''' than 1, 2 or 3 leaves them unchanged.
    ''' </summary>
    Private Sub Read_Elements()

        ' On Error Resume Next

        If QUIEditorEstils = 1 Then

            DirectoriSortida = DirectoriDataUSR

            DirectoriEstilos = DirectoriData & "estilos\"
            DirectoriEstilosUser = DirectoriDataUSR & "estilos\estilos_teoria\"
            DirectoriEstilosEJEMPLO = DirectoriData & "estilos\defest_teoria\"

            ArchivoACTCSS = "actteoria.est"
            ArchivoSalidaCSS = "active.css"
            ProbaCSS = "pruebacss.css"
            ProbaCSS_HTM = "pruebacss.htm"

            ' Arrays are sized NumElementos, so elements sit at indices 1 to 9 and index 0 is not
            ' filled.
            NumElementos = 9

            ReDim Elemento(NumElementos)
            ReDim ClassElemento(NumElementos)

            ReDim TipoElemento(NumElementos)

            Elemento(1) = "CUERPO"
            Elemento(2) = "CUADRO de TÍTULO"
            Elemento(3) = "TÍTULO"
            Elemento(4) = "CUADRO de TEXTO"
            Elemento(5) = "TEXTO"
            Elemento(6) = "RESALTE TEXTO"
            Elemento(7) = "IMAGEN"
            Elemento(8) = "ECUACIÓN"
            Elemento(9) = "RESALTE ECUACIÓN"

            ClassElemento(1) = "CSSCuerpo"
            ClassElemento(2) = "CSSCajaTitulo01"
            ClassElemento(3) = "CSSTitulo01"
            ClassElemento(4) = "CSSCajaTexto01"
            ClassElemento(5) = "CSSTexto01"
            ClassElemento(6) = "CSSResalte01"
            ClassElemento(7) = "CSSImagen01"
            ClassElemento(8) = "CSSEquation01"
            ClassElemento(9) = "CSSResalteEq01"

            ' Each element gets four flags. In this mode the text-only elements 3 and 5 have Caja
            ' and Borde set False, and every element has Efectos set True.
            TipoElemento(1).Caja = True : TipoElemento(1).Texto = False : TipoElemento(1).Borde = True : TipoElemento(1).Efectos = True
            TipoElemento(2).Caja = True : TipoElemento(2).Texto = False : TipoElemento(2).Borde = True : TipoElemento(2).Efectos = True
            TipoElemento(3).Caja = False : TipoElemento(3).Texto = True : TipoElemento(3).Borde = False : TipoElemento(3).Efectos = True
            TipoElemento(4).Caja = True : TipoElemento(4).Texto = False : TipoElemento(4).Borde = True : TipoElemento(4).Efectos = True
            TipoElemento(5).Caja = False : TipoElemento(5).Texto = True : TipoElemento(5).Borde = False : TipoElemento(5).Efectos = True
            TipoElemento(6).Caja = True : TipoElemento(6).Texto = True : TipoElemento(6).Borde = True : TipoElemento(6).Efectos = True
            TipoElemento(7).Caja = True : TipoElemento(7).Texto = True : TipoElemento(7).Borde = True : TipoElemento(7).Efectos = True
            TipoElemento(8).Caja = True : TipoElemento(8).Texto = True : TipoElemento(8).Borde = True : TipoElemento(8).Efectos = True
            TipoElemento(9).Caja = True : TipoElemento(9).Texto = True : TipoElemento(9).Borde = True : TipoElemento(9).Efectos = True


        End If

        ' Mode 2 uses the same estilosap base directory as mode 3, but with its own user and
        ' example subfolders, its own file names, and two elements.
        If QUIEditorEstils = 2 Then

            DirectoriSortida = DirectoriDataUSR

            DirectoriEstilos = DirectoriData & "estilosap\"
            DirectoriEstilosUser = DirectoriDataUSR & "estilosap\estilos_apuntes\"
            DirectoriEstilosEJEMPLO = DirectoriData & "estilosap\defest_apuntes\"

            ArchivoACTCSS = "actapunte.est"
            ArchivoSalidaCSS = "apunte.css"
            ProbaCSS = "pruebacssap.css"
            ProbaCSS_HTM = "pruebacssap.htm"


            NumElementos = 2

            ReDim Elemento(NumElementos)
            ReDim ClassElemento(NumElementos)

            ReDim TipoElemento(NumElementos)

            Elemento(1) = "CUADRO de TEXTO"
            Elemento(2) = "TEXTO"

            ClassElemento(1) = "CSSCajaApunte"
            ClassElemento(2) = "CSSTextoApunte"

            TipoElemento(1).Caja = True : TipoElemento(1).Texto = False : TipoElemento(1).Borde = True : TipoElemento(1).Efectos = True
            TipoElemento(2).Caja = False : TipoElemento(2).Texto = True : TipoElemento(2).Borde = False : TipoElemento(2).Efectos = True

        End If

        ' Mode 3 has a single element with all four flags set True.
        If QUIEditorEstils = 3 Then

            DirectoriSortida = DirectoriDataUSR

            DirectoriEstilos = DirectoriData & "estilosap\"
            DirectoriEstilosUser = DirectoriDataUSR & "estilosap\xestilos\"
            DirectoriEstilosEJEMPLO = DirectoriData & "estilosap\xdefest\"

            ArchivoACTCSS = "actxestilo.est"
            ArchivoSalidaCSS = "xestilo.css"
            ProbaCSS = "pruebaxestilo.css"
            ProbaCSS_HTM = "pruebaxestilo.htm"

            NumElementos = 1

            ReDim Elemento(NumElementos)
            ReDim ClassElemento(NumElementos)

            ReDim TipoElemento(NumElementos)

            Elemento(1) = "ESTILO CSS"

            ClassElemento(1) = "CSSEstilo"

            TipoElemento(1).Caja = True : TipoElemento(1).Texto = True : TipoElemento(1).Borde = True : TipoElemento(1).Efectos = True

        End If

    End Sub


End Class
