' Stand-in for Microsoft.VisualBasic.FileSystem.ChDrive, compiled in only when the build is not on
' Windows: there are no drive letters here, so there is no drive to change to. Mono's own ChDrive
' throws for a path that starts with "/"; this module of the root namespace shadows it.
Module ChDriveStandIn
    Public Sub ChDrive(ByVal Drive As String)
    End Sub
End Module
