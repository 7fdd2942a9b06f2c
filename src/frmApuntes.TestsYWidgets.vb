Partial Public Class frmApuntes
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripComboBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStripComboBox1.MouseDown
        Try
            ' Only a right click acts. SelectedIndex is zero-based and LletraGregaHTML receives it
            ' one-based: the third entry (index 2) is passed as 3, and with no selection (-1) it
            ' receives 0.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' ****************************************************
                ' * S'ha pulsat el botó dret                      ****
                ' * Canviar el tipus de lletra seleccionada en grec***
                ' ****************************************************
                Call LletraGregaHTML(ToolStripComboBox1.SelectedIndex + 1, 1)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ' *********************************************************
    ' * 2018 - Nou Sistema de Planificació d'Examen aleatori***
    ' *********************************************************
    Private Sub AddProblemasSuplementarios()
        Try
            ' frmAddUserProblem is used through its default instance, so it is shown modally over
            ' this form and then disposed; the next use gets a fresh instance with no leftover
            ' state.
            frmAddUserProblem.StartPosition = FormStartPosition.CenterParent
            frmAddUserProblem.ShowDialog(Me)

            frmAddUserProblem.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ' **********************************************************
    ' * Guarda l'arxiu WEB en format HTML                   ****
    ' **********************************************************
    Private Sub Guarda_WEBApuntes()
        Try
            ' The page is copied through a temporary file: webCodi is pointed at the file so the
            ' browser's Save As dialog saves that content, and the original text is put back
            ' afterwards.
            Dim textArxiu As String = "saveap.htm"
            Dim txtResu As String
            Dim Writer As System.IO.StreamWriter

            ' The current document text is kept here because Navigate replaces what webCodi shows;
            ' it is assigned back after the dialog closes.
            txtResu = webCodi.DocumentText
            Try
                ' The second argument False overwrites any earlier saveap.htm in DirectoriTemp
                ' rather than appending to it.
                Writer = My.Computer.FileSystem.OpenTextFileWriter(DirectoriTemp & textArxiu, False)
                ' Write given information.
                Writer.Write(webCodi.DocumentText)
                Writer.Flush()
                Writer.Close()
            Catch
                ' If the temporary file cannot be written, the Save As dialog is still offered on
                ' the document as it stands, and the navigate, restore and delete steps are
                ' skipped.
                webCodi.ShowSaveAsDialog()
                Exit Sub
            End Try

            webCodi.Navigate(DirectoriTemp & textArxiu)
            webCodi.ShowSaveAsDialog()
            webCodi.DocumentText = txtResu

            ' The temporary copy is removed once the dialog has returned and the text has been
            ' restored; a failure here is swallowed by the outer Catch.
            My.Computer.FileSystem.DeleteFile(DirectoriTemp & textArxiu)
        Catch
        End Try
    End Sub

    ' ************************************************************************
    ' * Captura per saber quan es pulsa el botó de Guardar el fitxer WEB   ***
    ' ************************************************************************
    Private Sub GuardarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GuardarToolStripMenuItem.Click
        ' ******************************************************************
        ' * Versió 2.60   Febrer 2010
        ' ******************************************************************
        Call Guarda_WEBApuntes()
    End Sub

    ' ************************************************************************************
    ' * Insereix el codi de l'equació segons l'opció triada del menú                   **
    ' ************************************************************************************
    Private Sub InsertarEcuacionHTML(Index As Integer)
        ' ************************************************************
        ' * Versió 3.90N - 07-02-2015                               **
        ' ************************************************************
        Dim textCodi As String = ""
        ' Despla and idCodi are not used in this method.
        Dim Despla As Integer = 0
        Dim idCodi As String = ""
        Try
            ' Menu indices 1 to 4 map to configuration entries 8, 9, 10 and 12. Any other index
            ' leaves textCodi empty, so nothing is inserted and no undo state is saved.
            Select Case Index
                Case 1
                    textCodi = GetConfigOtros(8)
                Case 2
                    textCodi = GetConfigOtros(9)
                Case 3
                    textCodi = GetConfigOtros(10)
                Case 4
                    textCodi = GetConfigOtros(12)
            End Select
            ' ******************************************************
            If textCodi <> "" Then
                SaveUndoRedo()
                Me.SelT = txtCodi.SelectionStart
                Me.SelL = txtCodi.SelectionLength
                ' Assigning SelectedText replaces the current selection with the equation code, so
                ' any selected text is lost, unlike the test inserters, which keep it.
                txtCodi.SelectedText = textCodi   ' Insereix el text al compo rich-text
                ' The caret goes back to where the insertion began, before the inserted code
                ' rather than after it.
                txtCodi.SelectionStart = Me.SelT
                txtCodi.SelectionLength = 0
                SaveUndoRedo()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The four equation menu items pass fixed indices 1 to 4, which InsertarEcuacionHTML maps to
    ''' its configuration entries.
    ''' </summary>
    Private Sub NormalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NormalToolStripMenuItem.Click
        Call InsertarEcuacionHTML(1)
    End Sub
    Private Sub CompletasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompletasToolStripMenuItem.Click
        Call InsertarEcuacionHTML(2)
    End Sub
    Private Sub SubceroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubceroToolStripMenuItem.Click
        Call InsertarEcuacionHTML(3)
    End Sub
    Private Sub VectorialesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VectorialesToolStripMenuItem.Click
        Call InsertarEcuacionHTML(4)
    End Sub
    ' **********************************
    ' * Configurar la pàgina a imprimir
    ' **********************************
    Private Sub ConfigurarPáginaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarPáginaToolStripMenuItem.Click
        Try
            ' The page setup, print preview and print dialogs all act on the document currently
            ' loaded in webCodi.
            webCodi.ShowPageSetupDialog()
        Catch ex As Exception
        End Try
    End Sub
    ' *************************************************
    ' * Vista prèvia del apunts HTML  - 2014
    ' *************************************************
    Private Sub VistaPreliminarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreliminarToolStripMenuItem1.Click
        Try
            webCodi.ShowPrintPreviewDialog()
        Catch ex As Exception
        End Try
    End Sub
    ' **************************************************
    ' * Imprimeix la pàgina WEB en format HTML       ***
    ' **************************************************
    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        Try
            webCodi.ShowPrintDialog()
        Catch ex As Exception
        End Try
    End Sub
    ' ************************************
    ' * Insereix el codi de l'opció test
    ' ************************************
    Private Sub InsertarCodigoTests(ByVal Index As Integer)
        ' ***************************************************************
        ' * Versió 2.50  Gener 2010
        ' ***************************************************************
        ' * Gener de 2018 - Nou Pla de Planificació d'examen aleatori. **
        ' ***************************************************************
        Dim textCodi As String = ""
        Dim Despla As Integer = 0
        ' The starting value is overwritten by Generate_Random_Id before it is used.
        Dim idCodi As String = "1234"
        Try
            idCodi = Generate_Random_Id()

            ' Index selects the template in the CodigoTests configuration field; every occurrence
            ' of idXX in it becomes the random id, so the pieces of one snippet share an id while
            ' separate insertions get different ones.
            textCodi = GetCampoMemodeConfig(Index, "CodigoTests")
            textCodi = Replace(textCodi, "idXX", idCodi)
            SaveUndoRedo()
            Me.SelT = txtCodi.SelectionStart
            Me.SelL = txtCodi.SelectionLength
            ' The selected text is written back before the snippet, so the selection is kept and
            ' the snippet plus a line break follows it.
            txtCodi.SelectedText = txtCodi.SelectedText + textCodi + vbCrLf
            ' Despla is how many characters before the end of the snippet the caret should land,
            ' chosen per template. An index outside 1 to 9 leaves it at 0, and the caret goes to
            ' the end of the snippet.
            Select Case Index
                Case 1
                    Despla = 5
                Case 2
                    Despla = 6
                Case 3
                    Despla = 5
                Case 4
                    Despla = 5
                Case 5
                    Despla = 15
                Case 6
                    Despla = 1
                Case 7, 8
                    Despla = 3
                Case 9
                    Despla = 2
            End Select
            ' The end of the snippet is SelT + SelL + Len(textCodi). For example, with a selection
            ' starting at 10, length 4, a 120-character snippet and Index 5 (Despla 15), the caret
            ' goes to 10 + 4 + 120 - 15 = 119. The trailing vbCrLf is not counted.
            txtCodi.SelectionStart = Me.SelT + Me.SelL + Len(textCodi) - Despla
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds a four-character id from the 36 characters 0-9 and a-z, giving 36^4 = 1,679,616
    ''' possible values. Ids are random and can repeat.
    ''' </summary>
    Private Function Generate_Random_Id() As String
        Dim idCode As String = ""
        ' Creació d'un array
        Dim llistaLletres(35) As String
        llistaLletres(0) = "0" : llistaLletres(1) = "1" : llistaLletres(2) = "2" : llistaLletres(3) = "3" : llistaLletres(4) = "4"
        llistaLletres(5) = "5" : llistaLletres(6) = "6" : llistaLletres(7) = "7" : llistaLletres(8) = "8" : llistaLletres(9) = "9"
        llistaLletres(10) = "a" : llistaLletres(11) = "b" : llistaLletres(12) = "c" : llistaLletres(13) = "d" : llistaLletres(14) = "e"
        llistaLletres(15) = "f" : llistaLletres(16) = "g" : llistaLletres(17) = "h" : llistaLletres(18) = "i" : llistaLletres(19) = "j"
        llistaLletres(20) = "k" : llistaLletres(21) = "l" : llistaLletres(22) = "m" : llistaLletres(23) = "n" : llistaLletres(24) = "o"
        llistaLletres(25) = "p" : llistaLletres(26) = "q" : llistaLletres(27) = "r" : llistaLletres(28) = "s" : llistaLletres(29) = "t"
        llistaLletres(30) = "u" : llistaLletres(31) = "v" : llistaLletres(32) = "w" : llistaLletres(33) = "x" : llistaLletres(34) = "y"
        llistaLletres(35) = "z"

        Dim i As Integer
        Dim j As Integer = 4
        ' n1 is the upper bound 35, so n1 + 1 = 36 is the number of characters to pick from.
        Dim n1 As Integer = llistaLletres.GetUpperBound(0)
        Dim n2 As Integer = 0
        Dim valor As Integer = 0

        Try
            ' Randomize with no argument seeds Rnd from the system timer, so each call starts a
            ' new sequence.
            Randomize()    ' Inicialitzar la llavor amb l'hora.

            For i = 1 To j
                ' Rnd returns values from 0 up to but not including 1, so valor ranges from 1 to
                ' 36 and valor - 1 is always a valid index. For example, Rnd = 0.5 gives Int(18) +
                ' 1 = 19, index 18, which is "i".
                valor = Int((n1 + 1) * Rnd) + 1
                idCode += llistaLletres(valor - 1)
            Next i
        Catch ex As Exception
            ' __no es mostra l'error
        End Try

        Return idCode
    End Function
    ''' <summary>
    ''' The four Opciones items insert test templates 1 to 4. The other template indices are reached
    ''' only through other callers, if any.
    ''' </summary>
    Private Sub OpcionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpcionesToolStripMenuItem.Click
        Call InsertarCodigoTests(1)
    End Sub
    Private Sub OpcionesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OpcionesToolStripMenuItem1.Click
        Call InsertarCodigoTests(2)
    End Sub
    Private Sub OpcionesToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles OpcionesToolStripMenuItem2.Click
        Call InsertarCodigoTests(3)
    End Sub
    Private Sub OpcionesToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles OpcionesToolStripMenuItem3.Click
        Call InsertarCodigoTests(4)
    End Sub
    Private Sub TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestVariasPreguntasConRespuestaÚnicaToolStripMenuItem.Click
        ' Index 0 falls into the Case Else branch of InsertarCodigoTestVarPregRespUni and uses
        ' templates 5 and 6.
        Call InsertarCodigoTestVarPregRespUni(0)
    End Sub
    Private Sub InsertarCodigoTestVarPregRespUni(Index As Integer)
        '    * Gener de 2018 - Nou Pla de Planificació d'examen aleatori. **

        Dim textCodi As String = ""
        Dim textCodi1 As String = ""
        Dim textCodi2 As String = ""
        Dim textCodi3 As String = ""
        Dim contP As Integer = 1
        ' maxP caps the number of questions at 20 and is also passed into the prompt text.
        Dim maxP As Integer = 20
        Dim Despla As Integer = 0
        Dim idCodi As String = "1234"
        Dim i As Integer
        Try
            ' The string from InputBox is converted to Integer on assignment. Cancel returns an
            ' empty string and non-numeric text cannot be converted, so both raise an exception
            ' that the Catch swallows, and nothing is inserted.
            contP = InputBox(String.Format(My.Resources.Texte299, maxP), My.Resources.Texte300, "2")
            ' The count is clamped to 1 to 20: typing 50 gives 20 and typing 0 or a negative
            ' number gives 1.
            If contP > maxP Then contP = maxP
            If contP < 1 Then contP = 1

            idCodi = Generate_Random_Id()

            ' Index 1 uses templates 7 and 8, Index 2 uses 9 and 10, and anything else, including
            ' the menu's 0, uses 5 and 6. The first template of each pair wraps the second, which
            ' is repeated once per question.
            Select Case Index
                Case 1
                    textCodi1 = GetCampoMemodeConfig(7, "CodigoTests")
                    textCodi2 = GetCampoMemodeConfig(8, "CodigoTests")
                Case 2
                    textCodi1 = GetCampoMemodeConfig(9, "CodigoTests")
                    textCodi2 = GetCampoMemodeConfig(10, "CodigoTests")
                Case Else
                    textCodi1 = GetCampoMemodeConfig(5, "CodigoTests")
                    textCodi2 = GetCampoMemodeConfig(6, "CodigoTests")
            End Select

            ' Each pass appends a fresh copy of the question block and then replaces every $numP$
            ' in the accumulated text. Earlier copies have already lost their placeholder, so only
            ' the new copy takes the number. With 3 questions the blocks are numbered 1, 2 and 3.
            For i = 1 To contP
                textCodi3 = textCodi3 + textCodi2
                textCodi3 = Replace(textCodi3, "$numP$", i)
            Next i

            ' *******************************
            ' * GRABAR EL ARXIU EN MEMORIA  1
            ' * ****************************
            textCodi1 = Replace(textCodi1, "$codigo_pregunta$", textCodi3)
            ' The question blocks are inserted first, and their $numP$ placeholders are already
            ' filled, so this replacement touches only the wrapper's own $numP$ and sets it to the
            ' total count (3 in the example).
            textCodi1 = Replace(textCodi1, "$numP$", contP)

            ' Only the exact text IdXXX is replaced, so every element of the snippet shares the
            ' same random id.
            textCodi = Replace(textCodi1, "IdXXX", idCodi)

            SaveUndoRedo()
            Me.SelT = txtCodi.SelectionStart
            Me.SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText + textCodi + vbCrLf
            ' Unlike InsertarCodigoTests, there is no offset: the caret lands just after the
            ' inserted code, before the added line break.
            txtCodi.SelectionStart = Me.SelT + Me.SelL + Len(textCodi)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub InsertarCodigoTestPresentacion(ByVal Index As Integer)
        '    * Gener de 2018 - Nou Pla de Planificació d'examen aleatori. **

        Dim textCodi As String = ""
        Dim textCodi1 As String = ""
        Dim textCodi2 As String = ""
        Dim textCodi3 As String = ""
        Dim contP As Integer = 1
        Dim maxP As Integer = 100
        Dim Despla As Integer = 0
        Dim idCodi As String = "1234"
        Try
            Dim i As Integer

            ' As with the other count prompts, an empty or non-numeric answer throws, and the
            ' Catch drops the command. The upper limit here is 100.
            contP = InputBox(String.Format(My.Resources.Texte328, maxP), My.Resources.Texte300, "2")
            If contP > maxP Then contP = maxP
            ' Index 0, the only value passed from this form's menu, needs at least 2 items; other
            ' indices need at least 1.
            Select Case Index
                Case 0
                    If contP < 2 Then contP = 2
                Case Else
                    If contP < 1 Then contP = 1
            End Select

            idCodi = Generate_Random_Id()

            ' Both branches read templates 11 and 12, so Index changes only the minimum count and
            ' the numbering below.
            Select Case Index
                Case 0
                    textCodi1 = GetCampoMemodeConfig(11, "CodigoTests")
                    textCodi2 = GetCampoMemodeConfig(12, "CodigoTests")
                Case Else
                    textCodi1 = GetCampoMemodeConfig(11, "CodigoTests")
                    textCodi2 = GetCampoMemodeConfig(12, "CodigoTests")
            End Select
            Select Case Index
                Case 0
                    ' For Index 0 the repeated blocks are numbered from 2: with a count of 4 the
                    ' blocks carry 2, 3 and 4, and the wrapper's $numP$ becomes 4.
                    For i = 2 To contP
                        textCodi3 = textCodi3 + textCodi2
                        textCodi3 = Replace(textCodi3, "$numP$", i)
                    Next i
                Case Else
                    For i = 1 To contP
                        ' Other indices number the blocks from 1 and put two line breaks after
                        ' each one.
                        textCodi3 = textCodi3 + textCodi2 + vbCrLf + vbCrLf
                        textCodi3 = Replace(textCodi3, "$numP$", i)
                    Next i
            End Select
            ' ************************************
            ' * GRABAR EL CODI JAVASCRIPT EN MEMORIA   1
            ' * *******************************
            textCodi1 = Replace(textCodi1, "$codigo_pregunta$", textCodi3)
            textCodi1 = Replace(textCodi1, "$numP$", contP)

            textCodi = Replace(textCodi1, "IdXXX", idCodi)

            SaveUndoRedo()
            Me.SelT = txtCodi.SelectionStart
            Me.SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText + textCodi + vbCrLf
            txtCodi.SelectionStart = Me.SelT + Me.SelL + Len(textCodi)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub InsertarCodigoTestCuadroTexto(Index As Integer)
        ' ************************************************************
        ' * Versió 2.60  - Febrer 2010                             ***
        ' * Insereix el codi Test de cuadre de text                ***
        ' ************************************************************
        ' *4 de gener de 2019 - Nou Cool Test
        ' *******************************************************

        Dim textCodi1 As String = ""
        Dim textCodi2 As String = ""
        Dim Despla As Integer = 0
        Dim namePregunta As String = ""
        Dim idCodi As String = "1234"
        Try
            Select Case Index
                Case 1
                    ' Index 1 prompts with resource Texte330, and any other index with Texte329.
                    ' namePregunta is still empty when it is formatted into the prompt.
                    namePregunta = InputBox(String.Format(My.Resources.Texte330, namePregunta), My.Resources.Texte300, "")
                Case Else
                    namePregunta = InputBox(String.Format(My.Resources.Texte329, namePregunta), My.Resources.Texte300, "")
            End Select
            ' Cancel or an empty answer ends the command before any id is generated or any change
            ' is made.
            If (namePregunta = "") Then Exit Sub
            idCodi = Generate_Random_Id()
            Select Case Index
                Case 1
                    ' Index 1 uses template 14 and other indices use template 13. The typed name
                    ' takes the place of every $numP$ instead of a number.
                    textCodi2 = GetCampoMemodeConfig(14, "CodigoTests")
                Case Else
                    textCodi2 = GetCampoMemodeConfig(13, "CodigoTests")
            End Select
            textCodi2 = Replace(textCodi2, "$numP$", namePregunta)

            ' ********************************************
            ' * GRABAR EL CODI JAVASCRIPT EN MEMORIA  2
            ' * *******************************************
            textCodi1 = Replace(textCodi2, "IdXXX", idCodi)

            SaveUndoRedo()
            Me.SelT = txtCodi.SelectionStart
            Me.SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText + textCodi1 + vbCrLf

            ' The caret is placed right after the inserted snippet, before the added line break.
            txtCodi.SelectionStart = Me.SelT + Me.SelL + Len(textCodi1)
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub InsertarCodigoTestSliderShow(Index As Integer)
        ' ************************************************************
        ' * Versió 2.60  - Febrer 2010                             ***
        ' * Insereix el codi Test del reproductor de fotografies   ***
        ' ************************************************************
        ' *4 de gener de 2019 - Nou Cool Test
        ' *******************************************************
        Dim textCodi1 As String = ""
        Dim textCodi2 As String = ""
        Dim textCodi3 As String = ""
        Dim textPregun As String = ""
        Dim contP As Integer = 1
        Dim maxP As Integer = 100
        Dim Despla As Integer = 0
        Dim idCodi As String = "1234"
        Dim i As Integer
        Try
            ' Only the image comparer (Index 2) asks for a count, clamped to 2 to 100. The other
            ' players insert a fixed template with no prompt.
            Select Case Index
                Case 2  ' Comparador d'imatges
                    contP = InputBox(String.Format(My.Resources.Texte328, maxP), My.Resources.Texte300, "2")
                    If contP > maxP Then contP = maxP
                    If contP < 2 Then contP = 2
                Case 1  ' Reproductor
                Case 0  '  Reproductor indefinit

            End Select

            idCodi = Generate_Random_Id()

            Select Case Index
                Case 2
                    textCodi1 = GetCampoMemodeConfig(17, "CodigoTests")
                    textCodi2 = GetCampoMemodeConfig(18, "CodigoTests")
                    ' The comparer blocks are numbered from zero: a count of 3 gives blocks 0, 1
                    ' and 2, while the wrapper's $numP$ below receives the count 3.
                    For i = 0 To contP - 1
                        textCodi3 = textCodi3 + textCodi2
                        textCodi3 = Replace(textCodi3, "$numP$", i)
                    Next i
                    textCodi1 = Replace(textCodi1, "$codigo_pregunta$", textCodi3)
                    textCodi1 = Replace(textCodi1, "$numP$", contP)
                Case 1
                    ' Index 1 uses template 16. Index 0 and any unlisted index use template 15.
                    textCodi1 = GetCampoMemodeConfig(16, "CodigoTests")
                Case 0
                    textCodi1 = GetCampoMemodeConfig(15, "CodigoTests")
                Case Else
                    textCodi1 = GetCampoMemodeConfig(15, "CodigoTests")
            End Select
            ' ************************************************
            ' * GRABAR EL CODI JAVASCRIPT EN MEMORIA  2
            ' * ***********************************************
            textPregun = Replace(textCodi1, "IdXXX", idCodi)

            SaveUndoRedo()
            Me.SelT = txtCodi.SelectionStart
            Me.SelL = txtCodi.SelectionLength
            txtCodi.SelectedText = txtCodi.SelectedText + textPregun + vbCrLf
            ' Unlike the other test inserters, the caret returns to the start of the original
            ' selection, not to the end of the inserted code.
            txtCodi.SelectionStart = Me.SelT
            txtCodi.SelectionLength = 0
            SaveUndoRedo()
        Catch ex As Exception

        End Try

    End Sub


    Private Sub TestVariasPreguntasRespÚnicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestVariasPreguntasRespÚnicaToolStripMenuItem.Click
        ' The second and third variants of the multi-question test pass 1 and 2, selecting
        ' template pairs 7/8 and 9/10.
        Call InsertarCodigoTestVarPregRespUni(1)
    End Sub

    Private Sub VerdaderoOFalsoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerdaderoOFalsoToolStripMenuItem.Click
        Call InsertarCodigoTestVarPregRespUni(2)
    End Sub
    Private Sub PresentaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PresentaciónToolStripMenuItem.Click
        Call InsertarCodigoTestPresentacion(0)
    End Sub
    ' ***************************************************************************
    ' * Nou Test de Cool.Test                                                  **
    ' * Versió 1.80.N - Novembre 2012                                          **
    ' * Nou test Respondre amb cuadre de text numèric.  Sense accents, ens     **
    ' * mes simbol de =                                                        **
    ' ***************************************************************************
    Private Sub NuméricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuméricoToolStripMenuItem.Click
        ' The numeric-answer item passes 0, so InsertarCodigoTestCuadroTexto uses prompt Texte329
        ' and template 13.
        Call InsertarCodigoTestCuadroTexto(0)
    End Sub
    ' ***************************************************************************
    ' * Nou Test de Cool.Test                                                  **
    ' * Versió 1.80.N - Novembre 2012                                          **
    ' * Nou test Respondre amb cuadre de text pel solament text(car o nombres) **
    ' ***************************************************************************
    Private Sub TextoToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles TextoToolStripMenuItem2.Click
        ' Passing 1 selects prompt Texte330 and template 14.
        Call InsertarCodigoTestCuadroTexto(1)
    End Sub
    ' ***********************************************************************************
    ' * Codi que podem inserir al fitxer WEB nou per mostrar un reproductor de imatges***
    ' * Versió 1.80.N - Novembre 2012                                                  ***
    ' ***********************************************************************************
    Private Sub ImágenesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImágenesToolStripMenuItem.Click
        ' Index 0 inserts template 15 without asking for a count.
        Call InsertarCodigoTestSliderShow(0)
    End Sub
    ' **********************************************************
    ' * Codi que podem inserir al fitxer WEB nou per mostrar ***
    ' * un comparador d'imatges                              ***
    ' * Versió 1.80.N - Novembre 2012                        ***
    ' **********************************************************
    Private Sub TextoToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles TextoToolStripMenuItem3.Click
        ' Index 2 is the only case that asks how many images to compare.
        Call InsertarCodigoTestSliderShow(2)
    End Sub
    Private Sub InsertarWidgetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertarWidgetToolStripMenuItem.Click
        Call InsertarWidget()
    End Sub
    Private Sub InsertarWidget()
        ' A new dialog instance is created for each call and disposed once it closes.
        Dim customFrm As New frmWidgetCHAT
        Dim textCodi As String = ""
        Dim Mode As Integer = 0
        Try
            ' TextGrafCHAT carries the mode word into frmWidgetCHAT. After the dialog it is read
            ' back, together with TextGrafCHAT2, which is cleared here so an old value cannot pass
            ' the check below.
            TextGrafCHAT = "insertwidget"
            TextGrafCHAT2 = "" ' Nom del widget inicialment buit
            customFrm.StartPosition = FormStartPosition.CenterParent
            customFrm.ShowDialog(Me)
            customFrm.Dispose()

            ' The widget is used only when CancelGrafCHAT is 1 and both shared strings came back
            ' non-empty. The And operator here evaluates every condition.
            If CancelGrafCHAT = 1 And (TextGrafCHAT <> "") And (TextGrafCHAT2 <> "") Then
                textCodi = WidgetCHAT_Mostrar(TextGrafCHAT2, TextGrafCHAT, Mode)
                ' An empty result with Mode 1 or 2 is reported using the value in TextGrafCHAT. An
                ' empty result with Mode 0 still inserts an empty line.
                If (textCodi = "") And ((Mode = 1) Or (Mode = 2)) Then
                    MsgBox(Replace(My.Resources.Texte305, "$titlewidget$", TextGrafCHAT), MsgBoxStyle.Critical, My.Resources.Texte304)
                Else
                    SaveUndoRedo()
                    Me.SelT = txtCodi.SelectionStart
                    Me.SelL = txtCodi.SelectionLength
                    txtCodi.SelectedText = txtCodi.SelectedText + textCodi + vbCrLf
                    txtCodi.SelectionStart = Me.SelT + Me.SelL + Len(textCodi)
                    txtCodi.SelectionLength = 0
                    SaveUndoRedo()
                End If

            End If
            ' ArxiuXML and its backup are set from the tmpWidget values after every dialog,
            ' whether or not a widget was inserted. An exception before this point skips it.
            ArxiuXML = tmpWidgetArxiuXML
            ArxiuXML_BackUp = tmpWidgetArxiuXML_BackUp
        Catch ex As Exception

        End Try
    End Sub
    Private Sub EliminarWidget()
        Dim customFrm As New frmWidgetCHAT
        Dim Mode As Integer = 0
        Dim eliminaW As Integer
        Try
            ' The dialog opens only if the current user has at least one widget; otherwise message
            ' Texte303 names the user.
            If CBool(WidgetCHAT_NumItems(MatUsuarios(UserActual - 1)) > 0) Then
                TextGrafCHAT = "deletewidget"
                customFrm.StartPosition = FormStartPosition.CenterParent
                customFrm.ShowDialog(Me)
                customFrm.Dispose()

                ' TextGrafCHAT holds the chosen widget name after the dialog, and the user must
                ' confirm with Yes before WidgetCHAT_Eliminar is called.
                If CancelGrafCHAT = 1 And (TextGrafCHAT <> "") Then
                    eliminaW = MsgBox(String.Format(My.Resources.Texte310, MatUsuarios(UserActual - 1), TextGrafCHAT), MsgBoxStyle.YesNo, My.Resources.Texte308)
                    If eliminaW = MsgBoxResult.Yes Then
                        WidgetCHAT_Eliminar(MatUsuarios(UserActual - 1), TextGrafCHAT, Mode)
                        ' Mode, as set by WidgetCHAT_Eliminar, selects the error message: 1 or 2
                        ' shows Texte318 naming the widget.
                        If (Mode = 1) Or (Mode = 2) Then
                            MsgBox(Replace(My.Resources.Texte318, "$titlewidget$", TextGrafCHAT), MsgBoxStyle.Critical, My.Resources.Texte304)
                        End If
                    End If
                End If
            Else
                MsgBox(String.Format(My.Resources.Texte303, MatUsuarios(UserActual - 1)), MsgBoxStyle.Critical, My.Resources.Texte304)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub EliminarWidgetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarWidgetToolStripMenuItem.Click
        Call EliminarWidget()
    End Sub
    Private Sub CrearWidget()
        Dim textCodi As String = ""
        Dim ModeError As Integer = 0
        Dim eliminaW As Integer = 0
        Dim variosW As Integer = 0
        Dim titleWi As String = ""
        Try
            ' With nothing selected, the whole editor text becomes the widget content; otherwise
            ' only the selection is used.
            If txtCodi.SelectedText = "" Then
                textCodi = txtCodi.Text
            Else
                textCodi = txtCodi.SelectedText
            End If

            ' The title defaults to "My widget". Cancel returns an empty string, which after
            ' trimming skips creation.
            titleWi = InputBox(String.Format(My.Resources.Texte313, MatUsuarios(UserActual - 1)), My.Resources.Texte304, "My widget")
            titleWi = Trim(titleWi)
            Try
                ' Titles are cut to 256 characters: a 300-character title keeps its first 256.
                If (titleWi.Length > 256) Then titleWi = titleWi.Substring(0, 256)
            Catch ex As Exception
            End Try

            If titleWi <> "" Then
                ' A return value of 1 means a widget with this title already exists for the user.
                ' Answering No sets variosW and skips creation, while Yes goes on to call
                ' WidgetCHAT_Crear with the same title.
                If WidgetCHAT_ExisteixIgual(MatUsuarios(UserActual - 1), titleWi, ModeError) = 1 Then
                    eliminaW = MsgBox(String.Format(My.Resources.Texte311, MatUsuarios(UserActual - 1), titleWi), MsgBoxStyle.YesNo, My.Resources.Texte304)
                    If eliminaW = MsgBoxResult.No Then
                        variosW = 1
                    End If
                End If
                If variosW = 0 Then
                    WidgetCHAT_Crear(MatUsuarios(UserActual - 1), titleWi, textCodi, ModeError)
                    ' Any non-zero ModeError from WidgetCHAT_Crear is reported with Texte312,
                    ' naming the user and the title.
                    If ModeError <> 0 Then
                        MsgBox(String.Format(My.Resources.Texte312, MatUsuarios(UserActual - 1), titleWi), MsgBoxStyle.Critical, My.Resources.Texte304)
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub CrearWidgetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CrearWidgetToolStripMenuItem.Click
        Call CrearWidget()
    End Sub

    Private Sub CrearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CrearToolStripMenuItem.Click
        ' *********************************************************
        ' * 2018 - Nou Sistema de Planificació d'Examen aleatori***
        ' *********************************************************
        PSup_id = ""
        ' PSup_id is cleared before the shared dialog opens. The edit handler instead calls
        ' PROBSUPLE_Cargar before reaching the same dialog and does not clear it.
        Call AddProblemasSuplementarios()
    End Sub

    Private Sub EditarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarToolStripMenuItem.Click
        Dim customFrm As New frmGestionProbSuple
        Dim Mode As Integer = 0
        Try
            ' The selection dialog opens only if the current user has at least one supplementary
            ' problem. Otherwise the command does nothing and shows no message.
            If PROBSUPLE_NumItems(MatUsuarios(UserActual - 1)) > 0 Then
                TextGrafCHAT = "editprobsuple"
                customFrm.StartPosition = FormStartPosition.CenterParent
                customFrm.ShowDialog(Me)
                customFrm.Dispose()

                If CancelGrafCHAT = 1 And (TextGrafCHAT <> "") Then
                    ' The chosen entry, read back from TextGrafCHAT, is loaded, and the editor
                    ' dialog opens only when PROBSUPLE_Cargar leaves Mode at 0.
                    PROBSUPLE_Cargar(MatUsuarios(UserActual - 1), TextGrafCHAT, Mode)
                    If Mode = 0 Then Call AddProblemasSuplementarios()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarToolStripMenuItem.Click
        Dim customFrm As New frmGestionProbSuple
        Dim Mode As Integer = 0
        Dim eliminaP As Integer
        Try
            ' This follows the same pattern as editing, but with the mode word deleteprobsuple and
            ' a Yes/No confirmation before PROBSUPLE_Eliminar is called.
            If PROBSUPLE_NumItems(MatUsuarios(UserActual - 1)) > 0 Then
                TextGrafCHAT = "deleteprobsuple"
                customFrm.StartPosition = FormStartPosition.CenterParent
                customFrm.ShowDialog(Me)
                customFrm.Dispose()

                If CancelGrafCHAT = 1 And (TextGrafCHAT <> "") Then
                    ' The prompt joins resource Texte308, the chosen name and a question mark.
                    ' Mode from PROBSUPLE_Eliminar is not checked afterwards.
                    eliminaP = MsgBox(My.Resources.Texte308 & " " & TextGrafCHAT & "?", MsgBoxStyle.YesNo, My.Resources.Texte316)
                    If eliminaP = MsgBoxResult.Yes Then
                        PROBSUPLE_Eliminar(MatUsuarios(UserActual - 1), TextGrafCHAT, Mode)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
