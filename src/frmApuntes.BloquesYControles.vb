' Fills three CSS list controls and inserts HTML snippets into the code editor box txtCodi, and
' also switches editor color schemes and handles preview keys. Most insertion routines follow one
' pattern: call SaveUndoRedo, store the caret and selection in the form-wide fields SelT and SelL,
' replace txtCodi.SelectedText, then place the caret or selection again from those stored values.
' The values must be read before the assignment, because assigning SelectedText collapses the
' selection to the end of the new text. The rounded-box routine gets its snippet back from a modal
' dialog through the shared module field modMain.TAGInsertarIMG. The ruby routines also use that
' field to hold the snippet they insert.
Imports System.ComponentModel
Imports System.Deployment.Application
Imports System.Data
Imports Microsoft.Win32

Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

    'Variables 

#Region "Insrtar Modelo2"

    ''' <summary>
    ''' Property names are added flush left and their values are indented two spaces with a trailing
    ''' " *". The values listed under a property are the ones that belong to it, and empty strings
    ''' act as spacer rows. The whole fill sits in a Try with an empty Catch, so an exception stops
    ''' the fill silently and leaves only the items added so far.
    ''' </summary>
    Private Sub FillM2PageCSS()

        Try

            ' This first entry is flush left like a property name but still ends in " *", so it is
            ' the item preselected below.
            Me.M2PageCSS.Items.Add("@page *")
            Me.M2PageCSS.Items.Add("size")
            Me.M2PageCSS.Items.Add("  auto *")
            Me.M2PageCSS.Items.Add("  portrait *")
            Me.M2PageCSS.Items.Add("  landscape *")
            Me.M2PageCSS.Items.Add("page-break-before")
            Me.M2PageCSS.Items.Add("  avoid *")
            Me.M2PageCSS.Items.Add("  always *")
            Me.M2PageCSS.Items.Add("  auto *")
            Me.M2PageCSS.Items.Add("  left *")
            Me.M2PageCSS.Items.Add("  right *")
            Me.M2PageCSS.Items.Add("page-break-after")
            Me.M2PageCSS.Items.Add("  avoid *")
            Me.M2PageCSS.Items.Add("  always *")
            Me.M2PageCSS.Items.Add("  auto *")
            Me.M2PageCSS.Items.Add("  left *")
            Me.M2PageCSS.Items.Add("  right *")
            Me.M2PageCSS.Items.Add("page-break-inside")
            Me.M2PageCSS.Items.Add("  avoid *")
            Me.M2PageCSS.Items.Add("  auto *")
            Me.M2PageCSS.Items.Add("orphans")
            Me.M2PageCSS.Items.Add("widows")
            Me.M2PageCSS.Items.Add("marks")
            Me.M2PageCSS.Items.Add("  crop *")
            Me.M2PageCSS.Items.Add("  cross *")
            Me.M2PageCSS.Items.Add("  none *")
            ' Two empty rows separate the list from the closing "inherit" value.
            Me.M2PageCSS.Items.Add("")
            Me.M2PageCSS.Items.Add("")
            Me.M2PageCSS.Items.Add("  inherit *")


            ' Index 0 gives the click handler a selected item from the start.
            Me.M2PageCSS.SelectedIndex = 0 'seleccionamos la 1ª opcion

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Passes the selected entry unchanged, leading spaces and asterisk included, to
    ''' InsertaValorM2. For example, "  portrait *" is sent exactly as written. If nothing is
    ''' selected, SelectedItem is Nothing and ToString throws, so the Catch sends the control's
    ''' highlighted text with "*" appended instead.
    ''' </summary>
    Private Sub M2PageCSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M2PageCSS.Click
        Try
            Me.InsertaValorM2(Me.M2PageCSS.SelectedItem.ToString)
        Catch ex As Exception
            InsertaValorM2(Me.M2PageCSS.SelectedText & "*")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the text-layout list with the same layout as the page list: flush-left property names,
    ''' indented " *" values under each, and blank spacer rows, with the first entry preselected.
    ''' </summary>
    Private Sub FillM2TextCSS()

        Try

            Me.M2TextCSS.Items.Add("vertical-align")
            Me.M2TextCSS.Items.Add("  % *")
            Me.M2TextCSS.Items.Add("  px *")
            Me.M2TextCSS.Items.Add("  top *")
            Me.M2TextCSS.Items.Add("  middle *")
            Me.M2TextCSS.Items.Add("  bottom *")
            Me.M2TextCSS.Items.Add("  super *")
            Me.M2TextCSS.Items.Add("  baseline *")
            Me.M2TextCSS.Items.Add("  sub *")
            Me.M2TextCSS.Items.Add("  text-top *")
            Me.M2TextCSS.Items.Add("  text-bottom *")
            Me.M2TextCSS.Items.Add("")
            Me.M2TextCSS.Items.Add("text-align")
            Me.M2TextCSS.Items.Add("  center *")
            Me.M2TextCSS.Items.Add("  left *")
            Me.M2TextCSS.Items.Add("  right *")
            Me.M2TextCSS.Items.Add("  justify *")
            Me.M2TextCSS.Items.Add("text-indent")
            Me.M2TextCSS.Items.Add("  % *")
            Me.M2TextCSS.Items.Add("  px *")
            Me.M2TextCSS.Items.Add("text-decoration")
            Me.M2TextCSS.Items.Add("  none *")
            Me.M2TextCSS.Items.Add("  overline *")
            Me.M2TextCSS.Items.Add("  underline *")
            Me.M2TextCSS.Items.Add("  line-through *")
            Me.M2TextCSS.Items.Add("  blink *")
            Me.M2TextCSS.Items.Add("text-transform")
            Me.M2TextCSS.Items.Add("  uppercase *")
            Me.M2TextCSS.Items.Add("  lowercase *")
            Me.M2TextCSS.Items.Add("  capitalize *")
            Me.M2TextCSS.Items.Add("text-shadow")
            Me.M2TextCSS.Items.Add("  none *")
            Me.M2TextCSS.Items.Add("letter-spacing")
            Me.M2TextCSS.Items.Add("  px *")
            Me.M2TextCSS.Items.Add("word-spacing")
            Me.M2TextCSS.Items.Add("  px *")
            Me.M2TextCSS.Items.Add("line-height")
            Me.M2TextCSS.Items.Add("  % *")
            Me.M2TextCSS.Items.Add("  px *")
            Me.M2TextCSS.Items.Add("white-space")
            Me.M2TextCSS.Items.Add("  normal *")
            Me.M2TextCSS.Items.Add("  pre *")
            Me.M2TextCSS.Items.Add("  nowrap *")
            Me.M2TextCSS.Items.Add("direction")
            Me.M2TextCSS.Items.Add("  ltr *")
            Me.M2TextCSS.Items.Add("  rtl *")
            Me.M2TextCSS.Items.Add("unicode-bidi")
            Me.M2TextCSS.Items.Add("  normal *")
            Me.M2TextCSS.Items.Add("  embed *")
            Me.M2TextCSS.Items.Add("  bidi-override *")
            Me.M2TextCSS.Items.Add("")
            Me.M2TextCSS.Items.Add("  width *")
            Me.M2TextCSS.Items.Add("  height *")
            Me.M2TextCSS.Items.Add("")
            Me.M2TextCSS.Items.Add("")
            Me.M2TextCSS.Items.Add("  inherit *")


            Me.M2TextCSS.SelectedIndex = 0 'seleccionamos la 1ª opcion

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Behaves like the page-list handler: it sends the selected item as is, or, when nothing is
    ''' selected, the highlighted text plus "*".
    ''' </summary>
    Private Sub M2TextCSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M2TextCSS.Click
        Try
            Me.InsertaValorM2(Me.M2TextCSS.SelectedItem.ToString)
        Catch ex As Exception
            InsertaValorM2(Me.M2TextCSS.SelectedText & "*")
        End Try

    End Sub

    ''' <summary>
    ''' Fills the speech list. Several property names placed one after another share the value block
    ''' that follows them. For example, "pause", "pause-before" and "pause-after" are all followed
    ''' by the none to x-strong values.
    ''' </summary>
    Private Sub FillM2SpeechCSS()

        Try

            Me.M2SpeechCSS.Items.Add("voice-volume")
            Me.M2SpeechCSS.Items.Add("  % *")
            Me.M2SpeechCSS.Items.Add("  silent *")
            Me.M2SpeechCSS.Items.Add("  x-soft *")
            Me.M2SpeechCSS.Items.Add("  soft *")
            Me.M2SpeechCSS.Items.Add("  medium *")
            Me.M2SpeechCSS.Items.Add("  loud *")
            Me.M2SpeechCSS.Items.Add("  x-loud *")
            Me.M2SpeechCSS.Items.Add("voice-balance")
            Me.M2SpeechCSS.Items.Add("  left *")
            Me.M2SpeechCSS.Items.Add("  center *")
            Me.M2SpeechCSS.Items.Add("  right *")
            Me.M2SpeechCSS.Items.Add("  medium *")
            Me.M2SpeechCSS.Items.Add("  leftwards *")
            Me.M2SpeechCSS.Items.Add("  rightwards  *")
            Me.M2SpeechCSS.Items.Add("speak")
            Me.M2SpeechCSS.Items.Add("  normal *")
            Me.M2SpeechCSS.Items.Add("  none *")
            Me.M2SpeechCSS.Items.Add("  spell-out *")
            Me.M2SpeechCSS.Items.Add("  literal-punctuation *")
            Me.M2SpeechCSS.Items.Add("  no-punctuation *")
            Me.M2SpeechCSS.Items.Add("pause")
            Me.M2SpeechCSS.Items.Add("pause-before")
            Me.M2SpeechCSS.Items.Add("pause-after")
            Me.M2SpeechCSS.Items.Add("  none *")
            Me.M2SpeechCSS.Items.Add("  x-weak *")
            Me.M2SpeechCSS.Items.Add("  weak *")
            Me.M2SpeechCSS.Items.Add("  medium *")
            Me.M2SpeechCSS.Items.Add("  strong *")
            Me.M2SpeechCSS.Items.Add("  x-strong *")
            Me.M2SpeechCSS.Items.Add("rest")
            Me.M2SpeechCSS.Items.Add("rest-before")
            Me.M2SpeechCSS.Items.Add("rest-after")
            Me.M2SpeechCSS.Items.Add("  none *")
            Me.M2SpeechCSS.Items.Add("  x-weak *")
            Me.M2SpeechCSS.Items.Add("  weak *")
            Me.M2SpeechCSS.Items.Add("  medium *")
            Me.M2SpeechCSS.Items.Add("  strong *")
            Me.M2SpeechCSS.Items.Add("  x-strong *")
            Me.M2SpeechCSS.Items.Add("cue")
            Me.M2SpeechCSS.Items.Add("cue-before")
            Me.M2SpeechCSS.Items.Add("cue-after")
            Me.M2SpeechCSS.Items.Add("  none *")
            ' Offers a url value with an empty quoted argument for the user to fill in.
            Me.M2SpeechCSS.Items.Add("  url(' ') *")
            Me.M2SpeechCSS.Items.Add("  % *")
            Me.M2SpeechCSS.Items.Add("  silent *")
            Me.M2SpeechCSS.Items.Add("  x-soft *")
            Me.M2SpeechCSS.Items.Add("  soft *")
            Me.M2SpeechCSS.Items.Add("  medium *")
            Me.M2SpeechCSS.Items.Add("  loud *")
            Me.M2SpeechCSS.Items.Add("  x-loud *")
            Me.M2SpeechCSS.Items.Add("mark")
            Me.M2SpeechCSS.Items.Add("mark-before")
            Me.M2SpeechCSS.Items.Add("mark-after")
            Me.M2SpeechCSS.Items.Add("")
            Me.M2SpeechCSS.Items.Add("voice-family")
            Me.M2SpeechCSS.Items.Add("voice-rate")
            Me.M2SpeechCSS.Items.Add("  % *")
            Me.M2SpeechCSS.Items.Add("  x-slow *")
            Me.M2SpeechCSS.Items.Add("  slow *")
            Me.M2SpeechCSS.Items.Add("  medium *")
            Me.M2SpeechCSS.Items.Add("  fast *")
            Me.M2SpeechCSS.Items.Add("  x-fast *")
            Me.M2SpeechCSS.Items.Add("  faster *")
            Me.M2SpeechCSS.Items.Add("  slower *")
            Me.M2SpeechCSS.Items.Add("voice-pitch")
            Me.M2SpeechCSS.Items.Add("voice-pitch-range")
            Me.M2SpeechCSS.Items.Add("  % *")
            Me.M2SpeechCSS.Items.Add("  x-low *")
            Me.M2SpeechCSS.Items.Add("  low *")
            Me.M2SpeechCSS.Items.Add("  medium *")
            Me.M2SpeechCSS.Items.Add("  high *")
            Me.M2SpeechCSS.Items.Add("  x-high *")
            Me.M2SpeechCSS.Items.Add("voice-stress")
            Me.M2SpeechCSS.Items.Add("  strong *")
            Me.M2SpeechCSS.Items.Add("  moderate *")
            Me.M2SpeechCSS.Items.Add("  none *")
            Me.M2SpeechCSS.Items.Add("  reduced *")
            Me.M2SpeechCSS.Items.Add("voice-duration")
            Me.M2SpeechCSS.Items.Add("phonemes")
            Me.M2SpeechCSS.Items.Add("content")
            Me.M2SpeechCSS.Items.Add("")
            Me.M2SpeechCSS.Items.Add("")
            Me.M2SpeechCSS.Items.Add("  inherit *")


            Me.M2SpeechCSS.SelectedIndex = 0 'seleccionamos la 1ª opcion

        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same select-or-fallback logic as the other two CSS list handlers.
    ''' </summary>
    Private Sub M2SpeechCSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M2SpeechCSS.Click
        Try
            Me.InsertaValorM2(Me.M2SpeechCSS.SelectedItem.ToString)
        Catch ex As Exception
            InsertaValorM2(Me.M2SpeechCSS.SelectedText & "*")
        End Try
    End Sub


    '******************************************************************************************************************************************
    'Insertar un bloque de HTML solo visible en modo accesible, se hace el salto de línea
    '******************************************************************************************************************************************
    Private Sub InsertarBloqueSoloVisibleModoAccesible()
        ' Wraps the current selection in a span whose display value is the literal token
        ' $showwhenacc$. The opening tag is preceded by a resource text line, and the closing tag
        ' is followed by a second resource text line.
        Dim TAGI1 As String = ""

        Try

            ' SaveUndoRedo runs both before and after the edit, around the single SelectedText
            ' assignment.
            SaveUndoRedo()

            ' The "" & "<" concatenation still produces an ordinary "<span" tag.
            TAGI1 = "" & "<" & "span style=""display: $showwhenacc$;"">" & vbCrLf

            TAGI1 = vbCrLf & My.Resources.Resources.Texte170 & vbCrLf & TAGI1

            ' Selection start and length must be captured here, because the assignment on the next
            ' step replaces the selection and moves the caret.
            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            ' The current SelectedText is read inside this expression before it is replaced, so
            ' the wrapped text keeps its original content.
            txtCodi.SelectedText = TAGI1 & txtCodi.SelectedText & vbCrLf & "" & "<" & "/span" & ">" & vbCrLf & My.Resources.Resources.Texte249 & vbCrLf
            ' Len(TAGI1) reaches the first character of the wrapped text, and subtracting 3 steps
            ' back over the trailing CR, LF and ">". For example, with SelT = 100 and a
            ' 60-character TAGI1, the new start is 157, which is the ">" of the opening tag. The
            ' length stays SelL.
            txtCodi.SelectionStart = SelT + Len(TAGI1) - 3
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

    '******************************************************************************************************************************************
    'Insertar un bloque de HTML NO visible en modo accesible, se hace el salto de línea
    '******************************************************************************************************************************************
    Private Sub InsertarBloqueNOVisibleModoAccesible()
        ' Does the same as the show-when-accessible routine, but the display token is
        ' $hidewhenacc$ and the two surrounding resource lines are different ones.
        Dim TAGI1 As String = ""

        Try

            SaveUndoRedo()

            TAGI1 = "" & "<" & "span style=""display: $hidewhenacc$;"">" & vbCrLf

            TAGI1 = vbCrLf & My.Resources.Resources.Texte171 & vbCrLf & TAGI1

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = TAGI1 & txtCodi.SelectedText & vbCrLf & "" & "<" & "/span" & ">" & vbCrLf & My.Resources.Resources.Texte250 & vbCrLf
            ' Uses the same -3 offset as in the other span routines, so the restored selection
            ' starts at the ">" that ends the opening tag.
            txtCodi.SelectionStart = SelT + Len(TAGI1) - 3
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

    '******************************************************************************************************************************************
    'Insertar un bloque de HTML solo visible en modo totalblind, se hace el salto de línea
    '******************************************************************************************************************************************
    Private Sub InsertarBloqueSoloVisibleTotalBlind()
        ' Same wrapping pattern, but the display token is $showwhentotalblind$ and the surrounding
        ' lines come from their own resource entries.
        Dim TAGI1 As String = ""

        Try

            SaveUndoRedo()

            TAGI1 = "" & "<" & "span style=""display: $showwhentotalblind$;"">" & vbCrLf

            TAGI1 = vbCrLf & My.Resources.Resources.Texte259 & vbCrLf & TAGI1

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = TAGI1 & txtCodi.SelectedText & vbCrLf & "" & "<" & "/span" & ">" & vbCrLf & My.Resources.Resources.Texte260 & vbCrLf
            txtCodi.SelectionStart = SelT + Len(TAGI1) - 3
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

    '******************************************************************************************************************************************
    'Insertar un bloque de HTML NO visible en modo totalblind, se hace el salto de línea
    '******************************************************************************************************************************************
    Private Sub InsertarBloqueNOVisibleTotalBlind()
        ' Same wrapping pattern, but the display token is $hidewhentotalblind$ and the surrounding
        ' lines come from their own resource entries.
        Dim TAGI1 As String = ""

        Try

            SaveUndoRedo()

            TAGI1 = "" & "<" & "span style=""display: $hidewhentotalblind$;"">" & vbCrLf

            TAGI1 = vbCrLf & My.Resources.Resources.Texte257 & vbCrLf & TAGI1

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = TAGI1 & txtCodi.SelectedText & vbCrLf & "" & "<" & "/span" & ">" & vbCrLf & My.Resources.Resources.Texte258 & vbCrLf
            txtCodi.SelectionStart = SelT + Len(TAGI1) - 3
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

#End Region

    ' Defineix i canvia el tamany de la font de l'editor 
    Private Sub BigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BigToolStripMenuItem.Click
        ' Delegates the font-size change to FuenteBig.
        FuenteBig()
    End Sub

    Private Sub SmallToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallToolStripMenuItem1.Click
        ' Delegates the font-size change to FuenteSmall.
        FuenteSmall()
    End Sub

#Region "Colores del Escitorio"
    '****************************************************************************************************
    'Poner colores por defecto en el EDITOR 
    '****************************************************************************************************
    Private Sub ColorsperDefecte()

        ' Sets a white background, black text, blue tags and red attributes. Each color is stored
        ' twice, once in the plain field and once in the ACC field. Each is also copied to the
        ' ForeColor of its menu item, so the menu shows the active color.
        Try

            Me.txtCodi.BackColor = Color.White
            ColorFontEditor = Color.Black
            ColorFontEditorACC = Color.Black
            ColorDeLaFuenteDelEditorToolStripMenuItem.ForeColor = Color.Black

            XColorTAG = Color.Blue
            XColorTAGACC = Color.Blue
            ColorDeLosTAGsToolStripMenuItem.ForeColor = Color.Blue

            XColorAttTAG = Color.Red
            XColorAttTAGACC = Color.Red
            ColorDeLosAtributosDeLosTAGsToolStripMenuItem.ForeColor = Color.Red

            ' Engega_Color_Tags is called last, after every color field has been assigned.
            Engega_Color_Tags()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets the dark scheme: black background, white text and yellow tags. Attribute red is the
    ''' same as in the default scheme. It ends with the same Engega_Color_Tags call.
    ''' </summary>
    Private Sub ColorsenNegatiu()
        Try

            Me.txtCodi.BackColor = Color.Black
            ColorFontEditor = Color.White
            ColorFontEditorACC = Color.White
            ColorDeLaFuenteDelEditorToolStripMenuItem.ForeColor = Color.White

            XColorTAG = Color.Yellow
            XColorTAGACC = Color.Yellow
            ColorDeLosTAGsToolStripMenuItem.ForeColor = Color.Yellow

            XColorAttTAG = Color.Red
            XColorAttTAGACC = Color.Red
            ColorDeLosAtributosDeLosTAGsToolStripMenuItem.ForeColor = Color.Red

            Engega_Color_Tags()

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ColoresEnNegativoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColoresEnNegativoToolStripMenuItem.Click
        ColorsenNegatiu()
    End Sub

    Private Sub ColoresPorDefectoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColoresPorDefectoToolStripMenuItem.Click
        ColorsperDefecte()
    End Sub

#End Region


    '*********************************************************************************************
    ' Serveix per passar, a la vista preliminar si es polsa F5 
    '*********************************************************************************************
    Private Sub webCodi_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles webCodi.PreviewKeyDown

        ' Three separate If checks on a single KeyCode. F5 runs Visualitza, F7 puts focus on the
        ' preview, and F8 puts focus on the code box.
        Try

            If e.KeyCode = Keys.F5 Then
                Visualitza()
            End If

            If e.KeyCode = Keys.F7 Then
                ' Focus and Select are both called, and only when the preview does not already
                ' have focus.
                If Not webCodi.Focused Then
                    webCodi.Focus()
                    webCodi.Select()
                End If
            End If

            If e.KeyCode = Keys.F8 Then
                If Not txtCodi.Focused Then
                    txtCodi.Focus()
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "CAJA REDONDEADA"
    Private Sub CajaRedondeadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CajaRedondeadaToolStripMenuItem.Click
        InsertarCajaRedondeada()
    End Sub

    ''' <summary>
    ''' Clears the shared field, opens the rounded-box dialog modally and disposes it afterwards.
    ''' Anything left in modMain.TAGInsertarIMG is then inserted. If the field is still empty, the
    ''' text is not touched.
    ''' </summary>
    Private Sub InsertarCajaRedondeada()

        Dim N_asterisc As Integer = 0
        Dim Nom As String = ""

        Try
            modMain.TAGInsertarIMG = ""

            frmCajaRedondeada.StartPosition = Windows.Forms.FormStartPosition.CenterParent
            frmCajaRedondeada.ShowDialog(Me)
            frmCajaRedondeada.Dispose()

        Catch ex As Exception
        End Try

        ' This second Try is separate from the first, so an exception while showing the dialog
        ' does not skip this check.
        Try

            If modMain.TAGInsertarIMG <> "" Then

                ' Counts up from 1 until ".cajaroundN" no longer appears in the editor text, using
                ' a case-insensitive comparison. InStr returns 0 when the name is not found. For
                ' example, if ".cajaround1" and ".cajaround2" are present, Nom becomes
                ' "cajaround3". The loop also ends at 100, even if that name is already taken.
                Do

                    N_asterisc += 1

                    Nom = "cajaround" & CStr(N_asterisc)

                Loop Until (InStr(txtCodi.Text, "." & Nom, CompareMethod.Text) <= 0) Or (N_asterisc >= 100)

                ' Every "cdNomClase" in the returned snippet is replaced with the chosen unique
                ' class name.
                modMain.TAGInsertarIMG = Replace(modMain.TAGInsertarIMG, "cdNomClase", Nom)

                SaveUndoRedo()

                SelT = txtCodi.SelectionStart
                SelL = txtCodi.SelectionLength           'Longitud en caracteres+CR

                txtCodi.SelectedText = modMain.TAGInsertarIMG

                ' The caret returns to the start of the inserted snippet, with nothing selected.
                txtCodi.SelectionStart = SelT
                txtCodi.SelectionLength = 0

                SaveUndoRedo()
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Only moves keyboard focus to the code editor, and ignores any error.
    ''' </summary>
    Private Sub ActivarLaVentanaEdiciónDeCódigoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            txtCodi.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only moves keyboard focus to the preview browser, and ignores any error.
    ''' </summary>
    Private Sub ActivarLaVentanaDeVistaPreliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            webCodi.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the help address from URLHomeAppWEBPage. The accessible page is used whenever
    ''' VersioAccesible is not 0. Passing True to Navigate opens the page in a new window instead of
    ''' inside the preview.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem.Click
        Try
            If modMain.VersioAccesible = 0 Then
                webCodi.Navigate(URLHomeAppWEBPage & "help_editorap.htm", True)
            Else
                webCodi.Navigate(URLHomeAppWEBPage & "help_editorapacc.htm", True)
            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Delegates to Indexado and swallows any exception it throws.
    ''' </summary>
    Private Sub BlockquoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockquoteToolStripMenuItem.Click
        Try
            Indexado()
        Catch ex As Exception
        End Try
    End Sub

#Region "RUBY TEXT"

    ''' <summary>
    ''' Inserts the ruby snippet right after the selected text, which is kept. The caret then lands
    ''' after the snippet. The snippet is 35 characters, so with SelT = 10 and SelL = 4 the caret
    ''' ends at 49.
    ''' </summary>
    Private Sub InsertarRubyTextIE()

        Try

            modMain.TAGInsertarIMG = "" & "<" & "ruby>Base text<rt>Ruby text</ruby>"

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength           'Longitud en caracteres+CR

            txtCodi.SelectedText = txtCodi.SelectedText & modMain.TAGInsertarIMG

            txtCodi.SelectionStart = SelT + SelL + Len(modMain.TAGInsertarIMG)
            txtCodi.SelectionLength = 0

            SaveUndoRedo()

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Uses the same placement as the other ruby routine, but the snippet has explicit rb, rt and
    ''' closing tags and is 49 characters long. With SelT = 10 and SelL = 4 the caret ends at 63.
    ''' </summary>
    Private Sub InsertarRubyTextW3C()

        Try

            modMain.TAGInsertarIMG = "" & "<" & "ruby><rb>Base text<" & "/rb><rt>Ruby text<" & "/rt><" & "/ruby>"

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength           'Longitud en caracteres+CR

            txtCodi.SelectedText = txtCodi.SelectedText & modMain.TAGInsertarIMG

            txtCodi.SelectionStart = SelT + SelL + Len(modMain.TAGInsertarIMG)
            txtCodi.SelectionLength = 0

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

#End Region

    '*****************************************************************************************
    'INSERT THE HTML TAGS ABREVIATURA <abbr></abbr> 
    '*****************************************************************************************
    Private Sub Abreviatura()

        ' Wraps the selection in an abbr tag with an empty title and selects the original text
        ' again. The opening tag is 15 characters, so with SelT = 20 the selection restarts at 35
        ' with its old length. With no selection, the caret sits between the tags.
        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "" & "<" & "abbr title=''" & ">" & txtCodi.SelectedText & "" & "<" & "/abbr" & ">"
            txtCodi.SelectionStart = SelT + Len("" & "<" & "abbr title=''" & ">")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************************************************
    'INSERT THE HTML TAGS  <acronym></acronym> 
    '****************************************************************************************************
    Private Sub Acronimo()
        ' Uses the same wrap-and-reselect logic as the abbr routine, but the opening acronym tag
        ' is 18 characters, which is the offset added to SelT.
        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "" & "<" & "acronym title=''" & ">" & txtCodi.SelectedText & "" & "<" & "/acronym" & ">"
            txtCodi.SelectionStart = SelT + Len("" & "<" & "acronym title=''" & ">")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************************************************
    'Insert HTML tags <label for="" accesskey=""></label>
    '****************************************************************************************************
    Private Sub InsertLabel()
        ' Chr(34) writes the double quotes for the empty for and accesskey attributes. The opening
        ' tag is 27 characters, so the wrapped text is selected again from SelT + 27 with its old
        ' length.
        Try

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = "" & "<" & "label for=" & Chr(34) & Chr(34) & " accesskey=" & Chr(34) & Chr(34) & ">" & txtCodi.SelectedText & "" & "<" & "/label" & ">"
            txtCodi.SelectionStart = SelT + Len("" & "<" & "label for=" & Chr(34) & Chr(34) & " accesskey=" & Chr(34) & Chr(34) & ">")
            txtCodi.SelectionLength = SelL

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************************************************
    'Insert HTML tags <input type button value="button">
    '****************************************************************************************************
    Private Sub InsertInputButton()
        ' The selected text, or "Hola" when nothing is selected, is used both as the button value
        ' and as the alert message. The selection itself is then replaced by the tag, and the
        ' caret is placed after it.
        Dim Text1 As String = ""
        Dim TAG As String

        Try


            If txtCodi.SelectedText <> "" Then
                Text1 = txtCodi.SelectedText
            Else
                Text1 = "Hola"
            End If

            TAG = "" & "<input type=" & Chr(34) & "button" & Chr(34) & " id=" & Chr(34) & Chr(34) & " value=" & Chr(34) & Text1 & Chr(34) & " onclick=" & Chr(34) & "alert('" & Text1 & "')" & Chr(34) & ">"

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = TAG
            txtCodi.SelectionStart = SelT + Len(TAG)
            txtCodi.SelectionLength = 0

            SaveUndoRedo()
        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************************************************
    'Insert HTML tags <input type checkbox value="checkbox">
    '****************************************************************************************************
    Private Sub InsertCheckBox()
        ' The selected text, or "Hola", appears only inside the onclick alert. The selection is
        ' replaced by a checkbox that starts checked, and the caret ends after the tag.
        Dim Text1 As String = ""
        Dim TAG As String

        Try

            If txtCodi.SelectedText <> "" Then
                Text1 = txtCodi.SelectedText
            Else
                Text1 = "Hola"
            End If

            TAG = "" & "<input type=" & Chr(34) & "checkbox" & Chr(34) & " id=" & Chr(34) & Chr(34) & " onclick=" & Chr(34) & "alert('" & Text1 & "')" & Chr(34) & " CHECKED>"

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = TAG
            txtCodi.SelectionStart = SelT + Len(TAG)
            txtCodi.SelectionLength = 0

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

    '****************************************************************************************************
    'Insert HTML tags <input type radio name="radio1">
    '****************************************************************************************************
    Private Sub InsertRadio()
        ' Whatever is selected is replaced without being used. The name is always "radio1", so
        ' radios inserted by this routine all join the same group, and each one starts checked.
        Dim TAG As String

        Try

            TAG = "" & "<input type=" & Chr(34) & "radio" & Chr(34) & " id=" & Chr(34) & Chr(34) & " name=" & Chr(34) & "radio1" & Chr(34) & " CHECKED>"

            SaveUndoRedo()

            SelT = txtCodi.SelectionStart
            SelL = txtCodi.SelectionLength

            txtCodi.SelectedText = TAG
            txtCodi.SelectionStart = SelT + Len(TAG)
            txtCodi.SelectionLength = 0

            SaveUndoRedo()

        Catch ex As Exception
        End Try
    End Sub

End Class
