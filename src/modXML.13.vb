' PLACEHOLDER until: Profiles, options, licence and messages to the author
Partial Module modXML
    Public Function CargaConfigXML() As Boolean
        Return False
    End Function
    Public Sub GuardarOpcionesConfig()
    End Sub
    Public Sub Importar_Usuari(ByVal Ruta As String, ByVal Modo As Integer, ByRef Estat As Integer)
    End Sub
End Module
