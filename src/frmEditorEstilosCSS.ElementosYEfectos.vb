' Part of the form frmEditorEstilosCSS: it keeps one style record per page element in MatEstiloVB,
' fills the option combos and effect list, and rebuilds a preview stylesheet as effects are
' ticked. Inicializar_MatEstiloVB must run before any effect is ticked, because
' listEfectos_ItemCheck writes into the per-element bAplicarEfecto arrays that it dimensions. The
' positions in listEfectos tie everything together: the same index selects a bAplicarEfecto slot
' and a Select Case branch. Crear_Archivo_CSS regenerates the whole stylesheet from every element,
' writes it to DirectoriEstilos & ProbaCSS, shows it in ctrlText and refreshes WebProba.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Color


Partial Public Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every element's style record to its defaults; the seven iIndiceAlpha defaults are the
    ''' same values Afegir_Items later gives the seven alpha combos as SelectedIndex.
    ''' </summary>
    Private Sub Inicializar_MatEstiloVB() ' Inicializamos Estilos VB
        ' With Resume Next, a statement that raises an error is skipped and the loop carries on
        ' with the next assignment, so an element can end up only partly initialised without any
        ' message.
        On Error Resume Next
        Dim i, k As Integer
        ' The loop runs from 0 through iNumElementoTot inclusive, so MatEstiloVB is zero-based,
        ' whereas the Elemento, TipoElemento and ClassElemento tables are read from 1 and
        ' Crear_Archivo_CSS passes i - 1 for element i.
        For i = 0 To iNumElementoTot
            ' ReDim without Preserve throws away any earlier contents. bAplicarEfecto gets
            ' NumEfectos + 1 slots, addressed by the effect's position in listEfectos.
            ReDim MatEstiloVB(i).bAplicarEfecto(NumEfectos)
            ' The option arrays hold 7 alpha values, 4 wave values and 2 values each for shadow,
            ' drop shadow and the two blur settings, matching the upper bounds the assignments
            ' below use.
            ReDim MatEstiloVB(i).iIndiceAlpha(6)
            ReDim MatEstiloVB(i).iIndiceWave(3)
            ReDim MatEstiloVB(i).iIndiceShadow(1)
            ReDim MatEstiloVB(i).iIndiceDropShadow(1)
            ReDim MatEstiloVB(i).iIndiceBlur40(1)
            ReDim MatEstiloVB(i).iIndiceBlur55(1)
            MatEstiloVB(i).iTipoImagen = 0
            MatEstiloVB(i).iNumImgGalerias = 1
            MatEstiloVB(i).sRutaImgDisco = ""
            MatEstiloVB(i).sNombreImgDisco = ""
            ' The background starts as white text "#FFFFFF", but bColorFondoNO is True, and that
            ' flag is set independently of the colour string.
            MatEstiloVB(i).sColorFondo = "#FFFFFF"
            MatEstiloVB(i).bColorFondoNO = True
            MatEstiloVB(i).bColorFondoNada = False
            MatEstiloVB(i).iMovFondo = 0
            MatEstiloVB(i).bFuentesWin = True
            MatEstiloVB(i).iIndiceTypeWin = 0
            MatEstiloVB(i).iIndiceSizeWin = 0
            MatEstiloVB(i).sTypeUser = ""
            MatEstiloVB(i).sSizeUser = ""
            MatEstiloVB(i).sColorTexto = ""
            MatEstiloVB(i).bBorde = False
            MatEstiloVB(i).iIndiceSizeBorde = 0
            MatEstiloVB(i).iIndiceStyleBorde = 0
            MatEstiloVB(i).iIndiceAlignCaja = 0
            MatEstiloVB(i).sMargenCaja = ""
            MatEstiloVB(i).sColorCaja = ""
            MatEstiloVB(i).sZoomCaja = ""

            ' Every effect starts unticked, which agrees with listEfectos starting with no checked
            ' items.
            For k = 0 To NumEfectos
                MatEstiloVB(i).bAplicarEfecto(k) = False
            Next
            ' Each value is a combo index, not a level: for example iIndiceAlpha(1) = 4 lines up
            ' with comboAlphab.SelectedIndex = 4, whose item is "100".
            MatEstiloVB(i).iIndiceAlpha(0) = 1
            MatEstiloVB(i).iIndiceAlpha(1) = 4
            MatEstiloVB(i).iIndiceAlpha(2) = 1
            MatEstiloVB(i).iIndiceAlpha(3) = 0
            MatEstiloVB(i).iIndiceAlpha(4) = 4
            MatEstiloVB(i).iIndiceAlpha(5) = 4
            MatEstiloVB(i).iIndiceAlpha(6) = 0
            MatEstiloVB(i).iIndiceWave(0) = 1
            MatEstiloVB(i).iIndiceWave(1) = 25
            MatEstiloVB(i).iIndiceWave(2) = 0
            MatEstiloVB(i).iIndiceWave(3) = 10
            MatEstiloVB(i).iIndiceShadow(0) = 135
            MatEstiloVB(i).iIndiceShadow(1) = 10
            MatEstiloVB(i).sColorShadow = "#000000"
            MatEstiloVB(i).iIndiceDropShadow(0) = 3
            MatEstiloVB(i).iIndiceDropShadow(1) = 3
            MatEstiloVB(i).sColorDropShadow = "#000000"
            MatEstiloVB(i).bDropShadowPositive = False
            MatEstiloVB(i).iStrenghtGlow = 3
            MatEstiloVB(i).sColorGlow = "#FFFF00"
            MatEstiloVB(i).iIndiceBlur40(0) = 225
            MatEstiloVB(i).iIndiceBlur40(1) = 10
            MatEstiloVB(i).sColorChroma = "#FF0000"
            ' iTipoGrad 0 matches comboTipoGrad.SelectedIndex = 0, whose item is "0".
            MatEstiloVB(i).iTipoGrad = 0
            MatEstiloVB(i).sColorGradIni = "#FF0000"
            MatEstiloVB(i).sColorGradFin = "#FFFFFF"
            MatEstiloVB(i).iIndiceBlur55(0) = 7
            MatEstiloVB(i).iIndiceBlur55(1) = 50
            MatEstiloVB(i).bBlurShadow = False

        Next

    End Sub

    ''' <summary>
    ''' Fills every combo and the effect list once, then picks each control's starting entry; items
    ''' must be added before SelectedIndex is set, or the assignment has no entry to select.
    ''' </summary>
    Private Sub Afegir_Items()
        On Error Resume Next
        Dim i As Integer
        ' Combo position n shows Elemento(n + 1), which is the same one-step offset
        ' Crear_Archivo_CSS uses when it passes i - 1.
        For i = 1 To NumElementos
            comboElemento.Items.Add(Elemento(i))
        Next
        ' Most combos start with an empty item so that index 0 means no value chosen.
        ComboEstilBodyMov.Items.Add("")
        ComboEstilBodyMov.Items.Add("Fixed")
        ComboEstilBodyMov.Items.Add("Scroll")
        ComboFontHTML.Items.Add("")
        ComboFontHTML.Items.Add("Arial")
        ComboFontHTML.Items.Add("Arial Narrow")
        ComboFontHTML.Items.Add("Book Antiqua")
        ComboFontHTML.Items.Add("Bookman Old Style")
        ComboFontHTML.Items.Add("Century Gothic")
        ComboFontHTML.Items.Add("Comic Sans MS")
        ComboFontHTML.Items.Add("Courier New")
        ComboFontHTML.Items.Add("Garamond")
        ComboFontHTML.Items.Add("Times New Roman")
        ComboFontHTML.Items.Add("Trebuchet MS")
        ComboFontHTML.Items.Add("Verdana")
        ComboFontHTML.Items.Add("serif (Genérica)")
        ComboFontHTML.Items.Add("sans-serif (Genérica)")
        ComboFontHTML.Items.Add("cursive (Genérica)")
        ComboFontHTML.Items.Add("fantasy (Genérica)")
        ComboFontHTML.Items.Add("monospace (Genérica)")
        ComboFontHTML.Items.Add("Impact")
        ComboFontHTML.Items.Add("Georgia")
        ComboFontHTML.Items.Add("Lucida Bright")
        ComboFontHTML.Items.Add("Lucida Calligraphy")
        ComboFontHTML.Items.Add("Papyrus")
        ComboFontHTML.Items.Add("Poor Richard")
        ComboFontHTML.Items.Add("Tahoma")
        ComboSizeFontHTML.Items.Add("")
        ComboSizeFontHTML.Items.Add("36pt")
        ComboSizeFontHTML.Items.Add("32pt")
        ComboSizeFontHTML.Items.Add("28pt")
        ComboSizeFontHTML.Items.Add("24pt")
        ComboSizeFontHTML.Items.Add("20pt")
        ComboSizeFontHTML.Items.Add("18pt")
        ComboSizeFontHTML.Items.Add("16pt")
        ComboSizeFontHTML.Items.Add("14pt")
        ComboSizeFontHTML.Items.Add("12pt")
        ComboSizeFontHTML.Items.Add("10pt")
        comboAnchoRecuadro.Items.Add("")
        comboAnchoRecuadro.Items.Add("Thin")
        comboAnchoRecuadro.Items.Add("Medium")
        comboAnchoRecuadro.Items.Add("Thick")
        comboAnchoRecuadro.Items.Add("Auto")
        comboAnchoRecuadro.Items.Add("1px")
        comboAnchoRecuadro.Items.Add("2px")
        comboAnchoRecuadro.Items.Add("3px")
        comboAnchoRecuadro.Items.Add("4px")
        comboAnchoRecuadro.Items.Add("5px")
        comboAnchoRecuadro.Items.Add("10px")
        comboAnchoRecuadro.Items.Add("30px")
        comboEstiloRecuadro.Items.Add("")
        comboEstiloRecuadro.Items.Add("Solid")
        comboEstiloRecuadro.Items.Add("Double")
        comboEstiloRecuadro.Items.Add("Dotted")
        comboEstiloRecuadro.Items.Add("Dashed")
        comboEstiloRecuadro.Items.Add("Inset")
        comboEstiloRecuadro.Items.Add("Outset")
        comboEstiloRecuadro.Items.Add("Ridge")
        comboEstiloRecuadro.Items.Add("Groove")
        comboAlinParrafo.Items.Add("")
        comboAlinParrafo.Items.Add("Left")
        comboAlinParrafo.Items.Add("Center")
        comboAlinParrafo.Items.Add("Right")
        comboAlinParrafo.Items.Add("Justify")
        ' The order of these items is relied on elsewhere: position 3 is Wave, 4 Alpha, 6 Shadow,
        ' 7 DropShadow, 8 Gradient, 9 Blur (IE5.5), 10 MotionBlur, 11 Glow and 13 Chroma in
        ' listEfectos_SelectedIndexChanged, and the same position indexes bAplicarEfecto.
        ' Inserting or reordering an item shifts all of them.
        listEfectos.Items.Add("FlipH")
        listEfectos.Items.Add("FlipV")
        listEfectos.Items.Add("XRay")
        listEfectos.Items.Add("Wave")
        listEfectos.Items.Add("Alpha")
        listEfectos.Items.Add("Gray")
        listEfectos.Items.Add("Shadow")
        listEfectos.Items.Add("DropShadow")
        listEfectos.Items.Add("Gradient (IE5.5)")
        listEfectos.Items.Add("Blur (IE5.5)")
        listEfectos.Items.Add("MotionBlur")
        listEfectos.Items.Add("Glow")
        listEfectos.Items.Add("Light")
        listEfectos.Items.Add("Chroma")
        listEfectos.Items.Add("Emboss (IE5.5)")
        listEfectos.Items.Add("Engrave (IE5.5)")
        listEfectos.Items.Add("Invert")
        ' The seven alpha combos correspond in order to iIndiceAlpha(0) through iIndiceAlpha(6).
        comboAlpha.Items.Add("0 - Uniform Opacity")
        comboAlpha.Items.Add("1 - Linear Opacity")
        comboAlpha.Items.Add("2 - Radial Opacity")
        comboAlpha.Items.Add("3 - Rectangular Opacity")
        comboAlphab.Items.Add("0")
        comboAlphab.Items.Add("25")
        comboAlphab.Items.Add("50")
        comboAlphab.Items.Add("75")
        comboAlphab.Items.Add("100")
        comboAlphac.Items.Add("0")
        comboAlphac.Items.Add("25")
        comboAlphac.Items.Add("50")
        comboAlphac.Items.Add("75")
        comboAlphac.Items.Add("100")
        comboAlphad.Items.Add("0")
        comboAlphad.Items.Add("25")
        comboAlphad.Items.Add("50")
        comboAlphad.Items.Add("75")
        comboAlphad.Items.Add("100")
        comboAlphae.Items.Add("0")
        comboAlphae.Items.Add("25")
        comboAlphae.Items.Add("50")
        comboAlphae.Items.Add("75")
        comboAlphae.Items.Add("100")
        comboAlphaf.Items.Add("0")
        comboAlphaf.Items.Add("25")
        comboAlphaf.Items.Add("50")
        comboAlphaf.Items.Add("75")
        comboAlphaf.Items.Add("100")
        comboAlphag.Items.Add("0")
        comboAlphag.Items.Add("25")
        comboAlphag.Items.Add("50")
        comboAlphag.Items.Add("75")
        comboAlphag.Items.Add("100")
        comboTipoGrad.Items.Add("0")
        comboTipoGrad.Items.Add("1")
        ' Setting SelectedIndex fires the controls' change events. For listEfectos, index 0
        ' (FlipH) falls into Case Else, so every option panel starts hidden.
        comboElemento.SelectedIndex = 0
        ComboEstilBodyMov.SelectedIndex = 0
        ComboFontHTML.SelectedIndex = 0
        ComboSizeFontHTML.SelectedIndex = 0
        comboAnchoRecuadro.SelectedIndex = 0
        comboEstiloRecuadro.SelectedIndex = 0
        comboAlinParrafo.SelectedIndex = 0
        listEfectos.SelectedIndex = 0
        ' These starting indices repeat the iIndiceAlpha defaults 1, 4, 1, 0, 4, 4, 0 set in
        ' Inicializar_MatEstiloVB.
        comboAlpha.SelectedIndex = 1
        comboAlphab.SelectedIndex = 4
        comboAlphac.SelectedIndex = 1
        comboAlphad.SelectedIndex = 0
        comboAlphae.SelectedIndex = 4
        comboAlphaf.SelectedIndex = 4
        comboAlphag.SelectedIndex = 0
        comboTipoGrad.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Records whether the ticked effect applies to the current element and rewrites the preview
    ''' stylesheet at once.
    ''' </summary>
    Private Sub listEfectos_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles listEfectos.ItemCheck
        ' Si marcamos o desmarcamos un efecto...el combo de propiedades ha de seguir mostrando las opciones del combo de efectos que está seleccionado
        On Error Resume Next
        Dim i As Integer
        ' e.Index is the effect's position in listEfectos, used directly as the bAplicarEfecto
        ' slot.
        i = e.Index
        ' ItemCheck fires before the box changes, so CurrentValue is the old state. Unchecked
        ' therefore means it is being ticked and stores True; Checked or Indeterminate stores
        ' False.
        If e.CurrentValue = CheckState.Unchecked Then
            MatEstiloVB(iNumElementoAct).bAplicarEfecto(i) = True
        Else
            MatEstiloVB(iNumElementoAct).bAplicarEfecto(i) = False
        End If
        ' The flag is already stored even though the box has not yet redrawn, so the regenerated
        ' file reflects the new choice.
        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    ''' <summary>
    ''' Shows only the option panel that belongs to the highlighted effect; it only changes
    ''' visibility and does not touch the element's stored values.
    ''' </summary>
    Private Sub listEfectos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listEfectos.SelectedIndexChanged
        ' Si pulsamos el titulo del combo de efectos...nos muestra las opciones del combo de propiedades de ese efecto

        On Error Resume Next
        ' Only nine of the seventeen effects have an option panel. For example, index 10
        ' (MotionBlur) shows picBlur40, while index 9 (Blur (IE5.5)) shows picBlur55.
        Select Case listEfectos.SelectedIndex
            Case 3
                picAlpha.Visible = False
                picWave.Visible = True
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = False
            Case 4
                picAlpha.Visible = True
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = False
                ' Only the Alpha and Gradient panels are also brought to the top of the z-order;
                ' the other branches rely on visibility alone.
                picAlpha.BringToFront()
            Case 6
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = True
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = False
            Case 7
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = True
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = False
            Case 8
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = True
                picBlur55.Visible = False
                picGradiente.BringToFront()
            Case 9
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = True
            Case 10
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = True
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = False
            Case 11
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = True
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = False
            Case 13
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = True
                picGradiente.Visible = False
                picBlur55.Visible = False
            ' Indices 0, 1, 2, 5, 12, 14, 15 and 16 (FlipH, FlipV, XRay, Gray, Light, Emboss,
            ' Engrave and Invert) have no options, so every panel is hidden.
            Case Else
                picAlpha.Visible = False
                picWave.Visible = False
                picShadow.Visible = False
                picDropShadow.Visible = False
                picGlow.Visible = False
                picBlur40.Visible = False
                picChroma.Visible = False
                picGradiente.Visible = False
                picBlur55.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Builds the full stylesheet text from all elements and replaces NombreFile with it. It is
    ''' called with DirectoriEstilos &amp; ProbaCSS whenever an effect is ticked or unticked.
    ''' </summary>
    Private Sub Crear_Archivo_CSS(ByVal NombreFile As String)
        Dim i As Integer
        Dim EFECTOS, CSSTOTAL As String
        EFECTOS = ""
        CSSTOTAL = ""
        i = 0
        ' An error anywhere below jumps to L0, which resumes at the statement after the failing
        ' one, so a failed step is skipped and the rest still runs.
        On Error GoTo L0
        ' When QUIEditorEstils is 1, a fixed ".margen" rule opens the sheet and the automatic
        ' rules are appended after the elements; any other value leaves both out.
        If QUIEditorEstils = 1 Then
            EFECTOS = ".margen { margin: 5%; }" & vbCrLf
        Else
            EFECTOS = ""
        End If

        ' COJO TODOS LOS ESTILOS Y LOS META EN CSSTOTAL
        For i = 1 To NumElementos
            CSSTOTAL = ""
            ' Crear_Estilo_CSS gets the zero-based element index and the element's four
            ' TipoElemento flags. Its result is written straight after "." plus the class name, so
            ' for element 1 with class name X the text becomes a line break, ".X", and then
            ' whatever Crear_Estilo_CSS returned, followed by a line break.
            CSSTOTAL = Crear_Estilo_CSS(i - 1, TipoElemento(i).Caja, TipoElemento(i).Texto, TipoElemento(i).Borde, TipoElemento(i).Efectos) & vbCrLf
            EFECTOS = EFECTOS & vbCrLf & "." & ClassElemento(i) & CSSTOTAL
        Next
        'SI QUIERO ESTILOS AUTOMÁTICOS 
        If QUIEditorEstils = 1 Then
            ' These first-line and first-letter rules are written with empty property values,
            ' giving a template for the CSSTexto01 class, and ALinkCSS is then appended after
            ' them.
            EFECTOS = EFECTOS & vbCrLf & ".CSSTexto01:first-line {" & vbCrLf & "font-family: ;" & vbCrLf & "font-size: ;" & vbCrLf & "color: ;" & vbCrLf & "font-weight: ;" & vbCrLf & "} " & vbCrLf
            EFECTOS = EFECTOS & vbCrLf & ".CSSTexto01:first-letter {" & vbCrLf & "background-color: ;" & vbCrLf & "font-family: ;" & vbCrLf & "font-size: ;" & vbCrLf & "color: ;" & vbCrLf & "font-weight: ;" & vbCrLf & "border-width: ;" & vbCrLf & "border-style: ;" & vbCrLf & "border-color: ;" & vbCrLf & "padding: ;" & vbCrLf & "}" & vbCrLf & vbCrLf
            EFECTOS = EFECTOS & ALinkCSS
        End If
        ' Any existing file is deleted first, so the write below always starts from an empty file.
        If Dir(NombreFile, FileAttribute.Normal) <> "" Then
            Kill(NombreFile)
        End If
        ' The file receives ctrlText.Text rather than EFECTOS directly, so the text shown on
        ' screen is what gets saved.
        ctrlText.Text = EFECTOS
        My.Computer.FileSystem.WriteAllText(NombreFile, ctrlText.Text, False, System.Text.Encoding.UTF8)
        ' The refresh comes only after the write, so any reload it triggers reads the new
        ' stylesheet.
        WebProba.Refresh()
        Exit Sub
' Resume Next continues at the statement after the one that failed; if the failure was the write
' itself, the next step is the refresh.
L0:
        Resume Next
    End Sub

End Class
