Partial Public Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    ''' <summary>
    ''' One flag per editor section: box, text, border and effects.
    ''' </summary>
    Private Structure tTypeElement
        Dim Caja As Boolean
        Dim Texto As Boolean
        Dim Borde As Boolean
        Dim Efectos As Boolean
    End Structure


    'Array per establir les caracteristiques de estil d'un elelment html
    Private Structure EstiloVB
        'Fons
        Dim iTipoImagen As Integer ' 0=SenseImatge;  >0 = parlam de una imatge existent a la galeria digi
        Dim iNumImgGalerias As Integer ' Posicio a la galeria digi de la imatge
        Dim sRutaImgDisco As String ' Ruta d'on provÈ el grafic Ex: "C:\Dir\bla\la\"
        Dim sNombreImgDisco As String ' Nom del Grafic Ex: MiFoto.gif
        Dim sColorFondo As String ' Color de fons en Hexadecimal
        Dim bColorFondoNO As Boolean ' False = S'ha de establir un color de fons una vegada carregat com a BODY
        Dim bColorFondoNada As Boolean ' False = S'ha de establir un color de fons al Body però no es defineix i per tant es utilitzara la imatge com a fons
        Dim iMovFondo As Integer ' Moviment del fons : 1=No es mou (fix), >1 = Comportament Avanç de la imatge: -1=Es mou en dins a fora ; <-1 Es mou de fora a dins

        'Text
        Dim bFuentesWin As Boolean ' True se esta parlant de les fonts del Windows
        Dim iIndiceTypeWin As Integer ' Número de la llista ComboFontWin que pertany a la font utilitzada
        Dim iIndiceSizeWin As Integer ' Número de la llista ComboSizeWin que pertany a la mida utilitzada
        Dim sTypeUser As String ' String amb les fonts introduides per l'usuari com a fonts alternatives
        Dim sSizeUser As String ' Mida en la que volem que es veja la font
        Dim sColorTexto As String ' Color del text

        'Borde
        Dim bBorde As Boolean ' True= Establirem el valor del BORDER que definim a continuació; False = es posara BORDER:NULL;
        Dim iIndiceSizeBorde As Integer ' Número de la llista ComboBorde que pertany a la mida di borde utilitzat
        Dim iIndiceStyleBorde As Integer ' Número que representa el borde que utilutilitzurem
        'Caja
        Dim iIndiceAlignCaja As Integer 'Aliniació del Paràgraf
        Dim sMargenCaja As String 'Marge que volem que separi la caixa amb els altres objectes
        Dim sColorCaja As String 'Color amb el que pintarem el fons de la caixa
        Dim sZoomCaja As String 'Tant per cent de mida que donem a la caixa

        'Efecto
        Dim bAplicarEfecto() As Boolean 'True and False
        ''' <summary>
        ''' These effect arrays, and bAplicarEfecto above, are declared without bounds, so each is
        ''' Nothing until sized. Index them only after they have been dimensioned.
        ''' </summary>
        Dim iIndiceAlpha() As Integer 'Objeto ComboAlpha
        Dim iIndiceWave() As Integer 'Objeto listaefecte
        Dim iIndiceShadow() As Integer 'Objeto HScrollCSSshadow
        Dim sColorShadow As String 'Objeto picColorshadow
        Dim iIndiceDropShadow() As Integer 'Objeto Hscrolldropshadow i Hscrolldropshadowb
        Dim sColorDropShadow As String 'Objeto picColorDropShadow
        Dim bDropShadowPositive As Boolean 'Objeto checkDropShadowPositive
        Dim iStrenghtGlow As Integer 'Objeto HScrollGlow
        Dim sColorGlow As String 'Objeto picColorGlow
        Dim iIndiceBlur40() As Integer 'Objeto HScrollblur40
        Dim sColorChroma As String 'Objeto picColorchroma
        Dim iTipoGrad As Integer 'Objeto comboTipoGrad
        Dim sColorGradIni As String 'Objeto picColorGradIni
        Dim sColorGradFin As String 'Objeto picColorGradFin
        Dim iIndiceBlur55() As Integer 'Objeto HScrollblur55
        Dim bBlurShadow As Boolean 'Objeto Checkbox checkSombraBlur55
    End Structure

    'Elemento que hay que modificar
    'Utilitzar efectes Postics per a IE55

    'MatEstilo


#End Region


#Region "Propietats coses del Windows"

#End Region

#Region "Estilos de Ejemplo"
    Private Sub Estilo_Vacio_CSS()
        ' With On Error Resume Next, a control assignment that throws is skipped and the reset
        ' goes on. Values outside a scroll bar's Minimum to Maximum range, or a SelectedIndex on
        ' an empty list, leave that control unchanged instead of stopping the reset.
        On Error Resume Next
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The style array is rebuilt before any control is touched, because control change
        ' handlers write into MatEstiloVB(iNumElementoAct). Resetting the controls first would
        ' write into the old entries.
        Inicializar_MatEstiloVB()
        picAlpha.Visible = False
        picWave.Visible = False
        picShadow.Visible = False
        picDropShadow.Visible = False
        picGlow.Visible = False
        picBlur40.Visible = False
        picChroma.Visible = False
        picGradiente.Visible = False
        picBlur55.Visible = False

        listEfectos.SelectedIndex = 0
        picColorShadow.BackColor = System.Drawing.Color.Black
        HScrollShadow.Value = 135
        HScrollShadowb.Value = 10
        HScrollDropShadow.Value = 3
        HScrollDropShadowb.Value = 3
        checkDropShadowPositive.Checked = False
        picColorDropShadow.BackColor = System.Drawing.Color.Black
        HScrollGlow.Value = 3
        picColorGlow.BackColor = System.Drawing.Color.Yellow
        HScrollBlur40.Value = 225
        HScrollBlur40b.Value = 10
        picColorChroma.BackColor = System.Drawing.Color.Red
        comboTipoGrad.SelectedIndex = 0
        picColorGradIni.BackColor = System.Drawing.Color.Red
        picColorGradFin.BackColor = System.Drawing.Color.White
        HScrollBlur55.Value = 7
        HScrollBlur55b.Value = 50
        checkSombraBlur55.Checked = False

        imgGrafFons.BackgroundImage = Nothing
        LabNomGrafFons.Text = My.Resources.EEIdiomaSinFondo
        comboElemento.SelectedIndex = 0
        HScrollImgProg.Value = 1
        pictColorFons.BackColor = System.Drawing.Color.White
        CheckColorFondoNO.Checked = True
        CheckColorFondoNADA.Checked = False
        ComboEstilBodyMov.SelectedIndex = 0 'Igual a movimiento Natural
        optImgFondo.Checked = True
        optTipoFuente.Checked = True
        cTextFuente.Text = ""
        cTextSizeFuente.Text = ""
        pictColorTexto.BackColor = System.Drawing.Color.Black
        ComboSizeFontHTML.SelectedIndex = 0
        ComboFontHTML.SelectedIndex = 0
        OptRequadre.Checked = False
        comboAnchoRecuadro.SelectedIndex = 0
        comboEstiloRecuadro.SelectedIndex = 0
        pictColorRecuadro.BackColor = System.Drawing.Color.Black
        cTextMargenCaja.Text = ""
        ' Clearing this box fires cTextZoomCaja_TextChanged when it held text. That stores "" as
        ' the current element's zoom and rewrites the preview file once before the final rewrite
        ' below.
        cTextZoomCaja.Text = ""
        comboAlinParrafo.SelectedIndex = 0

        ' The controls are filled from the fresh array only after the defaults above, so the
        ' stored style wins over the control defaults for whatever it defines.
        Mostrar_EstiloVB()

        ' The preview is rewritten last so it reflects both the empty array and the reset
        ' controls.
        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

    End Sub

#End Region

#Region "Estilos de Ejemplo"

    Private Sub Abrir_Ejemplo_CSS(ByVal NumEj As Integer)
        On Error Resume Next
        ' A number outside 1 to 10 matches no case, so nothing is loaded and the current style
        ' stays.
        Select Case NumEj
            Case 1
                ' The path is plain concatenation, so DirectoriEstilosEJEMPLO must end with a path
                ' separator for the file to be found.
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ1)
            Case 2
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ2)
            Case 3
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ3)
            Case 4
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ4)
            Case 5
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ5)
            Case 6
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ6)
            Case 7
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ7)
            Case 8
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ8)
            Case 9
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ9)
            Case 10
                Abrir_Estilo_CSS_TXT(DirectoriEstilosEJEMPLO & EstiloEJ10)
        End Select


    End Sub

#End Region

#Region "Cancelar, Salir i Fi i festa major"
    Private Sub Cancelar_EditorCSS()
        Try
            ' TipusSortida is set before Close so that closing handlers and the caller can read
            ' how the editor was left. Here 0 means cancelled.
            TipusSortida = 0
            Close()
        Catch

        End Try
    End Sub
    Private Sub Salir_EditorCSS()
        Try
            ' 1 means left through Salir. Any exception from Close is swallowed, and the value
            ' stays set.
            TipusSortida = 1
            Close()
        Catch

        End Try
    End Sub
#End Region

    Private Sub EstiloVacíoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EstiloVacíoToolStripMenuItem.Click
        Estilo_Vacio_CSS()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar_EditorCSS()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        Cancelar_EditorCSS()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Salir_EditorCSS()
    End Sub

    Private Sub cmdSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSortir.Click
        Salir_EditorCSS()
    End Sub

    Private Sub UtilizarEfectosParaIE55ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UtilizarEfectosParaIE55ToolStripMenuItem.Click
        On Error Resume Next
        ' The menu check mark and bAplicarIE55 are flipped together, so the flag always matches
        ' what the menu shows.
        If UtilizarEfectosParaIE55ToolStripMenuItem.Checked = True Then
            bAplicarIE55 = False
            UtilizarEfectosParaIE55ToolStripMenuItem.Checked = False
        Else
            bAplicarIE55 = True
            UtilizarEfectosParaIE55ToolStripMenuItem.Checked = True
        End If
        ' The preview is rebuilt right away so the effects setting shows without pressing update.
        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)

    End Sub

    Private Sub AbrirEstiloToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AbrirEstiloToolStripMenuItem1.Click
        Dialogo_Abrir_Estilo()
    End Sub

    Private Sub GuardarEstiloToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuardarEstiloToolStripMenuItem1.Click
        Dialogo_Guardar_Estilo()
    End Sub

    Private Sub ActualizarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActualizarToolStripMenuItem.Click
        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub EstiloVacíoToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EstiloVacíoToolStripMenuItem1.Click
        Estilo_Vacio_CSS()
    End Sub

    Private Sub cmdObrirGrafFons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObrirGrafFons.Click
        ' 0 and 1 select which image source ObrirGrafFons uses: this button passes 0, the user
        ' image button passes 1.
        ObrirGrafFons(0)
    End Sub

    Private Sub Ejemplo1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo1ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(1)
    End Sub

    Private Sub Ejemplo2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo2ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(2)
    End Sub

    Private Sub Ejemplo3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo3ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(3)
    End Sub

    Private Sub Ejemplo4ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo4ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(4)
    End Sub

    Private Sub Ejemplo5ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo5ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(5)
    End Sub

    Private Sub Ejemplo6ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo6ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(6)
    End Sub

    Private Sub Ejemplo7ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo7ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(7)
    End Sub

    Private Sub Ejemplo8ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo8ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(8)
    End Sub

    Private Sub Ejemplo9ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo9ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(9)
    End Sub

    Private Sub Ejemplo10ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ejemplo10ToolStripMenuItem.Click
        Abrir_Ejemplo_CSS(10)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            'Open link in default browser
            Dim p As System.Diagnostics.ProcessStartInfo

            ' If the link carries no LinkData, ToString throws here and the catch below swallows
            ' it, so the click does nothing.
            p = New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString())
            ' In .NET Framework, ProcessStartInfo uses the shell by default, so a URL opens in the
            ' default browser.
            System.Diagnostics.Process.Start(p)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdObrirGrafUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObrirGrafUser.Click
        Try
            ' Errors from the user image dialog are swallowed, so a failed open leaves the current
            ' background unchanged.
            ObrirGrafFons(1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SelectorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectorToolStripMenuItem.Click
        Try
            ' The dialog reads and writes the selector text through SHAREfrmIntroTXT, so it is
            ' loaded with the current value before showing.
            SHAREfrmIntroTXT = ALinkCSS
            frmIntroTXT.StartPosition = Windows.Forms.FormStartPosition.CenterParent
            frmIntroTXT.ShowDialog(Me)
            ' A form shown with ShowDialog is only hidden on close, so it is disposed here
            ' explicitly.
            frmIntroTXT.Dispose()
        Catch ex As Exception

        End Try
        ' This runs outside the Try, so it also runs when the dialog throws. SHAREfrmIntroTXT
        ' still holds the value copied in above unless the dialog changed it, so ALinkCSS then
        ' keeps its old text.
        ALinkCSS = SHAREfrmIntroTXT
        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

    Private Sub cTextZoomCaja_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTextZoomCaja.TextChanged
        On Error Resume Next
        ' Stores the trimmed text in the entry of the element being edited, then rewrites the
        ' preview on every keystroke. If the array is not built yet or the index is out of range,
        ' On Error Resume Next skips the store and the rewrite still runs.
        MatEstiloVB(iNumElementoAct).sZoomCaja = Trim(cTextZoomCaja.Text)
        Crear_Archivo_CSS(DirectoriEstilos & ProbaCSS)
    End Sub

End Class
