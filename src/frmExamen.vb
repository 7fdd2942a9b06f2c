''' <summary>
''' Dialog that sets up an exam and, on acceptance, builds it and hands the result to frmMain. On
''' load it reads the user's problems, fills the problem pickers and copies the module-level exam
''' settings into the controls. While the dialog is open, the handlers write each control change
''' back into those settings or into the private fields below. btnAceptar_Click then combines
''' bProbX, ProbX and ProbXAdd into the values that Prepara_Examen receives. In single-problem mode
''' the user picks either a numbered problem from ComboProblemaX or an added problem from
''' ComboPComp, and the two radio buttons and the checkbox keep the related controls enabled or
''' disabled to match.
''' </summary>
Public Class frmExamen
    ''' <summary>
    ''' Problem number taken from the ComboProblemaX text. Load sets it to 1 when at least one
    ''' selectable problem exists, and to 0 otherwise.
    ''' </summary>
    Private ProbX As Integer = 1
    ''' <summary>
    ''' One-based position in ComboPComp, so ProblemasAdd(ProbXAdd - 1) is the matching added
    ''' problem.
    ''' </summary>
    Private ProbXAdd As Integer = 1
    ''' <summary>
    ''' True while RadioButton2 (single-problem mode) is checked. It is kept in step by both radio
    ''' handlers.
    ''' </summary>
    Private bProbX As Boolean = False
    ''' <summary>
    ''' Count of problems whose SelContentProb entry is 0. It is filled once in Load and later
    ''' decides whether CheckBoxPComp may be enabled.
    ''' </summary>
    Private iEXs As Integer = 0
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim stmp As String = ""
        Try
            ' A single-problem exam forces NumProbTotal to 1, whatever ComboNumProb shows.
            If bProbX = True Then
                NumProbTotal = 1
                If CheckBoxPComp.Checked = True Then
                    ' Choosing an added problem sets the Add flag to 1 and records its title and
                    ' Id. If the index is out of range, the inner Catch leaves the fields as Load
                    ' cleared them.
                    ProbXExamenCHAT = ProbXAdd
                    ProbXExamenCHATAdd = 1
                    Try
                        NomProbXExamenCHATAdd = ProblemasAdd(ProbXAdd - 1).title
                        IdProbXExamenCHATAdd = ProblemasAdd(ProbXAdd - 1).Id
                    Catch ex As Exception

                    End Try
                Else
                    ProbXExamenCHAT = ProbX
                    ProbXExamenCHATAdd = 0
                    NomProbXExamenCHATAdd = ""
                    IdProbXExamenCHATAdd = ""
                End If
            Else
                ' With bProbX false, both problem numbers are zeroed, so Prepara_Examen receives 0
                ' below.
                ProbX = 0
                ProbXExamenCHAT = 0
            End If

            If EsExamenCHAT = 0 Then
                If CheckBoxPComp.Checked = True And bProbX = True Then
                    ' For an added problem the argument is ValorGuiaProbAdd offset by the
                    ' one-based ProbXAdd. For example, a base of 100 with the second combo item
                    ' gives 102.
                    stmp = Prepara_Examen(ValorGuiaProbAdd + ProbXAdd)
                Else
                    stmp = Prepara_Examen(ProbX)
                End If
                ' Runs even when stmp is empty, so frmMain's timer and exam menu items are
                ' activated before the text is checked.
                Tasques_After_PreparaExamen_frmExamen()
                stmp = ReemplazaValoresSegunAcc(stmp)
                stmp = ReemplazarRutas(stmp)
                frmMain.ctrlText.Text = stmp
                ' The browser control and the page indices change only when the prepared text is
                ' non-empty. ctrlText always receives the text.
                If stmp <> "" Then
                    IndexPagAct = -1
                    IndexPagSeg = 0
                    IndexPagAnt = 0
                    frmMain.ctrlWEB.DocumentText = stmp
                End If
            End If
        Catch ex As Exception

        End Try

        ' The dialog closes even if preparation throws, because the Catch above is empty.
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Try
            ' Both the normal path and the Catch reset EsExamenCHAT, so cancelling always leaves
            ' it at 0.
            modExamen.EsExamenCHAT = 0
        Catch ex As Exception
            modExamen.EsExamenCHAT = 0
        End Try
        Me.Close()
    End Sub

    Private Sub frmExamen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim iItePDx As Integer = 0
        Try
            ' The user's problems are read before anything else, because NumProblemasAdd,
            ' ProblemasAdd and SelContentProb are used below. A failure here is swallowed.
            Llegir_Problemes_Usuari(MatUsuarios(UserActual - 1))
        Catch ex As Exception
        End Try
        Try
            ProbXExamenCHATAdd = 0
            NomProbXExamenCHATAdd = ""
            IdProbXExamenCHATAdd = ""
            Try
                ' With no added problems, their checkbox and combo are hidden. Otherwise the combo
                ' lists every title, starts on the first, and stays disabled until the checkbox is
                ' ticked.
                If NumProblemasAdd <= 0 Then
                    CheckBoxPComp.Visible = False
                    ComboPComp.Visible = False
                Else
                    For iItePDx = 1 To NumProblemasAdd
                        ComboPComp.Items.Add(ProblemasAdd(iItePDx - 1).title)
                    Next
                    ComboPComp.SelectedIndex = 0
                    CheckBoxPComp.Visible = True
                    ComboPComp.Visible = True
                    ComboPComp.Enabled = False
                End If
            Catch ex As Exception

            End Try

            ' SelContentProb is indexed 1 to NumProblemes. Only entries equal to 0 count as
            ' individually selectable.
            For iItePDx = 1 To NumProblemes
                If SelContentProb(iItePDx) = 0 Then
                    iEXs = iEXs + 1
                End If
            Next
            If iEXs > 0 Then
                Label1.Visible = True
                ComboProblemaX.Visible = True
                For iItePDx = 1 To NumProblemes
                    If SelContentProb(iItePDx) = 0 Then
                        ' Each item is the resource text, a space and the problem number.
                        ' ComboProblemaX_SelectedIndexChanged strips that prefix to get the number
                        ' back.
                        ComboProblemaX.Items.Add(My.Resources.Resources.Texte07 + " " + CStr(iItePDx))
                    End If
                Next
                ProbX = 1
                ComboProblemaX.SelectedIndex = 0
            Else
                Label1.Visible = False
                ComboProblemaX.Visible = False
                ProbX = 0
                ' With no selectable numbered problems, single-problem mode is possible only
                ' through added problems. The checkbox is therefore forced on and locked, and
                ' RadioButton2 is hidden when there are none.
                If NumProblemasAdd = 0 Then
                    RadioButton2.Visible = False
                Else
                    RadioButton2.Visible = True
                    CheckBoxPComp.Checked = True
                    CheckBoxPComp.Enabled = False
                End If
            End If
            ' Offers 1 to 4 problems. ComboNumProb_SelectedIndexChanged maps the index back to
            ' NumProbTotal.
            For iItePDx = 1 To 4
                ComboNumProb.Items.Add(CStr(iItePDx))
            Next
            ComboNumProb.SelectedIndex = 0
            If bProbX = True Then
                RadioButton2.Checked = True
            End If

            ' Setting these checkboxes fires their CheckedChanged handlers, which write back to
            ' the module settings. If both radio-button and list flags are 1, checking
            ' CheckTipoSol2 clears SolucionsSenseLlistaDesplegable, so the next test unchecks
            ' CheckTipoSol3 and the radio-button option wins.
            If SolucionsSenseQuadredeText = 1 Then
                CheckTipoSol1.Checked = True
            Else
                CheckTipoSol1.Checked = False
            End If
            If SolucionsSenseRadioButtons = 1 Then
                CheckTipoSol2.Checked = True
                CheckTipoSol3.Checked = False
            Else
                CheckTipoSol2.Checked = False
            End If
            If SolucionsSenseLlistaDesplegable = 1 Then
                CheckTipoSol3.Checked = True
                CheckTipoSol2.Checked = False
            Else
                CheckTipoSol3.Checked = False
            End If
            If ModoTiempo = 0 Then
                RadioButton4.Checked = True
            Else
                RadioButton3.Checked = True
            End If
            ' Checking RadioButton1 fires its handler, which sets bProbX to False and applies the
            ' multi-problem control states. The three lines after it repeat part of that.
            RadioButton1.Checked = True
            ComboNumProb.Enabled = True
            CheckBox1.Enabled = True
            ComboProblemaX.Enabled = False
            ' When EsExamenCHAT is non-zero, the statistics option is forced to 1 and its checkbox
            ' is locked.
            If EsExamenCHAT = 0 Then
                If CrearExamenSenseConsiderarEstadistiques = 1 Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            Else
                CheckBox1.Checked = True
                CrearExamenSenseConsiderarEstadistiques = 1
                CheckBox1.Enabled = False
            End If
        Catch ex As Exception

        End Try
        Try
            ' Replaces the label's first link with one spanning the whole text. The help page is
            ' chosen by VersioAccesible.
            LinkLabel1.Links.Remove(LinkLabel1.Links(0))
            If VersioAccesible = 0 Then
                LinkLabel1.Links.Add(0, _
                      LinkLabel1.Text.Length, URLHomeAppWEBPage + "help_examen.htm")
            Else
                LinkLabel1.Links.Add(0, _
                      LinkLabel1.Text.Length, URLHomeAppWEBPage + "help_examenacc.htm")
            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub CheckTipoSol1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTipoSol1.CheckedChanged
        Try
            If CheckTipoSol1.Checked = True Then
                SolucionsSenseQuadredeText = 1
            Else
                SolucionsSenseQuadredeText = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckTipoSol2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTipoSol2.CheckedChanged
        Try
            ' CheckTipoSol2 and CheckTipoSol3 exclude each other. Checking one unchecks the other,
            ' which runs that handler's Else branch and clears its flag too.
            If CheckTipoSol2.Checked = True Then
                SolucionsSenseRadioButtons = 1
                CheckTipoSol3.Checked = False
                SolucionsSenseLlistaDesplegable = 0
            Else
                SolucionsSenseRadioButtons = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckTipoSol3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTipoSol3.CheckedChanged
        Try
            If CheckTipoSol3.Checked = True Then
                SolucionsSenseLlistaDesplegable = 1
                CheckTipoSol2.Checked = False
                SolucionsSenseRadioButtons = 0
            Else
                SolucionsSenseLlistaDesplegable = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboProblemaX_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboProblemaX.SelectedIndexChanged
        Try
            Dim stmp As String = ""
            stmp = ComboProblemaX.Text
            ' Removes the resource prefix and space from the item text and converts the rest. An
            ' item ending in 5 sets ProbX to 5, and a failed conversion leaves ProbX unchanged.
            ProbX = CInt(Replace(stmp, My.Resources.Resources.Texte07 + " ", ""))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboNumProb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboNumProb.SelectedIndexChanged
        Try
            ' Index 0 to 3 maps to 1 to 4 problems.
            NumProbTotal = ComboNumProb.SelectedIndex + 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This handler and RadioButton2's apply the same two control states mirrored. Both fire when
    ''' the selection moves, so they must stay consistent.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Try
            If RadioButton1.Checked = True Then
                bProbX = False
                ComboNumProb.Enabled = True
                CheckBox1.Enabled = True
                ComboProblemaX.Enabled = False
                CheckBoxPComp.Enabled = False
                ComboPComp.Enabled = False
                Label1.Enabled = False
                GroupBoxTipoTest.Visible = True
            Else
                bProbX = True
                ComboNumProb.Enabled = False
                CheckBox1.Enabled = False
                ' CheckBoxPComp is enabled only when numbered problems exist. Otherwise Load has
                ' already locked it in the checked state.
                If iEXs > 0 Then
                    CheckBoxPComp.Enabled = True
                End If
                ' An added problem replaces the numbered picker and hides the test-type group. A
                ' numbered problem re-enables the picker and shows the group.
                If CheckBoxPComp.Checked = True Then
                    ComboPComp.Enabled = True
                    Label1.Enabled = False
                    ComboProblemaX.Enabled = False
                    GroupBoxTipoTest.Visible = False
                Else
                    ComboPComp.Enabled = False
                    Label1.Enabled = True
                    ComboProblemaX.Enabled = True
                    GroupBoxTipoTest.Visible = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Try
            If RadioButton2.Checked = True Then
                bProbX = True
                ComboNumProb.Enabled = False
                CheckBox1.Enabled = False
                If iEXs > 0 Then
                    CheckBoxPComp.Enabled = True
                End If
                If CheckBoxPComp.Checked = True Then
                    ComboPComp.Enabled = True
                    Label1.Enabled = False
                    ComboProblemaX.Enabled = False
                    GroupBoxTipoTest.Visible = False
                Else
                    ComboPComp.Enabled = False
                    Label1.Enabled = True
                    ComboProblemaX.Enabled = True
                    GroupBoxTipoTest.Visible = True
                End If
            Else
                bProbX = False
                ComboNumProb.Enabled = True
                CheckBox1.Enabled = True
                ComboProblemaX.Enabled = False
                CheckBoxPComp.Enabled = False
                ComboPComp.Enabled = False
                Label1.Enabled = False
                GroupBoxTipoTest.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Try
            ' RadioButton3 and RadioButton4 both write ModoTiempo: 1 for RadioButton3 and 0 for
            ' RadioButton4.
            If RadioButton3.Checked = True Then
                ModoTiempo = 1
            Else
                ModoTiempo = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Try
            If RadioButton4.Checked = True Then
                ModoTiempo = 0
            Else
                ModoTiempo = 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Try
            ' The checkbox state is stored as 1 or 0 in CrearExamenSenseConsiderarEstadistiques.
            If CheckBox1.Checked = True Then
                CrearExamenSenseConsiderarEstadistiques = 1
            Else
                CrearExamenSenseConsiderarEstadistiques = 0
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Called after Prepara_Examen. It starts frmMain.Timer1, shows txtTiempoTool on black, and
    ''' enables IrAlExamen, EntregarToolStripMenuItem, the Entregar button and
    ''' RetirarseToolStripMenuItem.
    ''' </summary>
    Private Sub Tasques_After_PreparaExamen_frmExamen()
        Try
            frmMain.txtTiempoTool.BackColor = Color.Black
            frmMain.Timer1.Start()
            frmMain.txtTiempoTool.Visible = True
            frmMain.IrAlExamenToolStripMenuItem.Enabled = True
            frmMain.ToolStripButtonIrExamen.Enabled = True
            frmMain.EntregarToolStripMenuItem.Enabled = True
            frmMain.ToolStripButtonEntregarExamen.Enabled = True
            frmMain.RetirarseToolStripMenuItem.Enabled = True
        Catch ex As Exception
        End Try


    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' The link data set in Load, a help page address, is passed to Process.Start. Errors
            ' are swallowed.
            Dim myProcess As ProcessStartInfo = New ProcessStartInfo(e.Link.LinkData.ToString())
            Process.Start(myProcess)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CheckBoxPComp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPComp.CheckedChanged
        Try
            ' Same enable and visibility switch as in the radio handlers, applied when the
            ' checkbox changes within single-problem mode.
            If CheckBoxPComp.Checked = True Then
                ComboPComp.Enabled = True
                Label1.Enabled = False
                ComboProblemaX.Enabled = False
                GroupBoxTipoTest.Visible = False
            Else
                ComboPComp.Enabled = False
                Label1.Enabled = True
                ComboProblemaX.Enabled = True
                GroupBoxTipoTest.Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboPComp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPComp.SelectedIndexChanged
        Try
            ' Stores the selection one-based. btnAceptar_Click subtracts 1 to index ProblemasAdd.
            ProbXAdd = ComboPComp.SelectedIndex + 1
        Catch ex As Exception
        End Try
    End Sub

End Class
