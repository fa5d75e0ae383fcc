''' <summary>
''' frmPreferences: the subfile query that marks the cards for the Hanawalt/Fink search in pHanPfNo
''' (indexed by RN, 0 to pMaxRecord), and the range checks of its OK.
''' </summary>
<Collection("App")>
Public Class PreferencesTests
    Implements IDisposable
    ''' <summary>
    ''' Kept so Dispose can put pMaxRecord back.
    ''' </summary>
    Private ReadOnly maxRecord As Integer = pMaxRecord

    Public Sub New()
        For rn As Integer = 1000 To 1002
            ' Cards 1000-1002 get subfile codes: 1000 ICD, 1001 both ICD and FIZ, 1002 FIZ.
            AppFixture.AddCard(rn, "00010" & rn, "Card " & rn, "Na Cl", "C", "*", {2.821}, {100})
        Next
        AppFixture.Sql(pCn, "INSERT INTO PDFS02 (RN, SF) VALUES (?, ?), (?, ?), (?, ?), (?, ?)", 1000, "ICD", 1001, "ICD", 1001, "FIZ", 1002, "FIZ")
        ' An index holds RN 1 to pMaxRecord.
        pMaxRecord = 1002
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        pMaxRecord = maxRecord
        ' pQno is set back to 0 for the next test.
        pQno = 0
        AppFixture.RemoveCards(1000, 1099, "00010")
    End Sub

    Private Shared Function Marked() As Integer()
        ' Each RN whose pHanPfNo entry is 1, that is each card the query marked.
        Return Enumerable.Range(0, pHanPfNo.Length).Where(Function(rn) pHanPfNo(rn) = 1).ToArray
    End Function

    <Fact>
    Public Sub SubfileQueryMarksTheCardsToSearch()
        Dim f As New frmPreferences
        ' No message may be shown at any point of the session.
        Assert.Empty(Answer(Sub()
                                f.Show()
                                f.tabSearch.SelectedIndex = 1
                                f.chkSubFile1.CheckState = CheckState.Checked  ' ICDD
                                f.cmdSubOK.PerformClick()
                                f.optSrchBool1.Checked = True                   ' OR
                                f.chkSubFile2.CheckState = CheckState.Checked  ' ICSD
                                f.cmdSubOK.PerformClick()
                                ' OK marks the cards, then opens frmHanawalt (WPF: no load here).
                                Assert.Throws(Of TypeLoadException)(Sub() f.cmdOK.PerformClick())
                                ' ICD OR FIZ marks all three cards.
                                Assert.Equal({1000, 1001, 1002}, Marked())
                                f.lstSrch.SelectedIndex = 0
                                ' Turning item 0's join to AND keeps only 1001, the one card in
                                ' both subfiles.
                                f.PopupMenu_Click(f.ANDToolStripMenuItem1, EventArgs.Empty)
                                Assert.Throws(Of TypeLoadException)(Sub() f.cmdOK.PerformClick())
                                Assert.Equal({1001}, Marked())
                                f.Close()
                            End Sub))
    End Sub

    <Fact>
    Public Sub OkRefusesAWindowOrAScoreOutOfRange()
        Dim f As New frmPreferences
        Dim seen = Answer(Sub()
                              f.Show()
                              ' 0.3 lies outside 0.01 to 0.2, so OK shows the first message; 0.1
                              ' is then set before the next check.
                              f.txtPrefer0.Text = "0.3"
                              f.cmdOK.PerformClick()
                              f.txtPrefer0.Text = "0.1"
                              ' 8000 is above 7000, giving the second message; 1000 is set back so
                              ' exactly two messages are seen.
                              f.txtPrefer1.Text = "8000"
                              f.cmdOK.PerformClick()
                              f.txtPrefer1.Text = "1000"
                              f.Close()
                          End Sub)
        Assert.Equal({"Enter a numeric value between 0.01 and 0.2", "Enter a numeric value between 0 and 7000"}, seen.ToArray)
    End Sub
End Class
