' Builds HTML pages and configuration text for the application by reading password-protected Jet
' database files through OleDb, then filling placeholder tokens in the text it gets back.
' GetAccessData loads one theory-page row from data.dat and does the most work: it sets the
' previous/next page indices and toolbar state on frmMain, picks up to three distinct random
' sponsors for banner slots, inserts the current user's note, and resolves display and path
' tokens. The config.dat readers each pull one field from tdConfig, mostly by ID. They share one
' shape: check the file exists, fill a DataTable, take Rows(0), and on an exception stay silent if
' the message mentions MDAC and show a dialog otherwise. ReemplazarRutas and ReemplazarRutasINV
' convert between $ruta...$ tokens and the module-level directory paths, in opposite directions.
Imports System.IO
Imports System.Data.OleDb

''' <summary>
''' Every reader opens the database anew on each call and loads its whole result set, so no
''' connection or cached data outlives a call; a failure returns the function's default value ("" or
''' 0) rather than raising to the caller.
''' </summary>
Module modAccess

    ' FUNCION QUE EXTRAE TODO EL HTML DE UN LINK PARTICULAR DE UNA PÁGINA DE TEORIA
    ' ENTRADA:
    '   Index --> Id de la Pàgina de teoria: por ejemplo: 1, 2, ..., 64, ...
    Public Function GetAccessData(ByVal Index As Integer) As String

        ' Publicitat carries remote banner markup for whichever slot is being filled. Trobat and i
        ' drive the retry loops that keep sponsor picks distinct. NumError becomes 1 only when the
        ' failure message mentions MDAC, which is what sends control to the MDAC help-page branch.
        Dim Publicitat As String = ""
        Dim Trobat As Integer = 0
        Dim i As Integer = 0
        Dim NumError As Integer = 0
        Dim Txt As String = ""

        ' A missing data.dat, or a failure while checking for it, shows a message and jumps to
        ' label 1. The function then returns an empty string without touching frmMain, the page
        ' indices or HayErrorMDAC.
        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "data.dat") Then
                MessageBox.Show(My.Resources.Texte203)
                GoTo 1
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte204)
            GoTo 1
        End Try

        ' The Jet 4.0 provider opens data.dat with the password held in TornilloAccessDB. The
        ' query reads the whole tdTeoria table on every call, so each page view loads every page
        ' row.
        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "data.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT * FROM tdTeoria"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable


        Try

            ' Fill opens and closes the connection itself, so nothing here needs an explicit
            ' Close. Any provider or SQL error goes to the outer Catch.
            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            ' Index is 1-based, so Index 1 maps to Rows(0). The SELECT has no ORDER BY, so
            ' position follows the order Jet returns. An Index of 0 or past the row count throws
            ' here; the outer Catch then shows the error dialog unless an MDAC error is already
            ' flagged, and the result is "".
            Dim row As DataRow = objd.Rows(Index - 1)

            ' Only VersioAccesible = 0 reads the normal PagTeo column; every other value reads the
            ' accessible PagTeoACC column of the same row.
            If VersioAccesible = 0 Then
                Txt = row.Item("PagTeo").ToString()
            Else
                Txt = row.Item("PagTeoACC").ToString()
            End If

            ' PagAnt and PagSeg are stored in module state for previous/next navigation.
            ' Converting through ToString means a null field becomes "" and CType throws, which
            ' aborts the page through the outer Catch.
            IndexPagAnt = CType(row.Item("PagAnt").ToString(), Integer)
            IndexPagSeg = CType(row.Item("PagSeg").ToString(), Integer)

            ' Desactivar el enviar exámenes en esta página
            Try
                ' This has its own empty Try so a failure reaching the form controls cannot stop
                ' the page from being built. Exam submission is turned off on every theory page.
                frmMain.EntregarToolStripMenuItem.Enabled = False
                frmMain.ToolStripButtonEntregarExamen.Enabled = False
            Catch ex As Exception
            End Try

            ' ACTIVAR / DESACTIVAR TODOS LOS BOTONES DE APUNTE
            If Index > 1 And Index <= NumPagTeo Then
                ' The notes controls are enabled only when 1 < Index <= NumPagTeo. For example,
                ' Index 1 (the start page) or Index NumPagTeo + 1 takes the Else branch and
                ' disables both.
                frmMain.ApuntesToolStripMenuItem.Enabled = True
                frmMain.ToolStripButtonApuntes.Enabled = True
            Else
                frmMain.ApuntesToolStripMenuItem.Enabled = False
                frmMain.ToolStripButtonApuntes.Enabled = False
            End If

            ' Start page only. Each of the three cdMitad tokens gets its XML-sourced content when
            ' the network is up and that content is non-empty, and a resource fallback text
            ' otherwise. Each half is decided on its own, so a page can mix online and fallback
            ' parts.
            If Index = 1 Then

                If My.Computer.Network.IsAvailable And CodeXMLIniPageDer <> "" Then
                    Txt = Replace(Txt, "cdMitadDer", CodeXMLIniPageDer)
                Else
                    Txt = Replace(Txt, "cdMitadDer", My.Resources.Texte263)
                End If

                If My.Computer.Network.IsAvailable And CodeXMLIniPageSup <> "" Then
                    Txt = Replace(Txt, "cdMitadSup", CodeXMLIniPageSup)
                Else
                    Txt = Replace(Txt, "cdMitadSup", My.Resources.Texte264)
                End If

                If My.Computer.Network.IsAvailable And CodeXMLIniPageInf <> "" Then
                    Txt = Replace(Txt, "cdMitadInf", CodeXMLIniPageInf)
                Else
                    Txt = Replace(Txt, "cdMitadInf", My.Resources.Texte265)
                End If

                ' The help link is URLHomeAppWEBPage with ayuda.htm appended. Other pages keep any
                ' cdURLAyuda token unchanged.
                Txt = Replace(Txt, "cdURLAyuda", URLHomeAppWEBPage & "ayuda.htm")

            End If

            ' Each slot has its own sponsor index, banner index and markup: 1 is the top banner, 2
            ' the bottom and 3 the middle.
            Dim NumSponsor1 As Integer = 0
            Dim IndexBanner1 As Integer = 0
            Dim Publicitat1 As String = ""

            Dim NumSponsor2 As Integer = 0
            Dim IndexBanner2 As Integer = 0
            Dim Publicitat2 As String = ""

            Dim NumSponsor3 As Integer = 0
            Dim IndexBanner3 As Integer = 0
            Dim Publicitat3 As String = ""

            ' Network availability is read once, so all three slots decide remote versus local on
            ' the same answer. If the check throws, Internet stays 0 and only local banners are
            ' used.
            Dim Internet As Integer = 0
            Try
                If My.Computer.Network.IsAvailable Then Internet = 1
            Catch ex As Exception
            End Try

            Try

                ' When iMostrarSOLOApuntes is nonzero, no sponsor is drawn and the Else branch
                ' just removes all three banner tokens.
                If iMostrarSOLOApuntes = 0 Then

                    ' SPONSOR TOP BANNER  *********************************************************

                    NumSponsor1 = CType(Int((NumSponsor - 1 + 1) * Rnd()) + 1, Integer)

                    ' Draws use Int(NumSponsor * Rnd()) + 1, giving 1..NumSponsor; with NumSponsor
                    ' = 4 and Rnd() = 0.6 this is Int(2.4) + 1 = 3. The loop redraws slot 2 until
                    ' it differs from slot 1, for at most 100 tries. With NumSponsor = 1 it cannot
                    ' differ, so after 100 tries both slots show the same sponsor.
                    Trobat = 0
                    i = 0
                    Do
                        NumSponsor2 = CType(Int((NumSponsor - 1 + 1) * Rnd()) + 1, Integer)
                        i = i + 1
                        If NumSponsor2 <> NumSponsor1 Then
                            Trobat = 1
                        End If
                    Loop While Not (Trobat = 1 Or i >= 100)

                    ' Slot 3 must differ from both earlier picks, which is only possible when
                    ' NumSponsor >= 3. With two sponsors the loop uses all 100 tries and slot 3
                    ' repeats one of them.
                    Trobat = 0
                    i = 0
                    Do
                        NumSponsor3 = CType(Int((NumSponsor - 1 + 1) * Rnd()) + 1, Integer)
                        i = i + 1
                        If NumSponsor3 <> NumSponsor1 And NumSponsor3 <> NumSponsor2 Then
                            Trobat = 1
                        End If
                    Loop While Not (Trobat = 1 Or i >= 100)

                    ' BANNERS
                    Try
                        ' The remote path needs all three conditions: the sponsor's
                        ' OnOffRemoteBanners = 1, a network connection, and at least one remote
                        ' banner. The banner index is drawn the same way, 1..NumBannerRemote, and
                        ' the widget is followed by a 30px spacer div.
                        If Sponsor(NumSponsor1).OnOffRemoteBanners = 1 And Internet = 1 And Sponsor(NumSponsor1).NumBannerRemote > 0 Then
                            IndexBanner1 = CType(Int((Sponsor(NumSponsor1).NumBannerRemote - 1 + 1) * Rnd()) + 1, Integer)
                            Publicitat = ""
                            Publicitat = Sponsor(NumSponsor1).BannerRemote(IndexBanner1).Widget & "<div style='height: 30px;'></div>"
                            Txt = Replace(Txt, "cdBannerTop", Publicitat)
                        Else
                            ' BANNERS LOCALES
                            If Sponsor(NumSponsor1).NumBannerLocal > 0 And Sponsor(NumSponsor1).BannerLocal IsNot Nothing Then
                                ' The local path first checks that the sponsor has local banners
                                ' and a non-Nothing array. It then draws 1..NumBannerLocal and
                                ' inserts CodiBanner's markup only for a nonzero Type. Every other
                                ' outcome replaces the token with "", so the literal token never
                                ' reaches the page.
                                IndexBanner1 = CType(Int((Sponsor(NumSponsor1).NumBannerLocal - 1 + 1) * Rnd()) + 1, Integer)
                                If Sponsor(NumSponsor1).BannerLocal(IndexBanner1).Type <> 0 And NumSponsor1 > 0 And NumSponsor1 <= NumSponsor And Sponsor(NumSponsor1).NumBannerLocal > 0 And IndexBanner1 > 0 And IndexBanner1 <= Sponsor(NumSponsor1).NumBannerLocal Then
                                    Publicitat1 = CodiBanner(NumSponsor1, IndexBanner1)
                                    Txt = Replace(Txt, "cdBannerTop", Publicitat1)
                                Else
                                    Txt = Replace(Txt, "cdBannerTop", "")
                                End If
                            Else
                                Txt = Replace(Txt, "cdBannerTop", "")
                            End If

                        End If
                    Catch ex As Exception
                        ' A failure in this slot, such as an index outside the Sponsor or banner
                        ' arrays, only blanks cdBannerTop. The bottom and middle slots are still
                        ' attempted.
                        Txt = Replace(Txt, "cdBannerTop", "")
                    End Try

                    ' SPONSOR BOTTOM BANNER  *********************************************************
                    ' BANNERS
                    Try
                        ' The bottom slot repeats the top-slot logic with NumSponsor2 and the
                        ' cdBannerBottom token.
                        If Sponsor(NumSponsor2).OnOffRemoteBanners = 1 And Internet = 1 And Sponsor(NumSponsor2).NumBannerRemote > 0 Then
                            IndexBanner2 = CType(Int((Sponsor(NumSponsor2).NumBannerRemote - 1 + 1) * Rnd()) + 1, Integer)
                            Publicitat = ""
                            Publicitat = Sponsor(NumSponsor2).BannerRemote(IndexBanner2).Widget & "<div style='height: 30px;'></div>"
                            Txt = Replace(Txt, "cdBannerBottom", Publicitat)
                        Else
                            ' BANNERS LOCALES
                            If Sponsor(NumSponsor2).NumBannerLocal > 0 And Sponsor(NumSponsor2).BannerLocal IsNot Nothing Then
                                IndexBanner2 = CType(Int((Sponsor(NumSponsor2).NumBannerLocal - 1 + 1) * Rnd()) + 1, Integer)
                                If Sponsor(NumSponsor2).BannerLocal(IndexBanner2).Type <> 0 And NumSponsor2 > 0 And NumSponsor2 <= NumSponsor And Sponsor(NumSponsor2).NumBannerLocal > 0 And IndexBanner2 > 0 And IndexBanner2 <= Sponsor(NumSponsor2).NumBannerLocal Then
                                    Publicitat2 = CodiBanner(NumSponsor2, IndexBanner2)
                                    Txt = Replace(Txt, "cdBannerBottom", Publicitat2)
                                Else
                                    Txt = Replace(Txt, "cdBannerBottom", "")
                                End If
                            Else
                                Txt = Replace(Txt, "cdBannerBottom", "")
                            End If
                        End If
                    Catch ex As Exception
                        Txt = Replace(Txt, "cdBannerBottom", "")
                    End Try

                    ' SPONSOR MIDDLE BANNER  *********************************************************
                    ' BANNERS
                    Try
                        ' The middle slot repeats the same logic with NumSponsor3 and the
                        ' cdBannerMiddle token.
                        If Sponsor(NumSponsor3).OnOffRemoteBanners = 1 And Internet = 1 And Sponsor(NumSponsor3).NumBannerRemote > 0 Then
                            IndexBanner3 = CType(Int((Sponsor(NumSponsor3).NumBannerRemote - 1 + 1) * Rnd()) + 1, Integer)
                            Publicitat = ""
                            Publicitat = Sponsor(NumSponsor3).BannerRemote(IndexBanner3).Widget & "<div style='height: 30px;'></div>"
                            Txt = Replace(Txt, "cdBannerMiddle", Publicitat)
                        Else
                            ' BANNERS LOCALES
                            If Sponsor(NumSponsor3).NumBannerLocal > 0 And Sponsor(NumSponsor3).BannerLocal IsNot Nothing Then
                                IndexBanner3 = CType(Int((Sponsor(NumSponsor3).NumBannerLocal - 1 + 1) * Rnd()) + 1, Integer)
                                If Sponsor(NumSponsor3).BannerLocal(IndexBanner3).Type <> 0 And NumSponsor3 > 0 And NumSponsor3 <= NumSponsor And Sponsor(NumSponsor3).NumBannerLocal > 0 And IndexBanner3 > 0 And IndexBanner3 <= Sponsor(NumSponsor3).NumBannerLocal Then
                                    Publicitat3 = CodiBanner(NumSponsor3, IndexBanner3)
                                    Txt = Replace(Txt, "cdBannerMiddle", Publicitat3)
                                Else
                                    Txt = Replace(Txt, "cdBannerMiddle", "")
                                End If
                            Else
                                Txt = Replace(Txt, "cdBannerMiddle", "")
                            End If
                        End If
                    Catch ex As Exception
                        Txt = Replace(Txt, "cdBannerMiddle", "")
                    End Try

                Else
                    ' Only-notes mode removes every banner token without choosing any sponsor.
                    Txt = Replace(Txt, "cdBannerTop", "")
                    Txt = Replace(Txt, "cdBannerMiddle", "")
                    Txt = Replace(Txt, "cdBannerBottom", "")
                End If

            Catch ex As Exception
                ' The outer Catch clears all three tokens. Replacing a token that an inner block
                ' already resolved does nothing, because it no longer appears in the text.
                Txt = Replace(Txt, "cdBannerTop", "")
                Txt = Replace(Txt, "cdBannerMiddle", "")
                Txt = Replace(Txt, "cdBannerBottom", "")
            End Try

            ' This must run after the banner slots are filled, because CodiBanner writes the
            ' literal $rutabanners$ into its src attributes. Doing it earlier would leave that
            ' token unresolved inside the banner markup.
            Txt = Replace(Txt, "$rutabanners$", DirectoriBanners)

            ' En el caso de ser la página de inicio ...
            Try
                ' $hideexam$ becomes a CSS display value: "none" when NoExam = 1 and "inline"
                ' otherwise. Only the start page resolves it.
                If Index = 1 Then
                    If NoExam = 1 Then
                        Txt = Replace(Txt, "$hideexam$", "none")
                    Else
                        Txt = Replace(Txt, "$hideexam$", "inline")
                    End If
                End If
            Catch ex As Exception
            End Try


            Dim TextoApunte As String = ""

            Try
                ' The note is looked up by IndexPagAct rather than by Index, so it reflects
                ' whatever page that variable holds when this runs. UserActual is 1-based against
                ' MatUsuarios, so user 1 reads element 0.
                If iNOMostrarApuntes = 0 Then

                    TextoApunte = Mostrar_Apunte(MatUsuarios(UserActual - 1), IndexPagAct)
                    If TextoApunte <> "" Then
                        ' Renaming window.close to windov.close means any such call in the user's
                        ' note text no longer names that method. $LinktoPage$ is resolved here,
                        ' before ReemplazarRutas runs, so notes get this URL rather than the one
                        ' ReemplazarRutas would insert.
                        TextoApunte = Replace(TextoApunte, "window.close", "windov.close")
                        TextoApunte = Replace(TextoApunte, "$LinktoPage$", "http://www.valdavio_linkintern_valdavio.com/")

                        ' Only a non-empty note is wrapped in the styled box divs plus a 30px
                        ' spacer, so pages with no note show no empty box.
                        TextoApunte = "<div class='CSSCajaApunte'><div class='CSSTextoApunte'>" & TextoApunte
                        TextoApunte = TextoApunte & "</div></div><div style='height: 30px;'></div>"
                    End If
                Else
                    TextoApunte = ""
                End If
            Catch ex As Exception
            End Try

            ' cdApunte is replaced on every path, with "" when notes are switched off, when the
            ' note is empty or when the lookup failed.
            Txt = Replace(Txt, "cdApunte", TextoApunte)

            ' The accessibility, blind-description, print and network display tokens are resolved
            ' before the content-selection and path steps that follow.
            Txt = ReemplazaValoresSegunAcc(Txt)


            Try

                Dim j As Integer = 0
                ' The loop covers SelContent(0) through SelContent(64), which is 65 entries. Each
                ' entry's Codigo token becomes "display: none;" when Ocultar = 1 and is removed
                ' otherwise. If indexing fails partway, the empty Catch leaves the remaining
                ' tokens in the text.
                For j = 0 To 64
                    If SelContent(j).Ocultar = 1 Then
                        Txt = Replace(Txt, SelContent(j).Codigo, "display: none;")
                    Else
                        Txt = Replace(Txt, SelContent(j).Codigo, "")
                    End If
                Next

            Catch ex As Exception
            End Try

            ' cdMisEstilos points the page at MisEstilos.css in the user data directory.
            Txt = Replace(Txt, "cdMisEstilos", DirectoriDataUSR & "MisEstilos.css")

            ' Path tokens are resolved near the end, so tokens introduced by the substitutions
            ' above (note text, SelContent, ReemplazaValoresSegunAcc) are covered as well.
            Txt = ReemplazarRutas(Txt)

            ' DinsExamenEnCurso is cleared only when the page built without an outer exception.
            DinsExamenEnCurso = 0

            Try
                ' $optionteoext$ becomes the target for external links: "_blank" opens a new
                ' window each time, and "teoext" reuses one named window.
                If iExternalLinksinNewWin = 1 Then
                    Txt = Replace(Txt, "$optionteoext$", "_blank")
                Else
                    Txt = Replace(Txt, "$optionteoext$", "teoext")
                End If
            Catch ex As Exception
            End Try

            ' In only-notes mode the cdMostrarAP regions get "display: none"; otherwise the token
            ' is removed.
            If iMostrarSOLOApuntes = 0 Then
                Txt = Replace(Txt, "cdMostrarAP", "")
            Else
                Txt = Replace(Txt, "cdMostrarAP", "display: none")
            End If

            ' iNOMostrarMenusNavegacion nonzero hides the cdMostrarMenus regions the same way.
            If iNOMostrarMenusNavegacion = 0 Then
                Txt = Replace(Txt, "cdMostrarMenus", "")
            Else
                Txt = Replace(Txt, "cdMostrarMenus", "display: none")
            End If


            ' A successful build clears HayErrorMDAC. After an MDAC failure, error dialogs are
            ' held back until a page loads successfully again.
            NumError = 0
            HayErrorMDAC = 0

        Catch ex As Exception
            ' InStr with CompareMethod.Text matches without regard to case, so "mdac" in the
            ' message also counts.
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            ' The dialog appears only while HayErrorMDAC = 0. Once an MDAC failure has set it,
            ' later failures of any kind stay silent until a successful load clears it.
            If HayErrorMDAC = 0 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Label 0 is reached only from this Catch. A successful run takes the GoTo to label 1
            ' and skips the MDAC branch.
            GoTo 0
        End Try
        GoTo 1

0:
        Try
            ' On an MDAC failure the caller receives the help page from ActualizarMDAC instead of
            ' theory content, and HayErrorMDAC is set so later dialogs are suppressed.
            If NumError = 1 Then
                HayErrorMDAC = 1
                Txt = ActualizarMDAC()
            End If
        Catch ex As Exception
            ' If building the help page throws, Txt keeps what it held, which is normally "" after
            ' a failed load.
            Exit Try
        End Try

1:
        Return Txt

    End Function

    ''' <summary>
    ''' Builds a fixed HTML page with advice and two links for updating the data access components.
    ''' The text does not depend on any state; a failure returns whatever part was already built.
    ''' </summary>
    Private Function ActualizarMDAC() As String
        Dim Txt As String = ""
        Try
            Txt = Txt + "<html><head><title>Microsoft Data Access Components (MDAC)</title></head>"
            Txt = Txt + "<body style='margin: 20%;'>"
            Txt = Txt + "<p>Si no visualiza las páginas es posible que necesite actualizar los componentes de Microsoft Data Access Components (MDAC). " + _
                "Abra su buscador de Internet favorito y busque 'download microsoft MDAC' o 'descargar microsoft MDAC'.</p>"
            Txt = Txt + "<p>También puede probar directamente los enlaces:</p><blockquote>"
            Txt = Txt + "<p><a href='http://www.microsoft.com/downloads/details.aspx?familyid=6c050fe3-c795-4b7d-b037-185d0506396c&displaylang=es' target='_blank'>www.microsoft.com</a></p>"
            Txt = Txt + "<p><a href='http://microsoft-data-access-components-mdac.softonic.com/' target='_blank'>Softonic</a></p>"
            Txt = Txt + "</blockquote>"
            Txt = Txt + "</body></html>"
            Return Txt
        Catch ex As Exception
            Return Txt
        End Try
    End Function

    ''' <summary>
    ''' Reads NumEstils from the first tdConfig row Jet returns. It gives 0 when the file is
    ''' missing, when the table is empty, or when the value will not convert to an Integer.
    ''' </summary>
    Public Function GetNumEstils() As Integer

        Dim NumError As Integer = 0

        Dim NumEstils As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT NumEstils FROM tdConfig"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            ' An empty tdConfig makes Rows(0) throw; the Catch then leaves NumEstils at 0.
            Dim row As DataRow = objd.Rows(0)

            ' A null field becomes "" and CType throws, so a blank value ends up as 0 through the
            ' Catch.
            NumEstils = CType(row.Item("NumEstils").ToString(), Integer)

        Catch ex As Exception
            NumError = 0
            ' Unlike GetAccessData, an MDAC error here only suppresses the dialog. HayErrorMDAC is
            ' neither read nor set and no help page is produced.
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
0:
        Return NumEstils

    End Function


    ''' <summary>
    ''' Fills NomEstils from the NomEstil column of consecutive tdConfig rows, using the
    ''' module-level NumEstils as the count. NumEstils must already hold a value, or the loop does
    ''' nothing.
    ''' </summary>
    Public Sub GetNomEstils()

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            Exit Sub
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT NomEstil FROM tdConfig"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Dim j As Integer
            ' The name is stored before the row advances, so NomEstils(j) holds row j-1: j = 1
            ' takes Rows(0) and j = 2 takes Rows(1). The array is used 1-based and needs room up
            ' to NumEstils.
            For j = 1 To NumEstils
                NomEstils(j) = row.Item("NomEstil").ToString()
                row = objd.Rows(j)
            Next

        Catch ex As Exception

            NumError = 0

            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If

            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Same walk as GetNomEstils, filling NomEstilsAcc from the NomEstilAcc column of consecutive
    ''' tdConfig rows.
    ''' </summary>
    Public Sub GetNomEstilsAcc()

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            Exit Sub
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT NomEstilAcc FROM tdConfig"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Dim j As Integer
            ' As in GetNomEstils, entry j gets row j-1 and the loop runs up to the module-level
            ' NumEstils.
            For j = 1 To NumEstils
                NomEstilsAcc(j) = row.Item("NomEstilAcc").ToString()
                row = objd.Rows(j)
            Next

        Catch ex As Exception

            NumError = 0

            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If

            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Returns one style text for the tdConfig row whose ID equals Index. A missing row makes
    ''' Rows(0) throw, and the result is "".
    ''' </summary>
    Public Function GetXEstils(ByVal Index As Integer, ByVal ACC As Integer) As String

        Dim NumError As Integer = 0

        Dim XEstils As String = ""

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT Estil FROM tdConfig WHERE ID=" & Index
        ' ACC = 1 selects the EstilAcc column for the same ID; any other value selects Estil.
        If ACC = 1 Then CadenaSQL = "SELECT EstilAcc FROM tdConfig WHERE ID=" & Index Else CadenaSQL = "SELECT Estil FROM tdConfig WHERE ID=" & Index

        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            ' The column read back has to match the one selected, so the same ACC test is repeated
            ' here.
            If ACC = 1 Then XEstils = row.Item("EstilAcc").ToString() Else XEstils = row.Item("Estil").ToString()

        Catch ex As Exception

            NumError = 0

            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If

            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
0:
        Return XEstils

    End Function

    ' FUNCION QUE EXTRAE DE LA BASE DE DATOS UN CAMPO CONCRETO DE UNA TABLA CONCRETA.
    ' ENTRADA:
    '   RutaBD  --> Ruta de la base de datos.
    '   Taula   --> Taula en donde está el campo buscado.
    '   Camp    --> Nombre del campo que se quiere extraer.
    '   Index   --> Número de registro (empezando por 1) en donde extraer el campo.
    Public Function ExtreuAccessData(RutaBD As String, Taula As String, Camp As String, ByVal Index As Integer) As String

        ' Returns one field from a given table and row of any Jet file, after resolving banner and
        ' path tokens in it. The result is "" when the file is missing or the read fails.
        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(RutaBD) Then
                MessageBox.Show(My.Resources.Texte203)
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte204)
            GoTo 0
        End Try

        ' The database path comes from the caller, but the password is the same TornilloAccessDB
        ' used for the other files.
        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & RutaBD & "; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        ' Camp and Taula are inserted into the SQL text exactly as given, so they must be valid
        ' Jet names. Camp is also the column name read back from the row.
        Dim CadenaSQL As String = "SELECT " & Camp & " FROM " & Taula
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable


        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            ' Index is 1-based, as in GetAccessData, and follows Jet's unsorted row order.
            Dim row As DataRow = objd.Rows(Index - 1)

            Txt = row.Item(Camp).ToString()
            ' --------------------------------------------------
            '          AQUI VAN LOS CÓDIGOS INVARIABLES
            ' --------------------------------------------------

            Dim IndexSponsor As Integer = 0
            ' Only one banner is placed here: a random sponsor in the cdBannerTop slot.
            Dim IndexBanner As Integer = 0
            Dim Publicitat As String = ""

            Dim Internet As Integer = 0
            Try
                If My.Computer.Network.IsAvailable Then Internet = 1
            Catch ex As Exception
            End Try

            Try
                ' The remote widget is inserted without the spacer div that GetAccessData appends.
                ' The local branch has no NumBannerLocal or Nothing pre-check: with NumBannerLocal
                ' = 0 the draw still yields Int(0 * Rnd()) + 1 = 1. That index then fails the
                ' range test and blanks the token, unless indexing BannerLocal first throws into
                ' the Catch.
                IndexSponsor = CType(Int((NumSponsor - 1 + 1) * Rnd()) + 1, Integer)
                If Sponsor(IndexSponsor).OnOffRemoteBanners = 1 And Internet = 1 And Sponsor(IndexSponsor).NumBannerRemote > 0 Then
                    IndexBanner = CType(Int((Sponsor(IndexSponsor).NumBannerRemote - 1 + 1) * Rnd()) + 1, Integer)
                    Publicitat = ""
                    Publicitat = Sponsor(IndexSponsor).BannerRemote(IndexBanner).Widget
                    Txt = Replace(Txt, "cdBannerTop", Publicitat)
                Else
                    ' BANNERS LOCALES
                    IndexBanner = CType(Int((Sponsor(IndexSponsor).NumBannerLocal - 1 + 1) * Rnd()) + 1, Integer)
                    If Sponsor(IndexSponsor).BannerLocal(IndexBanner).Type <> 0 And IndexSponsor > 0 And IndexSponsor <= NumSponsor And Sponsor(IndexSponsor).NumBannerLocal > 0 And IndexBanner > 0 And IndexBanner <= Sponsor(IndexSponsor).NumBannerLocal Then
                        Publicitat = CodiBanner(IndexSponsor, IndexBanner)
                        Txt = Replace(Txt, "cdBannerTop", Publicitat)
                    Else
                        Txt = Replace(Txt, "cdBannerTop", "")
                    End If
                End If
            Catch ex As Exception
                ' On success only cdBannerTop is resolved; cdBannerMiddle and cdBannerBottom are
                ' cleared only on this failure path.
                Txt = Replace(Txt, "cdBannerTop", "")
                Txt = Replace(Txt, "cdBannerMiddle", "")
                Txt = Replace(Txt, "cdBannerBottom", "")
            End Try

            ' --------------------------------------------------
            '   AQUI YA NO PUEDEN IR MÁS CODIGOS INVARIABLES
            ' --------------------------------------------------
            Txt = Replace(Txt, "$rutabanners$", DirectoriBanners)
            ' Path tokens are resolved after $rutabanners$, which CodiBanner's markup depends on.
            Txt = ReemplazarRutas(Txt)

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
0:
        Return Txt

    End Function


    ''' <summary>
    ''' Returns the XMLUsers field of the tdConfig row whose ID equals Index. A missing row or a
    ''' failure yields "", with a dialog unless the error mentions MDAC.
    ''' </summary>
    Public Function GetUserXMLBasic(ByVal Index As Integer) As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT XMLUsers FROM tdConfig WHERE ID=" & Index
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("XMLUsers").ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

0:
        Return Txt

    End Function

    ''' <summary>
    ''' Reads XMLUsers from a fixed row: ID 4 when ACC = 1 and ID 3 for any other value.
    ''' </summary>
    Public Function GetCSSDefaultApunte(ByVal ACC As Integer) As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT XMLUsers FROM tdConfig WHERE ID=3"
        ' Only the ACC = 1 case switches to row 4; every other ACC value, including 0 and 2, reads
        ' row 3.
        If ACC = 1 Then CadenaSQL = "SELECT XMLUsers FROM tdConfig WHERE ID=4" Else CadenaSQL = "SELECT XMLUsers FROM tdConfig WHERE ID=3"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("XMLUsers").ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

0:
        Return Txt

    End Function

    ''' <summary>
    ''' Returns the ListIMG field of the tdConfig row with ID Index, or "" when there is no such row
    ''' or the read fails.
    ''' </summary>
    Public Function GetCodeListUserFiles(ByVal Index As Integer) As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT ListIMG FROM tdConfig WHERE ID=" & Index
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("ListIMG").ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

0:
        Return Txt

    End Function

    ''' <summary>
    ''' Returns the ListExam field of the tdConfig row with ID Index, using the same fallback to "".
    ''' </summary>
    Public Function GetCodeListUserExamens(ByVal Index As Integer) As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT ListExam FROM tdConfig WHERE ID=" & Index
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("ListExam").ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

0:
        Return Txt

    End Function

    ''' <summary>
    ''' Reads the Otros field of tdConfig row 1 with no placeholder substitution, so any tokens come
    ''' back as stored.
    ''' </summary>
    Public Function GetTextoParrafoEjemplo() As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT Otros FROM tdConfig WHERE ID=1"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("Otros").ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

0:
        Return Txt

    End Function

    ''' <summary>
    ''' Reads the XMLPubli field of tdConfig row 1 as stored, with no token substitution.
    ''' </summary>
    Public Function GetXMLPubliDef() As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT XMLPubli FROM tdConfig WHERE ID=1"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("XMLPubli").ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

0:
        Return Txt

    End Function


    ''' <summary>
    ''' Reads the Otros field of tdConfig row 2 and fills its credit placeholders: theme URL, names,
    ''' version string, site link and application image path.
    ''' </summary>
    Public Function GetCreditos() As String

        Dim Txt2 As String = ""
        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT Otros FROM tdConfig WHERE ID=2"
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt2 = row.Item("Otros").ToString()

            ' --------------------------------------
            '       AQUI VAN LOS CÓDIGOS FÁCILES
            ' --------------------------------------

            Txt2 = Replace(Txt2, "cdURLTema", URLHomeAppWEBPage)
            ' The theme and application name placeholders get fixed literal text, not values from
            ' the database.
            Txt2 = Replace(Txt2, "cdNomTema", "Cinemática 2D")

            Txt2 = Replace(Txt2, "cdNomApp", "GarvaTia Física")

            ' Obtener la versión del programa
            Dim numVers1 As String = "?.?.?.?"
            Dim numVers2 As String = "?.?.?.?"
            Dim strVers As String = ""

            Try
                ' Each version part is read on its own, and a failure keeps the "?.?.?.?" default,
                ' so the credits still render.
                numVers1 = My.Application.Info.Version.Major & "." & _
                My.Application.Info.Version.Minor & "." & _
                My.Application.Info.Version.Build & "." & _
                My.Application.Info.Version.Revision
            Catch ex As Exception
            End Try

            Try
                ' My.Application.Deployment throws when the application was not network-deployed.
                ' In that case numVers2 keeps "?.?.?.?" and the rest of the credits are
                ' unaffected.
                numVers2 = My.Application.Deployment.CurrentVersion.Major & "." & _
                My.Application.Deployment.CurrentVersion.Minor & "." & _
                My.Application.Deployment.CurrentVersion.Build & "." & _
                My.Application.Deployment.CurrentVersion.Revision
            Catch ex As Exception
            End Try

            ' The accented letters are written as HTML entities so the text shows correctly
            ' whatever encoding the page is read in.
            strVers = "Versi&oacute;n " & numVers1 & "<br>Publicaci&oacute;n " & numVers2

            Txt2 = Replace(Txt2, "cdVersio", strVers)

            Txt2 = Replace(Txt2, "cdURLGarvatia", "http://www.fisica-interactiva.example/")

            '--------------------------------------------------------------

            Txt2 = Replace(Txt2, "$rutaimgapp$", DirectoriIMG)
            ' Txt is assigned only after every substitution has succeeded. A failure partway
            ' through therefore returns "" rather than half-processed text.
            Txt = Txt2

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
0:
        Return Txt

    End Function

    ''' <summary>
    ''' Returns the Otros field of the tdConfig row with ID Index, with path tokens and the
    ''' external-link target resolved. Banner tokens are not touched here.
    ''' </summary>
    Public Function GetConfigOtros(ByVal Index As Integer) As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT Otros FROM tdConfig WHERE ID=" & Index
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("Otros").ToString()

            ' Paths are resolved first, and the $optionteoext$ target is chosen after that by the
            ' same rule GetAccessData uses.
            Txt = ReemplazarRutas(Txt)

            Try
                If iExternalLinksinNewWin = 1 Then
                    Txt = Replace(Txt, "$optionteoext$", "_blank")
                Else
                    Txt = Replace(Txt, "$optionteoext$", "teoext")
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

0:
        Return Txt

    End Function

    ''' <summary>
    ''' Returns the EstilosTeoria field of the tdConfig row with ID Index as stored, or "" on a
    ''' missing row or failure.
    ''' </summary>
    Public Function GetEstilosTeoria(ByVal Index As Integer) As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT EstilosTeoria FROM tdConfig WHERE ID=" & Index
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item("EstilosTeoria").ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
0:
        Return Txt

    End Function

    ''' <summary>
    ''' Reads any column named by CampoBD from the tdConfig row with ID Index. CampoBD is inserted
    ''' into the SQL and also used as the row key, so it must be an exact column name.
    ''' </summary>
    Public Function GetCampoMemodeConfig(ByVal Index As Integer, ByVal CampoBD As String) As String

        Dim Txt As String = ""

        Dim NumError As Integer = 0

        Try
            ' 3- DEFINICION DE ARCHIVO BASE DE DATOS
            If Not File.Exists(DirectoriData & "config.dat") Then
                MessageBox.Show(My.Resources.Texte202 & DirectoriData & "config.dat")
                GoTo 0
            End If
        Catch ex As Exception
            MessageBox.Show("ERROR: " & ex.Message & vbCrLf & My.Resources.Texte201 & DirectoriData & "config.dat")
            GoTo 0
        End Try

        Dim CadenaConn As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DirectoriData & "config.dat; Jet Oledb:Database Password=" & TornilloAccessDB & ";"
        Dim CadenaSQL As String = "SELECT " & CampoBD & " FROM tdConfig WHERE ID=" & Index
        Dim objdataAd As OleDbDataAdapter
        Dim objd As DataTable

        Try

            objdataAd = New OleDbDataAdapter(CadenaSQL, CadenaConn)
            objd = New DataTable
            objdataAd.Fill(objd)

            Dim row As DataRow = objd.Rows(0)

            Txt = row.Item(CampoBD).ToString()

        Catch ex As Exception
            NumError = 0
            If InStr(ex.Message, "MDAC", CompareMethod.Text) > 0 Or InStr(ex.Message, "Microsoft Data Access Components", CompareMethod.Text) > 0 Then
                NumError = 1
            End If
            If NumError <> 1 Then
                MessageBox.Show(My.Resources.Texte199 & vbCrLf & ex.Message, My.Resources.Texte200, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
0:
        Return Txt

    End Function

    ' RUTINA PARA PUBLICITAT ****************************************************
    Private Function CodiBanner(ByVal zSponsor As Integer, ByVal zBanner As Integer) As String

        ' str collects the banner markup. pas records whether the banner's media file was found; a
        ' missing file only triggers a warning and does not stop the markup being built.
        Dim str As String = ""
        Dim pas As Boolean = False

        Try
            ' The return value is preset to "" so any exception below, such as a bad sponsor or
            ' banner index, returns empty markup.
            CodiBanner = ""

            '--- Banner Local -----------------------------------

            If Sponsor(zSponsor).BannerLocal(zBanner).Type = 1 And IO.File.Exists(DirectoriBanners & Sponsor(zSponsor).BannerLocal(zBanner).SRC) Or Sponsor(zSponsor).BannerLocal(zBanner).Type = 2 And IO.File.Exists(DirectoriBanners & Sponsor(zSponsor).BannerLocal(zBanner).Movie) Then
                ' VB's And binds tighter than Or. So pas is True when Type is 1 and the SRC image
                ' exists in DirectoriBanners, or when Type is 2 and the Movie file exists there.
                pas = True
            End If

            If Not pas Then
                MsgBox(My.Resources.TexteNoBanner, MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
            End If

            ' For Type 1 with an empty URI, the image is returned bare, with no centering div and
            ' no spacer. With a URI it is wrapped in a link that opens a new window, centered, and
            ' followed by a 30px spacer.
            If Sponsor(zSponsor).BannerLocal(zBanner).Type = 1 Then
                If Sponsor(zSponsor).BannerLocal(zBanner).URI = "" Then
                    str = "<img src='" & "$rutabanners$" & Sponsor(zSponsor).BannerLocal(zBanner).SRC & "' width='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).Width & "' height='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).Height & "' alt='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).ALT & "' title='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).TITLE & "' border='0'>"
                Else
                    str = "<a href='" & Sponsor(zSponsor).BannerLocal(zBanner).URI & "' target='_new'>"
                    str = str & "<img src='" & "$rutabanners$" & Sponsor(zSponsor).BannerLocal(zBanner).SRC & "' width='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).Width & "' height='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).Height & "' alt='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).ALT & "' title='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).TITLE & "' border='0'></a>"
                    str = "<div align='center'>" & str & "</div>" & "<div style='height: 30px;'></div>"
                End If
            Else
                ' Any Type other than 1 builds plugin markup. SubType 1 uses a classid object with
                ' a nested embed and a version taken from MinFlashVersion. Every other SubType
                ' uses a typed object whose fallback content is the linked image.
                If Sponsor(zSponsor).BannerLocal(zBanner).SubType = 1 Then
                    str = "<object classid='clsid:D27CDB6E-AE6D-11cf-96B8-444553540000' codebase='http://download.macromedia.com/pub/shockwave/cabs/flash/swflash.cab#version=" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).MinFlashVersion & ",0,0,0' width='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).MovieWidth & "' height='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).MovieHeight & "'>"
                    str = str & "<param name='movie' value='" & "$rutabanners$" & Sponsor(zSponsor).BannerLocal(zBanner).Movie & "' /><param name='quality' value='high' />"
                    str = str & "<embed src='" & "$rutabanners$" & Sponsor(zSponsor).BannerLocal(zBanner).Movie & "' quality='high' pluginspage='http://www.macromedia.com/go/getflashplayer' type='application/x-shockwave-flash' width='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).MovieWidth & "' height='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).MovieHeight & "'></embed>"
                    str = str & "</object>"
                Else

                    str = "<object type='application/x-shockwave-flash' data='" & "$rutabanners$" & Sponsor(zSponsor).BannerLocal(zBanner).Movie & "' width='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).MovieWidth & "' height='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).MovieHeight & "'>"

                    str = str & "<param name='movie' value='" & "$rutabanners$" & Sponsor(zSponsor).BannerLocal(zBanner).Movie & "' /><param name='quality' value='high' />"

                    str = str & "<a href='" & Sponsor(zSponsor).BannerLocal(zBanner).URI & "' target='_new'>"

                    str = str & "<img src='" & "$rutabanners$" & Sponsor(zSponsor).BannerLocal(zBanner).SRC & "' width='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).Width & "' height='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).Height & "' alt='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).ALT & "' title='" & _
                        Sponsor(zSponsor).BannerLocal(zBanner).TITLE & "' border='0'></a>"

                    str = str & "</object>"

                End If
                ' All plugin variants are centered and given the 30px spacer. Every src, data and
                ' movie value keeps the literal $rutabanners$ token for the caller to resolve.
                str = "<div align='center'>" & str & "</div>" & "<div style='height: 30px;'></div>"
            End If

            CodiBanner = str

        Catch ex As Exception
            CodiBanner = ""
        End Try

    End Function

    ''' <summary>
    ''' Each pair of tokens gets opposite CSS display values under one flag, so marked content is
    ''' always either shown or hidden, never both. The block variants give "block" instead of
    ''' "inline" for block-level elements.
    ''' </summary>
    Public Function ReemplazaValoresSegunAcc(inTXT As String) As String

        Try

            ' Here only VersioAccesible = 1 selects the accessible values; every other value gets
            ' the standard ones.
            If VersioAccesible = 1 Then
                inTXT = Replace(inTXT, "$showwhenacc$", "inline")
                inTXT = Replace(inTXT, "$hidewhenacc$", "none")
                inTXT = Replace(inTXT, "$showwhenaccblock$", "block")
                inTXT = Replace(inTXT, "$hidewhenaccblock$", "none")
            Else
                inTXT = Replace(inTXT, "$showwhenacc$", "none")
                inTXT = Replace(inTXT, "$hidewhenacc$", "inline")
                inTXT = Replace(inTXT, "$showwhenaccblock$", "none")
                inTXT = Replace(inTXT, "$hidewhenaccblock$", "block")
            End If

            ' With DescripcionsTotalBlind = 0 the extra descriptions are hidden and their
            ' alternatives shown; any nonzero value reverses this.
            If DescripcionsTotalBlind = 0 Then
                inTXT = Replace(inTXT, "$showwhentotalblind$", "none")
                inTXT = Replace(inTXT, "$hidewhentotalblind$", "inline")
            Else
                inTXT = Replace(inTXT, "$showwhentotalblind$", "inline")
                inTXT = Replace(inTXT, "$hidewhentotalblind$", "none")
            End If


            ' flagVersionImprimir nonzero shows print-only content and hides what the print
            ' version leaves out.
            If flagVersionImprimir = 0 Then
                inTXT = Replace(inTXT, "$showwhenprintversion$", "none")
                inTXT = Replace(inTXT, "$hidewhenprintversion$", "inline")
            Else
                inTXT = Replace(inTXT, "$showwhenprintversion$", "inline")
                inTXT = Replace(inTXT, "$hidewhenprintversion$", "none")
            End If

            ' Network availability is checked at call time, so the offline notices reflect the
            ' connection as it stands when the page is built.
            If My.Computer.Network.IsAvailable Then
                inTXT = Replace(inTXT, "$showwhennoinet$", "none")
                inTXT = Replace(inTXT, "$hidewhennoinet$", "inline")
            Else
                inTXT = Replace(inTXT, "$showwhennoinet$", "inline")
                inTXT = Replace(inTXT, "$hidewhennoinet$", "none")
            End If


            Return inTXT

        Catch ex As Exception
            ' If a replacement throws, the text is returned with only the substitutions made
            ' before the failure.
            Return inTXT
        End Try

    End Function

    Public Function ReemplazarRutas(inTXT As String) As String

        ' Each token ends in $, so none is a prefix of another, and the order of the plain and INV
        ' replacements does not change the result. The INV forms turn backslashes into forward
        ' slashes so the paths can be used inside URLs; for example, C:\data\ becomes C:/data/.
        Try
            ' Ruta a las imágenes de usuario: mis imágenes
            inTXT = Replace(inTXT, "$rutaimguser$", DirectoriIMGUser)
            ' Ruta a las imágenes de la aplicación
            inTXT = Replace(inTXT, "$rutaimgapp$", DirectoriIMG)
            ' Ruta a las imágenes de los problemas
            inTXT = Replace(inTXT, "$rutaimgprob$", DirectoriImgProb)
            ' Ruta a las fórmulas de la aplicación
            inTXT = Replace(inTXT, "$rutaformulasapp$", DirectoriFormulas)
            ' Ruta las ecuaciones de la aplicación
            inTXT = Replace(inTXT, "$rutaecuacionesapp$", DirectoriEcuacions)
            ' Ruta los fondos
            inTXT = Replace(inTXT, "$rutafondos$", DirectoriFondos)
            ' Ruta de la aplicación
            inTXT = Replace(inTXT, "$rutamain$", DirectoriData)
            ' Ruta de los datos del usuario
            inTXT = Replace(inTXT, "$rutamainusr$", DirectoriDataUSR)
            ' Ruta del sistema
            inTXT = Replace(inTXT, "$rutasystem$", DirectoriSystem)
            ' Ruta del Code
            inTXT = Replace(inTXT, "$rutacode$", DirectoriData & "code\")
            ' Ruta a las fórmulas de la aplicación
            inTXT = Replace(inTXT, "$rutaformulas$", DirectoriFormulas)
            ' Ruta las ecuaciones de la aplicación
            inTXT = Replace(inTXT, "$rutaecuaciones$", DirectoriEcuacions)
            ' Ruta a los sonidos
            inTXT = Replace(inTXT, "$rutasonido$", DirectoriSound)
            ' Link to page
            inTXT = Replace(inTXT, "$LinktoPage$", "http://www.jcm_linkintern_jcm.com/")

            '********************************************************
            ' Ruta a las imágenes de usuario: mis imágenes
            inTXT = Replace(inTXT, "$rutaimguserINV$", Replace(DirectoriIMGUser, "\", "/"))
            ' Ruta a las imágenes de la aplicación
            inTXT = Replace(inTXT, "$rutaimgappINV$", Replace(DirectoriIMG, "\", "/"))
            ' Ruta a las imágenes de los problemas
            inTXT = Replace(inTXT, "$rutaimgprobINV$", Replace(DirectoriImgProb, "\", "/"))
            ' Ruta a las fórmulas de la aplicación
            inTXT = Replace(inTXT, "$rutaformulasappINV$", Replace(DirectoriFormulas, "\", "/"))
            ' Ruta las ecuaciones de la aplicación
            inTXT = Replace(inTXT, "$rutaecuacionesappINV$", Replace(DirectoriEcuacions, "\", "/"))
            ' Ruta los fondos
            inTXT = Replace(inTXT, "$rutafondosINV$", Replace(DirectoriFondos, "\", "/"))
            ' Ruta de la aplicación
            inTXT = Replace(inTXT, "$rutamainINV$", Replace(DirectoriData, "\", "/"))
            ' Ruta de los datos del usuario
            inTXT = Replace(inTXT, "$rutamainusrINV$", Replace(DirectoriDataUSR, "\", "/"))
            ' Ruta del sistema
            inTXT = Replace(inTXT, "$rutasystemINV$", Replace(DirectoriSystem, "\", "/"))
            ' Ruta del Code
            inTXT = Replace(inTXT, "$rutacodeINV$", Replace(DirectoriData & "code\", "\", "/"))
            ' Ruta a las fórmulas de la aplicación
            inTXT = Replace(inTXT, "$rutaformulasINV$", Replace(DirectoriFormulas, "\", "/"))
            ' Ruta las ecuaciones de la aplicación
            inTXT = Replace(inTXT, "$rutaecuacionesINV$", Replace(DirectoriEcuacions, "\", "/"))
            ' Ruta a los sonidos
            inTXT = Replace(inTXT, "$rutasonidoINV$", Replace(DirectoriSound, "\", "/"))
            ' Link to page
            inTXT = Replace(inTXT, "$LinktoPageINV$", Replace("http://www.jcm_linkintern_jcm.com/", "\", "/"))

            ' Tokens with no matching entry here stay in the text unchanged.
            Return inTXT

        Catch ex As Exception
            Return inTXT
        End Try

    End Function


    Public Function ReemplazarRutasINV(inTXT As String) As String

        ' Reverses ReemplazarRutas by replacing raw, case-sensitive substrings in the order below.
        ' A path containing one replaced earlier has already been rewritten when its own step
        ' runs: text under DirectoriData & "code\" becomes $rutamain$code\ at the DirectoriData
        ' step. INV-style forward-slash paths are not converted back.
        Try

            ' Ruta los fondos
            inTXT = Replace(inTXT, DirectoriFondos, "$rutafondos$")
            ' Ruta de la aplicación
            inTXT = Replace(inTXT, DirectoriData, "$rutamain$")
            ' Ruta de los datos del usuario
            inTXT = Replace(inTXT, DirectoriDataUSR, "$rutamainusr$")
            ' Ruta del sistema
            inTXT = Replace(inTXT, DirectoriSystem, "$rutasystem$")
            ' Ruta a las imágenes de usuario: mis imágenes
            inTXT = Replace(inTXT, DirectoriIMGUser, "$rutaimguser$")
            ' Ruta a las imágenes de la aplicación
            inTXT = Replace(inTXT, DirectoriIMG, "$rutaimgapp$")
            ' Ruta a las imágenes de los problemas
            inTXT = Replace(inTXT, DirectoriImgProb, "$rutaimgprob$")
            ' Ruta a las fórmulas de la aplicación
            inTXT = Replace(inTXT, DirectoriFormulas, "$rutaformulasapp$")
            ' Ruta las ecuaciones de la aplicación
            inTXT = Replace(inTXT, DirectoriEcuacions, "$rutaecuacionesapp$")
            ' Ruta del Code
            inTXT = Replace(inTXT, DirectoriData & "code\", "$rutacode$")
            ' Ruta a las fórmulas de la aplicación
            inTXT = Replace(inTXT, DirectoriFormulas, "$rutaformulas$")
            ' Ruta las ecuaciones de la aplicación
            inTXT = Replace(inTXT, DirectoriEcuacions, "$rutaecuaciones$")
            ' Ruta a los sonidos
            inTXT = Replace(inTXT, DirectoriSound, "$rutasonido$")
            ' LinkToPage
            inTXT = Replace(inTXT, "http://www.jcm_linkintern_jcm.com/", "$LinktoPage$")

            ' The text is returned with every listed path turned back into its token, so it can be
            ' stored without machine-specific directories.
            Return inTXT

        Catch ex As Exception
            Return inTXT
        End Try

    End Function

End Module
