''' <summary>
''' Checks the modMain expiry routine: with state 0 written to cad.dat, it must return False,
''' rewrite the state as 1 and open no dialog.
''' </summary>
Public Class ExpiryTests
    <Fact>
    Public Sub ElControlDeCaducidadSigueVigente()
        Inicia()
        Dim n As Integer = Dialogs.Count
        Dim cad As String = DirectoriSystem & "cad.dat"
        File.WriteAllText(cad.Replace("\", "/"), "<cad><state>0</state></cad>")
        Dim ok As Boolean = UI(Function() CBool(Crida(Modul("modMain"), "ComprovaCADUCITATApp")))
        Assert.False(ok)
        Assert.Contains("<state>1</state>", File.ReadAllText(cad.Replace("\", "/")))
        Assert.Equal(n, Dialogs.Count)
    End Sub
End Class
