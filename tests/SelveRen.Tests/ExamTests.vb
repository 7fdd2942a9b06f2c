Imports System.Text.RegularExpressions
Imports System.Xml
Imports R = SelveRen.My.Resources.Resources

Public Class ExamTests

    ''' <summary>
    ''' Stricter than the marker pattern in DataTests: digits may follow a "cd" prefix, and
    ''' IdX&lt;digit&gt;X tokens also count as leftovers.
    ''' </summary>
    Private Shared ReadOnly Marcadors As New Regex("cd[A-Z][A-Za-z0-9]+|\$[A-Za-z0-9]+\$|IdX\dX")

    ''' <summary>
    ''' Stops the timer and clears every exam flag and every problem preselection from 1 to
    ''' NumProblemes, so each test starts with no exam running, untimed and not accessible.
    ''' </summary>
    Private Shared Sub Reinicia()
        Inicia()
        UI(Sub()
               Ventana.Timer1.Stop()
               ExamenEnCurso = 0 : DinsExamenEnCurso = 0 : ModoTiempo = 0
               EsExamenCHAT = 0 : ExamenCHATClient = 0 : VersioAccesible = 0
               For i As Integer = 1 To NumProblemes : SelContentProb(i) = 0 : Next
           End Sub)
    End Sub

    ' The dialogs the action opens must be exactly the ones named (type: caption); they are taken off the harness list.
    Private Shared Sub Fes(ByVal accio As Action, ByVal onDialog As Action(Of Form), ParamArray esperats() As String)
        ' Entries at index n and beyond are the dialogs this action raised.
        Dim n As Integer = Dialogs.Count
        UI(accio, onDialog)
        SyncLock Dialogs
            Dim nous As String() = Dialogs.Skip(n).ToArray()
            ' Counts must match and each expected string must be a prefix of the dialog at the
            ' same position; on failure the message lists the dialogs that really opened.
            Assert.True(nous.Length = esperats.Length AndAlso esperats.Zip(nous, Function(e, d) d.StartsWith(e)).All(Function(b) b), String.Join(" || ", nous))
            ' Removing the entries lets later before-and-after counts, in this test or the next,
            ' ignore the dialogs already checked.
            Dialogs.RemoveRange(n, nous.Length)
        End SyncLock
    End Sub

    Private Shared Function Caixa(ByVal titol As String) As String
        ' Builds the prefix under which a message box is recorded; Caixa("X") gives
        ' "MessageBoxForm: X | ", and text appended after it, as with R.Error01 below, also checks
        ' the body.
        Return "MessageBoxForm: " & titol & " | "
    End Function

    Private Shared Sub Si(ByVal f As Form)
        ' Clicks the first Button in the form's control collection, the answer these tests give to
        ' every confirmation box.
        f.Controls.OfType(Of Button)().First().PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the exam dialog from the menu, lets the caller set its options, then accepts it;
    ''' exactly one frmExamen dialog may appear.
    ''' </summary>
    Private Shared Sub NouExamen(ByVal ajusta As Action(Of frmExamen))
        Fes(Sub() Ventana.ExamenToolStripMenuItem.PerformClick(),
            Sub(f)
                ajusta(CType(f, frmExamen))
                CType(f, frmExamen).btnAceptar.PerformClick()
            End Sub, "frmExamen: ")
    End Sub

    Private Shared Sub Entrega()
        ' Delivery must raise one confirmation box captioned R.Texte174, which Si answers.
        Fes(Sub() Ventana.EntregarToolStripMenuItem.PerformClick(), AddressOf Si, Caixa(R.Texte174))
    End Sub

    Private Shared Sub Enllac(ByVal url As String, ParamArray esperats() As String)
        ' Calls the ctrlWEB_Navigating handler through Crida with the given URL, so link handling
        ' runs without a page being loaded; boxes it raises are answered by Si and must match
        ' esperats.
        Fes(Sub() Crida(Ventana, "ctrlWEB_Navigating", Ventana.ctrlWEB, New WebBrowserNavigatingEventArgs(New Uri(url), "")), AddressOf Si, esperats)
    End Sub

    Private Shared Function Perfil() As XmlNode
        Dim d As New XmlDocument
        ' Reads the file from disk on each call, so it sees what the program saved; the profile is
        ' the one whose nombre is MatUsuarios(UserActual - 1), so UserActual counts from 1.
        d.Load(ArxiuXML.Replace("\", "/"))
        Return d.SelectNodes("usuarios/usuario").Cast(Of XmlNode)().First(Function(u) u.SelectSingleNode("nombre").InnerText = MatUsuarios(UserActual - 1))
    End Function

    Private Shared Function Examens() As XmlNode()
        Return Perfil().SelectNodes("examenes/examen").Cast(Of XmlNode)().ToArray()
    End Function

    Private Shared Function Comptadors() As Integer()
        ' ToArray copies ProblemaFet, so a snapshot taken before delivery keeps its old values for
        ' comparison.
        Return UI(Function() ESTADUser.ProblemaFet.ToArray())
    End Function

    Private Shared Sub ExamenEnMarcha(ByVal n As Integer)
        Dim html As String = UI(Function() Ventana.ctrlText.Text)
        Assert.Equal(1, ExamenEnCurso)
        Assert.Equal(n, NumProbTotal)
        ' \d matches one digit, which is enough for the exams of up to four problems used here.
        Assert.Equal(n, Regex.Matches(html, "<a name='Prob\d'").Count)
        Assert.Empty(Marcadors.Matches(html))
        Assert.Contains("valdavio_entregar_valdavio.www", html)
        For i As Integer = 1 To n
            Dim p As tProblema = Problemas(i)
            Assert.Contains(p.Enunciado, html)
            Assert.Empty(Marcadors.Matches(p.Enunciado & p.SolComent & p.OpcionB & p.OpcionC & p.OpcionD))
            ' iSolTest picks one of the four options counting from 1; an iSolTest of 3 means
            ' sTestC must equal Solucion.
            Assert.Equal(p.Solucion, {p.sTestA, p.sTestB, p.sTestC, p.sTestD}(p.iSolTest - 1))
            ' The stored option HTML still holds its cdPlus and cdValue markers; only the shown
            ' page is checked clean. Type 1 marks the right answer by element id, type 2 by an
            ' option element holding the solution, other types use a single sol1 field.
            Select Case p.TipoTest
                Case 1 : Assert.Contains("id='idp" & i & "sol" & p.iSolTest & "' cdPlus" & p.iSolTest & ">", p.htmlTABLEOpt)
                Case 2 : Assert.Contains("<option value='idp" & i & "sol" & p.iSolTest & "' cdPlus" & p.iSolTest & ">" & p.Solucion & "<", p.htmlTABLEOpt)
                Case Else : Assert.Contains("id='idp" & i & "sol1' name='idp" & i & "sol1' value='cdValue' cdPlus0>", p.htmlTABLEOpt)
            End Select
            Assert.Contains("cdtxtOpt", p.htmlTABLEOpt)
        Next
        ' A running exam needs the timer and the deliver, withdraw and go-to-exam menu items all
        ' enabled.
        Assert.True(UI(Function() Ventana.Timer1.Enabled AndAlso Ventana.EntregarToolStripMenuItem.Enabled AndAlso Ventana.RetirarseToolStripMenuItem.Enabled AndAlso Ventana.IrAlExamenToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub UnExamenNuevoDe1a4ProblemasSaleConDatosAlAzarYElRelojEnMarcha()
        ' Each size from 1 to 4 is tried; the checkbox is ticked for even sizes and RadioButton3,
        ' the only timed case checked, is chosen for n = 3.
        For n As Integer = 1 To 4
            Reinicia()
            NouExamen(Sub(f)
                          f.ComboNumProb.SelectedIndex = n - 1
                          f.CheckBox1.Checked = (n Mod 2 = 0)
                          f.RadioButton3.Checked = (n = 3)
                      End Sub)
            ExamenEnMarcha(n)
            ' Distinct subtypes equal to n means no problem type repeats within one exam.
            Assert.Equal(n, Problemas.Skip(1).Select(Function(p) p.SubTipoProb).Distinct().Count())
            Assert.All(Problemas.Skip(1), Sub(p) Assert.Equal(1, p.TipoProb))
            ' The limit is a multiple of 300 s and covers the summed problem times; for a sum of
            ' 420 s a limit of 600 passes and 300 fails.
            Assert.Equal(0, TiempoLimite Mod 300)
            Assert.True(TiempoLimite >= Problemas.Skip(1).Sum(Function(p) p.Tiempo))
            If n = 3 Then
                Assert.Contains(R.Texte192, UI(Function() Ventana.ctrlText.Text))
                ' In timed mode TiempoFinal minus TiempoInicio must equal the limit when rounded
                ' to whole seconds.
                Assert.Equal(TiempoLimite, (TiempoFinal - TiempoInicio).TotalSeconds, 0)
            End If
        Next
        Reinicia()
    End Sub

    <Fact>
    Public Sub UnProblemaSueltoNSaleParaCadaUnoDeLos15()
        ' ComboProblemaX index n - 1 selects subtype n, so each of the NumProblemes generators is
        ' run once, and the limit is that problem's own time.
        For n As Integer = 1 To NumProblemes
            Reinicia()
            NouExamen(Sub(f)
                          f.RadioButton2.Checked = True
                          f.ComboProblemaX.SelectedIndex = n - 1
                      End Sub)
            ExamenEnMarcha(1)
            Assert.Equal(n, Problemas(1).SubTipoProb)
            Assert.Equal(CDbl(Problemas(1).Tiempo), TiempoLimite)
        Next
        Reinicia()
    End Sub

    <Fact>
    Public Sub UnProblemaSueltoSinTocarLaListaEsElPrimeroQueLaListaOfrece()
        Reinicia()
        ' With SelContentProb(1) set beforehand the dialog preselects problem 2, and leaving the
        ' list alone yields subtype 2.
        UI(Sub() SelContentProb(1) = 1)
        NouExamen(Sub(f)
                      Assert.Equal(R.Texte07 & " 2", f.ComboProblemaX.Text)
                      f.RadioButton2.Checked = True
                  End Sub)
        ExamenEnMarcha(1)
        Assert.Equal(2, Problemas(1).SubTipoProb)
        Reinicia()
    End Sub

    <Fact>
    Public Sub ElProblema9NoOfreceComoFalsoElAnguloComplementario()
        Reinicia()
        Dim fallos As New List(Of String)
        UI(Sub()
               ' Problem 9 is generated 300 times; any option equal to 90 minus the numeric
               ' solution, formatted with "#" and followed by the unit, is recorded as a failure.
               For k As Integer = 1 To 300
                   NumProbTotal = 1
                   Prepara_Examen(9)
                   Dim p As tProblema = Problemas(1)
                   Dim complementario As String = Format(90 - p.SolucionNum, "#") & p.Unitats
                   If {p.sTestA, p.sTestB, p.sTestC, p.sTestD}.Contains(complementario) Then fallos.Add(p.Solucion & " / " & complementario)
               Next
           End Sub)
        Assert.Empty(fallos)
        Reinicia()
    End Sub

    <Fact>
    Public Sub ConSoloBotonesDeOpcionSinResponderNoQuedanMarcadoresAlSalirNiEnElInforme()
        Reinicia()
        Try
            NouExamen(Sub(f)
                          f.ComboNumProb.SelectedIndex = 1
                          f.CheckTipoSol1.Checked = True
                          f.CheckTipoSol3.Checked = True
                      End Sub)
            ExamenEnMarcha(2)
            Assert.All(Problemas.Skip(1), Sub(p) Assert.Equal(1, p.TipoTest))
            ' Passing Nothing and no expected names asserts that leaving for the start page opens
            ' no dialog; the kept exam HTML must be free of markers and of "checked", since
            ' nothing was answered.
            Fes(Sub() Ventana.InicioToolStripMenuItem1.PerformClick(), Nothing)
            Assert.Empty(Marcadors.Matches(TextExamenEnCurso))
            Assert.DoesNotContain("checked", TextExamenEnCurso)

            Fes(Sub() Ventana.IrAlExamenToolStripMenuItem.PerformClick(), Nothing)
            Entrega()
            Dim informe As String = UI(Function() Ventana.ctrlText.Text)
            Assert.Empty(Marcadors.Matches(informe))
            ' With two option-only problems the report disables 2 × 4 = 8 option inputs.
            Assert.Equal(8, Regex.Matches(informe, "' disabled>").Count)
        Finally
            ' These two flags are cleared here because Reinicia does not touch them.
            UI(Sub()
                   SolucionsSenseQuadredeText = 0
                   SolucionsSenseLlistaDesplegable = 0
               End Sub)
            Reinicia()
        End Try
    End Sub

    <Fact>
    Public Sub UnTipoDeProblemaSinGeneradorDaError01YNoEmpiezaElExamen()
        Reinicia()
        ' html starts as "x", so the empty-string assertion proves that Prepara_Examen returned ""
        ' for a subtype with no generator.
        Dim html As String = "x"
        Fes(Sub()
                NumProbTotal = 1
                html = Prepara_Examen(NumProblemes + 1)
            End Sub, Nothing, Caixa("GarvaTia Física") & R.Error01)
        Assert.Equal("", html)
        Assert.Equal(0, ExamenEnCurso)
    End Sub

    <Fact>
    Public Sub UnProblemaSuplementarioSaleYSuEntregaNoSeGuarda()
        Reinicia()
        Dim d As New XmlDocument
        d.Load(ArxiuXML.Replace("\", "/"))
        Dim u As XmlNode = d.SelectNodes("usuarios/usuario").Cast(Of XmlNode)().First(Function(x) x.SelectSingleNode("nombre").InnerText = MatUsuarios(UserActual - 1))
        ' Reuses an existing addproblem node or appends a new one, so repeated runs only add
        ' problem elements.
        Dim a As XmlNode = If(u.SelectSingleNode("addproblem"), u.AppendChild(d.CreateElement("addproblem")))
        Dim p As XmlElement = d.CreateElement("problem")
        p.SetAttribute("id", "caida1")
        p.InnerXml = "<title>Caída libre</title><question>Una piedra cae 2 s desde el reposo. ¿Qué altura recorre? (g = 9.8 m/s²)</question>" &
                     "<txtopt>Elige una:</txtopt><answerA>19.6 m</answerA><answerB>9.8 m</answerB><answerC>39.2 m</answerC><answerD>4.9 m</answerD>" &
                     "<typeq>2</typeq><solution>h = g·t²/2</solution><value>10</value><time>5</time>"
        a.AppendChild(p)
        ' The profile is saved before the dialog opens, so ComboPComp can offer "Caída libre".
        d.Save(ArxiuXML.Replace("\", "/"))
        Dim antes As Integer = Examens().Length
        Dim fets As Integer() = Comptadors()

        NouExamen(Sub(f)
                      f.RadioButton2.Checked = True
                      f.CheckBoxPComp.Checked = True
                      f.ComboPComp.SelectedIndex = f.ComboPComp.Items.IndexOf("Caída libre")
                  End Sub)
        ExamenEnMarcha(1)
        ' TipoProb 9999 marks the added problem; its solution is the answerA text and its test
        ' type comes from typeq.
        Assert.Equal(9999, Problemas(1).TipoProb)
        Assert.Equal("19.6 m", Problemas(1).Solucion)
        Assert.Equal(2, Problemas(1).TipoTest)
        Assert.Equal(10, TiempoLimite)

        Entrega()
        Assert.True(ExamenEntregado)
        ' Delivering a supplementary problem must add no saved exam and leave every counter
        ' unchanged.
        Assert.Equal(antes, Examens().Length)
        Assert.Equal(fets, Comptadors())
    End Sub

    <Fact>
    Public Sub SeVuelveAlExamenDespuesDeSalirALaTeoria()
        Reinicia()
        NouExamen(Sub(f) f.ComboNumProb.SelectedIndex = 1)
        Fes(Sub() Ventana.InicioToolStripMenuItem1.PerformClick(), Nothing)
        ' Leaving the exam clears DinsExamenEnCurso and shows page 1, while the exam HTML, both
        ' statements and the deliver link survive in TextExamenEnCurso.
        Assert.Equal(0, DinsExamenEnCurso)
        Assert.Equal(1, IndexPagAct)
        Assert.Contains(Problemas(1).Enunciado, TextExamenEnCurso)
        Assert.Contains(Problemas(2).Enunciado, TextExamenEnCurso)
        Assert.Contains("valdavio_entregar_valdavio.www", TextExamenEnCurso)

        Fes(Sub() Ventana.IrAlExamenToolStripMenuItem.PerformClick(), Nothing)
        Assert.Equal(1, DinsExamenEnCurso)
        ' Going back sets the page index to -1 for the exam view, and the exam is still running.
        Assert.Equal(-1, IndexPagAct)
        Assert.Equal(1, ExamenEnCurso)
        Reinicia()
    End Sub

    <Fact>
    Public Sub AlEntregarSaleElInformeSubenLosContadoresYSeGuardaElExamen()
        Reinicia()
        NouExamen(Sub(f) f.ComboNumProb.SelectedIndex = 1)
        Dim antes As Integer = Examens().Length
        Dim fets As Integer() = Comptadors()
        ' Subtypes are taken before delivery because the counters and the saved exam are indexed
        ' by them.
        Dim n1 As Integer = Problemas(1).SubTipoProb, n2 As Integer = Problemas(2).SubTipoProb

        Entrega()
        Assert.True(ExamenEntregado)
        Assert.Equal(0, ExamenEnCurso)
        Assert.False(UI(Function() Ventana.Timer1.Enabled OrElse Ventana.EntregarToolStripMenuItem.Enabled OrElse Ventana.RetirarseToolStripMenuItem.Enabled))
        Dim informe As String = UI(Function() Ventana.ctrlText.Text)
        Assert.Equal(informe, TextExamenEnCurso)
        ' Nothing was answered, so both problems show the error image, and the report links the
        ' second problem's error.
        Assert.Equal(2, Regex.Matches(informe, "error\.gif").Count)
        Assert.Contains("http://www.valdavio_errorprob2_valdavio.com/", informe)
        Assert.Contains(Problemas(1).SolComent, informe)
        Assert.Contains(R.Texte01 & Problemas(2).Solucion, informe)

        Dim f2 As Integer() = Comptadors()
        ' Each of the two distinct subtypes gains exactly one; if subtype n1 had 2 before, it must
        ' now have 3.
        Assert.Equal(fets(n1) + 1, f2(n1))
        Assert.Equal(fets(n2) + 1, f2(n2))
        Dim u As XmlNode = Perfil()
        Dim ex As XmlNode() = Examens()
        Assert.Equal(antes + 1, ex.Length)
        Assert.Equal(2, ex.Last().SelectNodes("problemas/problema").Count)
        Assert.Equal(CStr(n2), ex.Last().SelectSingleNode("problemas/problema[2]/subtipoprob").InnerText)
        ' The saved PF element for subtype n1 must hold the new in-memory count.
        Assert.Equal(CStr(f2(n1)), u.SelectSingleNode("estadisticas/PF" & n1).InnerText)
    End Sub

    <Fact>
    Public Sub AlRetirarseNoSeCalificaNiSeGuarda()
        Reinicia()
        NouExamen(Sub(f) f.ComboNumProb.SelectedIndex = 0)
        Dim antes As Integer = Examens().Length
        ' Withdrawing asks for confirmation under caption R.Texte176, sets both the withdrawn and
        ' delivered flags, shows no answer fields and saves no exam.
        Fes(Sub() Ventana.RetirarseToolStripMenuItem.PerformClick(), AddressOf Si, Caixa(R.Texte176))
        Assert.True(ExamenRetirado AndAlso ExamenEntregado)
        Dim informe As String = UI(Function() Ventana.ctrlText.Text)
        Assert.Contains(R.Texte118, informe)
        Assert.DoesNotContain("idp1sol", informe)
        Assert.Equal(antes, Examens().Length)
    End Sub

    <Fact>
    Public Sub AlAgotarseElTiempoSeEntregaSolo()
        Reinicia()
        NouExamen(Sub(f)
                      f.ComboNumProb.SelectedIndex = 0
                      f.RadioButton3.Checked = True
                  End Sub)
        Dim antes As Integer = Examens().Length
        Fes(Sub()
                ' The timer is stopped first so only the manual ticks run; the first tick, still
                ' within time, must not deliver and must show a nonzero remaining time.
                Ventana.Timer1.Stop()
                Crida(Ventana, "Timer1_Tick", Ventana.Timer1, EventArgs.Empty)
            End Sub, Nothing)
        Assert.False(ExamenEntregado)
        Assert.NotEqual("00:00:00", UI(Function() Ventana.txtTiempoTool.Text))

        Fes(Sub()
                ' Moving TiempoFinal one second into the past makes the next tick deliver;
                ' TiempoUsado is then the full limit, not the elapsed time.
                TiempoFinal = Date.Now.AddSeconds(-1)
                Crida(Ventana, "Timer1_Tick", Ventana.Timer1, EventArgs.Empty)
            End Sub, Nothing)
        Assert.True(TiempoAgotado AndAlso ExamenEntregado)
        Assert.Equal(TiempoLimite, TiempoUsado)
        Assert.False(UI(Function() Ventana.Timer1.Enabled OrElse Ventana.txtTiempoTool.Visible))
        Dim ex As XmlNode() = Examens()
        Assert.Equal(antes + 1, ex.Length)
        ' The saved time used is the limit formatted by Tiempo_Restante with 0 seconds remaining.
        Assert.Equal(Tiempo_Restante(TiempoLimite, 0), ex.Last().SelectSingleNode("tiempouti").InnerText)
    End Sub

    <Fact>
    Public Sub LaListaDeProblemasSeAbreSoloSinExamenEnCurso()
        Reinicia()
        Fes(Sub()
                ' While an exam runs, the list is refused with box R.Texte06 and the current page,
                ' here 7, is kept.
                ExamenEnCurso = 1 : IndexPagAct = 7
                Ventana.ListadoDeProblemasToolStripMenuItem.PerformClick()
            End Sub, Nothing, Caixa(R.Texte06))
        Assert.Equal(7, IndexPagAct)

        Reinicia()
        Fes(Sub() Ventana.ListadoDeProblemasToolStripMenuItem.PerformClick(), Nothing)
        ' Without an exam the list opens as page index -2 and a history entry of type 3.
        Assert.Equal(-2, IndexPagAct)
        Assert.Equal(3, MatHistorial(IndexPagHis).TipusPag)
    End Sub

    <Fact>
    Public Sub UnProblemaResueltoSeMuestraYVuelveALaLista()
        Reinicia()
        Enllac("http://www.valdavio_showprob7_valdavio.com/")
        Dim html As String = UI(Function() Ventana.ctrlText.Text)
        Assert.Contains("<title>" & R.Texte07 & " 7</title>", html)
        Assert.Contains("h = (g/2)·t² = <b>176.40 m</b>", html)
        Assert.Contains("examen.css", html)
        Assert.Empty(Marcadors.Matches(html))
        ' A shown problem is recorded in history as type 4 with its problem number.
        Assert.Equal(4, MatHistorial(IndexPagHis).TipusPag)
        Assert.Equal(7, MatHistorial(IndexPagHis).NumPag)

        ' The back link is written with backslashes in the HTML, so it is captured that way and
        ' turned into slashes before it is followed.
        Dim tornar As String = Regex.Match(html, "href='(http:\\\\www\.valdavio_showlistprob[^']*)'").Groups(1).Value
        Enllac(tornar.Replace("\", "/"))
        Assert.Equal(-2, IndexPagAct)
    End Sub

    <Fact>
    Public Sub UnEnlaceAOtraPaginaEnUnApunteLlevaAEsaPagina()
        Reinicia()
        Dim html As String = UI(Function()
                                    ' A note on page 4 containing $LinktoPage$5 must render as an
                                    ' internal link URL ending in 5; following it shows page 5.
                                    Agregar_Apunte(MatUsuarios(UserActual - 1), 4, "<a href='$LinktoPage$5'>ver</a>")
                                    IndexPagAct = 4
                                    Return GetAccessData(4)
                                End Function)
        Assert.Contains("<a href='http://www.valdavio_linkintern_valdavio.com/5'>ver</a>", html)
        Enllac("http://www.valdavio_linkintern_valdavio.com/5")
        Assert.Equal(5, IndexPagAct)
    End Sub

    <Fact>
    Public Sub LasEstadisticasListanDetallanRepitenYBorran()
        Reinicia()
        ' Two delivered two-problem exams ensure at least two saved exams for listing, detail and
        ' deletion.
        For k As Integer = 1 To 2
            NouExamen(Sub(f) f.ComboNumProb.SelectedIndex = 1)
            Entrega()
        Next
        Dim user As String = MatUsuarios(UserActual - 1)
        Dim total As Integer = Examens().Length

        Fes(Sub() Ventana.EstadísticasDeExámenesToolStripMenuItem.PerformClick(), Nothing)
        Assert.Equal(-3, IndexPagAct)
        Assert.Equal(total, STATNumExamenes)
        Dim lista As String = UI(Function() Listar_ExamenesUser(user))
        ' List links number exams from 1, so the last exam's view and delete links end in total.
        Assert.Contains("http://www.valdavio_verexamen_valdavio.com/" & total & "'", lista)
        Assert.Contains("http://www.valdavio_delexamen_valdavio.com/" & total & "'", lista)

        Dim ultim As XmlNode = Examens().Last()
        ' The detail builder takes a 0-based index, so total - 1 selects the last exam, and its
        ' repeat link is written with a backslash.
        Dim detall As String = UI(Function() MakeHTMLDetallExamensUser(user, total - 1))
        Assert.Contains(ultim.SelectSingleNode("problemas/problema[1]/enunciado").InnerText, detall)
        Assert.Contains("valdavio_repeatprob_valdavio.com\" & (total - 1) & "$1'", detall)

        Enllac("http://www.valdavio_repeatprob_valdavio.com/" & (total - 1) & "$1")
        ' Following the repeat link starts a one-problem exam right away.
        Assert.Equal(1, ExamenEnCurso)
        Assert.Equal(1, NumProbTotal)
        Assert.Equal(ultim.SelectSingleNode("problemas/problema[2]/subtipoprob").InnerText, CStr(Problemas(1).SubTipoProb))
        Assert.Contains(Problemas(1).Enunciado, UI(Function() Ventana.ctrlText.Text))

        Reinicia()
        Dim fets As Integer() = Comptadors()
        ' Deleting exam 1 asks for confirmation under R.Texte252 and lowers the saved exam count
        ' and STATNumExamenes by one.
        Enllac("http://www.valdavio_delexamen_valdavio.com/1", Caixa(R.Texte252))
        Assert.Equal(total - 1, Examens().Length)
        Assert.Equal(total - 1, STATNumExamenes)

        ' Deleting all removes the examenes node but keeps estadisticas and the counters, then
        ' shows page 1.
        Enllac("http://www.valdavio_delallexamen_valdavio.com/", Caixa(R.Texte140))
        Dim u As XmlNode = Perfil()
        Assert.Null(u.SelectSingleNode("examenes"))
        Assert.NotNull(u.SelectSingleNode("estadisticas"))
        Assert.Equal(fets, Comptadors())
        Assert.Equal(1, IndexPagAct)
    End Sub

End Class
