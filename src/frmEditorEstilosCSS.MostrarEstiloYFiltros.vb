' Loads the style record of the current element, MatEstiloVB(iNumElementoAct), into the editor's
' controls. The event handlers below write each control edit back into that same record and then
' call Crear_Archivo_CSS with DirectoriEstilos & ProbaCSS. Mostrar_EstiloVB fills the form, and
' many of its assignments fire those handlers, so loading a record also stores values back into it
' and triggers that call. The colour-picture handlers share Devolver_Color_CommonDIalog, which
' opens ColorDialog1 and returns an HTML colour string, or an empty one when nothing is chosen.
' Most routines run under On Error Resume Next, so a failing step is skipped and the rest still
' runs.
Partial Public Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies every field of the current record into its control: background thumbnails, tiled
    ''' image, background colour, fonts, border, paragraph layout, effect list and the per-effect
    ''' combos, scrollbars and colour pictures.
    ''' </summary>
    Private Sub Mostrar_EstiloVB()
        ' An error on any line, such as an index outside a combo's item range, an invalid colour
        ' string or an unreadable file, skips only that line, so the affected control keeps what
        ' it showed for the previous record.
        On Error Resume Next

        ' A value of 1 suppresses the whole refresh; any other value lets it run.
        If NoMostrisEstilEncara = 1 Then Exit Sub

        Dim iNumTemp As Integer

        ' The three branches below treat this as a 1-based number into the files fondo1.jpg to
        ' fondoN.jpg, where N is iNumFondos, and show the previous, current and next file with
        ' wrap-around at both ends.
        iNumTemp = MatEstiloVB(iNumElementoAct).iNumImgGalerias

        ' Last background: with iNumFondos = 5 and iNumTemp = 5 the thumbnails become fondo4,
        ' fondo5 and, wrapping forward, fondo1.
        If iNumTemp = iNumFondos Then

            'anterior
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumTemp - 1) & ".jpg") = "" Then
                ' Dir$ returns an empty string when the file does not exist, so a missing
                ' thumbnail clears the picture instead of raising an error.
                imgFondo.BackgroundImage = Nothing
            Else
                ' The bytes are read into a MemoryStream first, so the image is built from memory
                ' and the file on disk is not held open by the image.
                imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumTemp - 1) & ".jpg")))
            End If

            'actual
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumTemp) & ".jpg") = "" Then
                imgFondob.BackgroundImage = Nothing
            Else
                imgFondob.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumTemp) & ".jpg")))
            End If

            'siguiente
            If Dir$(DirectoriFondos & "fondo1.jpg") = "" Then
                imgFondoc.BackgroundImage = Nothing
            Else
                ' The "next" slot wraps to the first file, whatever the count.
                imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo1.jpg")))
            End If


        ElseIf iNumTemp = 1 Then

            'anterior
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumFondos) & ".jpg") = "" Then
                imgFondo.BackgroundImage = Nothing
            Else
                ' The "previous" slot wraps to the last file, fondo followed by iNumFondos.
                imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumFondos) & ".jpg")))
            End If

            'actual
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumTemp) & ".jpg") = "" Then
                imgFondob.BackgroundImage = Nothing
            Else
                imgFondob.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumTemp) & ".jpg")))
            End If

            'siguiente
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumTemp + 1) & ".jpg") = "" Then
                imgFondoc.BackgroundImage = Nothing
            Else
                imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumTemp + 1) & ".jpg")))
            End If


        Else

            'anterior
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumTemp - 1) & ".jpg") = "" Then
                imgFondo.BackgroundImage = Nothing
            Else
                ' Middle case: iNumTemp = 3 shows fondo2, fondo3 and fondo4. A value of 0, or one
                ' above iNumFondos, also lands here and simply finds fewer files.
                imgFondo.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumTemp - 1) & ".jpg")))
            End If

            'actual
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumTemp) & ".jpg") = "" Then
                imgFondob.BackgroundImage = Nothing
            Else
                imgFondob.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumTemp) & ".jpg")))
            End If

            'siguiente
            If Dir$(DirectoriFondos & "fondo" & CStr(iNumTemp + 1) & ".jpg") = "" Then
                imgFondoc.BackgroundImage = Nothing
            Else
                imgFondoc.BackgroundImage = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(DirectoriFondos & "fondo" & CStr(iNumTemp + 1) & ".jpg")))
            End If

        End If

        ' The record's number becomes the form's current background. If it lies outside the
        ' scrollbar's Minimum to Maximum range, that assignment fails and is skipped, but the
        ' label below still shows the number.
        iNumFondoAct = iNumTemp
        HScrollImgProg.Value = iNumFondoAct 'actualitza la barreta de moviment
        labFondoSel.Text = CStr(iNumFondoAct)


        'imatge de graf a fons
        If Trim(MatEstiloVB(iNumElementoAct).sRutaImgDisco) = "" Then
            ' Only picGrafFons is cleared here; imgGrafFons keeps whatever image it held before.
            picGrafFons.BackgroundImage = Nothing
        Else
            ' The image is loaded once into imgGrafFons and the same object is reused as the tiled
            ' background of picGrafFons.
            imgGrafFons.Image = Image.FromStream(New IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes((Trim(MatEstiloVB(iNumElementoAct).sRutaImgDisco)))))
            picGrafFons.BackgroundImage = imgGrafFons.Image
            picGrafFons.BackgroundImageLayout = ImageLayout.Tile
        End If

        LabNomGrafFons.Text = Trim(MatEstiloVB(iNumElementoAct).sNombreImgDisco)

        'COLOR DE FONS
        'si el color és substituit
        If MatEstiloVB(iNumElementoAct).bColorFondoNO Then
            CheckColorFondoNO.Checked = True
            pictColorFons.Visible = False
        Else
            CheckColorFondoNO.Checked = False
            If MatEstiloVB(iNumElementoAct).bColorFondoNada = False Then pictColorFons.Visible = True
        End If

        'si esta visible
        If MatEstiloVB(iNumElementoAct).bColorFondoNada Then
            ' bColorFondoNada also hides the CheckColorFondoNO box, so that option cannot be
            ' changed while it is set.
            CheckColorFondoNADA.Checked = True
            CheckColorFondoNO.Visible = False
            pictColorFons.Visible = False
        Else
            CheckColorFondoNADA.Checked = False
            CheckColorFondoNO.Visible = True
            If MatEstiloVB(iNumElementoAct).bColorFondoNO = False Then pictColorFons.Visible = True
        End If
        ' A blank colour is shown as white; otherwise the trimmed HTML string, for example
        ' "#336699", is converted by ColorTranslator.FromHtml.
        If Trim(MatEstiloVB(iNumElementoAct).sColorFondo) = "" Then
            pictColorFons.BackColor = Color.White
        Else
            pictColorFons.BackColor = System.Drawing.ColorTranslator.FromHtml(Trim(MatEstiloVB(iNumElementoAct).sColorFondo))
        End If

        'COMBO ESTILO DE MOVIMIENTO DEL FONS
        ComboEstilBodyMov.SelectedIndex = MatEstiloVB(iNumElementoAct).iMovFondo

        'COMBO ESTILO DE IMATGE A MOSTRAR
        Select Case MatEstiloVB(iNumElementoAct).iTipoImagen
            'pàgina general
            Case 0
                ' Only the values 0, 1 and 2 select an option; any other iTipoImagen leaves the
                ' three option buttons as they were.
                optImgFondo.Checked = True
                'pàgina d'aplicació
            Case 1
                optImgFondob.Checked = True
                'pàgina d'edició
            Case 2
                optImgFondoc.Checked = True
        End Select

        'TIPOGRAFIA

        'combo Tipografia
        Me.ComboFontHTML.SelectedIndex = MatEstiloVB(iNumElementoAct).iIndiceTypeWin

        'combo mida Tipografia
        Me.ComboSizeFontHTML.SelectedIndex = MatEstiloVB(iNumElementoAct).iIndiceSizeWin

        'muntar-to
        If Trim(MatEstiloVB(iNumElementoAct).sTypeUser) = "" Then
            ' Both branches end with the trimmed text, and a blank field yields an empty box; the
            ' same pattern repeats for the size, margin and zoom boxes.
            cTextFuente.Text = ""
        Else
            cTextFuente.Text = Trim(MatEstiloVB(iNumElementoAct).sTypeUser)
        End If

        If Trim(MatEstiloVB(iNumElementoAct).sSizeUser) = "" Then
            cTextSizeFuente.Text = ""
        Else
            cTextSizeFuente.Text = Trim(MatEstiloVB(iNumElementoAct).sSizeUser)
        End If

        'color del text
        pictColorTexto.BackColor = System.Drawing.ColorTranslator.FromHtml(MatEstiloVB(iNumElementoAct).sColorTexto)

        'opció de fonts
        If MatEstiloVB(iNumElementoAct).bFuentesWin Then
            ' bFuentesWin chooses between the two font-source option buttons; False always selects
            ' optTipoFuenteb.
            optTipoFuente.Checked = True
        Else
            optTipoFuenteb.Checked = True
        End If

        '========

        'RECUADRO

        'anchura del requadre
        comboAnchoRecuadro.SelectedIndex = MatEstiloVB(iNumElementoAct).iIndiceSizeBorde

        'estilo del requadre
        comboEstiloRecuadro.SelectedIndex = MatEstiloVB(iNumElementoAct).iIndiceStyleBorde

        '=======

        'POSICIÓ PARRAFS

        'alineamiento parrafos
        comboAlinParrafo.SelectedIndex = MatEstiloVB(iNumElementoAct).iIndiceAlignCaja

        'MARGENES
        'muntar-ho
        If Trim(MatEstiloVB(iNumElementoAct).sMargenCaja) = "" Then
            ' The margin text is shown exactly as stored after trimming, with no parsing or unit
            ' check.
            cTextMargenCaja.Text = ""
        Else
            cTextMargenCaja.Text = Trim(MatEstiloVB(iNumElementoAct).sMargenCaja)
        End If

        'ZOOM
        'muntar-ho
        If Trim(MatEstiloVB(iNumElementoAct).sZoomCaja) = "" Then
            cTextZoomCaja.Text = ""
        Else
            cTextZoomCaja.Text = Trim(MatEstiloVB(iNumElementoAct).sZoomCaja)
        End If

        '===============================

        'color any recuadro css
        pictColorRecuadro.BackColor = System.Drawing.ColorTranslator.FromHtml(Trim(MatEstiloVB(iNumElementoAct).sColorCaja))

        '===============================

        'apicar recuadre
        If MatEstiloVB(iNumElementoAct).bBorde Then
            ' bBorde drives only the OptRequadre check state.
            OptRequadre.Checked = True
        Else
            OptRequadre.Checked = False
        End If

        '===============================

        For i As Integer = 0 To NumEfectos
            ' The loop runs from 0 to NumEfectos inclusive, so it touches NumEfectos + 1 items. An
            ' index past the end of listEfectos fails and is skipped item by item.
            If MatEstiloVB(iNumElementoAct).bAplicarEfecto(i) Then
                listEfectos.SetItemChecked(i, True)
            Else
                listEfectos.SetItemChecked(i, False)
            End If
        Next

        '===============================

        'nivell d'apliació de l'alpha
        ' Each combo's change handler stores all seven combos, so the values are read from a copy.
        Dim iAlpha() As Integer = MatEstiloVB(iNumElementoAct).iIndiceAlpha.Clone()
        ' Each assignment that changes an index also fires comboAlpha_SelectedIndexChanged, which
        ' updates the enabled combos and calls Crear_Archivo_CSS, so loading can cause up to seven
        ' such calls.
        comboAlpha.SelectedIndex = iAlpha(0)
        comboAlphab.SelectedIndex = iAlpha(1)
        comboAlphac.SelectedIndex = iAlpha(2)
        comboAlphad.SelectedIndex = iAlpha(3)
        comboAlphae.SelectedIndex = iAlpha(4)
        comboAlphaf.SelectedIndex = iAlpha(5)
        comboAlphag.SelectedIndex = iAlpha(6)

        '===============================

        'nivell del Wave
        HScrollWave.Value = MatEstiloVB(iNumElementoAct).iIndiceWave(0)
        ' Any Wave value outside a scrollbar's range fails and is skipped, leaving that
        ' scrollbar's previous position.
        HScrollWaveb.Value = MatEstiloVB(iNumElementoAct).iIndiceWave(1)
        HScrollWavec.Value = MatEstiloVB(iNumElementoAct).iIndiceWave(2)
        HScrollWaved.Value = MatEstiloVB(iNumElementoAct).iIndiceWave(3)

        ' The labels read the scrollbars rather than the record, so they always match what the
        ' scrollbars actually show.
        labWave02.Text = CStr(HScrollWave.Value)
        labWave02b.Text = CStr(HScrollWaveb.Value)
        labWave02c.Text = CStr(HScrollWavec.Value)
        labWave02d.Text = CStr(HScrollWaved.Value)

        '=====================================

        'Strengh de l'ombra
        HScrollShadow.Value = MatEstiloVB(iNumElementoAct).iIndiceShadow(0)
        ' The shadow labels are also filled from the scrollbars, for the same reason.
        labShadow02.Text = CStr(HScrollShadow.Value)

        'Direcció de l'ombra
        HScrollShadowb.Value = MatEstiloVB(iNumElementoAct).iIndiceShadow(1)
        labShadow02b.Text = CStr(HScrollShadowb.Value)

        'color de l'ombra
        picColorShadow.BackColor = System.Drawing.ColorTranslator.FromHtml(MatEstiloVB(iNumElementoAct).sColorShadow)

        '=====================================

        'Strengh de la DropShadow
        HScrollDropShadow.Value = MatEstiloVB(iNumElementoAct).iIndiceDropShadow(0)
        labDropShadow02.Text = CStr(HScrollDropShadow.Value)
        'Direcció de la DropShadow
        HScrollDropShadowb.Value = MatEstiloVB(iNumElementoAct).iIndiceDropShadow(1)
        labDropShadow02b.Text = CStr(HScrollDropShadowb.Value)
        'color de la DropShadow
        picColorDropShadow.BackColor = System.Drawing.ColorTranslator.FromHtml(MatEstiloVB(iNumElementoAct).sColorDropShadow)
        'dropshadow del text també al revés?
        If MatEstiloVB(iNumElementoAct).bDropShadowPositive Then
            ' bDropShadowPositive is mirrored directly onto the checkbox.
            checkDropShadowPositive.Checked = True
        Else
            checkDropShadowPositive.Checked = False
        End If

        '=====================================

        'Strengh de l'Glow
        HScrollGlow.Value = MatEstiloVB(iNumElementoAct).iStrenghtGlow
        ' Setting HScrollGlow.Value fires HScrollGlow_ValueChanged when the value differs, which
        ' writes the same strength back into the record, refreshes labGlow02 and calls
        ' Crear_Archivo_CSS.
        picColorGlow.BackColor = System.Drawing.ColorTranslator.FromHtml(MatEstiloVB(iNumElementoAct).sColorGlow)

        '=====================================

        'Blur40
        HScrollBlur40.Value = MatEstiloVB(iNumElementoAct).iIndiceBlur40(0)
        ' The Blur40 ValueChanged handlers likewise store these values back and refresh
        ' labBlur4002 and labBlur4002b, which is why no label assignment follows.
        HScrollBlur40b.Value = MatEstiloVB(iNumElementoAct).iIndiceBlur40(1)

        '=====================================

        'Chroma
        picColorChroma.BackColor = System.Drawing.ColorTranslator.FromHtml(MatEstiloVB(iNumElementoAct).sColorChroma)

        '=====================================

        'TIPUS DE GRADIENT
        comboTipoGrad.SelectedIndex = MatEstiloVB(iNumElementoAct).iTipoGrad

        'COLORS DEL GRADIENT
        picColorGradIni.BackColor = System.Drawing.ColorTranslator.FromHtml(MatEstiloVB(iNumElementoAct).sColorGradIni)
        ' Unlike the background colour, the gradient colours have no blank check and go straight
        ' to FromHtml.
        picColorGradFin.BackColor = System.Drawing.ColorTranslator.FromHtml(MatEstiloVB(iNumElementoAct).sColorGradFin)

        '=====================================

        'Blur 55 principal
        HScrollBlur55.Value = MatEstiloVB(iNumElementoAct).iIndiceBlur55(0)
        ' The Blur55 labels are set here explicitly, although the ValueChanged handlers set them
        ' too when the value changes.
        labBlur5502.Text = CStr(HScrollBlur55.Value)

        'Blur 55 alternatiu
        HScrollBlur55b.Value = MatEstiloVB(iNumElementoAct).iIndiceBlur55(1)
        labBlur5502b.Text = CStr(HScrollBlur55b.Value)

        'A la vora del blur?
        If MatEstiloVB(iNumElementoAct).bBlurShadow Then
            ' This repeats what checkSombraBlur55_CheckedChanged does, so the secondary Blur55
            ' controls are shown correctly even when the check state does not change and that
            ' handler does not fire.
            checkSombraBlur55.Checked = True
            HScrollBlur55b.Visible = True
            labBlur5501b.Visible = True
            labBlur5502b.Visible = True
        Else
            checkSombraBlur55.Checked = False
            HScrollBlur55b.Visible = False
            labBlur5501b.Visible = False
            labBlur5502b.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Reorders a six-character RRGGBB string into BBGGRR behind an "&amp;H" prefix and converts it
    ''' to a number.
    ''' </summary>
    Function ColorHTML_a_ColorHEX(ByVal Ctemp As String) As Long

        On Error Resume Next

        ' Example: "FF8000" gives Right "00", Mid "80" and Left "FF", so "&H0080FF", which is
        ' 33023. If the conversion fails, the error is skipped and the function returns 0.
        ColorHTML_a_ColorHEX = "&H" & Strings.Right(Ctemp, 2) & Mid(Ctemp, 3, 2) & Strings.Left(Ctemp, 2)

    End Function

    ''' <summary>
    ''' Stores the gradient type index and calls Crear_Archivo_CSS; an index of -1 (no selection) is
    ''' stored as it is.
    ''' </summary>
    Private Sub comboTipoGrad_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboTipoGrad.SelectedIndexChanged

        On Error Resume Next

        'tipo de gradient a aplicar
        MatEstiloVB(iNumElementoAct).iTipoGrad = comboTipoGrad.SelectedIndex

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

    End Sub

    ''' <summary>
    ''' Lets the user pick the gradient start colour; Devolver_Color_CommonDIalog updates the
    ''' picture and this routine updates the record and tooltip.
    ''' </summary>
    Private Sub picColorGradIni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picColorGradIni.Click

        'color inicial del gradient

        On Error GoTo errorh

        'control de color.
        Dim temp As String = Devolver_Color_CommonDIalog(picColorGradIni.BackColor)

        ' An empty result, from Cancel or from a dialog failure, resets the colour to white and
        ' clears the stored string instead of keeping the old colour.
        If temp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorGradIni = temp
            'mostrem de nou el color
            ToolTip1.SetToolTip(picColorGradIni, temp)
        Else
            picColorGradIni.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorGradIni = ""
            'mostrem de nou el color

            ToolTip1.SetToolTip(picColorGradIni, "#FFFFFF")
        End If

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)


        Exit Sub

' If anything above raises, the colour is reset to white and blank, and Crear_Archivo_CSS is not
' called on this path.
errorh:
        picColorGradIni.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorGradIni = ""
    End Sub

    ''' <summary>
    ''' Shows ColorDialog1 and returns the chosen colour as an HTML string, or an empty string on
    ''' Cancel or on any exception.
    ''' </summary>
    Private Function Devolver_Color_CommonDIalog(ByRef ColorSYS As Color) As String
        Try
            ' FullOpen opens the dialog with its custom-colour section already expanded.
            ColorDialog1.FullOpen = True

            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                ' Callers pass a control's BackColor property ByRef; Visual Basic copies the
                ' argument back into the property after the call, so OK recolours the caller's
                ' picture.
                ColorSYS = ColorDialog1.Color
                Return ColorTranslator.ToHtml(ColorDialog1.Color)
            End If
            Return ""
        Catch
            ' Errors are swallowed here, so callers see an empty string and take their
            ' reset-to-white branch.
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Same flow as the start colour, applied to the gradient end colour in sColorGradFin.
    ''' </summary>
    Private Sub picColorGradFin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picColorGradFin.Click

        'color final del gradient

        On Error GoTo errorh

        'control de color.
        Dim temp As String = Devolver_Color_CommonDIalog(picColorGradFin.BackColor)

        If temp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorGradFin = temp
            'mostrem de nou el color
            ToolTip1.SetToolTip(picColorGradFin, temp)
        Else
            picColorGradFin.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorGradFin = ""
            'mostrem de nou el color

            ToolTip1.SetToolTip(picColorGradFin, "#FFFFFF")
        End If

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

        Exit Sub

errorh:
        picColorGradFin.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorGradFin = ""
    End Sub

    ''' <summary>
    ''' Same colour-picking flow, storing the glow colour in sColorGlow.
    ''' </summary>
    Private Sub picColorGlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picColorGlow.Click

        'color del glow

        On Error GoTo errorh

        'control de color.
        Dim temp As String = Devolver_Color_CommonDIalog(picColorGlow.BackColor)

        If temp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorGlow = temp
            'mostrem de nou el color
            ToolTip1.SetToolTip(picColorGlow, temp)
        Else
            picColorGlow.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorGlow = ""
            'mostrem de nou el color

            ToolTip1.SetToolTip(picColorGlow, "#FFFFFF")
        End If

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

        Exit Sub

errorh:
        picColorGlow.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorGlow = ""
    End Sub

    ''' <summary>
    ''' While dragging, the value is shown in quotes; HScrollGlow_ValueChanged replaces it with the
    ''' plain number whenever the value actually changes.
    ''' </summary>
    Private Sub HScrollGlow_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollGlow.Scroll

        On Error Resume Next

        labGlow02.Text = "'" + CStr(HScrollGlow.Value) + "'"

    End Sub

    ''' <summary>
    ''' Saves the strength into iStrenghtGlow, shows it plainly with a "value/Maximum" tooltip (for
    ''' example "40/100"), and calls Crear_Archivo_CSS.
    ''' </summary>
    Private Sub HScrollGlow_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollGlow.ValueChanged

        On Error Resume Next

        'registre
        MatEstiloVB(iNumElementoAct).iStrenghtGlow = HScrollGlow.Value

        labGlow02.Text = CStr(HScrollGlow.Value)

        'tooltip
        ToolTip1.SetToolTip(labGlow02, CStr(HScrollGlow.Value) & "/" & CStr(HScrollGlow.Maximum))

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' One handler serves all seven alpha combos: it stores all seven indexes every time, whichever
    ''' combo changed, then sets which follow-up combos can be edited.
    ''' </summary>
    Private Sub comboAlpha_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAlphag.SelectedIndexChanged, comboAlphaf.SelectedIndexChanged, comboAlphae.SelectedIndexChanged, comboAlphad.SelectedIndexChanged, comboAlphac.SelectedIndexChanged, comboAlphab.SelectedIndexChanged, comboAlpha.SelectedIndexChanged

        On Error Resume Next

        MatEstiloVB(iNumElementoAct).iIndiceAlpha(0) = comboAlpha.SelectedIndex
        MatEstiloVB(iNumElementoAct).iIndiceAlpha(1) = comboAlphab.SelectedIndex
        MatEstiloVB(iNumElementoAct).iIndiceAlpha(2) = comboAlphac.SelectedIndex
        MatEstiloVB(iNumElementoAct).iIndiceAlpha(3) = comboAlphad.SelectedIndex
        MatEstiloVB(iNumElementoAct).iIndiceAlpha(4) = comboAlphae.SelectedIndex
        MatEstiloVB(iNumElementoAct).iIndiceAlpha(5) = comboAlphaf.SelectedIndex
        MatEstiloVB(iNumElementoAct).iIndiceAlpha(6) = comboAlphag.SelectedIndex
        'actualitza els enables
        If comboAlpha.SelectedIndex = 0 Then
            ' Index 0 of comboAlpha enables only comboAlphab.
            comboAlphab.Enabled = True
            comboAlphac.Enabled = False
            comboAlphad.Enabled = False
            comboAlphae.Enabled = False
            comboAlphaf.Enabled = False
            comboAlphag.Enabled = False
        Else
            If comboAlpha.SelectedIndex = 1 Then
                ' Index 1 enables all six follow-up combos.
                comboAlphab.Enabled = True
                comboAlphac.Enabled = True
                comboAlphad.Enabled = True
                comboAlphae.Enabled = True
                comboAlphaf.Enabled = True
                comboAlphag.Enabled = True
            Else
                ' Any other index, including -1 for no selection, enables comboAlphab and
                ' comboAlphac only.
                comboAlphab.Enabled = True
                comboAlphac.Enabled = True
                comboAlphad.Enabled = False
                comboAlphae.Enabled = False
                comboAlphaf.Enabled = False
                comboAlphag.Enabled = False
            End If
        End If
        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' Shows the value in quotes while dragging; HScrollBlur40_ValueChanged replaces it when the
    ''' value actually changes.
    ''' </summary>
    Private Sub HScrollBlur40_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBlur40.Scroll
        On Error Resume Next

        labBlur4002.Text = "'" + CStr(HScrollBlur40.Value) + "'"
    End Sub

    Private Sub HScrollBlur40b_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBlur40b.Scroll
        On Error Resume Next

        labBlur4002b.Text = "'" + CStr(HScrollBlur40b.Value) + "'"
    End Sub

    ''' <summary>
    ''' Stores the primary Blur40 value in slot 0, shows it with a "value/Maximum" tooltip and calls
    ''' Crear_Archivo_CSS.
    ''' </summary>
    Private Sub HScrollBlur40_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBlur40.ValueChanged
        On Error Resume Next
        'registre
        MatEstiloVB(iNumElementoAct).iIndiceBlur40(0) = HScrollBlur40.Value

        labBlur4002.Text = CStr(HScrollBlur40.Value)

        'tooltip
        ToolTip1.SetToolTip(labBlur4002, CStr(HScrollBlur40.Value) & "/" & CStr(HScrollBlur40.Maximum))

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

    End Sub

    ''' <summary>
    ''' Same as the primary handler, but for the secondary Blur40 value in slot 1.
    ''' </summary>
    Private Sub HScrollBlur40b_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBlur40b.ValueChanged
        On Error Resume Next
        'registre
        MatEstiloVB(iNumElementoAct).iIndiceBlur40(1) = HScrollBlur40b.Value

        labBlur4002b.Text = CStr(HScrollBlur40b.Value)

        'tooltip
        ToolTip1.SetToolTip(labBlur4002b, CStr(HScrollBlur40b.Value) & "/" & CStr(HScrollBlur40b.Maximum))

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

    End Sub

    ''' <summary>
    ''' Same colour-picking flow, storing the chroma colour in sColorChroma.
    ''' </summary>
    Private Sub picColorChroma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picColorChroma.Click

        On Error GoTo errorh

        'control de color.
        Dim temp As String = Devolver_Color_CommonDIalog(picColorChroma.BackColor)

        If temp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorChroma = temp
            'mostrem de nou el color
            ToolTip1.SetToolTip(picColorChroma, temp)
        Else
            picColorChroma.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorChroma = ""
            'mostrem de nou el color

            ToolTip1.SetToolTip(picColorChroma, "#FFFFFF")
        End If

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

        Exit Sub

errorh:
        picColorChroma.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorChroma = ""
    End Sub

    ''' <summary>
    ''' Shows the primary Blur55 value in quotes during a drag.
    ''' </summary>
    Private Sub HScrollBlur55_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBlur55.Scroll
        On Error Resume Next

        labBlur5502.Text = "'" + CStr(HScrollBlur55.Value) + "'"
    End Sub

    Private Sub HScrollBlur55b_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBlur55b.Scroll
        On Error Resume Next

        labBlur5502b.Text = "'" + CStr(HScrollBlur55b.Value) + "'"
    End Sub

    ''' <summary>
    ''' Stores the primary Blur55 value in slot 0, shows it plainly with a tooltip and calls
    ''' Crear_Archivo_CSS.
    ''' </summary>
    Private Sub HScrollBlur55_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBlur55.ValueChanged
        On Error Resume Next
        'registre
        MatEstiloVB(iNumElementoAct).iIndiceBlur55(0) = HScrollBlur55.Value

        labBlur5502.Text = CStr(HScrollBlur55.Value)

        'tooltip
        ToolTip1.SetToolTip(labBlur5502, CStr(HScrollBlur55.Value) & "/" & CStr(HScrollBlur55.Maximum))

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' The secondary Blur55 value, slot 1, is stored and updated in the same way, even while its
    ''' scrollbar is hidden.
    ''' </summary>
    Private Sub HScrollBlur55b_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBlur55b.ValueChanged
        On Error Resume Next
        'registre
        MatEstiloVB(iNumElementoAct).iIndiceBlur55(1) = HScrollBlur55b.Value

        labBlur5502b.Text = CStr(HScrollBlur55b.Value)

        'tooltip
        ToolTip1.SetToolTip(labBlur5502b, CStr(HScrollBlur55b.Value) & "/" & CStr(HScrollBlur55b.Maximum))

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' Stores bBlurShadow and shows or hides the secondary Blur55 scrollbar and its two labels to
    ''' match; the stored slot 1 value is kept either way.
    ''' </summary>
    Private Sub checkSombraBlur55_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkSombraBlur55.CheckedChanged
        On Error Resume Next
        If checkSombraBlur55.Checked Then
            MatEstiloVB(iNumElementoAct).bBlurShadow = True
            HScrollBlur55b.Visible = True
            labBlur5501b.Visible = True
            labBlur5502b.Visible = True
        Else
            MatEstiloVB(iNumElementoAct).bBlurShadow = False
            HScrollBlur55b.Visible = False
            labBlur5501b.Visible = False
            labBlur5502b.Visible = False
        End If

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' Same colour-picking flow, storing the shadow colour in sColorShadow.
    ''' </summary>
    Private Sub picColorShadow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picColorShadow.Click
        On Error GoTo errorh

        'control de color.
        Dim temp As String = Devolver_Color_CommonDIalog(picColorShadow.BackColor)

        If temp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorShadow = temp
            'mostrem de nou el color
            ToolTip1.SetToolTip(picColorShadow, temp)
        Else
            picColorShadow.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorShadow = ""
            'mostrem de nou el color

            ToolTip1.SetToolTip(picColorShadow, "#FFFFFF")
        End If

        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

        Exit Sub

' An error resets the shadow colour to white and blank, and does not call Crear_Archivo_CSS.
errorh:
        picColorShadow.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorShadow = ""

    End Sub


End Class
