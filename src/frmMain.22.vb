' PLACEHOLDER until: Profiles, options, licence and messages to the author
Partial Class frmMain
    Sub ShowFormularioEnviarComents()
    End Sub
    Private Function EnviarFormularioOpinion(ByVal CAS As Integer) As String
        Return ""
    End Function
End Class
