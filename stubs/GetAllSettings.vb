' Stand-in for Microsoft.VisualBasic.Interaction.GetAllSettings, compiled in only when the build is
' not on Windows: the Windows registry gives a key's values in the order they were made, which for
' RecentFile1..RecentFile6 (made in that order) is the order of their names. Mono's registry keeps
' no order and gives them mixed; this module of the root namespace shadows the runtime's function
' and gives its values sorted by name.
Module GetAllSettingsStandIn
    Public Function GetAllSettings(ByVal AppName As String, ByVal Section As String) As String(,)
        Dim A(,) As String = Microsoft.VisualBasic.Interaction.GetAllSettings(AppName, Section)
        If A Is Nothing Then Return Nothing
        Dim names(A.GetUpperBound(0)) As String
        Dim rows(A.GetUpperBound(0)) As Integer
        For i As Integer = 0 To A.GetUpperBound(0)
            names(i) = A(i, 0) : rows(i) = i
        Next
        Array.Sort(names, rows, StringComparer.Ordinal)
        Dim B(A.GetUpperBound(0), 1) As String
        For i As Integer = 0 To A.GetUpperBound(0)
            B(i, 0) = A(rows(i), 0) : B(i, 1) = A(rows(i), 1)
        Next
        Return B
    End Function
End Module
