Imports System.Threading

Partial Public Class frmMain

    Sub ShowFormularioEnviarComents()
        Dim connx As String = ""
        Try
            ' A failure while recreating the browsers is ignored, and this separate Try lets the
            ' form still be built.
            TornaCrear_WebBrowsers()
        Catch exr1 As Exception
        End Try
        Try
            ' While an exam is running, the method warns and returns before it changes the page
            ' indexes, the cursor or any menu.
            If ExamenEnCurso <> 0 Then
                MsgBox(My.Resources.Texte164, MsgBoxStyle.Exclamation, My.Resources.Texte165)
                Exit Sub
            End If
            DinsExamenEnCurso = 0
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' With an empty template nothing is loaded, and the only effect is the wait cursor
            ' being set and then reset.
            connx = GetConfigOtros(3)
            If connx <> "" Then
                ' A negative page index falls outside 1..NumPagTeo, so ctrlWEB_Navigated shows no
                ' page count for this form.
                IndexPagAct = -8
                IndexPagSeg = 0
                IndexPagAnt = 0
                Try
                    ' Each placeholder is replaced with the value last saved in FormComents by
                    ' EnviarFormularioOpinion, so the form reopens prefilled. One Try covers all
                    ' eight replacements, so a failure stops the rest but the page is still shown.
                    connx = Replace(connx, "cdTextoComent", FormComents.Comentario)
                    connx = Replace(connx, "cdNombre", FormComents.Nombre)
                    connx = Replace(connx, "cdEmail", FormComents.Email)
                    connx = Replace(connx, "cdEdad", FormComents.Edad)
                    connx = Replace(connx, "cdCiudad", FormComents.Ciudad)
                    connx = Replace(connx, "cdPais", FormComents.Pais)
                    ' Marks the saved option as selected. For example, Apartado "3" turns
                    ' VALUE='selapart3' into VALUE='selapart3' selected. Apartado "none" matches
                    ' VALUE='selapartnone', which is the same mapping that EnviarFormularioOpinion
                    ' reverses.
                    connx = Replace(connx, "VALUE='selapart" & FormComents.Apartado & "'", "VALUE='selapart" & FormComents.Apartado & "' selected")
                    connx = Replace(connx, "VALUE='selval" & FormComents.Valoracion & "'", "VALUE='selval" & FormComents.Valoracion & "' selected")
                Catch exr01 As Exception
                End Try
                ' The show and hide tokens become CSS display values, using inline or block
                ' variants. Each pair always gets opposite values, so exactly one of the two
                ' blocks is visible.
                If VersioAccesible = 1 Then
                    connx = Replace(connx, "$showwhenacc$", "inline")
                    connx = Replace(connx, "$hidewhenacc$", "none")
                    connx = Replace(connx, "$showwhenaccblock$", "block")
                    connx = Replace(connx, "$hidewhenaccblock$", "none")
                Else
                    connx = Replace(connx, "$showwhenacc$", "none")
                    connx = Replace(connx, "$hidewhenacc$", "inline")
                    connx = Replace(connx, "$showwhenaccblock$", "none")
                    connx = Replace(connx, "$hidewhenaccblock$", "block")
                End If
                ' The network state is checked when the page is built, so the no-internet block
                ' does not change if the connection changes afterwards.
                If My.Computer.Network.IsAvailable = True Then
                    connx = Replace(connx, "$showwhennoinet$", "none")
                    connx = Replace(connx, "$hidewhennoinet$", "inline")
                Else
                    connx = Replace(connx, "$showwhennoinet$", "inline")
                    connx = Replace(connx, "$hidewhennoinet$", "none")
                End If
                connx = Replace(connx, "cdPolPriv", URLHomeAppWEBPage & FILEPoliticaPrivacidadComents)
                Try
                    ' The notes and exam-submit controls stay disabled while the form is shown.
                    ApuntesToolStripMenuItem.Enabled = False
                    ToolStripButtonApuntes.Enabled = False
                    EntregarToolStripMenuItem.Enabled = False
                    ToolStripButtonEntregarExamen.Enabled = False
                Catch exrw As Exception
                End Try
                ' Assigning DocumentText loads the finished HTML into the browser.
                ctrlWEB.DocumentText = connx
            End If
            ' This runs only on the normal path. An exception in the outer Try skips it and leaves
            ' the wait cursor set.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch exax As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the form fields from the loaded page into FormComents and builds an XML string from
    ''' them. With CAS 0 the XML also gets a date comment, the install id and the section list, and
    ''' it is saved, uploaded on a thread and followed by Visita_Inici. Any other CAS only returns
    ''' the XML. The result is "" when no document is loaded or the XML step fails.
    ''' </summary>
    Private Function EnviarFormularioOpinion(ByVal CAS As Integer) As String
        Dim objDoc As HtmlDocument = ctrlWEB.Document
        Dim result As String = ""
        Dim resultortg As String = ""
        Dim tmpty As String
        Dim b As Integer
        Try
            If objDoc Is Nothing = False Then
                Try
                    ' "selapartnone" is stored as "none". Any other value has the prefix stripped,
                    ' so "selapart4" becomes "4".
                    tmpty = objDoc.All.Item("selapartado").GetAttribute("value")
                    If tmpty = "selapartnone" Then
                        FormComents.Apartado = "none"
                    Else
                        FormComents.Apartado = Replace(tmpty, "selapart", "")
                    End If
                    Try
                        FormComents.ApartadosHTML = objDoc.All.Item("selapartado").InnerHtml
                    Catch exr As Exception
                    End Try
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, "GarvaTia Física")
                End Try
                Try
                    FormComents.Valoracion = Replace(objDoc.All.Item("selvaloracion").GetAttribute("value"), "selval", "")
                    FormComents.Sugerencia = objDoc.All.Item("idsugerencia").GetAttribute("value")
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, "GarvaTia Física")
                End Try
                Try
                    ' Missing or empty values are stored as "". If the element itself is absent,
                    ' Item returns Nothing, so GetAttribute throws and a message box is shown.
                    If String.IsNullOrEmpty(objDoc.All.Item("idcoment").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idcoment").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormComents.Comentario = tmpty
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, "GarvaTia Física")
                End Try
                Try
                    ' These five fields share one Try, so the first failure leaves the remaining
                    ' fields holding their earlier values.
                    If String.IsNullOrEmpty(objDoc.All.Item("idnombre").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idnombre").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormComents.Nombre = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idemail").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idemail").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormComents.Email = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idedad").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idedad").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormComents.Edad = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idciudad").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idciudad").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormComents.Ciudad = tmpty

                    If String.IsNullOrEmpty(objDoc.All.Item("idpais").GetAttribute("value")) = False Then
                        tmpty = objDoc.All.Item("idpais").GetAttribute("value")
                    Else
                        tmpty = ""
                    End If
                    FormComents.Pais = tmpty

                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, "GarvaTia Física")
                End Try
                Try
                    result = "<?xml version='1.0'?>"
                    If CAS = 0 Then
                        result = result & "<!-- Form Date: " & Date.Now.ToString("dd/MM/yyy") & "-->"
                    End If
                    result = result & "<formopinion>"
                    If CAS = 0 Then
                        result = result & "<iden>" & vIDENINSTAL & "</iden>"
                    End If
                    ' User values are wrapped in CDATA, so characters such as < and & are written
                    ' without escaping.
                    result = result & "<apartado><![CDATA[" & FormComents.Apartado & "]]></apartado>"
                    result = result & "<valoracion><![CDATA[" & FormComents.Valoracion & "]]></valoracion>"
                    If CAS = 0 Then
                        result = result & "<apartadoshtml><![CDATA[" & FormComents.ApartadosHTML & "]]></apartadoshtml>"
                    End If
                    result = result & "<coment><![CDATA[" & FormComents.Comentario & "]]></coment>"
                    result = result & "<sugerencia><![CDATA[" & FormComents.Sugerencia & "]]></sugerencia>"
                    result = result & "<nombre><![CDATA[" & FormComents.Nombre & "]]></nombre>"
                    result = result & "<email><![CDATA[" & FormComents.Email & "]]></email>"
                    result = result & "<edad><![CDATA[" & FormComents.Edad & "]]></edad>"
                    result = result & "<ciudad><![CDATA[" & FormComents.Ciudad & "]]></ciudad>"
                    result = result & "<pais><![CDATA[" & FormComents.Pais & "]]></pais>"
                    result = result & "</formopinion>"
                    ' ctrlText.Text is the exact text that is written to disk, so it must be set
                    ' before the file is written.
                    ctrlText.Text = result
                    resultortg = result

                Catch ex As Exception
                End Try
                If CAS = 0 Then
                    Try
                        NomArxiuFormComentIni = ""
                        ' The upload name prefix follows the pattern dd_MM_yyyy_.
                        NomArxiuFormComentIni = Date.Now.ToString("dd")
                        NomArxiuFormComentIni = NomArxiuFormComentIni & "_" & Date.Now.ToString("MM")
                        NomArxiuFormComentIni = NomArxiuFormComentIni & "_" & Date.Now.ToString("yyyy") & "_"
                        NomArxiuFormComentEnd = ""
                        Dim x As Integer
                        ' Rnd is in [0,1), so 9*Rnd+1 is in [1,10) and Int yields 1..9, which
                        ' means no digit is ever 0. For example, Rnd 0.5 gives 5.5 and then 5, so
                        ' the result is five nonzero digits.
                        For x = 1 To 5
                            b = Int((9 * Rnd()) + 1)
                            NomArxiuFormComentEnd = NomArxiuFormComentEnd & b
                        Next x

                    Catch excx As Exception
                    End Try
                    Try
                        If My.Computer.Network.IsAvailable = True Then
                            ' The file is saved under the local name NomArxiuFormComent,
                            ' overwriting any earlier copy. If the write fails, the method returns
                            ' early and skips both the upload and Visita_Inici.
                            My.Computer.FileSystem.WriteAllText(DirectoriSystem & NomArxiuFormComent, ctrlText.Text, False, System.Text.Encoding.UTF8)
                        Else
                            MsgBox(My.Resources.Texte243, vbInformation, "GarvaTia Física")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Return resultortg
                    End Try
                    Try
                        If My.Computer.Network.IsAvailable = True Then
                            ' The thread reads the shared name fields and the file written above,
                            ' so both must be ready before Start.
                            sendComentThread = New Thread(AddressOf UploadFormComent_ASYN)
                            sendComentThread.Start()
                        Else
                            MsgBox(My.Resources.Texte243, vbInformation, "GarvaTia Física")
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    Try
                        ' Visita_Inici runs whether or not the upload started.
                        Visita_Inici()
                    Catch exesad As Exception
                    End Try
                End If
            End If
        Catch exgen As Exception
            MsgBox(exgen.Message, vbExclamation, "GarvaTia Física")
        End Try
        Return resultortg
    End Function

    ''' <summary>
    ''' Uploads the saved XML under the generated name prefix + digits + ".xml".
    ''' ImportantAraFormComent is 1 while the transfer runs and is reset to 0 on both success and
    ''' failure. The call shows no progress UI and has a timeout of 60000 ms.
    ''' </summary>
    Private Sub UploadFormComent_ASYN()
        Try
            ImportantAraFormComent = 1
            My.Computer.Network.UploadFile(DirectoriSystem & NomArxiuFormComent, RutaFormComent & NomArxiuFormComentIni & NomArxiuFormComentEnd & ".xml", FTPUserFormComent, FTPPassFormComent, False, 60000)
            ' The message box opens from the background thread, so it is not owned by the main
            ' form.
            MsgBox(My.Resources.Texte284 & vbCrLf & My.Resources.Texte55, vbInformation, "GarvaTia Física")
            ImportantAraFormComent = 0
        Catch ex As Exception
            ImportantAraFormComent = 0
            MsgBox(My.Resources.Texte285 & vbCrLf & ex.Message)
        End Try
    End Sub

End Class
