Partial Module modExamen
    ''' <summary>
    ''' Crea_Problema_Tipus_X: Sets the problem's type and subtype before the Select, so an unknown
    ''' Tipus throws with TipoProb and SubTipoProb already stored. For type 9999, SubTipus is
    ''' converted to a 0-based index for Carga_Problema_de_AddUsuari.
    ''' </summary>
    Public Sub Crea_Problema_Tipus_X(ByVal NumP As Integer, ByVal Tipus As Integer, ByVal SubTipus As Integer)
        Dim vOpcions(4) As String
        Dim vTest(4) As String
        Dim vPos(4) As Integer
        Dim i, j, k As Integer
        Dim sOpt As String = ""
        Dim sTabla As String = ""

        Problemas(NumP).TipoProb = Tipus
        Problemas(NumP).SubTipoProb = SubTipus
        Select Case Tipus
            Case 1
                Carga_Problema_de_BD(NumP, Retorna_Num_Problema(Tipus, SubTipus), "Trayectorias")
                Crea_Problema_Fis02_TP_1(NumP, Tipus, SubTipus)
            Case 9999
                Carga_Problema_de_AddUsuari(NumP, SubTipus - 1)
                Crea_Problema_Tipus_AddUsuari(NumP, Tipus, SubTipus)
            Case Else
                Throw New ArgumentOutOfRangeException("Tipus")
        End Select

        Try
            vOpcions(1) = Problemas(NumP).OpcionA
            vOpcions(2) = Problemas(NumP).OpcionB
            vOpcions(3) = Problemas(NumP).OpcionC
            vOpcions(4) = Problemas(NumP).OpcionD
            ' The shuffle code treats OpcionA as the right answer. Slot 0 of each array is unused,
            ' and positions run from 1 to 4.
            For i = 1 To 4
                vPos(i) = i
            Next
            ' Each pass swaps slot i with a random slot j from 1 to i, because Int(i * Rnd()) + 1
            ' ranges from 1 to i.
            For i = 4 To 2 Step -1
                j = Int(i * Rnd()) + 1
                k = vPos(i) : vPos(i) = vPos(j) : vPos(j) = k
            Next
            For i = 1 To 4
                vTest(i) = vOpcions(vPos(i))
                ' iSolTest records where option 1 ended up. For example, if vPos becomes
                ' {3,1,4,2}, then vPos(2) = 1 and iSolTest = 2.
                If vPos(i) = 1 Then Problemas(NumP).iSolTest = i
            Next
            Problemas(NumP).sTestA = vTest(1)
            Problemas(NumP).sTestB = vTest(2)
            Problemas(NumP).sTestC = vTest(3)
            Problemas(NumP).sTestD = vTest(4)
        Catch ex As Exception
        End Try

        Try
            ' The cdtxtOpt and cdPlus markers are kept in htmlTABLEOpt. Entrega_Examen later fills
            ' cdtxtOpt with the right or wrong mark, and fills cdPlus with checked, selected or
            ' disabled.
            sOpt = "<table class='CSSTablaOpt'><tr><td>cdtxtOpt</td></tr><tr><td>"
            Select Case Problemas(NumP).TipoTest
                Case 1
                    For i = 1 To 4
                        ' The radio name grupop plus NumP groups the four choices of one problem.
                        ' The ids idp plus NumP plus sol plus i number the choices in their
                        ' shuffled order.
                        sOpt = sOpt & "<input type='radio' name='grupop" & NumP & "' id='idp" & NumP & "sol" & i & "' cdPlus" & i & ">" &
                               "<label for='idp" & NumP & "sol" & i & "'>" & vTest(i) & "</label><br>"
                    Next
                Case 2
                    ' The blank first option, sol0, leaves the list with no answer chosen.
                    sOpt = sOpt & "<select id='tselectp" & NumP & "' name='tselectp" & NumP & "' cdPlus0>" &
                           "<option value='idp" & NumP & "sol0'></option>"
                    For i = 1 To 4
                        sOpt = sOpt & "<option value='idp" & NumP & "sol" & i & "' cdPlus" & i & ">" & vTest(i) & "</option>"
                    Next
                    sOpt = sOpt & "</select>"
                Case 3
                    ' Type 3 shows no choices. Its single field, sol1, takes the typed answer, and
                    ' cdValue is emptied in the exam page.
                    sOpt = sOpt & "<input type='text' id='idp" & NumP & "sol1' name='idp" & NumP & "sol1' value='cdValue' cdPlus0> " & Trim(Problemas(NumP).Unitats)
            End Select
            sOpt = sOpt & "</td></tr></table>"
            Problemas(NumP).htmlTABLEOpt = sOpt
        Catch ex As Exception
        End Try

        Try
            sTabla = ExtreuAccessData(DirectoriData & "data01.dat", "Main", "Patro", 2)
            sTabla = Replace(sTabla, "cdEnunciado", Problemas(NumP).Enunciado)
            If Problemas(NumP).TipoEsq = 2 Then
                sTabla = Replace(sTabla, "cdIMGSRC", "<img src='" & DirectoriImgProb & Problemas(NumP).NombreGrafEsq & "' class='CSSPIMG' alt='" & My.Resources.Cecs04 & "'>")
            ElseIf Problemas(NumP).TipoEsq = 99 Then
                sTabla = Replace(sTabla, "cdIMGSRC", "<img src='" & DirectoriIMGUser & Problemas(NumP).NombreGrafEsq & "' class='CSSPIMG' alt='" & My.Resources.Cecs04 & "'>")
            Else
                sTabla = Replace(sTabla, "cdIMGSRC", "&nbsp;")
            End If
            sTabla = Replace(sTabla, "cdIMGcom", Problemas(NumP).ComIMG)
            sTabla = Replace(sTabla, "cdIMGAccesiblecom", Problemas(NumP).ComIMGAccesible)
            If VersioAccesible = 0 Then
                sTabla = Replace(sTabla, "CSSIMGNoAccesible", "")
                sTabla = Replace(sTabla, "CSSIMGAccesible", "display: none;")
            Else
                sTabla = Replace(sTabla, "CSSIMGNoAccesible", "display: none;")
                sTabla = Replace(sTabla, "CSSIMGAccesible", "")
            End If
            sTabla = Replace(sTabla, "cdSolOpt", Problemas(NumP).htmlTABLEOpt)
            ' The markers are stripped only from this exam-page copy in sTabla. htmlTABLEOpt still
            ' keeps them for the report.
            For i = 0 To 4
                sTabla = Replace(sTabla, "cdPlus" & i, "")
            Next
            sTabla = Replace(sTabla, "cdValue", "")
            sTabla = Replace(sTabla, "cdtxtOpt", Problemas(NumP).TextoOpt)
            sTabla = Replace(sTabla, "cdSolCom", "")
            Problemas(NumP).htmlTABLE = "<a name='Prob" & NumP & "' tabindex='0' accesskey='" & 4 + NumP & "'>" & sTabla
        Catch ex As Exception
        End Try

        Try
            ' Each problem adds its Tiempo to TiempoLimite, so the total keeps growing until it is
            ' reset outside this method.
            TiempoLimite = TiempoLimite + Problemas(NumP).Tiempo
        Catch ex As Exception
        End Try
    End Sub
End Module
