' The ribbon controls and the main ribbon's host, kept apart from Module3 so that Module3 loads
' where WPF does not exist.
Module ModuleRibbon
    Public pClsMain1 As New UserControlMain1
    Public pClsDocu1 As New UserControlDocu1
    Public pElementHostMain1 As System.Windows.Forms.Integration.ElementHost
End Module
