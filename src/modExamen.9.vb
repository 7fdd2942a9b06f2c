' PLACEHOLDER until: Exams and exercises: the problem dispatcher and data01.dat
Partial Module modExamen
    Public Sub Crea_Problema_Tipus_X(ByVal NumP As Integer, ByVal Tipus As Integer, ByVal SubTipus As Integer)
    End Sub
End Module
