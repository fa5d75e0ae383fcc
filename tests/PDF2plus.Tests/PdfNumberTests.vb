''' <summary>
''' Checks the card-number helpers: PdfNoMake padding a card number to nine digits, PdfSeek refusing
''' a card whose window is open or an eleventh card window and setting the menu buttons, and the
''' recent-card list written with WriteRecentFiles and read back with GetRecentFiles through the
''' application settings, which the test saves and restores around its run.
''' </summary>
<Collection("App")>
Public Class PdfNumberTests
    <Fact>
    Public Sub PdfNoMakeBuildsNineDigits()
        ' A number already nine digits long stays as it is.
        Dim s As String = "00" & "001" & "0001"
        PdfNoMake(s)
        Assert.Equal("000010001", s)
        ' Dashed parts are padded to 2, 3 and 4 digits: 5-628-1 gives 05, 628 and 0001.
        s = "5-628-1"
        PdfNoMake(s)
        Assert.Equal("056280001", s)
        ' All zeros come back as 000010001.
        s = "00" & "000" & "0000"
        PdfNoMake(s)
        Assert.Equal("000010001", s)
        ' With no third part the last four digits are 0000.
        s = "5-628"
        PdfNoMake(s)
        Assert.Equal("056280000", s)
    End Sub

    <Fact>
    Public Sub PdfSeekRefusesAnOpenCardAndAnEleventh()
        Dim menu As New frmMenu
        menu.Show()
        Dim cards As New List(Of Form)
        Try
            For k As Integer = 1 To 10
                ' Ten windows titled like card windows: the first for card 00-001-0001, the rest
                ' 00-008-000k, with k=10 giving 0000.
                cards.Add(New Form With {.Text = "PDF Number: 00-00" & If(k = 1, "1", "8") & "-000" & (k Mod 10) & "  Wavelength:1.5406"})
                cards.Last.Show()
                If k = 1 Then
                    ' Seeking the card of an open window returns 2 and shows the "Already opened!"
                    ' message.
                    Dim seen = Answer(Sub() Assert.Equal(2S, PdfSeek("000010001", 1, 1)))
                    Assert.Equal({"00-001-0001 : Already opened!"}, seen.ToArray)
                End If
            Next
            ' With ten open, a new card returns 1, and cmdMenu02 is turned off while cmdMenu03
            ' stays on.
            Dim seen10 = Answer(Sub() Assert.Equal(1S, PdfSeek("000010002", 1, 1)))
            Assert.Equal({"PDF2plusX supports to open up to 10 cards."}, seen10.ToArray)
            Assert.False(menu.cmdMenu02.Enabled)
            Assert.True(menu.cmdMenu03.Enabled)
        Finally
            cards.ForEach(Sub(f) f.Close())
            menu.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecentCardsKeepTheNewestSixFirst()
        ' The stored settings and the in-memory list are kept here and put back in Finally.
        Dim saved(,) As String = GetAllSettings(ThisApp, ThisKey)
        Dim list() As String = CType(p_RecentFile.Clone, String())
        Dim cnt As Byte = p_RecentFilCnt
        Try
            If saved IsNot Nothing Then DeleteSetting(ThisApp, ThisKey)
            For k As Integer = 1 To 7
                WriteRecentFiles("PDF Number: 00-008-000" & k)
            Next
            GetRecentFiles()
            ' Seven writes leave six entries, newest first, while p_RecentFilCnt holds 5.
            Assert.Equal(5, CInt(p_RecentFilCnt))
            Assert.Equal({"7", "6", "5", "4", "3", "2"}, p_RecentFile.Select(Function(f) Right(f, 1)).ToArray)
        Finally
            DeleteSetting(ThisApp, ThisKey)
            For k As Integer = 0 To If(saved Is Nothing, -1, saved.GetUpperBound(0))
                SaveSetting(ThisApp, ThisKey, saved(k, 0), saved(k, 1))
            Next
            p_RecentFile = list : p_RecentFilCnt = cnt
        End Try
    End Sub
End Class
