' Builds the text of one CSS declaration block, from the opening brace to the closing brace, for
' the style entry of MatEstiloVB at position NumItem. Four flags choose which groups are added,
' and the groups are always appended in the same order: fixed spacing placeholders, box
' background, text font and colour, border and box layout, then one filter list. The method reads
' shared form state besides the entry: QUIEditorEstils, DirectoriFondos, NumEfectos and
' bAplicarIE55. It writes no state; the caller gets the block as the return value. Under On Error
' Resume Next, a statement that raises an error is skipped and building goes on.
Imports System.Drawing.Color
Imports System.Drawing.Printing


Partial Public Class frmEditorEstilosCSS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NumItem must index a filled entry of MatEstiloVB. Caja, Texto, Borde and Efectos each turn
    ''' on one group of properties. With all four False the result is just the braces and the
    ''' spacing placeholder lines.
    ''' </summary>
    Private Function Crear_Estilo_CSS(ByVal NumItem As Integer, ByVal Caja As Boolean, _
    ByVal Texto As Boolean, ByVal Borde As Boolean, ByVal Efectos As Boolean) As String
        ' Loop index shared by the counting loop and the writing loop over the effect flags.
        Dim iContador As Integer
        Dim Texto_CSS As String = ""

        ' Any runtime error skips only the failing statement. For example, if sSizeUser is not
        ' numeric, CInt fails and the whole font-size append is skipped. The block is still closed
        ' and returned.
        On Error Resume Next


        ' The brace and the CRLF open the block. Every later group appends to this same string,
        ' and the matching brace is added at the end.
        Texto_CSS = "{" & vbCrLf

        ' The spacing lines are always written, even when every flag is False. Only entry 4 with
        ' QUIEditorEstils equal to 1 gets 1em top and bottom padding. Every other case leaves all
        ' these values empty.
        If QUIEditorEstils = 1 And NumItem = 4 Then
            Texto_CSS = Texto_CSS & "text-indent: ;" & vbCrLf & "padding-left: ; padding-right: " & _
            "; padding-bottom: 1em; padding-top: 1em;" & vbCrLf & "line-height: ;" & vbCrLf & "letter-" & _
            "spacing: ;" & vbCrLf & "word-spacing: ;" & vbCrLf
        Else
            Texto_CSS = Texto_CSS & "text-indent: ;" & vbCrLf & "padding-left: ; padding-right: " & _
            "; padding-bottom: ; padding-top: ;" & vbCrLf & "line-height: ;" & vbCrLf & "letter-" & _
            "spacing: ;" & vbCrLf & "word-spacing: ;" & vbCrLf
        End If

        ' The box group writes a background colour, a background image and an attachment. Each one
        ' depends on its own field of the entry.
        If Caja = True Then
            '******INICIO DEL CODIGO CSS PARA LA CAJA
            If MatEstiloVB(NumItem).bColorFondoNada = True Then
            ElseIf MatEstiloVB(NumItem).bColorFondoNO = True Then
            Else
                ' The colour is written only when both bColorFondoNada and bColorFondoNO are
                ' False. Either flag being True leaves background-color out entirely.
                Texto_CSS = Texto_CSS & "background-color:" & MatEstiloVB(NumItem).sColorFondo & "; "
            End If


            ' Type 0 and any unlisted type write no background-image. Type 1 builds the file name
            ' from the gallery number, so number 3 gives DirectoriFondos followed by "fondo3.jpg".
            ' Type 2 writes the stored disk path quoted inside url().
            Select Case MatEstiloVB(NumItem).iTipoImagen
                Case 0 'NO HAY IMAGEN O HA SIDO ELIMINADA
                Case 1 'IMAGEN DE LAS GALERIAS DE IMAGENES
                    Texto_CSS = Texto_CSS & "background-image:url(" & DirectoriFondos & "fondo" & _
                    MatEstiloVB(NumItem).iNumImgGalerias & ".jpg); "
                Case 2 'IMAGEN DESDE UN DIRECTORIO CUALQUIERA
                    Texto_CSS = Texto_CSS & "background-image:url("""
                    Texto_CSS = Texto_CSS & MatEstiloVB(NumItem).sRutaImgDisco & """); "
            End Select

            ' A value of 1 gives fixed and 2 gives scroll. Any other value writes no
            ' background-attachment.
            Select Case MatEstiloVB(NumItem).iMovFondo
                Case 1
                    Texto_CSS = Texto_CSS & "background-attachment:fixed; "
                Case 2
                    Texto_CSS = Texto_CSS & "background-attachment:scroll; "
            End Select
        End If

        ' The text group has two branches, chosen by bFuentesWin. The Windows branch uses list
        ' indexes for family and size. The other branch writes the user-typed family and size.
        If Texto = True Then
            '*****A PARTIR DE AHORA, EL CODIGO CSS PARA EL TEXTO Y EFECTOS
            If MatEstiloVB(NumItem).bFuentesWin Then 'FUENTES WINDOWS
                If MatEstiloVB(NumItem).iIndiceTypeWin <> 0 Then
                    Texto_CSS = Texto_CSS & "font-family:"
                End If
                ' Indexes 1 to 23 map to fixed family names. Multi-word names are quoted; the
                ' generic families serif to monospace are quoted too.
                Select Case MatEstiloVB(NumItem).iIndiceTypeWin
                    Case 0
                        Texto_CSS = Texto_CSS & ""
                    Case 1
                        Texto_CSS = Texto_CSS & "Arial"
                    Case 2
                        Texto_CSS = Texto_CSS & "'Arial Narrow'"
                    Case 3
                        Texto_CSS = Texto_CSS & "'Book Antiqua'"
                    Case 4
                        Texto_CSS = Texto_CSS & "'Bookman Old Style'"
                    Case 5
                        Texto_CSS = Texto_CSS & "'Century Gothic'"
                    Case 6
                        Texto_CSS = Texto_CSS & "'Comic Sans MS'"
                    Case 7
                        Texto_CSS = Texto_CSS & "'Courier New'"
                    Case 8
                        Texto_CSS = Texto_CSS & "'Garamond'"
                    Case 9
                        Texto_CSS = Texto_CSS & "'Times New Roman'"
                    Case 10
                        Texto_CSS = Texto_CSS & "'Trebuchet MS'"
                    Case 11
                        Texto_CSS = Texto_CSS & "'Verdana'"
                    Case 12
                        Texto_CSS = Texto_CSS & "'serif'"
                    Case 13
                        Texto_CSS = Texto_CSS & "'sans-serif'"
                    Case 14
                        Texto_CSS = Texto_CSS & "'cursive'"
                    Case 15
                        Texto_CSS = Texto_CSS & "'fantasy'"
                    Case 16
                        Texto_CSS = Texto_CSS & "'monospace'"
                    Case 17
                        Texto_CSS = Texto_CSS & "'Impact'"
                    Case 18
                        Texto_CSS = Texto_CSS & "'Georgia'"
                    Case 19
                        Texto_CSS = Texto_CSS & "'Lucida Bright'"
                    Case 20
                        Texto_CSS = Texto_CSS & "'Lucida Calligraphy'"
                    Case 21
                        Texto_CSS = Texto_CSS & "'Papyrus'"
                    Case 22
                        Texto_CSS = Texto_CSS & "'Poor Richard'"
                    Case 23
                        Texto_CSS = Texto_CSS & "'Tahoma'"
                End Select
                If MatEstiloVB(NumItem).iIndiceTypeWin <> 0 Then
                    Texto_CSS = Texto_CSS & "; "
                End If
                ' The size list runs downward in points. For example, index 1 gives 36pt and index
                ' 4 gives 24pt. Index 0 writes nothing, following the same guard pattern as the
                ' family.
                If MatEstiloVB(NumItem).iIndiceSizeWin <> 0 Then
                    Texto_CSS = Texto_CSS & "font-size:"
                End If
                ' An index above 10 passes the zero guards but matches no case here. That writes
                ' "font-size:" followed directly by "; ".
                Select Case MatEstiloVB(NumItem).iIndiceSizeWin
                    Case 0
                        Texto_CSS = Texto_CSS & ""
                    Case 1
                        Texto_CSS = Texto_CSS & "36pt"
                    Case 2
                        Texto_CSS = Texto_CSS & "32pt"
                    Case 3
                        Texto_CSS = Texto_CSS & "28pt"
                    Case 4
                        Texto_CSS = Texto_CSS & "24pt"
                    Case 5
                        Texto_CSS = Texto_CSS & "20pt"
                    Case 6
                        Texto_CSS = Texto_CSS & "18pt"
                    Case 7
                        Texto_CSS = Texto_CSS & "16pt"
                    Case 8
                        Texto_CSS = Texto_CSS & "14pt"
                    Case 9
                        Texto_CSS = Texto_CSS & "12pt"
                    Case 10
                        Texto_CSS = Texto_CSS & "10pt"
                End Select
                If MatEstiloVB(NumItem).iIndiceSizeWin <> 0 Then
                    Texto_CSS = Texto_CSS & "; "
                End If
            Else 'FUENTES NO WINDOWS
                ' The typed family name is inserted as it stands, so any quoting it needs must
                ' already be in sTypeUser.
                Texto_CSS = Texto_CSS & "font-family:" & MatEstiloVB(NumItem).sTypeUser & "; "
                ' sSizeUser is converted with CInt and suffixed with px, so "14" gives
                ' font-size:14px.
                Texto_CSS = Texto_CSS & "font-size:" & CInt(MatEstiloVB(NumItem).sSizeUser) & "px; "
            End If
            ' The text colour is written only when sColorTexto is not empty. This check applies to
            ' both font branches.
            If MatEstiloVB(NumItem).sColorTexto <> "" Then
                Texto_CSS = Texto_CSS & "color:" & MatEstiloVB(NumItem).sColorTexto & "; "
            End If
        End If



        ' Width, style and colour are written only when bBorde is True. Padding, text-align and
        ' zoom below depend only on the Borde flag.
        If Borde = True Then
            '******INICIO DEL CODIGO CSS PARA EL BORDE DE LA CAJA
            If MatEstiloVB(NumItem).bBorde = True Then
                ' Indexes 1 to 4 give keyword widths and 5 to 11 give pixel widths. For example, 7
                ' gives 3px. Index 0 or any other value writes no border-width.
                Select Case MatEstiloVB(NumItem).iIndiceSizeBorde
                    Case 1
                        Texto_CSS = Texto_CSS & "border-width: thin; "
                    Case 2
                        Texto_CSS = Texto_CSS & "border-width: medium; "
                    Case 3
                        Texto_CSS = Texto_CSS & "border-width: thick; "
                    Case 4
                        Texto_CSS = Texto_CSS & "border-width: auto; "
                    Case 5
                        Texto_CSS = Texto_CSS & "border-width: 1px; "
                    Case 6
                        Texto_CSS = Texto_CSS & "border-width: 2px; "
                    Case 7
                        Texto_CSS = Texto_CSS & "border-width: 3px; "
                    Case 8
                        Texto_CSS = Texto_CSS & "border-width: 4px; "
                    Case 9
                        Texto_CSS = Texto_CSS & "border-width: 5px; "
                    Case 10
                        Texto_CSS = Texto_CSS & "border-width: 10px; "
                    Case 11
                        Texto_CSS = Texto_CSS & "border-width: 30px; "
                End Select
                ' Once bBorde is True, the border-style name is always written. Index 0 writes
                ' none, and indexes 1 to 8 write the named styles.
                Texto_CSS = Texto_CSS & "border-style:"
                Select Case MatEstiloVB(NumItem).iIndiceStyleBorde
                    Case 0
                        Texto_CSS = Texto_CSS & "none; "
                    Case 1
                        Texto_CSS = Texto_CSS & "solid; "
                    Case 2
                        Texto_CSS = Texto_CSS & "double; "
                    Case 3
                        Texto_CSS = Texto_CSS & "dotted; "
                    Case 4
                        Texto_CSS = Texto_CSS & "dashed; "
                    Case 5
                        Texto_CSS = Texto_CSS & "inset; "
                    Case 6
                        Texto_CSS = Texto_CSS & "outset; "
                    Case 7
                        Texto_CSS = Texto_CSS & "ridge; "
                    Case 8
                        Texto_CSS = Texto_CSS & "groove; "
                End Select
                If MatEstiloVB(NumItem).sColorCaja <> "" Then
                    Texto_CSS = Texto_CSS & "border-color:" & MatEstiloVB(NumItem).sColorCaja & "; "
                End If
            End If
            'PADDING
            If MatEstiloVB(NumItem).sMargenCaja <> "" Then
                ' The margin text gets px appended, so "5" becomes padding:5px. This comes later
                ' in the block than the empty padding placeholders written at the start.
                Texto_CSS = Texto_CSS & "padding:" & MatEstiloVB(NumItem).sMargenCaja & "px; "
            End If
            ' Values 1 to 4 give left, center, right and justify. Any other value writes no
            ' text-align.
            Select Case MatEstiloVB(NumItem).iIndiceAlignCaja
                Case 1
                    Texto_CSS = Texto_CSS & "text-align: left; "
                Case 2
                    Texto_CSS = Texto_CSS & "text-align: center; "
                Case 3
                    Texto_CSS = Texto_CSS & "text-align: right; "
                Case 4
                    Texto_CSS = Texto_CSS & "text-align: justify; "
            End Select
            ' The zoom text is copied without a unit or any conversion.
            If MatEstiloVB(NumItem).sZoomCaja <> "" Then
                Texto_CSS = Texto_CSS & "zoom:" & MatEstiloVB(NumItem).sZoomCaja & "; "
            End If
            '*******FIN DEL CODIGO CSS PARA EL BORDE DE LA CAJA
        End If

        ' The effects are built in two passes over the same flags. The first pass counts the
        ' enabled effects. The second appends each one and uses that count to know when it has
        ' reached the last.
        If Efectos = True Then
            ' iNumEfectos holds the total of enabled flags. iEfectosAplicados counts how many have
            ' been written so far.
            Dim iNumEfectos As Integer = 0
            Dim iEfectosAplicados As Integer = 0

            'Contamos cuantos efectos han sido los que hemos utilizado.
            For iContador = 0 To NumEfectos
                ' The loop runs from 0 to NumEfectos inclusive, so bAplicarEfecto must have at
                ' least NumEfectos + 1 elements.
                If MatEstiloVB(NumItem).bAplicarEfecto(iContador) Then
                    iNumEfectos = iNumEfectos + 1
                End If
            Next


            'AHORA SI LAS COMPARACIONES ANTES DE AGREGAR EFECTOS SI TIENEN ALGUN EFECTO
            If iNumEfectos > 0 Then
                ' Entries 7, 8 and 9 in QUIEditorEstils mode 1 get only the filter property name.
                ' All other entries get height: 100% first. Nothing is written when no effect is
                ' enabled.
                If QUIEditorEstils = 1 And (NumItem = 7 Or NumItem = 8 Or NumItem = 9) Then
                    Texto_CSS = Texto_CSS & " filter:"
                Else
                    Texto_CSS = Texto_CSS & "height: 100%; filter:"
                End If
            End If


            '******INICIO DEL CODIGO CSS PARA EL USO DE EFECTOS EN NUESTROS ESTILOS*******
            For iContador = 0 To NumEfectos
                If MatEstiloVB(NumItem).bAplicarEfecto(iContador) Then
                    iEfectosAplicados = iEfectosAplicados + 1 ' Vamos contando los efectos que vamos aplicando.

                    ' The flag's position selects the effect. When bAplicarIE55 is True, most
                    ' effects use the progid:DXImageTransform syntax; otherwise they use the short
                    ' filter name. Indexes 8, 9, 14 and 15 always use progid.
                    Select Case iContador
                        Case 0
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.BasicImage(mirror=1)"
                            Else
                                Texto_CSS = Texto_CSS & " FlipH"
                            End If
                        Case 1
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.BasicImage(rotation=2, mirror=1)"
                            Else
                                Texto_CSS = Texto_CSS & " FlipV"
                            End If
                        Case 2
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.BasicImage(xray=1)"
                            Else
                                Texto_CSS = Texto_CSS & " XRay"
                            End If
                        Case 3
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Wave("
                            Else
                                Texto_CSS = Texto_CSS & " Wave("
                            End If
                            ' The four Wave settings are inserted as raw numbers from iIndiceWave,
                            ' in the order Freq, LightStrength, Phase and Strength, and the call
                            ' is closed after Strength.
                            Texto_CSS = Texto_CSS & "Freq=" & MatEstiloVB(NumItem).iIndiceWave(0) & ", "
                            Texto_CSS = Texto_CSS & "LightStrength=" & MatEstiloVB(NumItem).iIndiceWave(1) & ", "
                            Texto_CSS = Texto_CSS & "Phase=" & MatEstiloVB(NumItem).iIndiceWave(2) & ", "
                            Texto_CSS = Texto_CSS & "Strength=" & MatEstiloVB(NumItem).iIndiceWave(3) & ")"
                        Case 4
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Alpha("
                            Else
                                Texto_CSS = Texto_CSS & " Alpha("
                            End If
                            '1. tipo
                            Select Case MatEstiloVB(NumItem).iIndiceAlpha(0)
                                Case 0
                                    Texto_CSS = Texto_CSS & "Style=0, "
                                Case 1
                                    Texto_CSS = Texto_CSS & "Style=1, "
                                Case 2
                                    Texto_CSS = Texto_CSS & "Style=2, "
                                Case 3
                                    Texto_CSS = Texto_CSS & "Style=3, "
                            End Select
                            '2. opacidad
                            Select Case MatEstiloVB(NumItem).iIndiceAlpha(1)
                                Case 0
                                    Texto_CSS = Texto_CSS & "Opacity=0, "
                                Case 1
                                    Texto_CSS = Texto_CSS & "Opacity=25, "
                                Case 2
                                    Texto_CSS = Texto_CSS & "Opacity=50, "
                                Case 3
                                    Texto_CSS = Texto_CSS & "Opacity=75, "
                                Case 4
                                    Texto_CSS = Texto_CSS & "Opacity=100, "
                            End Select
                            '3. opacidad final
                            Select Case MatEstiloVB(NumItem).iIndiceAlpha(2)
                                Case 0
                                    Texto_CSS = Texto_CSS & "FinishOpacity=0, "
                                Case 1
                                    Texto_CSS = Texto_CSS & "FinishOpacity=25, "
                                Case 2
                                    Texto_CSS = Texto_CSS & "FinishOpacity=50, "
                                Case 3
                                    Texto_CSS = Texto_CSS & "FinishOpacity=75, "
                                Case 4
                                    Texto_CSS = Texto_CSS & "FinishOpacity=100, "
                            End Select
                            '4. X de inicio
                            Select Case MatEstiloVB(NumItem).iIndiceAlpha(3)
                                Case 0
                                    Texto_CSS = Texto_CSS & "StartX=0, "
                                Case 1
                                    Texto_CSS = Texto_CSS & "StartX=25, "
                                Case 2
                                    Texto_CSS = Texto_CSS & "StartX=50, "
                                Case 3
                                    Texto_CSS = Texto_CSS & "StartX=75, "
                                Case 4
                                    Texto_CSS = Texto_CSS & "StartX=100, "
                            End Select
                            '5. Y de inicio
                            Select Case MatEstiloVB(NumItem).iIndiceAlpha(4)
                                Case 0
                                    Texto_CSS = Texto_CSS & "StartY=0, "
                                Case 1
                                    Texto_CSS = Texto_CSS & "StartY=25, "
                                Case 2
                                    Texto_CSS = Texto_CSS & "StartY=50, "
                                Case 3
                                    Texto_CSS = Texto_CSS & "StartY=75, "
                                Case 4
                                    Texto_CSS = Texto_CSS & "StartY=100, "
                            End Select
                            '6. X de final
                            Select Case MatEstiloVB(NumItem).iIndiceAlpha(5)
                                Case 0
                                    Texto_CSS = Texto_CSS & "FinishX=0, "
                                Case 1
                                    Texto_CSS = Texto_CSS & "FinishX=25, "
                                Case 2
                                    Texto_CSS = Texto_CSS & "FinishX=50, "
                                Case 3
                                    Texto_CSS = Texto_CSS & "FinishX=75, "
                                Case 4
                                    Texto_CSS = Texto_CSS & "FinishX=100, "
                            End Select
                            '7. Y de final
                            Select Case MatEstiloVB(NumItem).iIndiceAlpha(6)
                                Case 0
                                    Texto_CSS = Texto_CSS & "FinishY=0)"
                                Case 1
                                    Texto_CSS = Texto_CSS & "FinishY=25)"
                                Case 2
                                    Texto_CSS = Texto_CSS & "FinishY=50)"
                                Case 3
                                    Texto_CSS = Texto_CSS & "FinishY=75)"
                                Case 4
                                    Texto_CSS = Texto_CSS & "FinishY=100)"
                            End Select
                        Case 5
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.BasicImage(grayscale=1)"
                            Else
                                Texto_CSS = Texto_CSS & " Gray"
                            End If
                        Case 6
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Shadow("
                            Else
                                Texto_CSS = Texto_CSS & " Shadow("
                            End If
                            ' Direction and Strength come from iIndiceShadow(0) and
                            ' iIndiceShadow(1). The colour string is inserted between them without
                            ' quotes.
                            Texto_CSS = Texto_CSS & "Direction=" & MatEstiloVB(NumItem).iIndiceShadow(0) & ", "
                            Texto_CSS = Texto_CSS & "Color=" & MatEstiloVB(NumItem).sColorShadow & ", "
                            Texto_CSS = Texto_CSS & "Strength=" & CStr(MatEstiloVB(NumItem).iIndiceShadow(1)) & ")"
                        Case 7
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.DropShadow("
                            Else
                                Texto_CSS = Texto_CSS & " DropShadow("
                            End If
                            ' The colour comes first, then the OffX and OffY offsets from
                            ' iIndiceDropShadow. Positive takes its true/false value from
                            ' bDropShadowPositive.
                            Texto_CSS = Texto_CSS & "Color=" & MatEstiloVB(NumItem).sColorDropShadow & ", "
                            Texto_CSS = Texto_CSS & "OffX=" & MatEstiloVB(NumItem).iIndiceDropShadow(0) & ", "
                            Texto_CSS = Texto_CSS & "OffY=" & MatEstiloVB(NumItem).iIndiceDropShadow(1) & ", "
                            If MatEstiloVB(NumItem).bDropShadowPositive Then
                                Texto_CSS = Texto_CSS & "Positive=true)"
                            Else
                                Texto_CSS = Texto_CSS & "Positive=false)"
                            End If
                        Case 8
                            ' The gradient type number and the start and end colour strings are
                            ' copied directly into the call.
                            Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Gradient("
                            Texto_CSS = Texto_CSS & "gradientType=" & CStr(MatEstiloVB(NumItem).iTipoGrad) & ", "
                            Texto_CSS = Texto_CSS & "startColorStr=" & MatEstiloVB(NumItem).sColorGradIni & ", "
                            Texto_CSS = Texto_CSS & "endColorStr=" & MatEstiloVB(NumItem).sColorGradFin & ")"
                        Case 9
                            Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Blur("
                            ' PixelRadius comes from iIndiceBlur55(0). A shadow opacity is added
                            ' only when bBlurShadow is True.
                            Texto_CSS = Texto_CSS & "PixelRadius=" & MatEstiloVB(NumItem).iIndiceBlur55(0) & ", "
                            If MatEstiloVB(NumItem).bBlurShadow Then
                                Dim fShadowOpacity As String
                                ' The percentage becomes a two-decimal fraction. For example, 75
                                ' formats as 0.75, or as 0,75 under a culture with a decimal
                                ' comma, and the Replace below turns that into 0.75.
                                fShadowOpacity = Format(MatEstiloVB(NumItem).iIndiceBlur55(1) / 100, "Fixed")
                                fShadowOpacity = Replace(fShadowOpacity, ",", ".")
                                Texto_CSS = Texto_CSS & "MakeShadow=true, ShadowOpacity=" & fShadowOpacity & ")"
                            Else
                                Texto_CSS = Texto_CSS & "MakeShadow=false)"
                            End If
                        Case 10
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.MotionBlur("
                            Else
                                Texto_CSS = Texto_CSS & " Blur("
                            End If
                            ' This motion blur takes its Direction and Strength from
                            ' iIndiceBlur40. It is separate from the Blur call that uses
                            ' iIndiceBlur55.
                            Texto_CSS = Texto_CSS & "Direction=" & MatEstiloVB(NumItem).iIndiceBlur40(0) & ", "
                            Texto_CSS = Texto_CSS & "Strength=" & CStr(MatEstiloVB(NumItem).iIndiceBlur40(1)) & ")"
                        Case 11
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Glow("
                            Else
                                Texto_CSS = Texto_CSS & " Glow("
                            End If
                            ' The glow colour string and iStrenghtGlow are written as Color and
                            ' Strength.
                            Texto_CSS = Texto_CSS & "Color=" & MatEstiloVB(NumItem).sColorGlow & ", "
                            Texto_CSS = Texto_CSS & "Strength=" & CStr(MatEstiloVB(NumItem).iStrenghtGlow) & ")"
                        Case 12
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Light()"
                            Else
                                Texto_CSS = Texto_CSS & " Light"
                            End If
                        Case 13
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Chroma("
                            Else
                                Texto_CSS = Texto_CSS & " Chroma("
                            End If
                            ' sColorChroma is written unquoted as the only argument.
                            Texto_CSS = Texto_CSS & "Color=" & MatEstiloVB(NumItem).sColorChroma & ")"
                        Case 14
                            Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Emboss()"
                        Case 15
                            Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.Engrave()"
                        Case 16
                            If bAplicarIE55 Then
                                Texto_CSS = Texto_CSS & " progid:DXImageTransform.Microsoft.BasicImage(invert=1)"
                            Else
                                Texto_CSS = Texto_CSS & " Invert"
                            End If
                    End Select

                    ' A space is added after every effect except the last. Each effect text also
                    ' starts with a space, so adjacent effects are separated by two spaces. For
                    ' example, effects 0 and 5 without bAplicarIE55 give "filter: FlipH  Gray".
                    If iEfectosAplicados < iNumEfectos Then
                        Texto_CSS = Texto_CSS & " "
                    End If
                End If
            Next
            'FIN BUCLE PARA AÑADIR LOS EFECTOS FILTER
            '*******FIN DEL CODIGO CSS PARA EL USO DE EFECTOS EN NUESTROS ESTILOS

            If iEfectosAplicados <> 0 Then
                ' The filter list is closed only if at least one effect was written, which matches
                ' the condition that opened it.
                Texto_CSS = Texto_CSS & "; "
            End If
        End If

        ' The closing brace is added whichever groups were chosen. The block therefore always ends
        ' with "}" and a CRLF.
        Texto_CSS = Texto_CSS & "}" & vbCrLf

        ' The result is returned by assigning to the function name. It is the only output of the
        ' method.
        Crear_Estilo_CSS = Texto_CSS

    End Function

End Class
