''' <summary>
''' An entry of frmFormat's field lists: Data holds the field number (the gFInfo index), Value the
''' field name that the list box shows.
''' </summary>
Public Class ListItem
    Public Data As String
    Public Value As String

    Public Sub New(ByVal fieldNumber As String, ByVal fieldName As String)
        Data = fieldNumber
        Value = fieldName
    End Sub

    Public Overrides Function ToString() As String
        Return Value
    End Function
End Class
