' Clears a user's stored exams from the shared XML document xDoc, and copies an added problem from
' ProblemasAdd into a slot of Problemas. Borrar_Todos_Examenes_ESTAD proceeds only after
' CargaXMLExamen returns True, and saves a backup before it changes anything.
' Carga_Problema_de_AddUsuari fills the Problemas fields, and Crea_Problema_Tipus_AddUsuari then
' sets the test type and copies OpcionA into Solucion.
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Deployment.Application

Partial Module modExamen


#Region "Examen"
    ''' <summary>
    ''' Removes the "examenes" child from the first child of "usuarios" whose "nombre" text equals
    ''' Nom. xDoc is saved to ArxiuXML_BackUp before the change and to ArxiuXML only after the
    ''' removal.
    ''' </summary>
    Public Sub Borrar_Todos_Examenes_ESTAD(ByVal Nom As String)
        Dim nX As Integer = 0
        Dim nP As XmlNode
        Dim nXAlumno As XmlNode = Nothing
        Dim nXAlumnos As XmlNode = Nothing
        Dim nNom As XmlNode = Nothing
        Dim nSelected As XmlNode = Nothing

        nP = Nothing
        Dim nExamenes As XmlNode = Nothing

        Try
            ' A False result ends the sub, but an exception raised here is swallowed and execution
            ' continues.
            If Not CargaXMLExamen() Then Exit Sub
        Catch ex As Exception
        End Try

        Try
            ' Only the argument is trimmed, so the match with InnerText is exact and
            ' case-sensitive.
            Nom = Trim(Nom)
            xDoc.Save(ArxiuXML_BackUp)
        Catch ex As Exception
        End Try

        Try
            nXAlumnos = xDoc.SelectSingleNode("usuarios")
            For Each nXAlumno In nXAlumnos.ChildNodes
                nNom = nXAlumno.SelectSingleNode("nombre")
                ' Only the first match is taken, so later children with the same name keep their
                ' exams.
                If nNom.InnerText = Nom Then
                    nSelected = nXAlumno
                    Exit For
                End If
            Next nXAlumno
            nNom = Nothing
            nXAlumno = Nothing

            ' When no user matches, Texte77 is shown with the name and nothing is saved.
            If nSelected Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte77, Nom), MsgBoxStyle.Critical, My.Resources.Texte79) : Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try
            nExamenes = nSelected.SelectSingleNode("examenes")
            ' When the user has no exams, Texte125 is shown and the file stays unchanged.
            If nExamenes Is Nothing Then
                MsgBox(String.Format(My.Resources.Texte125, Nom), MsgBoxStyle.Exclamation, My.Resources.Texte124) : Exit Sub
            End If

            ' Removing the whole node deletes all of the user's exams at once.
            nSelected.RemoveChild(nExamenes)
            xDoc.Save(ArxiuXML)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

#Region "Variables Problema"


#End Region

#Region "Funciones Problemas"
    ''' <summary>
    ''' Copies record NumSP of ProblemasAdd into slot NumP of Problemas and passes the text fields
    ''' through ReemplazarRutas.
    ''' </summary>
    Private Sub Carga_Problema_de_AddUsuari(ByVal NumP As Integer, ByVal NumSP As Integer)
        Dim sSepara As String
        Dim sFiltro As String
        Try
            Problemas(NumP).Enunciado = ReemplazarRutas(ProblemasAdd(NumSP).question)
            Problemas(NumP).ComIMG = ReemplazarRutas(ProblemasAdd(NumSP).imgcoment)
            Problemas(NumP).ComIMGAccesible = ReemplazarRutas(ProblemasAdd(NumSP).imgcoment)

            Problemas(NumP).TextoOpt = ReemplazarRutas(ProblemasAdd(NumSP).txtopt)
            Problemas(NumP).OpcionA = ReemplazarRutas(ProblemasAdd(NumSP).answerA)
            Problemas(NumP).OpcionB = ReemplazarRutas(ProblemasAdd(NumSP).answerB)
            Problemas(NumP).OpcionC = ReemplazarRutas(ProblemasAdd(NumSP).answerC)
            Problemas(NumP).OpcionD = ReemplazarRutas(ProblemasAdd(NumSP).answerD)
            Problemas(NumP).PreguntaA = ""
            Problemas(NumP).PreguntaB = ""
            ' For typeq 3, the raw answer and its unit are joined with a space, so "9.8" and
            ' "m/s2" give "9.8 m/s2". This happens before the separator rewrite below.
            If ProblemasAdd(NumSP).typeq = 3 Then
                Problemas(NumP).OpcionA = ProblemasAdd(NumSP).inputanswer & " " & ProblemasAdd(NumSP).inputanswerunit
            End If

            Problemas(NumP).SolComent = ReemplazarRutas(ProblemasAdd(NumSP).solution)
            Problemas(NumP).SolComentAC = ReemplazarRutas(ProblemasAdd(NumSP).solution)
            Problemas(NumP).Tiempo = ProblemasAdd(NumSP).time
            Problemas(NumP).VPuntos = CInt(ProblemasAdd(NumSP).value)
            Problemas(NumP).NombreGrafEsq = ProblemasAdd(NumSP).img
            ' TipoEsq is 0 when there is no image name and 99 otherwise.
            If Problemas(NumP).NombreGrafEsq = "" Then
                Problemas(NumP).TipoEsq = 0
            Else
                Problemas(NumP).TipoEsq = 99
            End If
            Problemas(NumP).TipoTest = ProblemasAdd(NumSP).typeq
            sSepara = ""

            sSepara = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            sFiltro = sSepara
            ' "." and "'" are rewritten to the culture's separator so that IsNumeric and CSng can
            ' parse the answer. With ",", "9.8" becomes "9,8" and gives 9.8. A non-numeric answer
            ' gives 0. The rewrite also changes the stored ProblemasAdd value.
            If sFiltro = "," Then
                ProblemasAdd(NumSP).inputanswer = Replace(ProblemasAdd(NumSP).inputanswer, ".", ",")
                ProblemasAdd(NumSP).inputanswer = Replace(ProblemasAdd(NumSP).inputanswer, "'", ",")
            Else
                ProblemasAdd(NumSP).inputanswer = Replace(ProblemasAdd(NumSP).inputanswer, ",", ".")
                ProblemasAdd(NumSP).inputanswer = Replace(ProblemasAdd(NumSP).inputanswer, "'", ".")
            End If
            If IsNumeric(ProblemasAdd(NumSP).inputanswer) Then
                Problemas(NumP).SolucionNum = CSng(ProblemasAdd(NumSP).inputanswer)
            Else
                Problemas(NumP).SolucionNum = 0
            End If

            Problemas(NumP).Unitats = ProblemasAdd(NumSP).inputanswerunit
            Problemas(NumP).NumDec = ProblemasAdd(NumSP).inputanswernumdec
            Problemas(NumP).sAuthor = ProblemasAdd(NumSP).sAuthor
            Problemas(NumP).sEmail = ProblemasAdd(NumSP).sEmail

        Catch ex As Exception
            ' Fields assigned before an exception keep their new values.
            MessageBox.Show(My.Resources.Texte188 + vbNewLine + ex.Message, "GarvaTia Física", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Crea_Problema_Tipus_AddUsuari(ByVal NumP As Integer, ByVal NumTP As Integer, ByVal NumSP As Integer)
        Dim n As Integer = 0
        Dim txPregunta As String = ""

        Try
            ' TipoTest is taken from VExamenCHAT only when ExamenCHATClient is nonzero and NumTP
            ' is not 9999. Otherwise the value from Carga_Problema_de_AddUsuari stays.
            If ExamenCHATClient = 0 Then

            ElseIf NumTP = 9999 Then

            Else
                Problemas(NumP).TipoTest = VExamenCHAT.TipoTest(NumP)
            End If
            ' For typeq 3, OpcionA holds the answer plus its unit, so Solucion holds the same
            ' text.
            Problemas(NumP).Solucion = Problemas(NumP).OpcionA
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Module
