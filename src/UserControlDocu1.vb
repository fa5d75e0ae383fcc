''' <summary>
''' Handles clicks on ribbon recent-file menu items by handing the clicked item's header text to the
''' document form's recent-file handler.
''' </summary>
Public Class UserControlDocu1
    Inherits System.Windows.Controls.UserControl
    '--------------------------------------- RibbonMenu.Click (einzuchecken in docu1.xaml) -----------------------------
    Private Sub mnuRecentFil_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        ' CType throws InvalidCastException unless the sender is a RibbonMenuItem, so this handler
        ' fits only ribbon menu items.
        Dim cMenuItem As System.Windows.Controls.Ribbon.RibbonMenuItem =
                         CType(sender, System.Windows.Controls.Ribbon.RibbonMenuItem)
        My.Forms.frmDocument.mnuRecentFil_Click(CStr(cMenuItem.Header))
    End Sub
End Class
