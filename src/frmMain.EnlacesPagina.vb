Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Private Sub ctrlWEB_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles ctrlWEB.Navigating

        Dim doc As HtmlDocument = ctrlWEB.Document
        Dim IndexStr As Integer = 0
        Dim Resp As Integer
        Dim i As Integer = 0
        Dim Trobat As Boolean = False

        'TRACTAMENT DELS LINKS INTERNS QUE REPRESENTEN UNA URL EN LA QUE ES VOL OBRIR UNA PAGINA CONCRETA DE LA TEORIA DEL PROGRAMA:
        ' - Les URL's de les pagines de teoria es passen en format "http://www.valdavio_linkintern_valdavio.com/NNNN", on "NNNN" representa el numero de pagina del programa.
        ' - Les URL's de les pagines no lineals es passen en format "http://www.valdavio_linknolineal_valdavio.com/NNNN", on "NNNN" representa el numero de pagina del programa.

        'TRACTAMENT DELS LINKS QUE FAN REFERENCIA A NAVEGACIO I CONTROLS DE PROGRAMA:
        '   - http:\\www.valdavio_linkpagant_valdavio.com\ ---> Pagina anterior de pagines teoriques. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_linkpagseg_valdavio.com\ ---> Pagina següent de pagines teoriques. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_linkpagini_valdavio.com\ ---> Pagina d'inici de l'aplicacio. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_linkpagind_valdavio.com\ ---> Pagina d'index de l'aplicacio. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_showlistprob_valdavio.com\ ---> Mostra pagina de la llista de problemes. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_showusers_valdavio.com\ ---> Mostra pagina de la llista d'usuaris. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_newexamen_valdavio.com\ ---> Mostra opcio de crear un nou examen de problemes. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!

        'TRACTAMENTS DE LINKS PER DONAR DADES ESTADISTIQUES DE L'USUARI ACTUAL:
        '   - http:\\www.valdavio_showestad_valdavio.com\ ---> Mostra estadistiques de l'usuari actual. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!

        'TRACTAMENTS DE LINKS DIRECTES:
        '   - http:\\www.valdavio_showprob<nnn>_valdavio.com\---> Per accedir a un problema concret (on <nnn> es el numero de problema)

        'TRACTAMENT DELS LINKS PER ENVIAR DADES:
        '   - http:\\www.valdavio_enviarcoments_valdavio.com\ ---> Per a enviar comentaris. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_enviarcomentsperemail_valdavio.com\ ---> Per a enviar comentaris. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_enviardudas_valdavio.com\ ---> Per a enviar dubtes.--->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!
        '   - http:\\www.valdavio_enviardudasperemail_valdavio.com\ ---> Per a enviar dubtes.--->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!

        'TRACTAMENTS DE SELECCIO DE CONTINGUTS DIFERENTS:
        '--- Per a tots els continguts ([http:\\www.valdavio_selcontentshowall_valdavio.com\]  i [http:\\www.valdavio_selcontenthideall_valdavio.com\])
        '--- Per a mostrar/ocultar tots els problemes ([http:\\www.valdavio_selcontentshowallprob_valdavio.com\]  i [http:\\www.valdavio_selcontenthideallprob_valdavio.com\])


        '-->NAVEGACIO EN PAGINES DE TEORIA, per les pagines d'informacio, etc.
        Try
            'TRACTAMENT DELS LINKS INTERNS QUE REPRESENTEN UNA URL EN LA QUE ES VOL ACCEDIR A PAGINES PROPIES DE TEORIA DEL PROGRAMA:
            If Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http://www.valdavio_linkintern_valdavio.com/", CompareMethod.Text) >= 1 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:\\www.valdavio_linkintern_valdavio.com\", CompareMethod.Text) >= 1 Then
                Dim res As String
                Trobat = True
                IndexStr = Microsoft.VisualBasic.Len(e.Url.AbsoluteUri) - Microsoft.VisualBasic.Len("http://www.valdavio_linkintern_valdavio.com/")
                res = Microsoft.VisualBasic.Right(e.Url.AbsoluteUri, IndexStr)
                IndexStr = CInt(res)

                If IndexStr >= 1 And IndexStr <= NumPagTeo Then 'Nomes fa el processat si es un numero de pagina valid, si no fa res...
                    Try
                        If IndexPagHis < MaxPagHis Then
                            If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> Indexstr Then
                                IndexPagHis = IndexPagHis + 1 : NumPagHis = IndexPagHis
                                MatHistorial(IndexPagHis).TipusPag = 1
                                MatHistorial(IndexPagHis).NumPag = IndexStr
                                'Netejem elements posteriors:
                                For i = IndexPagHis + 1 To MaxPagHis
                                    MatHistorial(i).TipusPag = 0 : MatHistorial(i).NumPag = 0 : MatHistorial(i).sURL = ""
                                Next
                            End If
                        Else 'Memoria circular per si de cas...
                            If MatHistorial(IndexPagHis).TipusPag <> 1 Or MatHistorial(IndexPagHis).NumPag <> Indexstr Then
                                For i = 1 To 99
                                    MatHistorial(i).TipusPag = MatHistorial(i + 1).TipusPag
                                    MatHistorial(i).NumPag = MatHistorial(i + 1).NumPag
                                    MatHistorial(i).sURL = MatHistorial(i + 1).sURL
                                Next
                                NumPagHis = MaxPagHis
                                IndexPagHis = NumPagHis
                                MatHistorial(IndexPagHis).TipusPag = 1
                                MatHistorial(IndexPagHis).NumPag = Indexstr
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    IndexPagAct = IndexStr : Res = GetAccessData(IndexPagAct)
                    ctrlWEB.DocumentText = Res
                End If
                e.Cancel = True
                Exit Sub
                '- Links a pagines no lineals:
            ElseIf Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http://www.valdavio_linknolineal_valdavio.com/", CompareMethod.Text) >= 1 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:\\www.valdavio_linknolineal_valdavio.com\", CompareMethod.Text) >= 1 Then
                Dim res As String
                Trobat = True
                IndexStr = Microsoft.VisualBasic.Len(e.Url.AbsoluteUri) - Microsoft.VisualBasic.Len("http://www.valdavio_linknolineal_valdavio.com/")
                res = Microsoft.VisualBasic.Right(e.Url.AbsoluteUri, IndexStr)
                IndexStr = CInt(res)

                If IndexStr >= 1 And IndexStr <= NumTotalPag Then 'Nomes va bé si el num. de pag es correcte!
                    Try
                        If IndexPagHis < MaxPagHis Then
                            If MatHistorial(IndexPagHis).TipusPag <> 7 Or MatHistorial(IndexPagHis).NumPag <> Indexstr Then
                                IndexPagHis = IndexPagHis + 1 : NumPagHis = IndexPagHis
                                MatHistorial(IndexPagHis).TipusPag = 7
                                MatHistorial(IndexPagHis).NumPag = IndexStr
                                'Netejem elements posteriors:
                                For i = IndexPagHis + 1 To MaxPagHis
                                    MatHistorial(i).TipusPag = 0 : MatHistorial(i).NumPag = 0 : MatHistorial(i).sURL = ""
                                Next
                            End If
                        Else 'Memoria circular per si de cas...
                            If MatHistorial(IndexPagHis).TipusPag <> 7 Or MatHistorial(IndexPagHis).NumPag <> Indexstr Then
                                For i = 1 To 99
                                    MatHistorial(i).TipusPag = MatHistorial(i + 1).TipusPag
                                    MatHistorial(i).NumPag = MatHistorial(i + 1).NumPag
                                    MatHistorial(i).sURL = MatHistorial(i + 1).sURL
                                Next
                                NumPagHis = MaxPagHis
                                IndexPagHis = NumPagHis
                                MatHistorial(IndexPagHis).TipusPag = 7
                                MatHistorial(IndexPagHis).NumPag = Indexstr
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    IndexPagAct = IndexStr : Res = GetAccessData(IndexPagAct)
                    ctrlWEB.DocumentText = Res
                End If
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        '-->NAVEGACIO EN PAGINES D'EXAMEN
        'ACCIO EXECUTA ENTREGAR EXAMEN:
        Try
            If (e.Url.AbsoluteUri = "http://www.valdavio_entregar_valdavio.www/" Or e.Url.AbsoluteUri = "http://www.valdavio_entregar_valdavio.www") Then
                Trobat = True
                If Not ExamenEntregado Then
                    Resp = MsgBox(My.Resources.Texte135, MsgBoxStyle.YesNo, My.Resources.Texte136)
                    If Resp = MsgBoxResult.Yes Then
                        Go_Entregar_Examen()
                        'Si el examen es de CHAT, enviem resultat a servidor/global...
                        If EsExamenCHAT = 1 Then
                            If ModeClient = 1 And EstatConnexio = 2 Then
                                SendData(MissatgeToServer_Examen_Entregado)
                            Else
                                Guarda_Resultat_ExCHAT_Servidor() 'Es Server... afegim resultat previ a estadistica i creem broadcast...
                                DisplayInfoHTML(Crea_taula_Resultats_ExCHAT)
                                Broadcast(Crea_Resultat_ExamenCHAT_per_Clients)
                            End If
                        End If
                    End If
                Else
                    Go_Entregar_Examen()
                End If
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'ACCIO EXECUTA ABANDONAR EXAMEN:
        Try
            If (e.Url.AbsoluteUri = "http://www.valdavio_abandonar_valdavio.www/" Or e.Url.AbsoluteUri = "http://www.valdavio_abandonar_valdavio.www") Then
                Trobat = True
                If Not ExamenEntregado Then
                    Resp = MsgBox(My.Resources.Texte137, MsgBoxStyle.YesNo, My.Resources.Texte138)
                    If Resp = MsgBoxResult.Yes Then
                        ExamenRetirado = True
                        Go_Entregar_Examen()
                        'Si el examen es de CHAT, enviem resultat a servidor/global...
                        If EsExamenCHAT = 1 Then
                            If ModeClient = 1 And EstatConnexio = 2 Then
                                SendData(MissatgeToServer_Examen_Entregado)
                            Else
                                Guarda_Resultat_ExCHAT_Servidor() 'Es Server... afegim resultat previ a estadistica i creem broadcast...
                                DisplayInfoHTML(Crea_taula_Resultats_ExCHAT)
                                Broadcast(Crea_Resultat_ExamenCHAT_per_Clients)
                            End If
                        End If
                    End If
                Else
                    ExamenRetirado = True
                    Go_Entregar_Examen()
                End If
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        '-->NAVEGACIO EN PAGINES DE PROBLEMES
        Try
            'TRACTAMENT DE accio per SOLUCIONAR PROBLEMES:
            'url del tipus: http:\\www.valdavio_showprob<nnn>_valdavio.com\ ...
            If Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:\\www.valdavio_showprob", CompareMethod.Text) >= 1 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http://www.valdavio_showprob", CompareMethod.Text) >= 1 Then
                Trobat = True
                For IndexStr = 1 To NumProblemes
                    If e.Url.AbsoluteUri = "http:\\www.valdavio_showprob" & IndexStr & "_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_showprob" & IndexStr & "_valdavio.com/" Then
                        Try
                            If IndexPagHis < MaxPagHis Then
                                If MatHistorial(IndexPagHis).TipusPag <> 4 Or MatHistorial(IndexPagHis).NumPag <> IndexStr Then
                                    IndexPagHis = IndexPagHis + 1 : NumPagHis = IndexPagHis
                                    MatHistorial(IndexPagHis).TipusPag = 4
                                    MatHistorial(IndexPagHis).NumPag = IndexStr
                                    'Netejem elements posteriors:
                                    For i = IndexPagHis + 1 To MaxPagHis
                                        MatHistorial(i).TipusPag = 0 : MatHistorial(i).NumPag = 0 : MatHistorial(i).sURL = ""
                                    Next
                                End If
                            Else 'Memoria circular per si de cas...
                                If MatHistorial(IndexPagHis).TipusPag <> 4 Or MatHistorial(IndexPagHis).NumPag <> IndexStr Then
                                    For i = 1 To 99
                                        MatHistorial(i).TipusPag = MatHistorial(i + 1).TipusPag
                                        MatHistorial(i).NumPag = MatHistorial(i + 1).NumPag
                                        MatHistorial(i).sURL = MatHistorial(i + 1).sURL
                                    Next
                                    NumPagHis = MaxPagHis
                                    IndexPagHis = NumPagHis
                                    MatHistorial(IndexPagHis).TipusPag = 4
                                    MatHistorial(IndexPagHis).NumPag = IndexStr
                                End If
                            End If
                        Catch ex As Exception
                        End Try

                        e.Cancel = True : Show_Problema_Solucionat(IndexStr) : Exit Sub
                    End If
                Next
                e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        '-->NAVEGACIO EN PAGINES DE OPCIONS DE L'USUARI ACTUAL
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_linkpagant_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_linkpagant_valdavio.com/") Then
                Trobat = True
                Pagina_Anterior_Teoria() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_linkpagseg_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_linkpagseg_valdavio.com/") Then
                Trobat = True
                Pagina_Siguiente_Teoria() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_linkpagini_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_linkpagini_valdavio.com/") Then
                Trobat = True
                Visita_Inici() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_linkpagind_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_linkpagind_valdavio.com/") Then
                Trobat = True
                Visita_Index() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_showlistprob_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_showlistprob_valdavio.com/") Then
                Trobat = True
                Llista_Problemes() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_showusers_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_showusers_valdavio.com/") Then
                Trobat = True
                Abrir_Ventana_Usuarios() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_newexamen_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_newexamen_valdavio.com/") Then
                Trobat = True
                AbreNuevoExamen() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_showestad_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_showestad_valdavio.com/") Then
                Trobat = True
                Listar_Examenes_de_Usuario() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        '   - http:\\www.valdavio_errorprob<nnn>_valdavio.com\---> Per avisar d'un error en la solucio d'un problema (on <nnn> es el numero de problema)
        Try
            If Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:\\www.valdavio_errorprob", CompareMethod.Text) >= 1 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http://www.valdavio_errorprob", CompareMethod.Text) >= 1 Then
                Trobat = True
                For IndexStr = 1 To NumProblemes
                    If (e.Url.AbsoluteUri = "http:\\www.valdavio_errorprob" & IndexStr & "_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_errorprob" & IndexStr & "_valdavio.com/") Then
                        e.Cancel = True
                        NumPNotifyError = IndexStr
                        If My.Computer.Network.IsAvailable Then
                            frmNotifyError.ShowDialog(Me) 'Mostra el formulari i espera a que es tanqui (dialeg)
                            frmNotifyError.Dispose()
                        Else
                            MsgBox(My.Resources.Texte51, MsgBoxStyle.Information, "GarvaTia Física")
                        End If
                        Exit Sub
                    End If
                Next
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per mostrar el formulario de enviar comentarios:
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_showformthink_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_showformthink_valdavio.com/" Then
                Trobat = True
                ShowFormularioEnviarComents() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per mostrar el formulario de enviar dudas:
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_showformdoubt_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_showformdoubt_valdavio.com/" Then
                Trobat = True
                ShowFormularioEnviarDudas() : e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per enviar formulario de COMENTARIOS para ENVIAR por WEB:
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_enviarcoments_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_enviarcoments_valdavio.com/" Then
                Trobat = True
                If doc.Title = My.Resources.Texte326 Then 'Buscar el titulo de formulario de comentarios segun text en el idioma del programa seleccionado.
                    If ImportantAraFormComent = 0 Then 'Si no hi ha enviament en proces, llavors si fa l'enviament, en altre cas, notifica...
                        Dim sResposta As String = "" : sResposta = EnviarFormularioOpinion(0)
                    Else
                        MsgBox(My.Resources.Texte289, MsgBoxStyle.Exclamation, My.Resources.Texte288)
                    End If
                End If
                e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per enviar formulario de COMENTARIOS para ENVIAR por EMAIL:
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_enviarcomentsperemail_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_enviarcomentsperemail_valdavio.com/" Then
                Trobat = True
                If doc.Title = My.Resources.Texte326 Then 'Buscar el titulo de formulario de comentarios segun text en el idioma del programa seleccionado.
                    Dim sResposta As String = ""
                    sResposta = EnviarFormularioOpinion(1)
                    System.Windows.Forms.Clipboard.SetDataObject(sResposta, True)
                    MsgBox(My.Resources.Texte298)
                End If
                e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per enviar formulario de DUDAS para ENVIAR por WEB:
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_enviardudas_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_enviardudas_valdavio.com/" Then
                Trobat = True
                If doc.Title = My.Resources.Texte327 Then 'Buscar el titulo de formulario de dudas segun text en el idioma del programa seleccionado.
                    If ImportantAraFormDudas = 0 Then 'Si no hi ha enviament en proces, llavors si fa l'enviament, en altre cas, notifica...
                        Dim sResposta As String = "" : sResposta = EnviarFormularioDudas(0)
                    Else
                        MsgBox(My.Resources.Texte289, MsgBoxStyle.Exclamation, My.Resources.Texte288)
                    End If
                End If
                e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per enviar formulario de DUDAS para ENVIAR por EMAIL:
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_enviardudasperemail_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_enviardudasperemail_valdavio.com/" Then
                Trobat = True
                If doc.Title = My.Resources.Texte327 Then 'Buscar el titulo de formulario de dudas segun text en el idioma del programa seleccionado.
                    Dim sResposta As String = ""
                    sResposta = EnviarFormularioDudas(1)
                    System.Windows.Forms.Clipboard.SetDataObject(sResposta, True)
                    MsgBox(My.Resources.Texte298)
                End If
                e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        '- http:\\www.valdavio_aplicaselcontent_valdavio.com\ ---> Per aplicar totes les seleccions de continguts diferents. --->TRACTADO DIRECTAMENTE SIN FORMATO, NO TIENE PARAMETROS!

        'Comando per aplicar los cambios de Selecciones de Contenidos Diferentes:
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_aplicaselcontent_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_aplicaselcontent_valdavio.com/" Then
                Trobat = True
                AplicaSelContent()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per poner (MOSTRAR) todas las Selecciones de contenidos Diferentes a (0),
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_selcontentshowall_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_selcontentshowall_valdavio.com/" Then
                Trobat = True
                For IndexStr = 0 To 64
                    SelContent(IndexStr).Ocultar = 0
                Next
                Agregar_OpcionesSelContent(MatUsuarios((UserActual - 1)))
                ShowFormularioSelContent()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per poner (OCULTAR) todas las Selecciones de contenidos Diferentes a (1),
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_selcontenthideall_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_selcontenthideall_valdavio.com/" Then
                Trobat = True
                For IndexStr = 0 To 64
                    SelContent(IndexStr).Ocultar = 1
                Next
                Agregar_OpcionesSelContent(MatUsuarios((UserActual - 1)))
                ShowFormularioSelContent()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per poner (MOSTRAR) TODAS las seleccciones de contenidos Diferentes de Problemas a (0),
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_selcontentshowallprob_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_selcontentshowallprob_valdavio.com/" Then
                Trobat = True
                For IndexStr = 1 To NumProblemes
                    SelContentProb(IndexStr) = 0
                Next
                Agregar_OpcionesSelContent(MatUsuarios((UserActual - 1)))
                ShowFormularioSelContent()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Comando per poner (OCULTAR) TODAS las seleccciones de contenidos Diferentes de Problemas a (1),
        Try
            If e.Url.AbsoluteUri = "http:\\www.valdavio_selcontenthideallprob_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_selcontenthideallprob_valdavio.com/" Then
                Trobat = True
                For IndexStr = 1 To NumProblemes
                    SelContentProb(IndexStr) = 1
                Next
                Agregar_OpcionesSelContent(MatUsuarios((UserActual - 1)))
                ShowFormularioSelContent()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Tractament del accio per mostrar un examen detallat de l'usuari actiu actual... --->http://www.valdavio_verexamen_valdavio.com/X (ON X ES EL NUMERO D'EXAMEN...)
        Try
            If (Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http://www.valdavio_verexamen_valdavio.com/", CompareMethod.Text) >= 1 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:\\www.valdavio_verexamen_valdavio.com\", CompareMethod.Text) >= 1) Then 'NOMES PROCESSAR SI ELS TEXTOS SON COINCIDENTS...
                Dim res As String
                Trobat = True
                IndexStr = Microsoft.VisualBasic.Len(e.Url.AbsoluteUri) - Microsoft.VisualBasic.Len("http://www.valdavio_verexamen_valdavio.com/")
                res = Microsoft.VisualBasic.Right(e.Url.AbsoluteUri, IndexStr)
                IndexStr = CInt(res)
                If IndexStr >= 1 And IndexStr <= STATNumExamenes And STATNumExamenes > 0 Then 'Nomes fa el processat si es un numero d'examen valid, si no fa res...
                    'Genera l'HTML amb el detall de l'examen indicat de l'usuari actual i el mostra.
                    res = MakeHTMLDetallExamensUser(MatUsuarios(UserActual - 1), IndexStr - 1)
                    ctrlWEB.DocumentText = res
                End If
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Tractament per accio que mostri la llista d'examens de l'usuari actual:
        Try
            If (e.Url.AbsoluteUri = "http://www.valdavio_listadoexamenes_valdavio.com/" Or e.Url.AbsoluteUri = "http:\\www.valdavio_listadoexamenes_valdavio.com\") Then 'NOMES PROCESSAR SI ELS TEXTOS SON COINCIDENTS...
                Trobat = True
                Listar_Examenes_de_Usuario()
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Tractament de l'accio repeat per a repetir el mateix problema de l'examen de l'usuari actual.
        Try
            If (Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http://www.valdavio_repeatprob_valdavio.com/", CompareMethod.Text) >= 1 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:\\www.valdavio_repeatprob_valdavio.com\", CompareMethod.Text) >= 1) Then 'NOMES PROCESSAR SI ELS TEXTOS SON COINCIDENTS...
                Dim res, ArrAux() As String
                Trobat = True
                IndexStr = Microsoft.VisualBasic.Len(e.Url.AbsoluteUri) - Microsoft.VisualBasic.Len("http://www.valdavio_repeatprob_valdavio.com/")
                res = Microsoft.VisualBasic.Right(e.Url.AbsoluteUri, IndexStr)
                'Parseja els dos subparametres separats per "$"
                Try
                    ArrAux = res.Split("$")
                    FerProblemadeExamenESTAD(CInt(ArrAux(0)), CInt(ArrAux(1)))
                Catch ex As Exception : End Try
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'Accio per a eliminar un examen del llistat estadistic de l'usuari...:
        '--------------------------------------------------------------------

        'Accio per mostrar una opcio de dialeg per a borrar un examen del llistat estadistic.
        Try
            Dim RespBorrar As Integer = 0
            If (Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http://www.valdavio_delexamen_valdavio.com/", CompareMethod.Text) >= 1 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:\\www.valdavio_delexamen_valdavio.com\", CompareMethod.Text) >= 1) Then 'NOMES PROCESSAR SI ELS TEXTOS SON COINCIDENTS...
                Dim res As String
                Trobat = True
                IndexStr = Microsoft.VisualBasic.Len(e.Url.AbsoluteUri) - Microsoft.VisualBasic.Len("http://www.valdavio_delexamen_valdavio.com/")
                res = Microsoft.VisualBasic.Right(e.Url.AbsoluteUri, IndexStr) : IndexStr = CInt(res) 'Recupera l'item a borrar...
                If IndexStr >= 1 And IndexStr <= STATNumExamenes And STATNumExamenes > 0 Then 'Nomes fa el processat si es un numero d'examen vàlid...
                    RespBorrar = MsgBox(My.Resources.Texte251 & IndexStr, MsgBoxStyle.YesNo, My.Resources.Texte252)
                    If RespBorrar = MsgBoxResult.Yes Then 'S'ha confirmat per borrar... 
                        Borrar_Examen_ESTAD(MatUsuarios(UserActual - 1), IndexStr) 'Borra de l'estadistica l'examen indicat...
                        'Llistar examens:
                        Listar_Examenes_de_Usuario()
                    End If
                End If
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'TRACTAMENT DE L'ACCIO PER ELIMINAR TOTS ELS EXAMENS DE L'USUARI:
        Try
            If (e.Url.AbsoluteUri = "http://www.valdavio_delallexamen_valdavio.com/" Or e.Url.AbsoluteUri = "http:\\www.valdavio_delallexamen_valdavio.com\") Then 'PER A ELIMINAR TOTS ELS EXAMENS D'UN USUARI CONCRET.
                Trobat = True
                Resp = MsgBox(My.Resources.Texte141, MsgBoxStyle.YesNo, My.Resources.Texte140)
                If Resp = MsgBoxResult.Yes Then 'S'ha confirmat per borrar... 
                    Borrar_Todos_Examenes_ESTAD(MatUsuarios(UserActual - 1))
                    'Ara no hi ha examens: es mostra la pagina inicial de l'aplicacio.
                    Visita_Inici()
                End If
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        '*****************USUARIS*********************
        'IMPORTACIO D'USUARIS:
        ' - URLHomeAppWEBPage & "import/..." acabat en .XML o .USER ---> Per importar un usuari.
        ' - Tambe s'accepta el prefix "georkuser://", que es converteix a "http://" abans d'importar.
        Try
            If (Microsoft.VisualBasic.Len(e.Url.AbsoluteUri.ToString()) > 6) Then
                If (Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, URLHomeAppWEBPage & "import/", CompareMethod.Text) >= 1 Or e.Url.AbsoluteUri.StartsWith("georkuser://")) And (UCase(Microsoft.VisualBasic.Right(e.Url.AbsoluteUri.ToString(), 4)) = ".XML" Or e.Url.AbsoluteUri.ToString().ToUpper().EndsWith(".USER")) Then
                    If ImportantAra = 0 Then 'Si no hi ha importacio en proces, llavors la fa, en altre cas, notifica...
                        Resp = MsgBox(My.Resources.Texte231, MsgBoxStyle.YesNo, My.Resources.Texte145)
                        If Resp = MsgBoxResult.Yes Then
                            Trobat = True
                            RutaRemoteImport = e.Url.AbsoluteUri.ToString()
                            If RutaRemoteImport.StartsWith("georkuser://") Then RutaRemoteImport = Replace(RutaRemoteImport, "georkuser://", "http://")
                            'Llança thread auxiliar...
                            importThread = New Thread(AddressOf ImportarUsuarioRemoto)
                            importThread.Start()
                        End If
                    Else
                        MsgBox(My.Resources.Texte233 + vbCrLf & My.Resources.Texte234, MsgBoxStyle.Exclamation, My.Resources.Texte145)
                    End If
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'IMPORTACIO D'USUARIS DES DE QUALSEVOL URL ACABADA EN .USER:
        Try
            If (e.Url.AbsoluteUri.ToString().ToUpper().EndsWith(".USER")) Then
                If ImportantAra = 0 Then 'Si no hi ha importacio en proces, llavors la fa, en altre cas, notifica...
                    Resp = MsgBox(My.Resources.Texte231, MsgBoxStyle.YesNo, My.Resources.Texte145)
                    If Resp = MsgBoxResult.Yes Then
                        Trobat = True
                        RutaRemoteImport = e.Url.AbsoluteUri.ToString()
                        'Llança thread auxiliar...
                        importThread = New Thread(AddressOf ImportarUsuarioRemoto)
                        importThread.Start()
                    End If
                Else
                    MsgBox(My.Resources.Texte233 + vbCrLf & My.Resources.Texte234, MsgBoxStyle.Exclamation, My.Resources.Texte145)
                End If
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'TRACTAMENT DELS ENLLAÇOS PER A MOSTRAR LA LLICENCIA D'US:
        ' - http:\\www.valdavio_showeula_valdavio.com\
        Try
            If (e.Url.AbsoluteUri = "http://www.valdavio_showeula_valdavio.com/" Or e.Url.AbsoluteUri = "http:\\www.valdavio_showeula_valdavio.com\") Then
                Trobat = True
                'Mostrar nuevo dialogo con la licencia y con los botones (Aceptar o Cancelar)
                frmLicencia.ShowDialog(Me) 'Mostra el formulari i espera a que es tanqui (dialeg)
                frmLicencia.Dispose()
                e.Cancel = True
                'SI NO HA ACEPTADO QUIERE DECIR QUE NO ACEPTA LICENCIA Y CONDICIONES DE USO, HAY QUE CERRAR EL PROGRAMA.
                If AceptadaLicencia = 0 Then GuardarOpcionesConfig() : End
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'RECARREGA DE L'XML DE LA PAGINA INICIAL DES DE LA WEB REMOTA DEL PRODUCTE:
        '- http:\\www.valdavio_reloadxmlini_valdavio.com\
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_reloadxmlini_valdavio.com\" Or e.Url.AbsoluteUri = "http://www.valdavio_reloadxmlini_valdavio.com/") Then 'PER A RELOAD DE XML PAGINA INICIAL
                Trobat = True
                LlegirCodiRemotPaginaInicial(URLHomeAppWEBPage & "inipage/inipage.xml") : e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'ACCIO PER A MOSTRAR LA DATA DE CADUCITAT DE LA LLICENCIA.- --->http:\\www.valdavio_fechacaducidad_valdavio.com\
        Try
            If (e.Url.AbsoluteUri = "http:\\www.valdavio_fechacaducidad_valdavio.com\") Or (e.Url.AbsoluteUri = "http://www.valdavio_fechacaducidad_valdavio.com/") Or (e.Url.AbsoluteUri = "http://www.valdavio_fechacaducidad_valdavio.com") Then
                Trobat = True
                MsgBox("Cinemática 2D" & vbCrLf & vbCrLf & ShowCaducitat(), MsgBoxStyle.Information, "GarvaTia Física") : e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        'ACCIONS QUE CANCEL·LEN LA NAVEGACIO (#cancelnavacc i #cancelnav):
        Try
            If Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "#cancelnavacc", CompareMethod.Text) > 0 Then
                Trobat = True
                e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try
        Try
            If Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "#cancelnav", CompareMethod.Text) > 0 Then
                Trobat = True
                e.Cancel = True : Exit Sub
            End If
        Catch ex As Exception
            e.Cancel = True : Exit Sub
        End Try

        '-->NAVEGACIO EXTERNA, en altre cas: 
        Try
            If Not Trobat Then
                If Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "http:", CompareMethod.Text) > 0 Or Microsoft.VisualBasic.InStr(e.Url.AbsoluteUri, "https:", CompareMethod.Text) > 0 Then
                    If Not EsDominioValidoNavegacionInterna(e.Url.AbsoluteUri) Then
                        e.Cancel = True
                        ctrlWEB.Navigate(e.Url.AbsoluteUri, True) 'Obrir en un nou proces.
                        Exit Sub
                    Else
                        'Guardem la nova pagina visitada al historial:
                        Try
                            If IndexPagHis < MaxPagHis Then
                                If MatHistorial(IndexPagHis).sURL <> e.Url.AbsoluteUri Then
                                    IndexPagHis = IndexPagHis + 1 : NumPagHis = IndexPagHis
                                    MatHistorial(IndexPagHis).TipusPag = 10
                                    MatHistorial(IndexPagHis).NumPag = 0
                                    MatHistorial(IndexPagHis).sURL = e.Url.AbsoluteUri
                                    'Netejem elements posteriors:
                                    For i = IndexPagHis + 1 To MaxPagHis
                                        MatHistorial(i).TipusPag = 0 : MatHistorial(i).NumPag = 0 : MatHistorial(i).sURL = ""
                                    Next
                                End If
                            Else 'Memoria circular per si de cas...
                                If MatHistorial(IndexPagHis).sURL <> e.Url.AbsoluteUri Then
                                    For i = 1 To 99
                                        MatHistorial(i).TipusPag = MatHistorial(i + 1).TipusPag
                                        MatHistorial(i).NumPag = MatHistorial(i + 1).NumPag
                                        MatHistorial(i).sURL = MatHistorial(i + 1).sURL
                                    Next
                                    NumPagHis = MaxPagHis
                                    IndexPagHis = NumPagHis
                                    MatHistorial(IndexPagHis).TipusPag = 10
                                    MatHistorial(IndexPagHis).NumPag = 0
                                    MatHistorial(IndexPagHis).sURL = e.Url.AbsoluteUri
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

        Try
            ToolStripStatusLabel1.Text = My.Resources.Texte139 : WEBProgressBar.Value = 0 : WEBProgressBar.Visible = True
        Catch ex As Exception
        End Try
    End Sub
End Class
