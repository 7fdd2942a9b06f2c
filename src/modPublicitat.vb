Imports System.IO
Imports System.Xml

Module modPublicitat

    ''' <summary>
    ''' Shared by every loader here. CargaValorsPubli reads the main definition from it, and
    ''' CargaValorsPubliRemotos replaces it with each sponsor's online document, so after the remote
    ''' pass it no longer holds the main definition.
    ''' </summary>
    Private xDoc As XmlDocument

    ''' <summary>
    ''' Used from index 1 to NumSponsor. Element 0 stays empty because each ReDim Preserve uses the
    ''' new count as the upper bound. For example, three sponsors give an array of four entries,
    ''' with 1 to 3 in use. It is Nothing until a definition with an advertising root has been read.
    ''' </summary>
    Public Sponsor() As tSponsor           'Vector dinàmic de tipus TSponsor que incorpora, a més del nom i la Uri del sponsor els atributs BannerLocal i BannerRemote
    ''' <summary>
    ''' Highest used index of Sponsor. It is reset to 0 only after a definition has loaded, so a
    ''' failed load keeps the previous sponsors.
    ''' </summary>
    Public NumSponsor As Integer = 0    'Variable que indica el número de sponsors que s'han carregat

    'amb Public Structure definim tipus complexos que es comporten com un regitre composat
    Public Structure tSponsor 'Estructura general d'un patrocinador
        Dim Name As String      'Atribut del nom del sponsor
        Dim Uri As String       'Atribut del nom de Uri del sponsor
        ''' <summary>
        ''' Stays 0 when the sponsor has no banner nodes.
        ''' </summary>
        Dim NumBannerLocal As Integer       'Nombre de banners locals que disposa el patrocinador (aquesta variable no s’utilitza actualment)
        ''' <summary>
        ''' 1-based like Sponsor, with entries 1 to NumBannerLocal.
        ''' </summary>
        Dim BannerLocal() As tBannerLocal       'Vector que incorpora els elements tipus TBannerLocal
        Dim NumBannerRemote As Integer      'Indica si el patrocinador disposa de Banners remoto
        ''' <summary>
        ''' Filled only by CargaValorsPubliRemotos, 1-based up to NumBannerRemote.
        ''' </summary>
        Dim BannerRemote() As tBannerRemote 'Vector que incorpora el elements tipus TBannerRemote
        ''' <summary>
        ''' Set to 1 on load when online/uri is non-empty. The remote pass turns it off and back on
        ''' only if the online document says "1" or "on".
        ''' </summary>
        Dim OnOffRemoteBanners As Integer       '1 = Disposa de banners romotos
    End Structure
    'Estructura per al guardat de la infromació d'un banner local
    Public Structure tBannerLocal
        ''' <summary>
        ''' Type, Position and SubType are converted implicitly from node text. Text that is not a
        ''' number throws, the per-field Catch swallows it, and the field keeps 0. Width and Height
        ''' are kept as text.
        ''' </summary>
        Dim Type As Integer
        Dim SRC As String
        Dim URI As String
        Dim Width As String
        Dim Height As String
        Dim ALT As String
        Dim TITLE As String
        Dim Position As Integer
        Dim SubType As Integer
        Dim Movie As String
        Dim MovieWidth As String
        Dim MovieHeight As String
        Dim MinFlashVersion As String
    End Structure
    'Estructura per al guardat de la infromació d'un banner remot
    Public Structure tBannerRemote
        ''' <summary>
        ''' Filled the same way, so a non-numeric position leaves 0.
        ''' </summary>
        Dim Position As Integer
        Dim Widget As String
    End Structure


    'Retorna la ruta completa d'un fitxer dins del directori de banners, o Nothing si en queda fora
    Private Function RutaBanner(ByVal NomFitxer As String) As String
        ' Appending a character makes GetDirectoryName return DirectoriBanners itself without its
        ' trailing separator, which is then added back. For example, "C:\app\banners\" + "_" gives
        ' the base "C:\app\banners\". DirectoriBanners is joined directly to file names here, so
        ' it is expected to end with a separator.
        Dim Base As String = Path.GetDirectoryName(Path.GetFullPath(DirectoriBanners + "_"))
        If Not Base.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            Base = Base + Path.DirectorySeparatorChar
        End If
        ' GetFullPath collapses ".." segments, so "..\x.jpg" resolves to "C:\app\x.jpg" and fails
        ' the prefix test below. Invalid characters make GetFullPath throw, and callers catch that
        ' per node.
        Dim Ruta As String = Path.GetFullPath(DirectoriBanners + NomFitxer)
        ' The length test rejects names that resolve to the directory itself, such as "" or ".".
        ' The prefix test ignores case, as Windows paths do.
        If Not Ruta.StartsWith(Base, StringComparison.OrdinalIgnoreCase) OrElse Ruta.Length = Base.Length Then
            Return Nothing
        End If
        Return Ruta
    End Function

    ''' <summary>
    ''' Loads the definition from pdef.dat in DirectoriSystem. On a parse or I/O failure it shows
    ''' the error in a message box and returns False.
    ''' </summary>
    Public Function CargaXMLPubli() As Boolean

        Dim StringNOMFitxerDefinicioPublicitat As String = ""
        Dim myTextReader As TextReader

        xDoc = New XmlDocument()
        ' Without a resolver, the parser does not fetch external DTDs or entities that the
        ' document references.
        xDoc.XmlResolver = Nothing
        Try
            xDoc.Load(DirectoriSystem + "pdef.dat")
            Return True
        Catch xmlE As XmlException
            MessageBox.Show(xmlE.Message, xmlE.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Works like CargaXMLPubli, but the definition text comes from GetXMLPubliDef instead of a
    ''' file. An empty string returns False with no message box.
    ''' </summary>
    Public Function CargaXMLPubliSEGURETAT() As Boolean

        Dim StringNOMFitxerDefinicioPublicitat As String = ""
        Dim myTextReader As TextReader

        xDoc = New XmlDocument()
        xDoc.XmlResolver = Nothing
        Try
            StringNOMFitxerDefinicioPublicitat = GetXMLPubliDef()
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try


        Try
            If StringNOMFitxerDefinicioPublicitat = "" Then
                Return False
            End If
        Catch ex As Exception

        End Try

        'Si valor l'String amb la publicitats, continuem
        Try
            ' The definition is parsed from memory, and no file is read here.
            myTextReader = New StringReader(StringNOMFitxerDefinicioPublicitat)
            xDoc.Load(myTextReader)
            Return True
        Catch xmlE As XmlException
            MessageBox.Show(xmlE.Message, xmlE.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' CAS = 0 reads pdef.dat and also writes the embedded jpg and swf content into the banners
    ''' directory. Any other value reads the GetXMLPubliDef text and writes no files. If the load
    ''' fails, the method returns without touching Sponsor or NumSponsor.
    ''' </summary>
    Public Sub CargaValorsPubli(ByVal CAS As Integer)

        Dim N1 As XmlNode = Nothing
        Dim ns As XmlNodeList = Nothing
        Dim ns2 As XmlNodeList = Nothing
        Dim N As XmlNode = Nothing
        Dim N2 As XmlNode = Nothing
        Dim N3 As XmlNode = Nothing
        Dim xAttr As XmlAttribute = Nothing
        Dim I As Integer = 0        'Variable contador

        'Cursor d'espera
        Cursor.Current = Cursors.WaitCursor

        Try

            If (CAS = 0) Then
                If Not CargaXMLPubli() Then
                    Return
                End If
            Else
                If Not CargaXMLPubliSEGURETAT() Then
                    Return
                End If
            End If

        Catch exXML2 As Exception

        End Try

        Try

            'Carreguem els sponsor chargues
            NumSponsor = 0
            ' Cleared only after a successful load, so the previous list survives a failed one. A
            ' missing advertising root leaves zero sponsors.
            Sponsor = Nothing

            N1 = xDoc.SelectSingleNode("advertising")
            If (N1 Is Nothing) Then
                Return
            End If

            'Obtenció del node SPONSOR
            ns = Nothing
            ns = N1.SelectNodes("sponsor")
            If Not (ns Is Nothing) Then

                N2 = Nothing
                For Each N2 In ns

                    ' Grows by one per sponsor node, so indices follow document order starting at
                    ' 1.
                    NumSponsor = NumSponsor + 1 'We need an array large enough to contain another item, so this redimensions it by one:
                    ReDim Preserve Sponsor(NumSponsor)

                    Sponsor(NumSponsor).OnOffRemoteBanners = 0

                    'Obtenció del atribut NAME
                    Try
                        xAttr = N2.Attributes("name")
                        If Not (xAttr Is Nothing) Then
                            Sponsor(NumSponsor).Name = xAttr.InnerText
                        End If
                    Catch exSP As Exception
                        'No puc tractar excepcio
                    End Try

                    'Obtenció del node URI
                    Try

                        ' Only the online/uri child counts. The value is trimmed, so a
                        ' whitespace-only URI counts as empty.
                        N = N2.SelectSingleNode("online/uri")
                        If Not (N Is Nothing) Then
                            Sponsor(NumSponsor).Uri = Trim(N.InnerText)
                        End If

                    Catch exSP As Exception
                        'No puc tractar excepcio
                    End Try

                    'Si disposa d'uri inidiquem que tindra bàners remots
                    Try
                        ' A missing uri node leaves Uri as Nothing, which VB compares equal to "",
                        ' so the flag stays 0.
                        If Sponsor(NumSponsor).Uri <> "" Then
                            Sponsor(NumSponsor).OnOffRemoteBanners = 1
                        End If
                    Catch exSP As Exception
                        'No puc tractar excepcio
                    End Try

                    'Obtenim el nombre de banners locals del sponsor
                    Try
                        ns2 = Nothing
                        ns2 = N2.SelectNodes("banner")
                        If Not (ns2 Is Nothing) Then

                            N = Nothing
                            I = 0
                            'ENTREM PER CADA UNA DELS NODES BANNERS

                            For Each N In ns2
                                I = I + 1
                                Sponsor(NumSponsor).NumBannerLocal = I
                                ' Same 1-based growth as Sponsor. NumBannerLocal ends as the
                                ' banner node count and stays 0 when there are none.
                                ReDim Preserve Sponsor(NumSponsor).BannerLocal(I) 'redimensionem Superior al Vector de Banners Locals

                                'Obtenció del node TYPE
                                Try
                                    ' Each field has its own Try, so a bad value loses only that
                                    ' field while the other fields and later banners still load.
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("type")
                                    If Not (N3 Is Nothing) Then
                                        ' Implicit conversion from text to Integer: "2" gives 2,
                                        ' while "x" throws and Type stays 0.
                                        Sponsor(NumSponsor).BannerLocal(I).Type = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node SRC
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("src")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).SRC = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node URI
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("uri")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).URI = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node WIDTH
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("width")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).Width = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node HEIGHT
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("height")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).Height = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node ALT
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("alt")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).ALT = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node TITLE
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("title")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).TITLE = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node POSITION
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("position")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).Position = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node SUBTYPE
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("subtype")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).SubType = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node MOVIE
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("movie")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).Movie = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node MOVIEWIDTH
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("moviewidth")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).MovieWidth = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node MOVIEHEIGHT
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("movieheight")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).MovieHeight = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try

                                'Obtenció del node MINFLASHVERSION
                                Try
                                    N3 = Nothing
                                    N3 = N.SelectSingleNode("minflashversion")
                                    If Not (N3 Is Nothing) Then
                                        Sponsor(NumSponsor).BannerLocal(I).MinFlashVersion = N3.InnerText
                                    End If
                                Catch exSP As Exception
                                    'No puc tractar excepcio
                                End Try


                                ' Embedded content is written only for CAS = 0. SRC and Movie must
                                ' already have been read above, because they give the output file
                                ' names.
                                If (CAS = 0) Then

                                    'TRACTEM EL MARCATGE BINARI ASSOCIAT AL BANNER
                                    'CARREGUEM EL CONTINGUT BINARI DELS FITXERS INCRUSTATS

                                    'Obtenció del node BANNERJPG
                                    Try
                                        N3 = Nothing
                                        N3 = N.SelectSingleNode("bannerjpg")
                                        If Not (N3 Is Nothing) Then
                                            ' A file is written only when both the name and the
                                            ' content are non-empty. A missing src leaves SRC as
                                            ' Nothing, which compares equal to "", so nothing is
                                            ' written.
                                            If Sponsor(NumSponsor).BannerLocal(I).SRC <> "" Then
                                                If N3.InnerText <> "" Then
                                                    ' A name that RutaBanner rejects, either outside the
                                                    ' banners directory or empty, is skipped without
                                                    ' writing.
                                                    Dim RutaJpg As String = RutaBanner(Sponsor(NumSponsor).BannerLocal(I).SRC)
                                                    If RutaJpg IsNot Nothing Then
                                                        StringDECODIFICATaBinari(N3.InnerText, RutaJpg)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Catch exSP As Exception
                                        'No puc tractar excepcio
                                    End Try

                                    'Obtenció del node BANNERSWF
                                    Try
                                        N3 = Nothing
                                        N3 = N.SelectSingleNode("bannerswf")
                                        If Not (N3 Is Nothing) Then
                                            If Sponsor(NumSponsor).BannerLocal(I).Movie <> "" Then
                                                If N3.InnerText <> "" Then
                                                    ' The movie follows the same rules, with the file
                                                    ' named by Movie.
                                                    Dim RutaSwf As String = RutaBanner(Sponsor(NumSponsor).BannerLocal(I).Movie)
                                                    If RutaSwf IsNot Nothing Then
                                                        StringDECODIFICATaBinari(N3.InnerText, RutaSwf)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Catch exSP As Exception
                                        'No puc tractar excepcio
                                    End Try

                                End If

                            Next

                        End If

                    Catch exSP As Exception
                        'No puc tractar excepcio
                    End Try

                Next

            End If


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fetches the online definition of each sponsor flagged on by CargaValorsPubli, one at a time,
    ''' from its Uri. It must run after CargaValorsPubli, since it reads Sponsor and NumSponsor.
    ''' </summary>
    Public Sub CargaValorsPubliRemotos()

        Dim N1 As XmlNode = Nothing
        Dim ns As XmlNodeList = Nothing
        Dim ns2 As XmlNodeList = Nothing
        Dim N As XmlNode = Nothing
        Dim N2 As XmlNode = Nothing
        Dim N3 As XmlNode = Nothing
        Dim xAttr As XmlAttribute = Nothing

        Dim IND_XDOC As Integer = 0				'Indica que el Doc està carregat
        Dim I As Integer = 0					    'Variable contador
        Dim ISP2 As Integer = 0				    'Variable contador

        Dim URI_DOC As String					'Variable per a la carrega de l'URI

        'Cursor d'espera
        Cursor.Current = Cursors.WaitCursor

        xDoc = New XmlDocument()
        xDoc.XmlResolver = Nothing
        Dim StringNOMFitxerDefinicioPublicitat As String = ""
        Dim myTextReader As TextReader

        Try

            'Carreguem els sponsor chargues
            For ISP2 = 1 To NumSponsor

                ' Only sponsors with a non-empty online/uri reach this point.
                If Sponsor(ISP2).OnOffRemoteBanners = 1 Then

                    'Carrega URI
                    URI_DOC = Sponsor(ISP2).Uri

                    'TRATAMENT ON-LINE
                    Try

                        StringNOMFitxerDefinicioPublicitat = ""

                        With Sponsor(ISP2)
                            ' The flag is turned off before the fetch. An unreachable or
                            ' unparsable document, or one without an onoff node, therefore leaves
                            ' the sponsor's remote banners off.
                            .OnOffRemoteBanners = 0
                        End With


                    Catch exLO As Exception
                        'No poso tractamen d'excepcions en aquest cas
                    End Try

                    'Evitem la excepcio de xDoc.load, siusplau		
                    Try
                        IND_XDOC = 0
                        ' A load or parse failure sets IND_XDOC and skips this sponsor without a
                        ' message, so one failing sponsor does not stop the others.
                        xDoc.Load(URI_DOC)
                    Catch xmlE As XmlException
                        'No puc fer em el tractament d'excepcions: ve per aqui!
                        IND_XDOC = 1
                    Catch exL As Exception
                        'No puc fer em el tractament d'excepcions: ve per aqui!
                        IND_XDOC = 1
                    End Try

                    If IND_XDOC = 0 Then

                        Try

                            N1 = xDoc.SelectSingleNode("advertising")
                            If Not (N1 Is Nothing) Then

                                'Obtenció del node SPONSOR
                                ns = Nothing
                                ns = N1.SelectNodes("sponsor")
                                If Not (ns Is Nothing) Then

                                    N2 = Nothing
                                    ' Every sponsor node in the online document writes into the
                                    ' same Sponsor(ISP2) entry. With several nodes, the last onoff
                                    ' wins and banner indices restart at 1.
                                    For Each N2 In ns

                                        'Obtenció de l'status 'on line' del sponsor
                                        Try
                                            N = N2.SelectSingleNode("onoff")
                                            If Not (N Is Nothing) Then

                                                'Obtenció de l'status del sponsor
                                                Select Case Trim(N.InnerText)
                                                    ' The text is trimmed first. Only "1" and "on"
                                                    ' switch the banners on; any other text, such as
                                                    ' "0", switches them off.
                                                    Case "1", "on"
                                                        Sponsor(ISP2).OnOffRemoteBanners = 1
                                                    Case Else
                                                        Sponsor(ISP2).OnOffRemoteBanners = 0
                                                End Select


                                            End If
                                        Catch exSP As Exception
                                            'No puc tractar excepcio
                                        End Try

                                        'Obtenim el nombre de banners remots del sponsor
                                        Try
                                            ns2 = Nothing
                                            ns2 = N2.SelectNodes("banner")
                                            If Not (ns2 Is Nothing) Then

                                                N = Nothing
                                                I = 0

                                                'ENTREM PER CADA UNA DELS NODES BANNERS

                                                For Each N In ns2

                                                    I = I + 1
                                                    Sponsor(ISP2).NumBannerRemote = I
                                                    ' 1-based like BannerLocal. NumBannerRemote ends as
                                                    ' this node's banner count.
                                                    ReDim Preserve Sponsor(ISP2).BannerRemote(I) 'redimensionem Superior al Vector de Banners Remots

                                                    'Obtenció del node POSITION
                                                    Try
                                                        N3 = Nothing
                                                        N3 = N.SelectSingleNode("position")
                                                        If Not (N3 Is Nothing) Then
                                                            ' A non-numeric position throws, is caught, and
                                                            ' leaves 0.
                                                            Sponsor(ISP2).BannerRemote(I).Position = N3.InnerText
                                                        End If
                                                    Catch exSP As Exception
                                                        'No puc tractar excepcio
                                                    End Try

                                                    'Obtenció del node WIDGET
                                                    Try
                                                        N3 = Nothing
                                                        N3 = N.SelectSingleNode("widget")
                                                        If Not (N3 Is Nothing) Then
                                                            Sponsor(ISP2).BannerRemote(I).Widget = N3.InnerText
                                                        End If

                                                    Catch exSP As Exception
                                                        'No puc tractar excepcio
                                                    End Try

                                                Next


                                            End If

                                            'Controlem que el sponsor REMOTE disposi de BANNER REMOTE
                                            Try
                                                If ((Sponsor(ISP2).OnOffRemoteBanners = 1) And (Sponsor(ISP2).NumBannerRemote > 0)) Then
                                                    Sponsor(ISP2).OnOffRemoteBanners = 1
                                                End If
                                            Catch exSP As Exception
                                                'No puc tractar excepcio
                                            End Try

                                        Catch exSPL As Exception
                                            'No puc tractar excepcio
                                        End Try


                                    Next

                                End If

                            Else

                            End If


                        Catch exL As Exception
                            'No puc tractar excepcio
                        End Try

                    End If
                End If

            Next

        Catch ex As Exception

        End Try

    End Sub

End Module
