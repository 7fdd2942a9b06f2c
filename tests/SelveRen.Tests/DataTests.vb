Imports System.Text.RegularExpressions

''' <summary>
''' Checks what startup loads and how a theory page and a new user file come out; each test calls
''' Inicia first and reads the shared module state it leaves.
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Matches any template marker left in rendered HTML: a "cd" token followed by a capital and
    ''' letters, or an alphanumeric name between dollar signs, so an empty match list means every
    ''' marker was replaced.
    ''' </summary>
    Private Shared ReadOnly Marcadors As New Regex("cd[A-Z][A-Za-z]+|\$[A-Za-z0-9]+\$")

    <Fact>
    Public Sub ElInicioLeeEstilosUsuariosYPagina1SinMensajes()
        Inicia()
        Assert.Empty(DialegsInici)
        Assert.Equal(4, NumEstils)
        ' Skip(1) drops entry 0, so the four style names are compared from index 1, which fits
        ' NumEstils being 4.
        Assert.Equal({"Clásico", "Cielo", "Pizarra", "Papel"}, NomEstils.Skip(1).ToArray())
        Assert.Equal({"Alto contraste", "Amarillo sobre azul", "Letra grande", "Sencillo"}, NomEstilsAcc.Skip(1).ToArray())
        ' The toolbar combo must list whichever name set the current accessible mode selects, the
        ' plain names when VersioAccesible is 0.
        Assert.Equal(If(VersioAccesible = 0, NomEstils, NomEstilsAcc).Skip(1).ToArray(), UI(Function() Ventana.ToolStripComboBox3.Items.Cast(Of String)().ToArray()))
        Assert.Contains("Invitado", MatUsuarios)
    End Sub

    <Fact>
    Public Sub UnaPaginaDeTeoriaSaleConSusMarcadoresRellenos()
        Inicia()
        ' The dialog count is taken before rendering, so the last assertion proves that building
        ' the pages raised no message box.
        Dim n As Integer = Dialogs.Count
        For Each acc As Integer In {0, 1}
            ' Page 26 is rendered in both modes, and VersioAccesible is put back to 0 inside the
            ' same call so later code sees the default mode.
            Dim html As String = UI(Function()
                                        VersioAccesible = acc
                                        IndexPagAct = 26
                                        Dim s As String = GetAccessData(26)
                                        VersioAccesible = 0
                                        Return s
                                    End Function)
            Assert.Contains("<title>26. Tiro oblicuo</title>", html)
            Assert.Contains("http://www.valdavio_linkpagseg_valdavio.com/", html)
            Assert.Contains("http://www.valdavio_linknolineal_valdavio.com/36", html)
            Assert.Contains(DirectoriDataUSR & "MisEstilos.css", html)
            Assert.Empty(Marcadors.Matches(html))
            ' Rendering page 26 also sets the neighbour indexes, here 25 and 27.
            Assert.Equal(25, IndexPagAnt)
            Assert.Equal(27, IndexPagSeg)
        Next
        Dim inicio As String = UI(Function()
                                      ' NoExam is 1 only for this render and is reset straight
                                      ' after, so the start page carries the extra text and the
                                      ' hidden exam link tested below.
                                      NoExam = 1
                                      IndexPagAct = 1
                                      Dim s As String = GetAccessData(1)
                                      NoExam = 0
                                      Return s
                                  End Function)
        Assert.Contains(Global.SelveRen.My.Resources.Texte263, inicio)
        Assert.Contains("<li style=""display: none;""><a href=""http://www.valdavio_newexamen_valdavio.com/"">", inicio)
        Assert.Empty(Marcadors.Matches(inicio))
        Assert.Equal(n, Dialogs.Count)
    End Sub

    <Fact>
    Public Sub UnUsuarioNuevoSeCreaConLaPlantillaDeConfig()
        Inicia()
        Dim n As Integer = Dialogs.Count
        UI(Sub() Nou_Usuari_v0("Ana"))
        Dim doc As New Xml.XmlDocument
        ' Backslashes are turned into forward slashes before XmlDocument loads the user file.
        doc.Load((DirectoriUsers & "Ana.xml").Replace("\", "/"))
        Dim u As Xml.XmlNode = doc.SelectSingleNode("usuarios/usuario")
        Assert.Equal("fis02es", u.Attributes(0).Value)
        Assert.Equal("Ana", u.SelectSingleNode("nombre").InnerText)
        Assert.Equal("no", u.SelectSingleNode("accesible").InnerText)
        ' The css element must hold exactly what GetXEstils(1, 0) returns, so a new profile copies
        ' the style text rather than pointing to a file.
        Assert.Equal(GetXEstils(1, 0), u.SelectSingleNode("css").InnerText)
        Assert.Contains("CSSCajaApunte", u.SelectSingleNode("cssapunte").InnerText)
        Assert.Equal(n, Dialogs.Count)
    End Sub

End Class
