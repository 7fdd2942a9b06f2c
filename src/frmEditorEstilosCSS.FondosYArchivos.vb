' Keeps a three-slot carousel of background pictures in step with the HScrollImgProg scrollbar,
' lets the user pick a background graphic and a font for the style element being edited, and saves
' or loads the whole style table as a text file with one value per line. Each handler writes into
' MatEstiloVB(iNumElementoAct), the entry for the current element, and most then call
' Crear_Archivo_CSS on DirectoriEstilos & ProbaCSS so the preview file picks up the change. The
' carousel keeps imgFondo, imgFondob and imgFondoc holding the previous, current and next
' pictures, wrapping between the last and first numbered files. Saving and loading must walk the
' 23 entries and their fields in exactly the same order, because the file stores no field names,
' only positions.
Partial Public Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after the scrollbar moves. On entry iNumFondoAct still holds the old position, and that
    ''' is how the method tells a one-step move (shift the three slots and read one file) from a
    ''' jump (read all three). Pictures are files named fondoN.jpg in DirectoriFondos, numbered 1 to
    ''' iNumFondos.
    ''' </summary>
    Private Sub Scroll_Fondos()
        ' With Resume Next, a failed read or decode skips only that assignment, and the slot keeps
        ' whatever image it already had.
        On Error Resume Next


        ' The picture number is stored on the current element, and Guardar_Estilo_CSS_TXT later
        ' writes it out as iNumImgGalerias.
        MatEstiloVB(iNumElementoAct).iNumImgGalerias = HScrollImgProg.Value


        Cursor.Current = Cursors.WaitCursor

        ' Moving forward. Example: going from 4 to 5 takes the one-step path, while going from 4
        ' to 9 reloads every slot.
        If iNumFondoAct < HScrollImgProg.Value Then
            'AVANçA

            If iNumFondoAct = HScrollImgProg.Value - 1 Then
                iNumFondoAct = HScrollImgProg.Value
                ' The shift below reuses Image objects instead of copying them, so the outgoing
                ' previous image is disposed only when neither of the other slots refers to that
                ' same object.
                If imgFondo.BackgroundImage IsNot Nothing AndAlso imgFondo.BackgroundImage IsNot imgFondob.BackgroundImage AndAlso imgFondo.BackgroundImage IsNot imgFondoc.BackgroundImage Then imgFondo.BackgroundImage.Dispose()
                ' Shift left: the current image becomes the previous one and the next becomes
                ' current, so only the new next slot needs a disk read.
                imgFondo.BackgroundImage = imgFondob.BackgroundImage
                imgFondob.BackgroundImage = imgFondoc.BackgroundImage
                ' At the last picture the next slot wraps to fondo1.jpg. Example: with iNumFondos
                ' = 12 at position 12, the next slot shows fondo1.jpg.
                If iNumFondoAct = iNumFondos Then
                    ' Dir returns an empty string when no file matches, and the slot is then
                    ' cleared instead of loaded.
                    If Dir(DirectoriFondos & "fondo1.jpg") = "" Then
                        imgFondoc.BackgroundImage = Nothing
                    Else
                        ' Reading the bytes into a MemoryStream first means the decoded image does
                        ' not hold the jpg file open, as Image.FromFile would.
                        imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo1.jpg")))
                    End If
                Else
                    If Dir(DirectoriFondos & "fondo" & iNumFondoAct + 1 & ".jpg") = "" Then
                        imgFondoc.BackgroundImage = Nothing
                    Else
                        imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct + 1 & ".jpg")))
                    End If
                End If

            Else              ''' FONS NO CONSECUTIUS
                ' A jump of more than one place: all three slots are read from disk for the new
                ' position.
                iNumFondoAct = HScrollImgProg.Value
                ' The previous slot takes picture iNumFondoAct - 1.
                If Dir(DirectoriFondos & "fondo" & iNumFondoAct - 1 & ".jpg") = "" Then
                    imgFondo.BackgroundImage = Nothing
                Else
                    imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct - 1 & ".jpg")))
                End If
                If Dir(DirectoriFondos & "fondo" & iNumFondoAct & ".jpg") = "" Then
                    imgFondob.BackgroundImage = Nothing
                Else
                    imgFondob.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct & ".jpg")))
                End If
                ' Same wrap to fondo1.jpg as in the one-step case.
                If iNumFondoAct = iNumFondos Then
                    If Dir(DirectoriFondos & "fondo1.jpg") = "" Then
                        imgFondoc.BackgroundImage = Nothing
                    Else
                        imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo1.jpg")))
                    End If
                Else
                    If Dir(DirectoriFondos & "fondo" & iNumFondoAct + 1 & ".jpg") = "" Then
                        imgFondoc.BackgroundImage = Nothing
                    Else
                        imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct + 1 & ".jpg")))
                    End If
                End If
            End If
        Else
            '' RETROCEDEIX
            If iNumFondoAct > HScrollImgProg.Value Then
                ' Moving back one place mirrors the forward step: slots shift right and only the
                ' previous slot is read from disk.
                If iNumFondoAct = HScrollImgProg.Value + 1 Then
                    iNumFondoAct = HScrollImgProg.Value
                    ' As on the forward path, the outgoing next image is disposed only when no
                    ' other slot still refers to it.
                    If imgFondoc.BackgroundImage IsNot Nothing AndAlso imgFondoc.BackgroundImage IsNot imgFondob.BackgroundImage AndAlso imgFondoc.BackgroundImage IsNot imgFondo.BackgroundImage Then imgFondoc.BackgroundImage.Dispose()
                    imgFondoc.BackgroundImage = imgFondob.BackgroundImage
                    imgFondob.BackgroundImage = imgFondo.BackgroundImage
                    ' At picture 1 the previous slot wraps to the last file. Example: with 12
                    ' pictures at position 1, the previous slot shows fondo12.jpg.
                    If iNumFondoAct = 1 Then
                        If Dir(DirectoriFondos & "fondo" & iNumFondos & ".jpg") = "" Then
                            imgFondo.BackgroundImage = Nothing
                        Else
                            imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondos & ".jpg")))
                        End If
                    Else
                        If Dir(DirectoriFondos & "fondo" & iNumFondoAct - 1 & ".jpg") = "" Then
                            imgFondo.BackgroundImage = Nothing
                        Else
                            imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct - 1 & ".jpg")))
                        End If
                    End If


                Else          'CASO FONS NO CONSECUTIUS


                    ' Backward jump: all three slots are reloaded. Here the next slot reads
                    ' iNumFondoAct + 1 directly, with no wrap to fondo1.jpg as on the forward
                    ' paths.
                    iNumFondoAct = HScrollImgProg.Value
                    If Dir(DirectoriFondos & "fondo" & iNumFondoAct + 1 & ".jpg") = "" Then
                        imgFondoc.BackgroundImage = Nothing
                    Else
                        imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct + 1 & ".jpg")))
                    End If
                    If Dir(DirectoriFondos & "fondo" & iNumFondoAct & ".jpg") = "" Then
                        imgFondob.BackgroundImage = Nothing
                    Else
                        imgFondob.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct & ".jpg")))
                    End If
                    ' The previous slot wraps to fondo{iNumFondos}.jpg at picture 1, as in the
                    ' one-step case.
                    If iNumFondoAct = 1 Then
                        If Dir(DirectoriFondos & "fondo" & iNumFondos & ".jpg") = "" Then
                            imgFondo.BackgroundImage = Nothing
                        Else
                            imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondos & ".jpg")))
                        End If
                    Else
                        If Dir(DirectoriFondos & "fondo" & iNumFondoAct - 1 & ".jpg") = "" Then
                            imgFondo.BackgroundImage = Nothing
                        Else
                            imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & iNumFondoAct - 1 & ".jpg")))
                        End If
                    End If

                End If
            End If


        End If

        ' When the scrollbar value already equals iNumFondoAct on entry, neither branch runs, and
        ' only the stored number and this label are refreshed.
        labFondoSel.Text = iNumFondoAct

    End Sub


    ''' <summary>
    ''' CAS = 1 opens the picker in DirectoriIMGUser, and any other value opens it in the user's
    ''' Pictures folder. The chosen image becomes the background graphic preview, and its full path
    ''' and bare file name are stored on the current element.
    ''' </summary>
    Private Sub ObrirGrafFons(ByVal CAS As Integer)
        Dim NomFitxer As String = ""
        Dim RutaFitxer As String = ""
        OpenFileDialog1.Filter = My.Resources.EEIdiomaArchivoGraficos
        ' FilterIndex is 1-based, so 2 selects the second description/pattern pair in the resource
        ' filter string.
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.FileName = ""
        ' Any exception while choosing the start folder is ignored, and the dialog still opens.
        Try
            Select Case CAS
                Case 1
                    OpenFileDialog1.InitialDirectory = DirectoriIMGUser
                Case Else
                    OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            End Select
        Catch ex As Exception

        End Try


        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Try
                ' The old image is kept until the new one has loaded, so a failed load leaves the
                ' preview untouched. Image.FromFile keeps the chosen file locked while the image
                ' is alive.
                Dim OldImg As Image = imgGrafFons.BackgroundImage
                imgGrafFons.BackgroundImage = Image.FromFile(OpenFileDialog1.FileName)
                If OldImg IsNot Nothing Then OldImg.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Leaving here means nothing is stored on the element and the CSS file is not
                ' regenerated.
                Exit Sub
            End Try

            ' An image larger than the box in either dimension is stretched to fit, and a smaller
            ' one is tiled. Example: a 200x50 image in a 150x100 box is wider, so it is stretched.
            If imgGrafFons.BackgroundImage.Size.Width > imgGrafFons.Size.Width Or imgGrafFons.BackgroundImage.Size.Height > imgGrafFons.Size.Height Then
                imgGrafFons.BackgroundImageLayout = ImageLayout.Stretch
            Else
                imgGrafFons.BackgroundImageLayout = ImageLayout.Tile
            End If


            Try
                Dim FilePaths() As String = OpenFileDialog1.FileNames
                Dim FirstPartOfPath As Integer
                ' The name is the text after the last backslash or slash. Example: C:\img\sky.png
                ' gives sky.png. With no separator, LastIndexOfAny returns -1, and Substring(0)
                ' keeps the whole string.
                FirstPartOfPath = FilePaths(0).LastIndexOfAny(New Char() {"\"c, "/"c})
                NomFitxer = FilePaths(0).Substring(FirstPartOfPath + 1)
            Catch
                ' If the name cannot be extracted it is stored empty, but the full path is still
                ' saved below.
                NomFitxer = ""

            End Try

            RutaFitxer = OpenFileDialog1.FileName
            LabNomGrafFons.Text = NomFitxer
            ' Both values are trimmed before being stored. The path kept here is the one that the
            ' save routine later turns into the $rutaimguser$ token.
            MatEstiloVB(iNumElementoAct).sRutaImgDisco = Trim(RutaFitxer)
            MatEstiloVB(iNumElementoAct).sNombreImgDisco = Trim(NomFitxer)

            Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen font name and size on the current element and shows them in the two text
    ''' boxes. The dialog limits the size to 4–60 points. CInt rounds half to even, so 10.5 becomes
    ''' 10 and 11.5 becomes 12.
    ''' </summary>
    Private Sub Tria_Font_HTML()
        ' Any exception is swallowed, and the steps after the failing one do not run.
        Try

            FontDialog1.FontMustExist = True
            FontDialog1.MaxSize = 60
            FontDialog1.MinSize = 4
            If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

                MatEstiloVB(iNumElementoAct).sTypeUser = FontDialog1.Font.Name
                MatEstiloVB(iNumElementoAct).sSizeUser = CInt(FontDialog1.Font.Size)


                cTextFuente.Text = FontDialog1.Font.Name
                cTextSizeFuente.Text = CInt(FontDialog1.Font.Size)

                Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
            End If

        Catch
        End Try
    End Sub


    Private Sub cmdFuentes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFuentes.Click
        Tria_Font_HTML()
    End Sub

    Private Sub GuardarEstiloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarEstiloToolStripMenuItem.Click
        Dialogo_Guardar_Estilo()
    End Sub

    ''' <summary>
    ''' On Error jumps to the end, so a failure in the dialog is silent. Guardar_Estilo_CSS_TXT
    ''' reports its own write errors.
    ''' </summary>
    Private Sub Dialogo_Guardar_Estilo()
        On Error GoTo noerrors
        SaveFileDialog1.Filter = My.Resources.EEIdiomaArchivosEstilo
        SaveFileDialog1.FilterIndex = 2
        ' The dialog starts in the user styles folder, which is the same folder
        ' Dialogo_Abrir_Estilo uses.
        SaveFileDialog1.InitialDirectory = DirectoriEstilosUser

        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Guardar_Estilo_CSS_TXT(SaveFileDialog1.FileName)
        End If
        Exit Sub
noerrors:
    End Sub

    ''' <summary>
    ''' Mirrors Dialogo_Guardar_Estilo: errors jump silently to the end, and loading happens only
    ''' when the dialog is not cancelled.
    ''' </summary>
    Private Sub Dialogo_Abrir_Estilo()
        On Error GoTo noerrors
        OpenFileDialog1.Filter = My.Resources.EEIdiomaArchivosEstilo
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = DirectoriEstilosUser


        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Abrir_Estilo_CSS_TXT(OpenFileDialog1.FileName)
        End If
        Exit Sub
noerrors:

    End Sub


    Private Sub AbrirEstiloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirEstiloToolStripMenuItem.Click
        Dialogo_Abrir_Estilo()
    End Sub

    ''' <summary>
    ''' Writes the 23 entries of MatEstiloVB (indices 0 to 22), one value per line, with booleans
    ''' and integers in their default text form. Each entry takes NumEfectos + 1 effect flags and
    ''' then 50 fixed lines: 6 flags, the align index, 7 alpha values, four pairs, four single
    ''' indices, 4 wave values, 5 integers and 15 strings. That makes 23 × (51 + NumEfectos) lines
    ''' in all, and Abrir_Estilo_CSS_TXT must read them in this exact order.
    ''' </summary>
    Private Sub Guardar_Estilo_CSS_TXT(ByVal Ruta As String)

        Dim objWriter As System.IO.StreamWriter = Nothing
        Dim iGlobal As Short
        Dim iLocal As Integer

        Cursor.Current = Cursors.WaitCursor

        Try
            ' An existing file is deleted first. If the delete fails, the error is shown but the
            ' write below is still attempted.
            If My.Computer.FileSystem.FileExists(Ruta) Then
                My.Computer.FileSystem.DeleteFile(Ruta)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try


            ' Append is False, so the writer overwrites any content that is still there.
            objWriter = My.Computer.FileSystem.OpenTextFileWriter(Ruta, False)

            ' iGlobal runs from 1 to 23 and each entry is addressed as iGlobal - 1, so indices 0
            ' to 22 are written.
            For iGlobal = 1 To 23

                For iLocal = 0 To NumEfectos
                    objWriter.WriteLine(MatEstiloVB(iGlobal - 1).bAplicarEfecto(iLocal))
                Next

                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).bBlurShadow)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).bBorde)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).bColorFondoNada)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).bColorFondoNO)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).bDropShadowPositive)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).bFuentesWin)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceAlignCaja)


                For iLocal = 0 To 6
                    objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceAlpha(iLocal))
                Next
                For iLocal = 0 To 1
                    objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceBlur40(iLocal))
                Next
                For iLocal = 0 To 1
                    objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceBlur55(iLocal))
                Next
                For iLocal = 0 To 1
                    objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceDropShadow(iLocal))
                Next
                For iLocal = 0 To 1
                    objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceShadow(iLocal))
                Next

                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceSizeBorde)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceSizeWin)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceStyleBorde)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceTypeWin)

                For iLocal = 0 To 3
                    objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iIndiceWave(iLocal))
                Next

                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iMovFondo)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iNumImgGalerias)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iStrenghtGlow)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iTipoGrad)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).iTipoImagen)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorCaja)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorChroma)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorDropShadow)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorFondo)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorGlow)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorGradFin)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorGradIni)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorShadow)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sColorTexto)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sMargenCaja)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sZoomCaja)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sNombreImgDisco)
                ' The user image folder is replaced by the $rutaimguser$ token, and loading puts
                ' back whatever DirectoriIMGUser is at that time. Replace matches the folder text
                ' anywhere in the path.
                objWriter.WriteLine(Replace(MatEstiloVB(iGlobal - 1).sRutaImgDisco, DirectoriIMGUser, "$rutaimguser$"))
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sSizeUser)
                objWriter.WriteLine(MatEstiloVB(iGlobal - 1).sTypeUser)

            Next

            objWriter.Close()


        Catch ex As Exception
            ' Closing on failure releases the file, but the lines already written remain in it.
            If objWriter IsNot Nothing Then objWriter.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the layout written by Guardar_Estilo_CSS_TXT back into MatEstiloVB, then calls
    ''' Mostrar_EstiloVB and regenerates the preview CSS. A missing file only shows a warning. A
    ''' failure to open or convert a line shows an error and calls Estilo_Vacio_CSS.
    ''' </summary>
    Private Sub Abrir_Estilo_CSS_TXT(ByVal Ruta As String)
        Dim objReader As System.IO.StreamReader

        Dim iGlobal As Short
        Dim iLocal As Integer

        objReader = Nothing

        Cursor.Current = Cursors.WaitCursor

        Try
            If My.Computer.FileSystem.FileExists(Ruta) = False Then

                MsgBox(My.Resources.EEErrorNoFile, vbExclamation, My.Resources.EEIdiomaApp)
                Exit Sub

            Else

                objReader = IO.File.OpenText(Ruta)

            End If

        Catch ex As Exception
            MsgBox(My.Resources.EEErrorAbrir, MsgBoxStyle.Critical, My.Resources.EEIdiomaApp)
            Estilo_Vacio_CSS()
            Exit Sub
        End Try

        Try

            For iGlobal = 1 To 23

                For iLocal = 0 To NumEfectos
                    ' WriteLine stored the flags as Boolean text, and CType converts that text
                    ' back. Text that does not convert throws and lands in the Catch below.
                    MatEstiloVB(iGlobal - 1).bAplicarEfecto(iLocal) = CType(objReader.ReadLine(), Boolean)
                Next

                MatEstiloVB(iGlobal - 1).bBlurShadow = CType(objReader.ReadLine(), Boolean)
                MatEstiloVB(iGlobal - 1).bBorde = CType(objReader.ReadLine(), Boolean)
                MatEstiloVB(iGlobal - 1).bColorFondoNada = CType(objReader.ReadLine(), Boolean)
                MatEstiloVB(iGlobal - 1).bColorFondoNO = CType(objReader.ReadLine(), Boolean)
                MatEstiloVB(iGlobal - 1).bDropShadowPositive = CType(objReader.ReadLine(), Boolean)
                MatEstiloVB(iGlobal - 1).bFuentesWin = CType(objReader.ReadLine(), Boolean)
                ' Integer lines that do not parse throw here too, so any shift in line order from
                ' the save layout usually surfaces as an exception within the first fields of an
                ' entry.
                MatEstiloVB(iGlobal - 1).iIndiceAlignCaja = CType(objReader.ReadLine(), Integer)

                For iLocal = 0 To 6
                    MatEstiloVB(iGlobal - 1).iIndiceAlpha(iLocal) = CType(objReader.ReadLine(), Integer)
                Next

                For iLocal = 0 To 1
                    MatEstiloVB(iGlobal - 1).iIndiceBlur40(iLocal) = CType(objReader.ReadLine(), Integer)
                Next

                For iLocal = 0 To 1
                    MatEstiloVB(iGlobal - 1).iIndiceBlur55(iLocal) = CType(objReader.ReadLine(), Integer)
                Next

                For iLocal = 0 To 1
                    MatEstiloVB(iGlobal - 1).iIndiceDropShadow(iLocal) = CType(objReader.ReadLine(), Integer)
                Next

                For iLocal = 0 To 1
                    MatEstiloVB(iGlobal - 1).iIndiceShadow(iLocal) = CType(objReader.ReadLine(), Integer)
                Next

                MatEstiloVB(iGlobal - 1).iIndiceSizeBorde = CType(objReader.ReadLine(), Integer)
                MatEstiloVB(iGlobal - 1).iIndiceSizeWin = CType(objReader.ReadLine(), Integer)
                MatEstiloVB(iGlobal - 1).iIndiceStyleBorde = CType(objReader.ReadLine(), Integer)
                MatEstiloVB(iGlobal - 1).iIndiceTypeWin = CType(objReader.ReadLine(), Integer)

                For iLocal = 0 To 3
                    MatEstiloVB(iGlobal - 1).iIndiceWave(iLocal) = CType(objReader.ReadLine(), Integer)
                Next

                MatEstiloVB(iGlobal - 1).iMovFondo = CType(objReader.ReadLine(), Integer)
                MatEstiloVB(iGlobal - 1).iNumImgGalerias = CType(objReader.ReadLine(), Integer)
                MatEstiloVB(iGlobal - 1).iStrenghtGlow = CType(objReader.ReadLine(), Integer)
                MatEstiloVB(iGlobal - 1).iTipoGrad = CType(objReader.ReadLine(), Integer)
                MatEstiloVB(iGlobal - 1).iTipoImagen = CType(objReader.ReadLine(), Integer)
                ' String fields are taken as read, with no conversion, so text in the wrong
                ' position is accepted silently.
                MatEstiloVB(iGlobal - 1).sColorCaja = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorChroma = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorDropShadow = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorFondo = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorGlow = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorGradFin = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorGradIni = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorShadow = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sColorTexto = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sMargenCaja = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sZoomCaja = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sNombreImgDisco = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sRutaImgDisco = objReader.ReadLine()
                ' The token written on save is replaced by the current DirectoriIMGUser, so the
                ' stored path follows that folder when it has moved.
                MatEstiloVB(iGlobal - 1).sRutaImgDisco = Replace(MatEstiloVB(iGlobal - 1).sRutaImgDisco, "$rutaimguser$", DirectoriIMGUser)
                MatEstiloVB(iGlobal - 1).sSizeUser = objReader.ReadLine()
                MatEstiloVB(iGlobal - 1).sTypeUser = objReader.ReadLine()


            Next

            ' The reader is closed before the form and preview are refreshed from the loaded
            ' table.
            objReader.Close()

            ' Runs only after all 23 entries have been read without an exception.
            Mostrar_EstiloVB()

            Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

        Catch ex As Exception
            ' Entries read before the failing line have already been overwritten in MatEstiloVB
            ' when this runs.
            objReader.Close()
            MsgBox(My.Resources.EEErrorAbrir, MsgBoxStyle.Critical, My.Resources.EEIdiomaApp)
            Estilo_Vacio_CSS()
            Exit Sub

        End Try


    End Sub

End Class
