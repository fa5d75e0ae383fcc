Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Xml.Linq
Imports System.Threading.Tasks

''' <summary>
''' Shares AppFixture's program state. xUnit runs the tests of one collection one after another, so
''' the globals set here are not used by two tests at once.
''' </summary>
<Collection("App")>
Public Class CardOutputTests
    Implements IDisposable
    ''' <summary>
    ''' Card numbers of RN 1200 and 1201; 00-012-1200 below is Mono written with hyphens.
    ''' </summary>
    Const Mono As String = "000121200", Cubic As String = "000121201"

    Public Sub New()
        AppFixture.AddCard(1200, Mono, "Calcium Sulfate Hydrate", "Ca S O4 !2 H2 O", "M", "S", {7.63, 4.283, 3.065}, {100, 55, 60})
        AppFixture.AddCard(1201, Cubic, "Sodium Chloride", "Na Cl", "C", "I", {2.821, 1.994}, {100, 55})
        ' Only Mono gets cell parameters. Cubic gets only XTLA in Tbl_Xtlpar below, with no angle.
        AppFixture.Sql(aCn, "UPDATE Tbl_Cellpar SET a = ?, B = ?, c = ?, BETA = ?, z = ? WHERE ProductID = ?", "5.679", "15.202", "6.522", "118.43", "4", Mono)
        ' There is no D filter, so every Mono line gets hkl 0 2 0, the indices the 80-column image
        ' shows.
        AppFixture.Sql(aCn, "UPDATE Tbl_Spacings SET h = ?, k = ?, L = ? WHERE ProductID = ?", "0", "2", "0", Mono)
        AppFixture.Sql(aCn, "INSERT INTO Tbl_Xtlpar (ProductID, XTLA, XTLB, XTLC, XTLBE) VALUES (?, ?, ?, ?, ?)", Mono, "5.679", "15.202", "6.522", "118.43")
        AppFixture.Sql(aCn, "INSERT INTO Tbl_Xtlpar (ProductID, XTLA) VALUES (?, ?)", Cubic, "5.64")
        AppFixture.Sql(aCn, "INSERT INTO Tbl_Full_Comments (ProductID, FullComment) VALUES (?, ?)", Mono, "Gypsum group.")
        ' pPIDNum names the current card for ExportXMLFile, frmOldDoc and frmCrystal.
        pPIDNum = Mono
        pWlength = 1.5406
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' RN 1200 to 1299 and the prefix 00012 take in both cards and the rows tests add.
        ' GetFormatItems reloads the gFInfo selection one test changes, and gSPCnt goes back to an
        ' empty print list.
        AppFixture.RemoveCards(1200, 1299, "00012")
        GetFormatItems()
        gSPCnt = 0
        File.Delete(AppFixture.TestDir & Mono & ".xml")
    End Sub

    <Fact>
    Public Sub CardItemSelectJoinsTheChosenFields()
        ' Clears fields 0 to 42 and selects 2, 14 and 43. The values come back joined by a
        ' semicolon, with the formula's spaces dropped and !2 turned into ·2.
        For k As Integer = 0 To 42 : gFInfo(k).sel = 0 : Next
        gFInfo(2).sel = 1 : gFInfo(14).sel = 1 : gFInfo(43).sel = 1
        Dim s As String = ""
        CardItemSelect(Mono, "", s, 0)
        Assert.Equal("CaSO4·2H2O;Monoclinic", s)
    End Sub

    <Fact>
    Public Sub CardItemImageBoxesTheCardIn80Columns()
        Dim s As String = ""
        CardItemImage(Mono, "", s, 0)
        Dim l() As String = Split(s, vbCrLf)
        Assert.Equal(New String("-"c, 80), l(0))
        ' 1 + 11 + 63 + 5 = 80: the number sits against the left border and the QM field against
        ' the right.
        Assert.Equal("|00-012-1200" & Space(63) & "QM=*|", l(1))
        Assert.Equal("|CaSO4·2H2O", l(2).TrimEnd(" "c, "|"c))
        ' The fifth piece from the end, since the last piece is the empty one after the final
        ' CrLf. It is Mono's 7.63 line with the hkl set in New.
        Assert.Equal("| 7.63000  |  100  |      0  2  0      ||", l(l.Length - 5).Substring(0, 41))
        ' Every piece except that empty last one is 80 characters wide.
        Assert.All(l.Take(l.Length - 1), Sub(x) Assert.Equal(80, x.Length))
        ' A reference with 78 characters free of space, comma and hyphen is cut at 78; a first
        ' line flagged E keeps its bracketed spacing.
        AppFixture.Sql(aCn, "INSERT INTO tbl_LitRef_Primary_Reference (ProductID, Author) VALUES (?, ?)", Mono, "www.example.org/" & New String("x"c, 80))
        ' Only the 7.63 line has D over 7.
        AppFixture.Sql(aCn, "UPDATE Tbl_Spacings SET DED = ? WHERE ProductID = ? AND D > 7", "E", Mono)
        s = ""
        ' Runs on a worker with a 10-second limit, so a cutting loop that never ends fails the
        ' test instead of hanging it.
        Assert.True(Task.Run(Sub() CardItemImage(Mono, "", s, 0)).Wait(10000))
        l = Split(s, vbCrLf)
        Assert.StartsWith("|[7.63]    |  100  |", l(l.Length - 5))
        Assert.All(l.Take(l.Length - 1), Sub(x) Assert.Equal(80, x.Length))
    End Sub

    <Fact>
    Public Sub CardPrintRunsALongLineTableOntoASecondPage()
        Dim vals As New List(Of Object), rows As New List(Of String)
        For k As Integer = 1 To 200
            ' Adds 200 lines with d from 2.995 down to 2.000 in steps of 0.005 and intensities
            ' from 1 to 90, sent as one multi-row INSERT with three parameters per row.
            rows.Add("(?, ?, ?)") : vals.AddRange({Mono, 3.0 - k * 0.005, 1 + k Mod 90})
        Next
        ' Mono now has 203 lines, too many for one page.
        AppFixture.Sql(aCn, "INSERT INTO Tbl_Spacings (ProductID, D, i) VALUES " & String.Join(",", rows), vals.ToArray)
        ' As the card window's Print does: the card in gSPrint(1), page 1, the chart's zoom.
        gSPCnt = 1 : ReDim gSPrint(1) : gSPIdx = 1 : gSPrint(1).gSPPdf = "00-012-1200" & Space(23) & "1.5406"
        pPageCNT = 1 : pCurrentRow = 0 : CZmNo = 0 : ReDim CZm(0)
        Dim pages As Integer = 0, e As PrintPageEventArgs
        Using bmp As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(bmp)
            ' Each pass prints one page on a fresh PrintPageEventArgs, until CardPrint stops
            ' setting HasMorePages. The 5-page cap ends a loop that never stops.
            Do
                e = New PrintPageEventArgs(g, New Rectangle(0, 0, 850, 1100), New Rectangle(0, 0, 850, 1100), Nothing)
                ' The chart's PdfSeek reaches the ribbon's recent cards (WPF): its message is answered.
                Answer(Sub() CardPrint(e, "00-012-1200", 1.5406, ""))
                pages += 1
            Loop While e.HasMorePages And pages < 5
        End Using
        ' Exactly two pages: the line table overflows once.
        Assert.Equal(2, pages)
        ' A randomly selected card (quality R) is not labelled as a calculated one (C).
        Dim shots As New List(Of String)
        For Each q As String In {"C", "R"}
            AppFixture.Sql(aCn, "UPDATE Tbl_CFORM_Search SET QualFinal = ? WHERE ProductID = ?", q, Mono)
            ' The page counters are reset so each quality's print is page 1 again.
            pPageCNT = 1 : pCurrentRow = 0
            Using bmp As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(bmp), m As New MemoryStream
                e = New PrintPageEventArgs(g, New Rectangle(0, 0, 850, 1100), New Rectangle(0, 0, 850, 1100), Nothing)
                Answer(Sub() CardPrint(e, "00-012-1200", 1.5406, ""))
                bmp.Save(m, Imaging.ImageFormat.Png)
                ' The PNG bytes are kept as Base64 so the two renders compare as strings.
                shots.Add(Convert.ToBase64String(m.ToArray))
            End Using
        Next
        Assert.NotEqual(shots(0), shots(1))
        ' A name or reference with a word wider than its column is cut, not wrapped forever.
        Using bmp As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(bmp)
            Dim cy1 As Single = 0, cy2 As Single = 0
            ' The 10-second limits turn an endless wrap into a failure. cy1 and cy2 are passed
            ' ByRef, and cy1 above 0 shows text was placed.
            Assert.True(Task.Run(Sub() CdRefPicode(g, "Times New Roman", 8, New String("x"c, 200), 0, cy1, 6300)).Wait(10000))
            Assert.True(Task.Run(Sub() CardRefeSet(g, "Brown " & New String("x"c, 200), 0, cy2, 6120)).Wait(10000))
            Assert.True(cy1 > 0)
        End Using
    End Sub

    <Fact>
    Public Sub ExportXMLFileWritesTheCardForItsStylesheet()
        ' It ends by opening the file with the desktop's viewer, which this host lacks (no xdg-open).
        Try
            ' Only the viewer's Win32Exception is swallowed; any other failure still fails the
            ' test.
            ExportXMLFile()
        Catch ex As ComponentModel.Win32Exception
        End Try
        Dim x = XDocument.Load(AppFixture.TestDir & Mono & ".xml")
        ' Here the formula keeps its spaces and only ! becomes ·, unlike the joined form that
        ' CardItemSelect gives.
        Assert.Equal("Ca S O4 ·2 H2 O", x.Descendants("chemical_formula").Single.Value)
        Assert.Equal(1.5406, Val(x.Descendants("wave_length").Single.Value), 4)
        ' One intensity element per Mono line, three in all.
        Assert.Equal(3, x.Root.Element("graphs").Elements("intensity").Count)
        Dim xsl As New Xml.Xsl.XslCompiledTransform, html As New StringWriter
        xsl.Load(AppFixture.TestDir & "PDF2Card.xsl")
        ' PDF2Card.xsl from the test folder turns the XML into HTML, where d 4.283 appears padded
        ' to five decimals in a cell.
        xsl.Transform(x.CreateReader, Nothing, html)
        Assert.Contains(" 4.28300</td>", html.ToString)
    End Sub

    <Fact>
    Public Sub BookFormShowsTheCardsReferenceAndLines()
        AppFixture.Sql(aCn, "INSERT INTO tbl_LitRef_Primary_Reference (ProductID, Author, Year) VALUES (?, ?, ?)", Mono, "Brown, A.", "2001")
        Dim f As frmOldDoc = PDF2plus.My.MyProject.Forms.frmOldDoc
        Try
            f.Show()
            f.Refresh()
            ' 12 spaces separate the number from the wavelength in the card window's title.
            Assert.Equal("PDF Number: 00-012-1200" & Space(12) & "Wavelength:1.5406", f.Text)
            Assert.StartsWith("Brown, A.", f.lblCardRef1.Text)
            Dim img As Bitmap = f.picCard2.Image
            ' At least one pixel differs from the back colour, so something was drawn into
            ' picCard2.
            Assert.NotEmpty(From x In Enumerable.Range(0, img.Width), y In Enumerable.Range(0, img.Height) Where img.GetPixel(x, y).ToArgb <> f.picCard2.BackColor.ToArgb)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SelectPrintListsTheOpenCardsAndRefusesAnEmptyChoice()
        ' Plain forms titled as card windows, with 10 spaces before Wavelength; frmSelectPrint
        ' lists open cards by title.
        Dim cards = {Mono, Cubic}.Select(Function(p) New Form With {.Text = "PDF Number: 00-012-" & Right(p, 4) & "          Wavelength:1.5406"}).ToList
        cards.ForEach(Sub(c) c.Show())
        Dim f As frmSelectPrint = PDF2plus.My.MyProject.Forms.frmSelectPrint
        Try
            ' Its load stops where it ticks frmMain's active card window: frmMain shows only past the
            ' licence check, so here it has none and the form stays hidden. OK is called as its click.
            f.Show()
            Application.DoEvents()
            Assert.Equal({"00-012-1200", "00-012-1201"}, f.lstSelectPrint.Items.Cast(Of String).ToArray)
            ' Each title becomes a print entry without its "PDF Number: " prefix, and the second
            ' entry's label is empty.
            Assert.Equal({"00-012-1200          Wavelength:1.5406", ""}, {gSPrint(1).gSPPdf, gSPrint(2).gSPLbl})
            ' cmdSPrintOK_Click is private, so it is called through reflection. No item is ticked,
            ' so it refuses with a message and gSPCnt stays 2.
            Dim ok = Sub() GetType(frmSelectPrint).GetMethod("cmdSPrintOK_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            Assert.Equal({"Select PDF Number to Print the card."}, Answer(ok).ToArray)
            Assert.Equal(2, gSPCnt)
        Finally
            f.Close()
            cards.ForEach(Sub(c) c.Close())
        End Try
    End Sub

    <Fact>
    Public Sub CrystalDrawingTakesTheAnglesOfTheCellSystem()
        ' Cubic has no BETA stored and comes out at 90, while Mono takes 118.43 from its cell.
        For Each c In {New With {.Pdf = Cubic, .Beta = 90.0}, New With {.Pdf = Mono, .Beta = 118.43}}
            pPIDNum = c.Pdf
            Using f As New frmCrystal
                ' Shown under Answer so that any message box the load raises is closed.
                Answer(AddressOf f.Show)
                ' pAng is private and is read through reflection; its middle entry is the one that
                ' varies with the cell.
                Dim ang() As Double = GetType(frmCrystal).GetField("pAng", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                Assert.Equal({90, c.Beta, 90}, ang)
                Assert.NotNull(f.picChart.Image)
            End Using
        Next
    End Sub
End Class
