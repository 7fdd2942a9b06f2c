' Stand-in for the VB runtime's ChDrive(String), which throws under Mono on a path with no drive letter: where there is no drive letter there is no drive to change.
Public Module modChDrive

    Public Sub ChDrive(ByVal Drive As String)
        If Drive IsNot Nothing AndAlso Drive.Length >= 2 AndAlso Char.IsLetter(Drive(0)) AndAlso Drive(1) = ":"c Then
            Microsoft.VisualBasic.FileSystem.ChDrive(Drive)
        End If
    End Sub

End Module
