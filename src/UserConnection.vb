' PLACEHOLDER until: Chat: the tutor's server side and the connection class
Public Class UserConnection
    Public Event LineReceived(ByVal sender As UserConnection, ByVal Data As String)
    Public Name As String
    Public Sub New(ByVal client As System.Net.Sockets.TcpClient)
    End Sub
    Public Sub SendData(ByVal Data As String)
    End Sub
    Public Sub Desconnecta()
    End Sub
End Class

Public Enum Estat_Connexio
    Connectat = 1
End Enum
