' Forwards a click on a ribbon menu item to frmDocument.mnuRecentFil_Click, passing the clicked
' item's header.
Imports System.Windows
Imports System.Windows.Controls.Ribbon

Partial Public Class UserControlMain1
    Inherits System.Windows.Controls.UserControl
    Dim wFlag As Boolean
    Private Sub mnuRecentFil_Click(sender As Object, e As RoutedEventArgs)
        ' The sender must be a RibbonMenuItem, or this conversion fails at run time.
        Dim myRibbonMenuItem As RibbonMenuItem = sender
        Call frmDocument.mnuRecentFil_Click(myRibbonMenuItem.Header)
    End Sub
End Class
