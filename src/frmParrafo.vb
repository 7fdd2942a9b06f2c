' Builds paragraph formatting from the dialog's controls and turns it into a CSS style block for a
' class named xParrafo, with separate rule sets for the whole paragraph, its first line and its
' first letter. Crea_TAG reads the controls and writes the result into TAGInsertarIMG.
' CreaVistaPrevia calls it, shows the sample text under that style in webVista, then empties
' TAGInsertarIMG again. Most control changes, and the font and colour pickers, trigger a fresh
' preview; only the accept button leaves a result in TAGInsertarIMG, with an opening div appended,
' for the code that opened the form. Several combos are read by list position, so the item order
' added in the Load handler must stay in step with the index cases in Crea_TAG.
Option Strict On

Public Class frmParrafo
#Region "Funciones"
    ''' <summary>
    ''' Scratch value that Crea_TAG reuses for the unit or keyword of whichever property it is
    ''' writing. Each property sets it before reading it, so no value carries over from one property
    ''' to the next.
    ''' </summary>
    Dim Units As String = ""
    ''' <summary>
    ''' Sample paragraph shown in the preview. It is loaded once in the Load handler; until then
    ''' previews render with no text.
    ''' </summary>
    Dim TextoEjemplo As String = ""

    ''' <summary>
    ''' Builds the stylesheet into TAGInsertarIMG from the current control values and leaves out any
    ''' property whose field is empty, so an untouched form yields three empty rule sets. Caso 0
    ''' also appends an opening div with class xParrafo for insertion; any other value, such as the
    ''' 1 used by CreaVistaPrevia, stops after the closing style tag. Any exception is swallowed,
    ''' and TAGInsertarIMG keeps whatever had been appended up to that point.
    ''' </summary>
    Private Sub Crea_TAG(ByVal Caso As Integer)
        '/////////////////////////////////////////////////////////////
        'Vamos a crear la Etiqueta
        '/////////////////////////////////////////////////////////////
        Dim Cadena As String = ""
        Try
            TAGInsertarIMG = ""
            ' Plain assignment starts a new string, so each call replaces the previous result
            ' instead of adding to it.
            TAGInsertarIMG = "<style type='text/css'>" & vbNewLine & ".xParrafo { " & vbNewLine & Cadena
            ' Items are matched by position, not by their resource text. List index 1 becomes case
            ' 0 (left), 2 becomes center, 3 right and 4 justify. Index 0, the blank item, becomes
            ' -1 and falls to Case Else with empty text, so no text-align is written. With no item
            ' selected the index is -1, giving -2, and any text in the combo is copied verbatim.
            Select Case ComboAlign.SelectedIndex - 1
                Case 0
                    TAGInsertarIMG &= " text-align: left;"
                Case 1
                    TAGInsertarIMG &= " text-align: center;"
                Case 2
                    TAGInsertarIMG &= " text-align: right;"
                Case 3
                    TAGInsertarIMG &= " text-align: justify;"
                Case Else
                    If ComboAlign.Text <> "" Then TAGInsertarIMG &= " text-align: " & ComboAlign.Text & ";"
            End Select
            ' Each length property joins the typed number with the unit chosen in its combo. For
            ' example, txtIndent "10" with ComboIndent left on its first item "pt" gives "
            ' text-indent: 10pt;". The number is not checked, so whatever is typed goes into the
            ' CSS unchanged.
            If txtIndent.Text <> "" Then
                Units = ComboIndent.Text
                TAGInsertarIMG &= " text-indent: " & txtIndent.Text & Units & ";"
            End If
            If txtSangriaIzq.Text <> "" Then
                Units = ComboSangriaIzq.Text
                TAGInsertarIMG &= " padding-left: " & txtSangriaIzq.Text & Units & ";"
            End If
            If txtSangriaDer.Text <> "" Then
                Units = ComboSangriaDer.Text
                TAGInsertarIMG &= " padding-right: " & txtSangriaDer.Text & Units & ";"
            End If
            If txtSPAnterior.Text <> "" Then
                Units = ComboSPAnterior.Text
                TAGInsertarIMG &= " padding-top: " & txtSPAnterior.Text & Units & ";"
            End If
            If txtSPPosterior.Text <> "" Then
                Units = ComboSPPosterior.Text
                TAGInsertarIMG &= " padding-bottom: " & txtSPPosterior.Text & Units & ";"
            End If
            If txtInterLineado.Text <> "" Then
                ' The last item of ComboInterLinea is the resource string Texte217. Choosing it
                ' drops the unit so the line height is unitless: "1.5" gives " line-height: 1.5;",
                ' while "em" would give "1.5em".
                If ComboInterLinea.Text = My.Resources.Texte217 Then
                    Units = "" 'Normal
                Else
                    Units = ComboInterLinea.Text
                End If
                TAGInsertarIMG &= " line-height: " & txtInterLineado.Text & Units & ";"
            End If
            If txtLetterSpacing.Text <> "" Then
                Units = ComboLetterSpacing.Text
                TAGInsertarIMG &= " letter-spacing: " & txtLetterSpacing.Text & Units & ";"
            End If
            If txtWordSpacing.Text <> "" Then
                Units = ComboWordSpacing.Text
                TAGInsertarIMG &= " word-spacing: " & txtWordSpacing.Text & Units & ";"
            End If
            ' Page breaks are mapped by index: 1 auto, 2 always, 3 left, 4 right. Index 0, the
            ' blank item, sets Units empty so the check below skips the property. Items 3 and 4
            ' reuse the same resource texts as the left and right alignment items.
            Select Case ComboPageBreakBefore.SelectedIndex
                Case 0
                    Units = ""
                Case 1
                    Units = "auto"
                Case 2
                    Units = "always"
                Case 3
                    Units = "left"
                Case 4
                    Units = "right"
                Case Else
                    If ComboPageBreakBefore.Text <> "" Then
                        Units = ComboPageBreakBefore.Text
                    Else
                        Units = ""
                    End If
            End Select
            ' Units is set on every branch above, so this test reflects only the page-break choice
            ' and never a unit left over from the spacing fields.
            If Units <> "" Then TAGInsertarIMG &= " page-break-before: " & Units & ";"
            ' Same index mapping as the page break before, here for page-break-after.
            Select Case ComboPageBreakAfter.SelectedIndex
                Case 0
                    Units = ""
                Case 1
                    Units = "auto"
                Case 2
                    Units = "always"
                Case 3
                    Units = "left"
                Case 4
                    Units = "right"
                Case Else
                    If ComboPageBreakAfter.Text <> "" Then
                        Units = ComboPageBreakAfter.Text
                    Else
                        Units = ""
                    End If
            End Select
            If Units <> "" Then TAGInsertarIMG &= " page-break-after: " & Units & ";"
            ' White-space is chosen by position: 1 normal, 2 pre, 3 nowrap. The blank item writes
            ' nothing.
            Select Case ComboWhiteSP.SelectedIndex
                Case 0
                    Units = ""
                Case 1
                    Units = "normal"
                Case 2
                    Units = "pre"
                Case 3
                    Units = "nowrap"
                Case Else
                    If ComboWhiteSP.Text <> "" Then
                        Units = ComboWhiteSP.Text
                    Else
                        Units = ""
                    End If
            End Select
            If Units <> "" Then TAGInsertarIMG &= " white-space: " & Units & ";"
            If txtFuente.Text <> "" Then
                TAGInsertarIMG &= " font-family: " & txtFuente.Text & ";"
            End If
            ' A keyword size from ComboFontMida takes precedence, and the numeric size and its
            ' unit are ignored while one is chosen. For example, txtSizeFont "12" with
            ' ComboSizeFont "pt" gives " font-size: 12pt;", but with ComboFontMida on "large" the
            ' result is " font-size: large;". ComboSizeFont starts on its blank item, so a size
            ' with no unit chosen is written bare as "12".
            If ComboFontMida.Text = "" Then
                If txtSizeFont.Text <> "" Then
                    Units = ComboSizeFont.Text
                    TAGInsertarIMG &= " font-size: " & txtSizeFont.Text & Units & ";"
                End If
            Else
                Units = ComboFontMida.Text
                If Units <> "" Then TAGInsertarIMG &= " font-size: " & Units & ";"
            End If
            ' The colour text is written as it stands. Tria_Color fills it with
            ' ColorTranslator.ToHtml output.
            If txtColorFont.Text <> "" Then TAGInsertarIMG &= " color: " & txtColorFont.Text & ";"
            ' The style and weight combos hold CSS keywords, so their text is used without
            ' mapping. The blank first item leaves the property out.
            Units = ComboFontStyle.Text
            If Units <> "" Then TAGInsertarIMG &= " font-style: " & Units & ";"
            Units = ComboFontPeso.Text
            If Units <> "" Then TAGInsertarIMG &= " font-weight: " & Units & ";"
            ' Uses the same offset scheme as alignment: list index 1 gives none, 2 capitalize, 3
            ' uppercase and 4 lowercase. The blank item writes nothing, and with no selection the
            ' typed text is copied.
            Select Case ComboTransforma.SelectedIndex - 1
                Case 0
                    TAGInsertarIMG &= " text-transform: none;"
                Case 1
                    TAGInsertarIMG &= " text-transform: capitalize;"
                Case 2
                    TAGInsertarIMG &= " text-transform: uppercase;"
                Case 3
                    TAGInsertarIMG &= " text-transform: lowercase;"
                Case Else
                    If ComboTransforma.Text <> "" Then TAGInsertarIMG &= " text-transform: " & ComboTransforma.Text & ";"
            End Select
            TAGInsertarIMG &= " }" & vbNewLine
            ' The first-line rule supports only font, size, colour, style and weight, read from
            ' the 1L controls. It follows the same precedence of keyword size over numeric size as
            ' the main rule.
            TAGInsertarIMG &= ".xParrafo:first-line { "
            If txtFuente1L.Text <> "" Then
                TAGInsertarIMG &= " font-family: " & txtFuente1L.Text & ";"
            End If
            If ComboFontMida1L.Text = "" Then
                If txtSizeFont1L.Text <> "" Then
                    Units = ComboSizeFont1L.Text
                    TAGInsertarIMG &= " font-size: " & txtSizeFont1L.Text & Units & ";"
                End If
            Else
                Units = ComboFontMida1L.Text
                If Units <> "" Then TAGInsertarIMG &= " font-size: " & Units & ";"
            End If
            If txtColorFont1L.Text <> "" Then TAGInsertarIMG &= " color: " & txtColorFont1L.Text & ";"
            Units = ComboFontStyle1L.Text
            If Units <> "" Then TAGInsertarIMG &= " font-style: " & Units & ";"
            Units = ComboFontPeso1L.Text
            If Units <> "" Then TAGInsertarIMG &= " font-weight: " & Units & ";"
            TAGInsertarIMG &= " }" & vbNewLine
            ' The first-letter rule repeats the font settings using the 2L controls and also takes
            ' the float option.
            TAGInsertarIMG &= ".xParrafo:first-letter { "
            If txtFuente2L.Text <> "" Then
                TAGInsertarIMG &= " font-family: " & txtFuente2L.Text & ";"
            End If
            If ComboFontMida2L.Text = "" Then
                If txtSizeFont2L.Text <> "" Then
                    Units = ComboSizeFont2L.Text
                    TAGInsertarIMG &= " font-size: " & txtSizeFont2L.Text & Units & ";"
                End If
            Else
                Units = ComboFontMida2L.Text
                If Units <> "" Then TAGInsertarIMG &= " font-size: " & Units & ";"
            End If
            If txtColorFont2L.Text <> "" Then TAGInsertarIMG &= " color: " & txtColorFont2L.Text & ";"
            Units = ComboFontStyle2L.Text
            If Units <> "" Then TAGInsertarIMG &= " font-style: " & Units & ";"
            Units = ComboFontPeso2L.Text
            If Units <> "" Then TAGInsertarIMG &= " font-weight: " & Units & ";"
            ' ComboFloat holds "NO" and "SI". "NO" or empty text adds nothing.
            If ComboFloat.Text <> "" And ComboFloat.Text <> "NO" Then
                ' "SI" writes a fixed preset that floats the first letter left with 2px padding,
                ' 80% line height and 0.7em width. Any other text is used directly as the float
                ' value.
                If ComboFloat.Text = "SI" Then
                    TAGInsertarIMG &= " float:left; padding: 2px; line-height: 80%; width: 0.7em;"
                Else
                    TAGInsertarIMG &= " float: " & ComboFloat.Text & ";"
                End If
            End If
            ' Closes the first-letter rule and the style element; a preview build ends here.
            TAGInsertarIMG &= " }" & vbNewLine & "</style>" & vbNewLine
            ' Only the insert path opens a div with the class, so the content that follows takes
            ' the paragraph style. The closing tag is not part of this string.
            If Caso = 0 Then TAGInsertarIMG &= "<div class='xParrafo'>"
        Catch expl As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills every combo and selects its first item, loads the sample text and draws the first
    ''' preview, then points the help link at this dialog's page. The two parts sit in separate Try
    ''' blocks, so an error in one does not skip the other.
    ''' </summary>
    Private Sub frmParrafo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '/////////////////////////////////////////////////////////////
        'Inicializamos el formulario
        '/////////////////////////////////////////////////////////////
        Try
            ' Keyword size lists start with a blank item, so index 0 means no keyword and the
            ' numeric size stays in use.
            ComboFontMida.Items.Add("")
            ComboFontMida.Items.Add("xx-small")
            ComboFontMida.Items.Add("x-small")
            ComboFontMida.Items.Add("small")
            ComboFontMida.Items.Add("medium")
            ComboFontMida.Items.Add("large")
            ComboFontMida.Items.Add("x-large")
            ComboFontMida.Items.Add("xx-large")
            ComboFontMida.Items.Add("smaller")
            ComboFontMida.Items.Add("larger")
            ' Setting SelectedIndex fires the matching SelectedIndexChanged handler, so each of
            ' these assignments already triggers a preview. Those early previews run before the
            ' sample text is loaded and show an empty body.
            ComboFontMida.SelectedIndex = 0
            ComboFontStyle.Items.Add("")
            ComboFontStyle.Items.Add("normal")
            ComboFontStyle.Items.Add("italic")
            ComboFontStyle.Items.Add("oblique")
            ComboFontStyle.SelectedIndex = 0
            ComboFontPeso.Items.Add("")
            ComboFontPeso.Items.Add("normal")
            ComboFontPeso.Items.Add("bold")
            ComboFontPeso.Items.Add("bolder")
            ComboFontPeso.Items.Add("lighter")
            ComboFontPeso.SelectedIndex = 0
            ComboSizeFont1L.Items.Add("")
            ComboSizeFont1L.Items.Add("pt")
            ComboSizeFont1L.Items.Add("px")
            ComboSizeFont1L.Items.Add("cm")
            ComboSizeFont1L.Items.Add("mm")
            ComboSizeFont1L.Items.Add("pc")
            ComboSizeFont1L.Items.Add("em")
            ComboSizeFont1L.Items.Add("%")
            ComboSizeFont1L.SelectedIndex = 0
            ComboFontMida1L.Items.Add("")
            ComboFontMida1L.Items.Add("xx-small")
            ComboFontMida1L.Items.Add("x-small")
            ComboFontMida1L.Items.Add("small")
            ComboFontMida1L.Items.Add("medium")
            ComboFontMida1L.Items.Add("large")
            ComboFontMida1L.Items.Add("x-large")
            ComboFontMida1L.Items.Add("xx-large")
            ComboFontMida1L.Items.Add("smaller")
            ComboFontMida1L.Items.Add("larger")
            ComboFontMida1L.SelectedIndex = 0
            ComboFontStyle1L.Items.Add("")
            ComboFontStyle1L.Items.Add("normal")
            ComboFontStyle1L.Items.Add("italic")
            ComboFontStyle1L.Items.Add("oblique")
            ComboFontStyle1L.SelectedIndex = 0
            ComboFontPeso1L.Items.Add("")
            ComboFontPeso1L.Items.Add("normal")
            ComboFontPeso1L.Items.Add("bold")
            ComboFontPeso1L.Items.Add("bolder")
            ComboFontPeso1L.Items.Add("lighter")
            ComboFontPeso1L.SelectedIndex = 0
            ComboSizeFont2L.Items.Add("")
            ComboSizeFont2L.Items.Add("pt")
            ComboSizeFont2L.Items.Add("px")
            ComboSizeFont2L.Items.Add("cm")
            ComboSizeFont2L.Items.Add("mm")
            ComboSizeFont2L.Items.Add("pc")
            ComboSizeFont2L.Items.Add("em")
            ComboSizeFont2L.Items.Add("%")
            ComboSizeFont2L.SelectedIndex = 0
            ComboFontMida2L.Items.Add("")
            ComboFontMida2L.Items.Add("xx-small")
            ComboFontMida2L.Items.Add("x-small")
            ComboFontMida2L.Items.Add("small")
            ComboFontMida2L.Items.Add("medium")
            ComboFontMida2L.Items.Add("large")
            ComboFontMida2L.Items.Add("x-large")
            ComboFontMida2L.Items.Add("xx-large")
            ComboFontMida2L.Items.Add("smaller")
            ComboFontMida2L.Items.Add("larger")
            ComboFontMida2L.SelectedIndex = 0
            ComboFontStyle2L.Items.Add("")
            ComboFontStyle2L.Items.Add("normal")
            ComboFontStyle2L.Items.Add("italic")
            ComboFontStyle2L.Items.Add("oblique")
            ComboFontStyle2L.SelectedIndex = 0
            ComboFontPeso2L.Items.Add("")
            ComboFontPeso2L.Items.Add("normal")
            ComboFontPeso2L.Items.Add("bold")
            ComboFontPeso2L.Items.Add("bolder")
            ComboFontPeso2L.Items.Add("lighter")
            ComboFontPeso2L.SelectedIndex = 0
            ' Float starts on "NO", which Crea_TAG treats as no float.
            ComboFloat.Items.Add("NO")
            ComboFloat.Items.Add("SI")
            ComboFloat.SelectedIndex = 0
            ' The transform and alignment lists hold resource strings, but Crea_TAG maps them by
            ' position. Their order, with the blank item first, must match its cases.
            ComboTransforma.Items.Add("")
            ComboTransforma.Items.Add(My.Resources.Texte209)
            ComboTransforma.Items.Add(My.Resources.Texte210)
            ComboTransforma.Items.Add(My.Resources.Texte211)
            ComboTransforma.Items.Add(My.Resources.Texte212)
            ComboTransforma.SelectedIndex = 0
            ComboAlign.Items.Add("")
            ComboAlign.Items.Add(My.Resources.Texte213)
            ComboAlign.Items.Add(My.Resources.Texte214)
            ComboAlign.Items.Add(My.Resources.Texte215)
            ComboAlign.Items.Add(My.Resources.Texte216)
            ComboAlign.SelectedIndex = 0
            ComboSizeFont.Items.Add("")
            ComboSizeFont.Items.Add("pt")
            ComboSizeFont.Items.Add("px")
            ComboSizeFont.Items.Add("cm")
            ComboSizeFont.Items.Add("mm")
            ComboSizeFont.Items.Add("pc")
            ComboSizeFont.Items.Add("em")
            ComboSizeFont.Items.Add("%")
            ComboSizeFont.SelectedIndex = 0
            ' Length-unit lists have no blank item, so each starts on "pt". A number entered
            ' without touching the unit is written in points.
            ComboIndent.Items.Add("pt")
            ComboIndent.Items.Add("px")
            ComboIndent.Items.Add("cm")
            ComboIndent.Items.Add("mm")
            ComboIndent.Items.Add("pc")
            ComboIndent.Items.Add("em")
            ComboIndent.Items.Add("%")
            ComboIndent.SelectedIndex = 0
            ComboSangriaIzq.Items.Add("pt")
            ComboSangriaIzq.Items.Add("px")
            ComboSangriaIzq.Items.Add("cm")
            ComboSangriaIzq.Items.Add("mm")
            ComboSangriaIzq.Items.Add("pc")
            ComboSangriaIzq.Items.Add("em")
            ComboSangriaIzq.Items.Add("%")
            ComboSangriaIzq.SelectedIndex = 0
            ComboSangriaDer.Items.Add("pt")
            ComboSangriaDer.Items.Add("px")
            ComboSangriaDer.Items.Add("cm")
            ComboSangriaDer.Items.Add("mm")
            ComboSangriaDer.Items.Add("pc")
            ComboSangriaDer.Items.Add("em")
            ComboSangriaDer.Items.Add("%")
            ComboSangriaDer.SelectedIndex = 0
            ComboSPAnterior.Items.Add("pt")
            ComboSPAnterior.Items.Add("px")
            ComboSPAnterior.Items.Add("cm")
            ComboSPAnterior.Items.Add("mm")
            ComboSPAnterior.Items.Add("pc")
            ComboSPAnterior.Items.Add("em")
            ComboSPAnterior.Items.Add("%")
            ComboSPAnterior.SelectedIndex = 0
            ComboSPPosterior.Items.Add("pt")
            ComboSPPosterior.Items.Add("px")
            ComboSPPosterior.Items.Add("cm")
            ComboSPPosterior.Items.Add("mm")
            ComboSPPosterior.Items.Add("pc")
            ComboSPPosterior.Items.Add("em")
            ComboSPPosterior.Items.Add("%")
            ComboSPPosterior.SelectedIndex = 0
            ComboInterLinea.Items.Add("pt")
            ComboInterLinea.Items.Add("px")
            ComboInterLinea.Items.Add("cm")
            ComboInterLinea.Items.Add("mm")
            ComboInterLinea.Items.Add("pc")
            ComboInterLinea.Items.Add("em")
            ComboInterLinea.Items.Add("%")
            ' Texte217 is appended last, and Crea_TAG compares against it by text to write
            ' line-height without a unit.
            ComboInterLinea.Items.Add(My.Resources.Texte217)
            ComboInterLinea.SelectedIndex = 0
            ComboWordSpacing.Items.Add("pt")
            ComboWordSpacing.Items.Add("px")
            ComboWordSpacing.Items.Add("cm")
            ComboWordSpacing.Items.Add("mm")
            ComboWordSpacing.Items.Add("pc")
            ComboWordSpacing.Items.Add("em")
            ComboWordSpacing.Items.Add("%")
            ComboWordSpacing.SelectedIndex = 0
            ComboLetterSpacing.Items.Add("pt")
            ComboLetterSpacing.Items.Add("px")
            ComboLetterSpacing.Items.Add("cm")
            ComboLetterSpacing.Items.Add("mm")
            ComboLetterSpacing.Items.Add("pc")
            ComboLetterSpacing.Items.Add("em")
            ComboLetterSpacing.Items.Add("%")
            ComboLetterSpacing.SelectedIndex = 0
            ' Page-break lists hold a blank item, then four entries whose positions 1 to 4
            ' Crea_TAG turns into auto, always, left and right.
            ComboPageBreakBefore.Items.Add("")
            ComboPageBreakBefore.Items.Add(My.Resources.Texte218)
            ComboPageBreakBefore.Items.Add(My.Resources.Texte219)
            ComboPageBreakBefore.Items.Add(My.Resources.Texte213)
            ComboPageBreakBefore.Items.Add(My.Resources.Texte215)
            ComboPageBreakBefore.SelectedIndex = 0
            ComboPageBreakAfter.Items.Add("")
            ComboPageBreakAfter.Items.Add(My.Resources.Texte218)
            ComboPageBreakAfter.Items.Add(My.Resources.Texte219)
            ComboPageBreakAfter.Items.Add(My.Resources.Texte213)
            ComboPageBreakAfter.Items.Add(My.Resources.Texte215)
            ComboPageBreakAfter.SelectedIndex = 0
            ' The white-space list holds a blank item, then three entries mapped by position to
            ' normal, pre and nowrap.
            ComboWhiteSP.Items.Add("")
            ComboWhiteSP.Items.Add(My.Resources.Texte220)
            ComboWhiteSP.Items.Add(My.Resources.Texte221)
            ComboWhiteSP.Items.Add(My.Resources.Texte222)
            ComboWhiteSP.SelectedIndex = 0
            'Recogemos el texto que se va a mostrar en la Vista Previa
            TextoEjemplo = modAccess.GetTextoParrafoEjemplo
            'Inicializamos la vista previa a Blanco
            webVista.DocumentText = "<html><body></body></html>"
            ' Final preview, run after all combos are set and the sample text is loaded. It is the
            ' first preview that shows the text.
            CreaVistaPrevia()
        Catch expl As Exception
        End Try
        Try
            ' Drops the label's existing first link and adds one spanning the whole label text,
            ' whose data is the help page address. LinkLabel1_LinkClicked opens whatever that data
            ' holds.
            LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            LinkLabel1.Links.Add(0, LinkLabel1.Text.Length, URLHomeAppWEBPage & "help_edapparrafo.htm")
        Catch expl As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Renders the current settings in webVista. It builds the style with Crea_TAG(1), places it
    ''' and TextoEjemplo inside a minimal HTML body, then clears TAGInsertarIMG. No div is added, so
    ''' the sample text is inserted exactly as loaded.
    ''' </summary>
    Private Sub CreaVistaPrevia()
        Dim fitxer As String = ""
        Try
            Crea_TAG(1)
            fitxer = "<html><body>"
            fitxer &= TAGInsertarIMG
            fitxer &= TextoEjemplo
            fitxer &= "</body></html>"
            webVista.DocumentText = fitxer
            ' Clearing keeps preview output from lingering in TAGInsertarIMG. Closing with Button2
            ' therefore normally leaves it empty, and only Button1 leaves a style to insert.
            TAGInsertarIMG = ""
        Catch expl As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes without building a result; TAGInsertarIMG keeps whatever the last preview left,
    ''' normally empty.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '/////////////////////////////////////////////////////////////
        'Cerramos el formulario
        '/////////////////////////////////////////////////////////////
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the style with the opening div (Caso 0) and closes. The result stays in
    ''' TAGInsertarIMG for the caller to read.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '/////////////////////////////////////////////////////////////
        'Creamos la Etiqueta y Cerramos el Formualrio
        '/////////////////////////////////////////////////////////////
        Crea_TAG(0)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Manual refresh. It is also the way to see hand edits to fields that have no change handler
    ''' in this class, such as txtFuente, txtSizeFont or txtColorFont.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CreaVistaPrevia()
    End Sub

    ''' <summary>
    ''' Opens the font picker and copies the chosen font name and size into the text boxes of one
    ''' rule set: 1 for the paragraph, 2 for the first line, 3 for the first letter. Only name and
    ''' size are taken; style and weight chosen in the dialog are not copied. Any other value
    ''' changes no field but still refreshes after a non-cancelled dialog.
    ''' </summary>
    Private Sub Tria_Font(ByVal QUiFont As Integer)
        Try
            ' The dialog limits sizes to the range 4 through 80.
            FontDialog1.FontMustExist = True
            FontDialog1.MaxSize = 80
            FontDialog1.MinSize = 4
            If FontDialog1.ShowDialog <> DialogResult.Cancel Then
                Select Case QUiFont
                    Case 1
                        txtFuente.Text = FontDialog1.Font.Name
                        ' CInt rounds the size to a whole number, with halves going to even: 10.5
                        ' becomes "10" and 11.5 becomes "12". No unit is written, so the unit
                        ' comes from the matching unit combo, which is blank by default.
                        txtSizeFont.Text = CStr(CInt(FontDialog1.Font.Size))
                    Case 2
                        txtFuente1L.Text = FontDialog1.Font.Name
                        txtSizeFont1L.Text = CStr(CInt(FontDialog1.Font.Size))
                    Case 3
                        txtFuente2L.Text = FontDialog1.Font.Name
                        txtSizeFont2L.Text = CStr(CInt(FontDialog1.Font.Size))
                End Select
                ' Refreshes here because the name and size text boxes have no change handler in
                ' this class.
                CreaVistaPrevia()
            End If
        Catch
        End Try
    End Sub

    Private Sub cmdFuente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFuente.Click
        Tria_Font(1)
    End Sub

    ''' <summary>
    ''' Choosing a keyword size disables the numeric size box and its unit, matching Crea_TAG, which
    ''' ignores them while a keyword is set. The blank item at index 0 re-enables them.
    ''' </summary>
    Private Sub ComboFontMida_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontMida.SelectedIndexChanged
        Try
            If ComboFontMida.SelectedIndex > 0 Then
                txtSizeFont.Enabled = False
                ComboSizeFont.Enabled = False
            Else
                txtSizeFont.Enabled = True
                ComboSizeFont.Enabled = True
            End If
            CreaVistaPrevia()
        Catch expl As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the colour picker seeded with the current swatch colour for one rule set (1 paragraph,
    ''' 2 first line, 3 first letter). On OK the swatch shows the colour, and the text box receives
    ''' its HTML form from ColorTranslator.ToHtml, which Crea_TAG writes as the color value.
    ''' </summary>
    Private Sub Tria_Color(ByVal Index As Integer)
        Try
            Select Case Index
                Case 1
                    ColorDialog1.Color = pictColor.BackColor
                    ColorDialog1.FullOpen = True
                    If ColorDialog1.ShowDialog = DialogResult.OK Then
                        pictColor.BackColor = ColorDialog1.Color
                        txtColorFont.Text = ColorTranslator.ToHtml(ColorDialog1.Color)
                    End If
                Case 2
                    ColorDialog1.Color = pictColor1L.BackColor
                    ColorDialog1.FullOpen = True
                    If ColorDialog1.ShowDialog = DialogResult.OK Then
                        pictColor1L.BackColor = ColorDialog1.Color
                        txtColorFont1L.Text = ColorTranslator.ToHtml(ColorDialog1.Color)
                    End If
                Case 3
                    ColorDialog1.Color = pictColor2L.BackColor
                    ColorDialog1.FullOpen = True
                    If ColorDialog1.ShowDialog = DialogResult.OK Then
                        pictColor2L.BackColor = ColorDialog1.Color
                        txtColorFont2L.Text = ColorTranslator.ToHtml(ColorDialog1.Color)
                    End If
            End Select
            ' Runs even when the dialog was cancelled, redrawing with unchanged values.
            CreaVistaPrevia()
        Catch
        End Try
    End Sub

    Private Sub pictColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictColor.Click
        Tria_Color(1)
    End Sub

    Private Sub cmdFuente1L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFuente1L.Click
        Tria_Font(2)
    End Sub

    Private Sub ComboFontMida1L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontMida1L.SelectedIndexChanged
        Try
            ' Uses <> 0 rather than > 0, so an index of -1 also disables the first-line numeric
            ' size controls.
            If ComboFontMida1L.SelectedIndex <> 0 Then
                txtSizeFont1L.Enabled = False
                ComboSizeFont1L.Enabled = False
            Else
                txtSizeFont1L.Enabled = True
                ComboSizeFont1L.Enabled = True
            End If
            CreaVistaPrevia()
        Catch expl As Exception
        End Try
    End Sub

    Private Sub pictColor1L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictColor1L.Click
        Tria_Color(2)
    End Sub

    Private Sub pictColor2L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictColor2L.Click
        Tria_Color(3)
    End Sub

    Private Sub ComboFontMida2L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontMida2L.SelectedIndexChanged
        Try
            If ComboFontMida2L.SelectedIndex > 0 Then
                txtSizeFont2L.Enabled = False
                ComboSizeFont2L.Enabled = False
            Else
                txtSizeFont2L.Enabled = True
                ComboSizeFont2L.Enabled = True
            End If
            CreaVistaPrevia()
        Catch expl As Exception
        End Try
    End Sub

    Private Sub cmdFuente2L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFuente2L.Click
        Tria_Font(3)
    End Sub

    ''' <summary>
    ''' One of many handlers whose only job is to redraw the preview after a change; none holds
    ''' logic of its own.
    ''' </summary>
    Private Sub ComboFontStyle1L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontStyle1L.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboFontPeso1L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontPeso1L.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboSizeFont1L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSizeFont1L.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboFontPeso2L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontPeso2L.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboFontStyle2L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontStyle2L.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboSizeFont2L_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSizeFont2L.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboFontPeso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontPeso.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboFontStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFontStyle.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboSizeFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSizeFont.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboWhiteSP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboWhiteSP.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboWordSpacing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboWordSpacing.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboLetterSpacing_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLetterSpacing.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    ''' <summary>
    ''' Text boxes redraw on every keystroke, so a half-typed value such as "1." is briefly written
    ''' into the CSS as it stands.
    ''' </summary>
    Private Sub txtWordSpacing_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWordSpacing.TextChanged
        CreaVistaPrevia()
    End Sub

    Private Sub txtLetterSpacing_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLetterSpacing.TextChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboInterLinea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboInterLinea.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub txtInterLineado_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterLineado.TextChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboSPPosterior_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSPPosterior.SelectedIndexChanged
        'Actualiza la Vista PRevia
        CreaVistaPrevia()
    End Sub

    Private Sub txtSPPosterior_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSPPosterior.TextChanged
        'Actualiza la Vista PRevia
        CreaVistaPrevia()
    End Sub

    Private Sub ComboSPAnterior_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSPAnterior.SelectedIndexChanged
        'Actualiza la Vista PRevia
        CreaVistaPrevia()
    End Sub

    Private Sub txtSPAnterior_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSPAnterior.TextChanged
        'Actualiza la Vista PRevia
        CreaVistaPrevia()
    End Sub

    Private Sub ComboSangriaDer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSangriaDer.SelectedIndexChanged
        'Actualiza la Vista PRevia
        CreaVistaPrevia()
    End Sub

    Private Sub txtSangriaDer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSangriaDer.TextChanged
        'Actualiza la Vista PRevia
        CreaVistaPrevia()
    End Sub

    Private Sub ComboSangriaIzq_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSangriaIzq.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub txtSangriaIzq_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSangriaIzq.TextChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboIndent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboIndent.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub txtIndent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIndent.TextChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboAlign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAlign.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    ''' <summary>
    ''' Passes the link data, the help page address set in the Load handler, to Process.Start, which
    ''' opens it with the system's default handler. Any failure is ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim webAddress As New System.Diagnostics.ProcessStartInfo(e.Link.LinkData.ToString)
            System.Diagnostics.Process.Start(webAddress)
        Catch expl As Exception
        End Try
    End Sub

    Private Sub ComboFontMida1L_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFontMida1L.TextChanged

    End Sub

    ''' <summary>
    ''' The transform, page-break and float combos also redraw on change, so the preview follows the
    ''' list selection.
    ''' </summary>
    Private Sub ComboTransforma_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTransforma.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboPageBreakBefore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPageBreakBefore.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    Private Sub ComboPageBreakAfter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPageBreakAfter.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub

    ''' <summary>
    ''' Menu equivalent of Button3.
    ''' </summary>
    Private Sub VistaPreviaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreviaToolStripMenuItem.Click
        CreaVistaPrevia()
    End Sub

    Private Sub ComboFloat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFloat.SelectedIndexChanged
        CreaVistaPrevia()
    End Sub
#End Region

End Class
