Public Class Tmp_StartTests
    <Fact>
    Public Sub Arranca()
        Dim f = Inicia()
        Assert.NotNull(f)
        Console.WriteLine("DIALOGS: " & String.Join(" ## ", Dialogs))
        Console.WriteLine("PAG " & IndexPagAct & " users " & NumUsers & " estils " & NumEstils & " " & String.Join(",", NomEstils))
    End Sub
End Class
