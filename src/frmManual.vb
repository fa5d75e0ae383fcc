Public Class frmManual

    ''' <summary>
    ''' Shows the manual, Manual.txt in the application folder.
    ''' </summary>
    Private Sub frmManual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtManual.Text = My.Computer.FileSystem.ReadAllText(pFilDirA & "Manual.txt")
        txtManual.Select(0, 0)
    End Sub
End Class
