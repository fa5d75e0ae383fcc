''' <summary>
''' The search menu's own buttons: PDF-No, Peaks and Results (the other buttons open frmOptions on
''' their tabs, which the criteria search tests go through).
''' </summary>
<Collection("App")>
Public Class SearchMenuTests
    Implements IDisposable
    Private Shared ReadOnly Forms As PDF2plus.My.MyProject.MyForms = PDF2plus.My.MyProject.Forms

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In {Forms.frmPdfNo, Forms.frmAnyPeaks, Forms.frmResult, Forms.frmMenu}
            f.Close()
        Next
        AppFixture.Sql(pCn, "DROP TABLE IF EXISTS NewTableDef")
    End Sub

    <Fact>
    Public Sub PdfNoAndPeaksOpenTheirSearchesAndResultsReopensTheList()
        Dim menu As frmMenu = Forms.frmMenu
        menu.Show()
        menu.cmdMenu02.PerformClick()
        Assert.True(Forms.frmPdfNo.Visible)
        menu.cmdMenu12.PerformClick()
        Assert.True(Forms.frmAnyPeaks.Visible)
        ' With no result list open, Results does nothing.
        menu.cmdMenu01.PerformClick()
        Assert.True(menu.Visible)
        ' A list that Cancel has hidden is shown again, and the menu closes.
        AppFixture.Sql(pCn, "SELECT RN, PDF, QMK INTO NewTableDef FROM PDF2LIST WHERE RN BETWEEN ? AND ?", 1, 3)
        gSQL = "(Menu)"
        Forms.frmResult.Show()
        Forms.frmResult.cmdRsltCancel.PerformClick()
        Assert.False(Forms.frmResult.Visible)
        menu.cmdMenu01.PerformClick()
        Assert.True(Forms.frmResult.Visible)
        Assert.Equal("Results: (Menu)", Forms.frmResult.Text)
        Assert.False(menu.Visible)
    End Sub
End Class
