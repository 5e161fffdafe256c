' Stand-in for the runtime's ChDrive, which under Mono throws for a path without a drive letter
' ("Argument 'Drive' is not a valid value"). Such a path has no drive to change to; a path with a
' drive letter still goes to the runtime.
Public Module DriveStandIn
    Public Sub ChDrive(ByVal Drive As String)
        If Drive Like "[A-Za-z]:*" Then Microsoft.VisualBasic.FileSystem.ChDrive(Drive)
    End Sub
End Module
