Imports System.IO

''' <summary>
''' The any-peaks search over index files the tests write in the readers' layouts: AnyPeaksKey.dat
''' and AnyPeaksData.dat in the program folder, XSearch\Index\pdf2SMAdr.DAT and pdf2SMDat.DAT.
''' </summary>
<Collection("App")>
Public Class AnyPeaksTests
    Implements IDisposable

    ''' <summary>
    ''' Paths under AppFixture.TestDir. The constructor writes entries 2 and 3 first, then 0 and 1
    ''' from the keys it gathers. Dispose deletes all four, so each test starts from fresh files.
    ''' </summary>
    Private Shared ReadOnly Files As String() = {"AnyPeaksKey.dat", "AnyPeaksData.dat", "XSearch/Index/pdf2SMAdr.DAT", "XSearch/Index/pdf2SMDat.DAT"}
    ''' <summary>
    ''' Card c's d-spacings. 3.0 is on cards 1 and 2 and 2.0 is on cards 1 and 3. No card has a line
    ''' near 2.5, which the window tests below rely on.
    ''' </summary>
    Private Shared ReadOnly D As Double()() = {New Double() {3.0, 2.0, 1.5}, New Double() {3.0, 1.6, 1.2}, New Double() {2.0, 1.3}}
    ''' <summary>
    ''' Paired index by index with D, so card 1's lines are 3.0/100, 2.0/50 and 1.5/30.
    ''' </summary>
    Private Shared ReadOnly I As Integer()() = {New Integer() {100, 50, 30}, New Integer() {100, 40, 20}, New Integer() {100, 60}}
    Private ReadOnly F As frmAnyPeaks

    Public Sub New()
        Dim names As String() = {"Alpha Oxide", "Beta Oxide", "Gamma Oxide"}
        Dim keys As New SortedDictionary(Of Integer, List(Of Short))
        Directory.CreateDirectory(AppFixture.TestDir & "XSearch/Index")
        Using adr As New BinaryWriter(File.Create(AppFixture.TestDir & Files(2))), dat As New BinaryWriter(File.Create(AppFixture.TestDir & Files(3)))
            For c As Integer = 0 To 2
                AppFixture.AddCard(901 + c, "00009000" & (c + 1), names(c), "X" & (c + 1) & " O", "C", "*", D(c), I(c))
                ' The slot of number n is at (n-1)*4. The value written there is 1, 3 or 5, card
                ' c's 1-based start counted in 160-byte blocks: each card below takes 320 bytes,
                ' 2+4+4+150 in its first block and 2+4+25*6+4 in its second.
                adr.Seek((90000 + c) * 4, SeekOrigin.Begin) : adr.Write(c * 2 + 1)
                ' First 160-byte block: the line count, the card's number, the wavelength and 150
                ' zero bytes.
                dat.Write(CShort(D(c).Length)) : dat.Write(90001 + c) : dat.Write(1.5406F) : dat.Write(New Byte(149) {})
                dat.Write(0S) : dat.Write(90001 + c)
                For k As Integer = 0 To 24
                    ' Always 25 d/intensity pairs, zero past the card's own lines, so the block
                    ' size never depends on the line count.
                    dat.Write(CSng(If(k < D(c).Length, D(c)(k), 0))) : dat.Write(CShort(If(k < D(c).Length, I(c)(k), 0)))
                    If k < D(c).Length Then
                        ' A line's key is d to three decimals times ten, plus its intensity band
                        ' of ten. For example, d 3.0 with I 100 gives 3000*10+Int(99/10) = 30009,
                        ' and d 1.5 with I 30 gives 15002.
                        Dim r As Integer = Int(D(c)(k) * 1000) * 10 + Int((I(c)(k) - 1) / 10)
                        ' A key shared by several cards lists each of them; for example, 30009
                        ' comes from the 3.0/100 lines of both cards 1 and 2.
                        If Not keys.ContainsKey(r) Then keys(r) = New List(Of Short)
                        keys(r).Add(CShort(c + 1))
                    End If
                Next
                dat.Write(New Byte(3) {})
            Next
        End Using
        Using key As New BinaryWriter(File.Create(AppFixture.TestDir & Files(0))), dat As New BinaryWriter(File.Create(AppFixture.TestDir & Files(1)))
            ' Sized for keys 1 to 100000 at 8 bytes each. Slots left unwritten stay zero, a start
            ' and count of 0.
            key.BaseStream.SetLength(100000 * 8)
            Dim n As Integer = 1
            For Each r In keys
                ' Key r's slot holds the 1-based index of its first entry in AnyPeaksData.dat and
                ' the number of its entries. The SortedDictionary gives keys in ascending order,
                ' so entries are laid out in key order.
                key.Seek((r.Key - 1) * 8, SeekOrigin.Begin) : key.Write(n) : key.Write(r.Value.Count)
                For Each c As Short In r.Value
                    ' Each entry is two shorts (4 bytes): a fixed 9 and the card's 1-based number.
                    dat.Write(9S) : dat.Write(c) : n += 1
                Next
            Next
        End Using
        ' The default instance through My.Forms, the form the program itself uses. xUnit builds
        ' and disposes this class around each test, so it is shown and closed once per test.
        F = Global.PDF2plus.My.MyProject.Forms.frmAnyPeaks
        F.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        ' RN 900 to 999 and the prefix 00009 take in cards 901 to 903, numbered 000090001 to
        ' 000090003.
        AppFixture.RemoveCards(900, 999, "00009")
        For Each s As String In Files
            File.Delete(AppFixture.TestDir & s)
        Next
    End Sub

    Private Function Add(ByVal d0 As String, ByVal d1 As String) As List(Of String)
        ' An intensity range of 1 to 100 takes in every line, so only the d window decides the
        ' hits. The result holds the texts of the message boxes the click showed.
        F.txtd0.Text = d0 : F.txtd1.Text = d1 : F.txtI0.Text = "1" : F.txtI1.Text = "100"
        Return Answer(Sub() F.cmdAdd.PerformClick())
    End Function

    Private Function Listed() As String()
        ' Each result row as number, name and formula joined by spaces, for example 000090001
        ' ALPHA OXIDE X1 O, with the name upper-cased by AddCard.
        Return F.dgvResult.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & " " & r.Cells(2).Value & " " & r.Cells(3).Value)).ToArray
    End Function

    Private Function Col(ByVal c As Integer) As String()
        ' One cell value per search row. The grid's first row is not one of the rows Add makes, so
        ' it is skipped.
        Return F.dgvSearch.Rows.Cast(Of DataGridViewRow).Skip(1).Select(Function(r) Convert.ToString(r.Cells(c).Value)).ToArray
    End Function

    <Fact>
    Public Sub TwoRowsAndedListTheCardsWithALineInBoth()
        Assert.Empty(Add("2.99000", "3.01000"))
        Assert.Empty(Add("1.99000", "2.01000"))
        ' Column 4 holds each row's own hits: 3.0 on cards 1 and 2, and 2.0 on cards 1 and 3.
        ' Column 5 holds the candidates left after ANDing with the rows above: 2, then 1 (card 1
        ' only).
        Assert.Equal({"2", "2"}, Col(4))
        Assert.Equal({"2", "1"}, Col(5))
        Assert.Empty(Answer(Sub() F.cmdFinal.PerformClick()))
        Assert.Equal({"000090001 ALPHA OXIDE X1 O"}, Listed())
        F.dgvSearch.CurrentCell = F.dgvSearch(0, 1)
        ' With the first search row current, cmdCurrent lists that row's hits alone, cards 1 and
        ' 2.
        Assert.Empty(Answer(Sub() F.cmdCurrent.PerformClick()))
        Assert.Equal({"000090001 ALPHA OXIDE X1 O", "000090002 BETA OXIDE X2 O"}, Listed())
    End Sub

    <Fact>
    Public Sub ARowWithNoHitLeavesNoCandidatesTillDeleteRowTakesItOut()
        Add("2.99000", "3.01000")
        Add("2.49000", "2.51000")
        Add("1.99000", "2.01000")
        ' The 2.5 window finds no card, so candidates drop to 0, stay 0 for the row after it, and
        ' Final is refused.
        Assert.Equal({"2", "0", "2"}, Col(4))
        Assert.Equal({"2", "0", "0"}, Col(5))
        Assert.False(F.cmdFinal.Enabled)
        F.dgvSearch.CurrentCell = F.dgvSearch(0, 2)
        Assert.Empty(Answer(Sub() F.cmdDelete.PerformClick()))
        ' Deleting the 2.5 row recounts the rest: candidates go back to 2 and 1, and Final is
        ' enabled again.
        Assert.Equal({"2.99000", "1.99000"}, Col(0))
        Assert.Equal({"2", "1"}, Col(5))
        Assert.True(F.cmdFinal.Enabled)
        F.cmdClear.PerformClick()
        Add("1.99000", "2.01000")
        Assert.Equal({"2"}, Col(5))
    End Sub

    <Fact>
    Public Sub StopOnTheProgressBarCancelsTheSearch()
        ' Clicks Stop as soon as a progress bar is open, stopping the timer first so it clicks
        ' only once. The 1.0 to 9.9 window takes in every line.
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               For Each p In Application.OpenForms.OfType(Of frmProgressBar).ToList
                                   t.Stop() : p.cmdPbarStop.PerformClick()
                               Next
                           End Sub
        t.Start()
        Assert.Equal({"Your search has been canceled."}, Add("1.00000", "9.90000").ToArray)
        t.Dispose()
        ' A cancelled search leaves its row without a candidate count, and pPBarFlg back at 0.
        Assert.Equal({""}, Col(5))
        Assert.Equal(0, pPBarFlg)
    End Sub

    <Fact>
    Public Sub CompareListsTheBestMatchOfTheUnknownFirst()
        ' The 1.99 to 3.01 window holds a line of every card, so Final lists all three.
        Add("1.99000", "3.01000")
        Answer(Sub() F.cmdFinal.PerformClick())
        Assert.Equal(3, F.dgvResult.RowCount)
        ' The unknown as UserLoad leaves it: card 1's lines, raw intensities, in d, one line twice.
        wTpFlag = 1 : wTpNo = 3 : wUlambda = 1.54056 : pItsCef = 0.5
        gUDspErL = 2 : gUDspErR = 2 : gUItsErL = 50 : gUItsErU = 150
        wTp = {New wTemp With {.wTDsp = 1.5, .wTIts = 60}, New wTemp With {.wTDsp = 3.0, .wTIts = 200}, New wTemp With {.wTDsp = 2.0, .wTIts = 100}, New wTemp With {.wTDsp = 2.0, .wTIts = 50}}
        ' What cmdUnknown_Click does after UserLoad, its tolerances above.
        Dim seen = Answer(Sub()
                              UserSort(0)
                              sub_DrawHfgRslt(F.dgvResult, F.dgvResult, F.picRslt1, F.picRslt2, 1)
                              ' The grid is sorted by number before scoring, so the descending
                              ' score order checked below comes from AnyPeaksScore.
                              F.dgvResult.Sort(F.dgvResult.Columns(0), ComponentModel.ListSortDirection.Ascending)
                              AnyPeaksScore()
                          End Sub)
        Assert.Empty(seen)
        ' UserSort turns the four raw lines into card 1's three: d descending, 2.0 kept once, and
        ' intensities scaled to a top of 100 (200 to 100, 100 to 50, 60 to 30).
        Assert.Equal({3.0F, 2.0F, 1.5F}, wTp.Select(Function(t) t.wTDsp).ToArray)
        Assert.Equal({100S, 50S, 30S}, wTp.Select(Function(t) t.wTIts).ToArray)
        Dim score = F.dgvResult.Rows.Cast(Of DataGridViewRow).Select(Function(r) Val(r.Cells(1).Value)).ToArray
        ' Card 1 matches the unknown line for line, so it heads the list.
        Assert.Equal("000090001", CStr(F.dgvResult(0, 0).Value))
        Assert.Equal(score.OrderByDescending(Function(v) v).ToArray, score)
    End Sub
End Class
