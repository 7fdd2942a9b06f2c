' Keeps a per-element style record in step with the editor's controls: each handler copies one
' control's value into MatEstiloVB(iNumElementoAct), the entry for the element picked in
' comboElemento, and most then pass DirectoriEstilos & ProbaCSS to Crear_Archivo_CSS so the output
' file follows every edit. Slider pairs split the work: Scroll handlers only put the quoted value
' in a label, and ValueChanged handlers store it, write it unquoted and set a "value/Maximum"
' tooltip. Colour swatches ask Devolver_Color_CommonDIalog for a string and fall back to white
' with an empty stored colour. comboElemento must set iNumElementoAct before the other handlers
' run, since all of them write to whichever entry that index points at. Nearly every handler runs
' under On Error Resume Next or an error label, so a failing step is skipped rather than reported.
Partial Public Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the label changes here. Nothing is written to the style record and the CSS is not
    ''' rebuilt until HScrollShadow_ValueChanged runs.
    ''' </summary>
    Private Sub HScrollShadow_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollShadow.Scroll
        'Called repeatedly while dragging slider.
        On Error Resume Next
        ' A value of 12 shows as '12'. The ValueChanged handler writes the same label as plain 12.
        labShadow02.Text = "'" & HScrollShadow.Value & "'"
    End Sub
    ''' <summary>
    ''' Same as HScrollShadow_Scroll, but for the second shadow slider and its own label.
    ''' </summary>
    Private Sub HScrollShadowb_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollShadowb.Scroll
        'Called repeatedly while dragging slider.
        On Error Resume Next
        labShadow02b.Text = "'" & HScrollShadowb.Value & "'"
    End Sub
    Private Sub HScrollShadow_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollShadow.ValueChanged
        'Called when value is changed by bar being dragged or by arrow keys.
        On Error Resume Next

        ' Slot 0 of iIndiceShadow belongs to this bar and slot 1 to HScrollShadowb, so the two
        ' bars together fill the element's two shadow values.
        MatEstiloVB(iNumElementoAct).iIndiceShadow(0) = HScrollShadow.Value

        ' The integer is converted to text implicitly, so 12 becomes "12" with no quotes.
        labShadow02.Text = HScrollShadow.Value
        ' With Value 12 and Maximum 100 the tooltip reads "12/100". A WinForms scrollbar dragged
        ' by the user stops at Maximum - LargeChange + 1, so the two numbers need not meet.
        ToolTip1.SetToolTip(labShadow02, HScrollShadow.Value & "/" & HScrollShadow.Maximum)

        ' The file is rebuilt only after the record is updated, so the output reflects the new
        ' slider value.
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

    End Sub

    Private Sub HScrollShadowb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollShadowb.ValueChanged
        On Error Resume Next

        ' Slot 1 of the shadow pair. The steps match HScrollShadow_ValueChanged.
        MatEstiloVB(iNumElementoAct).iIndiceShadow(1) = HScrollShadowb.Value
        labShadow02b.Text = HScrollShadowb.Value
        ToolTip1.SetToolTip(labShadow02b, HScrollShadowb.Value & "/" & HScrollShadowb.Maximum)

        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' Colour choice for the drop shadow. The same pattern is repeated for the border, text and
    ''' background swatches.
    ''' </summary>
    Private Sub picColorDropShadow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picColorDropShadow.Click
        On Error GoTo errCol
        Dim strColorTemp As String
        ' The swatch's current BackColor is handed to the dialog helper, and its string result is
        ' stored exactly as returned.
        strColorTemp = Devolver_Color_CommonDIalog(picColorDropShadow.BackColor)
        ' This branch does not set BackColor itself. Only the tooltip and the stored string change
        ' here.
        If strColorTemp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorDropShadow = strColorTemp
            ToolTip1.SetToolTip(picColorDropShadow, strColorTemp)
        Else
            ' An empty result resets the swatch to white and clears the stored colour. The tooltip
            ' still says "#FFFFFF", while the record holds "".
            picColorDropShadow.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorDropShadow = ""
            ToolTip1.SetToolTip(picColorDropShadow, "#FFFFFF")
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
        Exit Sub
' On an error the swatch and record are reset as in the empty case, but the tooltip is left as it
' was and Crear_Archivo_CSS is not called. The file keeps its previous colour until the next edit.
errCol:
        picColorDropShadow.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorDropShadow = ""
    End Sub

    Private Sub checkDropShadowPositive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkDropShadowPositive.CheckedChanged
        On Error Resume Next
        ' The checkbox state is copied straight into bDropShadowPositive, and every change
        ' rebuilds the CSS.
        If checkDropShadowPositive.Checked = True Then
            MatEstiloVB(iNumElementoAct).bDropShadowPositive = True
        Else
            MatEstiloVB(iNumElementoAct).bDropShadowPositive = False
        End If

        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' Label-only preview for the first drop-shadow slider. Storage happens in the ValueChanged
    ''' handler.
    ''' </summary>
    Private Sub HScrollDropShadow_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollDropShadow.Scroll
        On Error Resume Next
        labDropShadow02.Text = "'" & HScrollDropShadow.Value & "'"
    End Sub

    Private Sub HScrollDropShadowb_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollDropShadowb.Scroll
        On Error Resume Next
        labDropShadow02b.Text = "'" & HScrollDropShadowb.Value & "'"
    End Sub

    Private Sub HScrollDropShadow_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollDropShadow.ValueChanged
        On Error Resume Next
        ' iIndiceDropShadow uses the same two-slot layout as the shadow bars: slot 0 here and slot
        ' 1 from HScrollDropShadowb.
        MatEstiloVB(iNumElementoAct).iIndiceDropShadow(0) = HScrollDropShadow.Value

        labDropShadow02.Text = HScrollDropShadow.Value
        ToolTip1.SetToolTip(labDropShadow02, HScrollDropShadow.Value & "/" & HScrollDropShadow.Maximum)
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub HScrollDropShadowb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollDropShadowb.ValueChanged
        On Error Resume Next
        ' Second drop-shadow slot. The display and rebuild steps match the handler above.
        MatEstiloVB(iNumElementoAct).iIndiceDropShadow(1) = HScrollDropShadowb.Value
        labDropShadow02b.Text = HScrollDropShadowb.Value
        ToolTip1.SetToolTip(labDropShadow02b, HScrollDropShadowb.Value & "/" & HScrollDropShadowb.Maximum)
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' The four wave sliders (plain, b, c, d) each preview their own label while dragging.
    ''' </summary>
    Private Sub HScrollWave_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollWave.Scroll
        On Error Resume Next
        labWave02.Text = "'" & HScrollWave.Value & "'"
    End Sub

    Private Sub HScrollWaveb_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollWaveb.Scroll
        On Error Resume Next
        labWave02b.Text = "'" & HScrollWaveb.Value & "'"
    End Sub

    Private Sub HScrollWavec_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollWavec.Scroll
        On Error Resume Next
        labWave02c.Text = "'" & HScrollWavec.Value & "'"
    End Sub

    Private Sub HScrollWaved_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollWaved.Scroll
        On Error Resume Next
        labWave02d.Text = "'" & HScrollWaved.Value & "'"
    End Sub

    Private Sub HScrollWave_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollWave.ValueChanged
        On Error Resume Next
        ' The wave sliders map in order to iIndiceWave(0) through iIndiceWave(3); HScrollWaveb is
        ' slot 1, HScrollWavec slot 2 and HScrollWaved slot 3.
        MatEstiloVB(iNumElementoAct).iIndiceWave(0) = HScrollWave.Value
        labWave02.Text = HScrollWave.Value
        ToolTip1.SetToolTip(labWave02, HScrollWave.Value & "/" & HScrollWave.Maximum)

        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub HScrollWaveb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollWaveb.ValueChanged
        On Error Resume Next
        MatEstiloVB(iNumElementoAct).iIndiceWave(1) = HScrollWaveb.Value
        labWave02b.Text = HScrollWaveb.Value
        ToolTip1.SetToolTip(labWave02b, HScrollWaveb.Value & "/" & HScrollWaveb.Maximum)
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub HScrollWavec_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollWavec.ValueChanged
        On Error Resume Next
        ' Third wave slot. The steps are the same as for the other wave bars.
        MatEstiloVB(iNumElementoAct).iIndiceWave(2) = HScrollWavec.Value
        labWave02c.Text = HScrollWavec.Value
        ToolTip1.SetToolTip(labWave02c, HScrollWavec.Value & "/" & HScrollWavec.Maximum)

        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub HScrollWaved_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollWaved.ValueChanged
        On Error Resume Next
        ' Fourth and last wave slot.
        MatEstiloVB(iNumElementoAct).iIndiceWave(3) = HScrollWaved.Value
        labWave02d.Text = HScrollWaved.Value
        ToolTip1.SetToolTip(labWave02d, HScrollWaved.Value & "/" & HScrollWaved.Maximum)
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub OptRequadre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptRequadre.CheckedChanged
        On Error Resume Next
        ' Turning the border option on shows the six width, style and colour controls and sets
        ' bBorde.
        If (OptRequadre.Checked = True) Then
            labAnchoRecuadro.Visible = True
            comboAnchoRecuadro.Visible = True
            labEstiloRecuadro.Visible = True
            comboEstiloRecuadro.Visible = True
            labColorRecuadro.Visible = True
            pictColorRecuadro.Visible = True
            MatEstiloVB(iNumElementoAct).bBorde = True
        Else
            labAnchoRecuadro.Visible = False
            comboAnchoRecuadro.Visible = False
            labEstiloRecuadro.Visible = False
            comboEstiloRecuadro.Visible = False
            labColorRecuadro.Visible = False
            pictColorRecuadro.Visible = False
            MatEstiloVB(iNumElementoAct).bBorde = False
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub comboAnchoRecuadro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAnchoRecuadro.SelectedIndexChanged
        On Error Resume Next
        ' The position in the list is stored, not the item text. If nothing is selected,
        ' SelectedIndex is -1 and that value is stored.
        MatEstiloVB(iNumElementoAct).iIndiceSizeBorde = comboAnchoRecuadro.SelectedIndex
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub comboEstiloRecuadro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboEstiloRecuadro.SelectedIndexChanged
        On Error Resume Next
        ' Same index-based storage as the width combo, kept in iIndiceStyleBorde.
        MatEstiloVB(iNumElementoAct).iIndiceStyleBorde = comboEstiloRecuadro.SelectedIndex
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub


    Private Sub cTextMargenCaja_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTextMargenCaja.TextChanged
        On Error Resume Next
        ' This runs on every keystroke, so each character typed rewrites the CSS. Surrounding
        ' spaces are trimmed, the text is not otherwise checked, and an empty box stores "".
        MatEstiloVB(iNumElementoAct).sMargenCaja = Trim(cTextMargenCaja.Text)
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub comboAlinParrafo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAlinParrafo.SelectedIndexChanged
        On Error Resume Next

        ' Alignment is stored as the combo position in iIndiceAlignCaja.
        MatEstiloVB(iNumElementoAct).iIndiceAlignCaja = comboAlinParrafo.SelectedIndex

        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub pictColorRecuadro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictColorRecuadro.Click
        On Error GoTo errCol
        Dim strColorTemp As String
        ' Border colour uses the same dialog-and-fallback pattern as picColorDropShadow_Click,
        ' storing into sColorCaja.
        strColorTemp = Devolver_Color_CommonDIalog(pictColorRecuadro.BackColor)
        If strColorTemp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorCaja = strColorTemp
            ToolTip1.SetToolTip(pictColorRecuadro, strColorTemp)
        Else
            pictColorRecuadro.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorCaja = ""
            ToolTip1.SetToolTip(pictColorRecuadro, "#FFFFFF")
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
        Exit Sub
errCol:
        pictColorRecuadro.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorCaja = ""
    End Sub

    Private Sub pictColorTexto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictColorTexto.Click
        On Error GoTo errCol
        Dim strColorTemp As String
        ' Text colour follows the same pattern, storing into sColorTexto.
        strColorTemp = Devolver_Color_CommonDIalog(pictColorTexto.BackColor)
        If strColorTemp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorTexto = strColorTemp
            ToolTip1.SetToolTip(pictColorTexto, strColorTemp)
        Else
            pictColorTexto.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorTexto = ""
            ToolTip1.SetToolTip(pictColorTexto, "#FFFFFF")
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
        Exit Sub
errCol:
        pictColorTexto.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorTexto = ""
    End Sub

    Private Sub cTextSizeFuente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTextSizeFuente.TextChanged
        On Error Resume Next
        ' Free-typed size text, trimmed and rebuilt on each keystroke like the margin box.
        MatEstiloVB(iNumElementoAct).sSizeUser = Trim(cTextSizeFuente.Text)
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub ComboSizeFontHTML_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSizeFontHTML.SelectedIndexChanged
        On Error Resume Next
        ' The size from the list is stored as an index in iIndiceSizeWin. It is kept apart from
        ' the typed size in sSizeUser.
        MatEstiloVB(iNumElementoAct).iIndiceSizeWin = ComboSizeFontHTML.SelectedIndex
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub cTextFuente_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTextFuente.TextChanged
        On Error Resume Next
        ' The typed font name goes into sTypeUser, separate from the list index in iIndiceTypeWin.
        MatEstiloVB(iNumElementoAct).sTypeUser = Trim(cTextFuente.Text)
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

    End Sub

    Private Sub ComboFontHTML_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFontHTML.SelectedIndexChanged
        On Error Resume Next
        MatEstiloVB(iNumElementoAct).iIndiceTypeWin = ComboFontHTML.SelectedIndex
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub optTipoFuente_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTipoFuente.CheckedChanged
        On Error Resume Next
        ' Checking this option shows the list-based font and size combos, hides the typed-font
        ' controls and sets bFuentesWin. When the option is unchecked, nothing but the CSS rebuild
        ' happens.
        If optTipoFuente.Checked = True Then
            ComboFontHTML.Visible = True
            ComboSizeFontHTML.Visible = True
            cTextFuente.Visible = False
            cmdFuentes.Visible = False
            cTextSizeFuente.Visible = False
            labPxFuente.Visible = False
            MatEstiloVB(iNumElementoAct).bFuentesWin = True
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub optTipoFuenteb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTipoFuenteb.CheckedChanged
        On Error Resume Next
        ' This is the mirror of optTipoFuente: the typed-font controls are shown, the combos are
        ' hidden and bFuentesWin is cleared. Both sets of stored font values stay in the record
        ' either way.
        If optTipoFuenteb.Checked = True Then
            ComboFontHTML.Visible = False
            ComboSizeFontHTML.Visible = False
            cTextFuente.Visible = True
            cmdFuentes.Visible = True
            cTextSizeFuente.Visible = True
            labPxFuente.Visible = True
            MatEstiloVB(iNumElementoAct).bFuentesWin = False
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub comboElemento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboElemento.SelectedIndexChanged
        On Error Resume Next
        ' This index selects the record that every other handler writes to.
        iNumElementoAct = comboElemento.SelectedIndex

        ' TipoElemento is read at the combo index plus one, so picking the first item (index 0)
        ' reads TipoElemento(1). The Caja flag shows or hides the background frame and the
        ' movement combo together.
        If TipoElemento(iNumElementoAct + 1).Caja = True Then
            FrameImgFondo.Visible = True
            labEstilBodyMov.Visible = True
            ComboEstilBodyMov.Visible = True
        Else
            FrameImgFondo.Visible = False
            labEstilBodyMov.Visible = False
            ComboEstilBodyMov.Visible = False
        End If

        ' Each flag drives one frame: Texto for FrameTexto, Borde for FrameCaja and Efectos for
        ' FrameFiltros.
        If TipoElemento(iNumElementoAct + 1).Texto = True Then
            FrameTexto.Visible = True
        Else
            FrameTexto.Visible = False
        End If
        If TipoElemento(iNumElementoAct + 1).Borde = True Then
            FrameCaja.Visible = True
        Else
            FrameCaja.Visible = False
        End If
        If TipoElemento(iNumElementoAct + 1).Efectos = True Then
            FrameFiltros.Visible = True
        Else
            FrameFiltros.Visible = False
        End If
        ' This call comes after the index and the frame visibility are set. This handler does not
        ' call Crear_Archivo_CSS itself.
        Mostrar_EstiloVB()
    End Sub

    Private Sub pictColorFons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictColorFons.Click
        On Error GoTo errCol
        Dim strColorTemp As String
        ' Background colour uses the same dialog-and-fallback pattern, storing into sColorFondo.
        strColorTemp = Devolver_Color_CommonDIalog(pictColorFons.BackColor)
        If strColorTemp <> "" Then
            MatEstiloVB(iNumElementoAct).sColorFondo = strColorTemp
            ToolTip1.SetToolTip(pictColorFons, strColorTemp)
        Else
            pictColorFons.BackColor = Color.White
            MatEstiloVB(iNumElementoAct).sColorFondo = ""
            ToolTip1.SetToolTip(pictColorFons, "#FFFFFF")
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
        Exit Sub
errCol:
        pictColorFons.BackColor = Color.White
        MatEstiloVB(iNumElementoAct).sColorFondo = ""

    End Sub

    Private Sub ComboEstilBodyMov_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboEstilBodyMov.SelectedIndexChanged
        On Error Resume Next
        ' The background movement choice is stored as the combo position in iMovFondo.
        MatEstiloVB(iNumElementoAct).iMovFondo = ComboEstilBodyMov.SelectedIndex
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub CheckColorFondoNADA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckColorFondoNADA.CheckedChanged
        On Error Resume Next
        ' When checked, the colour swatch and the CheckColorFondoNO box are both hidden.
        If CheckColorFondoNADA.Checked Then
            MatEstiloVB(iNumElementoAct).bColorFondoNada = True
            pictColorFons.Visible = False
            CheckColorFondoNO.Visible = False
        Else
            MatEstiloVB(iNumElementoAct).bColorFondoNada = False
            ' When unchecked, the NO box reappears, but the swatch returns only if bColorFondoNO
            ' is false. With NADA off and NO on, the swatch stays hidden.
            CheckColorFondoNO.Visible = True
            If Not MatEstiloVB(iNumElementoAct).bColorFondoNO Then
                pictColorFons.Visible = True
            End If
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub CheckColorFondoNO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckColorFondoNO.CheckedChanged
        On Error Resume Next
        ' This is the counterpart of the NADA handler: the swatch is visible only while both
        ' bColorFondoNada and bColorFondoNO are false.
        If CheckColorFondoNO.Checked Then
            MatEstiloVB(iNumElementoAct).bColorFondoNO = True
            pictColorFons.Visible = False
        Else
            MatEstiloVB(iNumElementoAct).bColorFondoNO = False
            If Not MatEstiloVB(iNumElementoAct).bColorFondoNada Then
                pictColorFons.Visible = True
            End If
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub optImgFondo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optImgFondo.CheckedChanged
        On Error Resume Next
        ' The number is written before Checked is tested, so this handler also stores 0 when its
        ' option is being unchecked.
        MatEstiloVB(iNumElementoAct).iTipoImagen = 0
        ' Option 0 hides every image control: the two open buttons, the name label, both pictures
        ' and the scrollbar.
        If optImgFondo.Checked = True Then
            cmdObrirGrafFons.Visible = False
            cmdObrirGrafUser.Visible = False
            LabNomGrafFons.Visible = False
            picGrafFons.Visible = False
            picFondoProg.Visible = False
            HScrollImgProg.Visible = False
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub optImgFondob_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optImgFondob.CheckedChanged
        On Error Resume Next
        ' Stored unconditionally, like option 0. When checked, option 1 shows only picFondoProg
        ' and HScrollImgProg.
        MatEstiloVB(iNumElementoAct).iTipoImagen = 1
        If optImgFondob.Checked = True Then
            cmdObrirGrafFons.Visible = False
            cmdObrirGrafUser.Visible = False
            LabNomGrafFons.Visible = False
            picGrafFons.Visible = False
            picFondoProg.Visible = True
            HScrollImgProg.Visible = True
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub optImgFondoc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optImgFondoc.CheckedChanged
        On Error Resume Next
        ' When checked, option 2 shows the open buttons, the name label and picGrafFons, and hides
        ' picFondoProg and its scrollbar.
        MatEstiloVB(iNumElementoAct).iTipoImagen = 2
        If optImgFondoc.Checked = True Then
            cmdObrirGrafFons.Visible = True
            cmdObrirGrafUser.Visible = True
            LabNomGrafFons.Visible = True
            picGrafFons.Visible = True
            picFondoProg.Visible = False
            HScrollImgProg.Visible = False
        End If
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' This handler has no error handling, so an exception from Scroll_Fondos or Crear_Archivo_CSS
    ''' is not suppressed. It handles Scroll rather than ValueChanged, and setting Value in code
    ''' does not raise Scroll.
    ''' </summary>
    Private Sub HScrollImgProg_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollImgProg.Scroll
        ' Scroll_Fondos runs before the CSS rebuild, so whatever it changes is in place when the
        ' file is written.
        Scroll_Fondos()
        Call Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

End Class
