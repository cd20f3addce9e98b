' Stand-in for the Visual Basic run-time library's ChDrive, compiled into the Browser so that its
' ChDrive call binds here. The run-time's ChDrive takes only a drive letter and throws for a
' volume without one, such as "/", the only kind on Linux and macOS. A name that begins with a
' drive letter still goes to the run-time; a volume without one (a mount point) is made current
' by changing to it.
Module Drives
    Public Sub ChDrive(ByVal Drive As String)
        If Drive <> "" AndAlso Not Char.IsLetter(Drive, 0) Then
            ChDir(Drive)
        Else
            Microsoft.VisualBasic.FileSystem.ChDrive(Drive)
        End If
    End Sub
End Module
