Imports System.IO
Imports System.Reflection

<Collection("App")>
Public Class ToolsTests
    Implements IDisposable

    ''' <summary>The program's default form instances, which its forms open one another by.</summary>
    Private Shared ReadOnly Forms As PDF2plus.My.MyProject.MyForms = PDF2plus.My.MyProject.Forms
    ''' <summary>The Element*.csv files beside the exe as shipped, put back after each test.</summary>
    Private Shared ReadOnly Shipped As Dictionary(Of String, Byte()) = {"ElementName", "ElementTBL1", "ElementTBL2", "ElementTBL3"}.ToDictionary(Function(k) k, Function(k) File.ReadAllBytes(AppFixture.TestDir & k & ".csv"))

    Public Sub New()
        ' Each test adds the same card. Its first d-spacing, 3.52, gives the 7.04 (2 × 3.52) in
        ' the expected 2θ of the diffractogram and curve tests, and Dispose removes cards 1300 to
        ' 1399.
        AppFixture.AddCard(1300, "000130001", "Titanium Oxide", "Ti O2", "T", "*", {3.52, 2.378, 1.892, 1.7}, {100, 20, 35, 20})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppFixture.RemoveCards(1300, 1399, "00013")
        For Each kv In Shipped
            File.WriteAllBytes(AppFixture.TestDir & kv.Key & ".csv", kv.Value)
        Next
    End Sub

    ''' <summary>Calls a form's private event handler as the event would.</summary>
    Private Shared Sub Raise(ByVal f As Form, ByVal handler As String, ByVal e As EventArgs)
        ' The sender is passed as Nothing. If the handler name matches no non-public instance
        ' method, GetMethod returns Nothing and the call throws.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, e})
    End Sub

    ''' <summary>Puts a registry value back as it was before a test.</summary>
    Private Shared Sub Restore(ByVal section As String, ByVal key As String, ByVal value As String)
        ' An empty value means GetSetting fell back to its empty default, so the setting is
        ' deleted rather than saved as empty text.
        If value = "" Then DeleteSetting("PDF2plus", section, key) Else SaveSetting("PDF2plus", section, key, value)
    End Sub

    <Fact>
    Public Sub ConvTurnsTwoThetaAndDAtTheChosenWavelength()
        Dim f As New frmConv
        f.Show()
        Dim conv = Function(s As String) As String
                       f.txtConvIn.Text = s
                       ' Leave is raised by hand because setting Text does not move the focus, and
                       ' the input is checked on Leave before OK converts it.
                       Raise(f, "txtConvIn_Leave", EventArgs.Empty)
                       f.cmdConvOk.PerformClick()
                       Dim r As String = f.txtConvOut.Text
                       f.cmdConvClear.PerformClick()
                       Return r
                   End Function
        f.OptConv1.Checked = True
        ' OptConv1 turns 2θ into d at 1.5406: 1.5406 / (2 sin 20°) = 2.25215. OptConv0 goes back:
        ' 2 asin(1.5406 / 4) = 45.30486°.
        Assert.Equal("2.25215", conv("40"))
        f.OptConv0.Checked = True
        Assert.Equal("45.30486", conv("2"))
        ' For d = 0.7, 1.5406 / 1.4 is above 1, so there is no angle and the output reads as 0.
        Assert.Equal(0, Val(conv("0.7")))
        Assert.Equal({"Over Flow !"}, Answer(Sub() conv("10000")).ToArray)
        f.txtConvIn.Text = "."
        Raise(f, "txtConvIn_Leave", EventArgs.Empty)
        Assert.Equal("", f.txtConvIn.Text)
        f.Close()
    End Sub

    ''' <summary>
    ''' Opens the simulated diffractogram for one card as the card window's menu does. PdfSeek's
    ''' last step (the ribbon's recent cards) is WPF, so each of its calls that shows messages
    ''' reports that here; they are answered.
    ''' </summary>
    Private Shared Function Diffractogram(ByVal pdf As String) As frmDiffractgram
        ' The arrays are rebuilt so that nothing from an earlier test is left, with slot 0 holding
        ' the one card at scale 1.
        gGraphCnt = 0 : ReDim gGraphPDF(0) : ReDim gGraphPer(0)
        gGraphPDF(0) = pdf : gGraphPer(0) = 1
        ' The default instance is shown, so the curve test's later calls work on this same window.
        Forms.frmDiffractgram.Show()
        Return Forms.frmDiffractgram
    End Function

    <Fact>
    Public Sub DiffractogramPreviewUsesTheCardsWavelength()
        ' The card's own radiation is set to MoKa1, so the preview has to use 0.7093 and not the
        ' default wavelength.
        AppFixture.Sql(aCn, "UPDATE Tbl_Measpar SET PATRAD = ?, LAMBDA = ? WHERE ProductID = ?", "MoKa1", 0.7093, "000130001")
        Dim f = Diffractogram("000130001")
        Answer(Sub() f.cmdUpdate.PerformClick())
        f.Close()
        ' With d = 3.52, 2 asin(0.7093 / 7.04) ≈ 11.56°, against ≈ 25.28° at 1.5406, so the first
        ' peak shows which wavelength was used.
        Assert.Equal(2 * Math.Asin(0.7093 / 7.04) * 180 / Math.PI, gCInfo(1).tth, 3)
    End Sub

    ''' <summary>
    ''' Shows frmCurve from the parameters window with the given peak shape and FWHH 0.2, exports
    ''' it (the save dialog is answered with the file name) and returns the CSV lines.
    ''' </summary>
    Private Shared Function Curve(ByVal shape As Integer, ByVal csv As String) As String()
        ' Both fields are set on every call because one default frmParameters instance serves both
        ' shapes.
        Forms.frmParameters.txt1.Text = "0.2"
        Forms.frmParameters.cmb1.SelectedIndex = shape
        Answer(Sub() Forms.frmParameters.cmdDiffOk.PerformClick())
        Dim c As frmCurve = Forms.frmCurve
        ' The export's save dialog is modal, so PerformClick does not return until the dialog
        ' closes. This Timer ticks on the UI thread inside the dialog's message loop every 50 ms,
        ' puts the file name in sfd1 and closes any modal form with OK.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.Modal Then c.sfd1.FileName = csv : f.DialogResult = DialogResult.OK
                               Next
                           End Sub
        t.Start()
        c.cmdExport.PerformClick()
        ' The timer is stopped at once so it cannot answer a dialog in a later step.
        t.Stop()
        c.Close()
        Return File.ReadAllLines(csv)
    End Function

    <Fact>
    Public Sub CurveSumsTheCardsPeaksAndExportsXY()
        ' The setting is read here and put back in Finally, so the user's save path is left as it
        ' was even when an assert fails.
        Dim path As String = GetSetting("PDF2plus", "Save Path", "SavePath")
        Try
            ' cmdParam on the diffractogram opens the parameters window that Curve fills in.
            Diffractogram("000130001").cmdParam.PerformClick()
            ' A lone decimal point is no width: OK keeps the parameters window.
            Forms.frmParameters.txt1.Text = "."
            Forms.frmParameters.cmdDiffOk.PerformClick()
            Assert.True(Forms.frmParameters.Visible)
            Dim gauss = Curve(0, AppFixture.TestDir & "gauss.csv"), lorentz = Curve(1, AppFixture.TestDir & "lorentz.csv")
            Forms.frmParameters.Close()
            Forms.frmDiffractgram.Close()
            Assert.Equal("X,Y", gauss(0))
            Dim y = Function(lines As String(), k As Integer) Val(lines(k).Split(","c)(1))
            ' Index 0 holds the X,Y header, so the search for the highest Y starts at 1, and top
            ' is the index of the peak's line.
            Dim top As Integer = Enumerable.Range(1, gauss.Length - 1).OrderBy(Function(k) y(gauss, k)).Last
            ' X at the top should be the first peak's 2θ at 1.5406, 2 asin(1.5406 / 7.04) ≈
            ' 25.28°, compared to one decimal place.
            Assert.Equal(2 * Math.Asin(1.5406 / 7.04) * 180 / Math.PI, Val(gauss(top)), 1)
            Assert.InRange(y(gauss, top), 99, 100)
            ' 20 steps (0.56°) from the top: the Gaussian has fallen to nothing, the Lorentzian not.
            Assert.InRange(y(gauss, top - 20), 0, 0.01)
            ' At 0.56°, which is 2.8 widths of 0.2, a standard Lorentzian of height 100 keeps 100
            ' / (1 + 4 × 2.8²) ≈ 3.1, while a Gaussian is practically zero.
            Assert.InRange(y(lorentz, top - 20), 1, 10)
        Finally
            Restore("Save Path", "SavePath", path)
        End Try
    End Sub

    <Fact>
    Public Sub FormatOkKeepsTheItemsThatGetFormatItemsReads()
        ' Both settings are read before they are overwritten and are put back in Finally.
        ' GetFormatItems runs again there so that gFInfo matches the restored Items.
        Dim items As String = GetSetting("PDF2plus", "Format", "Items"), path As String = GetSetting("PDF2plus", "Save Path", "SavePath")
        Try
            ' Items holds one character per format entry, 46 in all, and entry k is character k +
            ' 1, so this string sets entries 0 and 44 to 1.
            SaveSetting("PDF2plus", "Format", "Items", "1" & New String("0"c, 43) & "10")
            SaveSetting("PDF2plus", "Save Path", "SavePath", AppFixture.TestDir & "curve.csv")
            GetFormatItems()
            Dim f As New frmFormat
            f.Show()
            ' The form shows the folder of the stored save path, which is TestDir without its
            ' trailing slash.
            Assert.Equal(AppFixture.TestDir.TrimEnd("/"c), f.RtxtFormat.Text)
            f.CmdFormatMove0.PerformClick()
            f.cmbFormat.SelectedIndex = 2
            f.OptFormat0.Checked = True
            f.ChkSelect1.Checked = True
            f.cmdFormatOK.PerformClick()
            Assert.Equal("11" & New String("0"c, 41) & "202", GetSetting("PDF2plus", "Format", "Items"))
            GetFormatItems()
            ' These are the saved string's 2nd, 44th, 45th and 46th characters, 1, 2, 0 and 2, as
            ' read back by GetFormatItems.
            Assert.Equal({1S, 2S, 0S, 2S}, {gFInfo(1).sel, gFInfo(43).sel, gFInfo(44).sel, gFInfo(45).sel})
        Finally
            Restore("Format", "Items", items)
            Restore("Save Path", "SavePath", path)
            GetFormatItems()
        End Try
    End Sub

    <Fact>
    Public Sub StatShowsTheCountsOfTheHoveredPairAndTriple()
        ' Only ElementName has | separators, which become line breaks and put the three names one
        ' per line. Each table is a single line of counts.
        Dim csv As New Dictionary(Of String, String) From {{"ElementName", "H|He|Li"}, {"ElementTBL1", "2,9"}, {"ElementTBL2", "2,1,7"}, {"ElementTBL3", "1,2,0,4"}}
        For Each kv In csv
            File.WriteAllText(AppFixture.TestDir & kv.Key & ".csv", kv.Value.Replace("|", vbLf) & vbLf)
            AppFixture.LinkAtStartupPath(kv.Key & ".csv")
        Next
        Dim f As New frmStat
        Cursor.Position = Drawing.Point.Empty   ' the display's pointer stays off the map
        f.Show()
        ' Point (12, 7) on the map falls on the Li–He cell, whose counts are 9 and 7.
        Raise(f, "pic1_MouseMove", New MouseEventArgs(MouseButtons.None, 0, 12, 7, 0))
        Assert.Equal({"Li", "He", "9", "7"}, {Trim(f.lblAtom1.Text), Trim(f.lblAtom2.Text), f.lblCount1.Text, f.lblCount2.Text})
        ' After a click on that cell, a move over pic2 at (5, 2) shows H with a count of 4.
        Raise(f, "pic1_MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 12, 7, 0))
        Raise(f, "pic2_MouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 2, 0))
        Assert.Equal({"H", "4"}, {Trim(f.lblAtom3.Text), f.lblCount3.Text})
        ' The same pair picked from the lists.
        f.cmbCol.SelectedItem = "  Li" : f.cmbRow.SelectedItem = "  He"
        ' Setting SelectedItem does not raise SelectionChangeCommitted, so the event is raised by
        ' hand. The items are written with their two leading spaces, as the lists hold them.
        Raise(f, "cmbCol_SelectionChangeCommitted", EventArgs.Empty)
        Assert.Equal({"Li", "He", "7"}, {Trim(f.lblAtom1.Text), Trim(f.lblAtom2.Text), f.lblCount2.Text})
        ' A blank lower limit draws from 0; a drag past the map's or the bar's top edge shows nothing new.
        f.rdb1.Checked = True : f.txtMin.Text = ""
        ' Enter in txtMin applies the blank limit.
        Raise(f, "txtMin_KeyDown", New KeyEventArgs(Keys.Enter))
        Raise(f, "pic1_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, -8, 7, 0))
        Raise(f, "pic2_MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, -8, 0))
        ' The three labels match those after the list pick, so nothing changed.
        Assert.Equal({"Li", "He", "7"}, {Trim(f.lblAtom1.Text), Trim(f.lblAtom2.Text), f.lblCount2.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndLicenseeAndManualTheManual()
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Ticks before frmAbout is shown are skipped. The first tick that
                               ' sees it stops the timer, so the texts are read only once.
                               If Not Forms.frmAbout.Visible Then Exit Sub
                               t.Stop()
                               seen.AddRange({Forms.frmAbout.lblVersion.Text, Forms.frmAbout.lblAbout1.Text})
                               Forms.frmAbout.cmdOK.PerformClick()
                           End Sub
        t.Start()
        ' The handler is called directly, and the timer reads and closes the About window while it
        ' is shown.
        Forms.frmMain.mnuHelpAbout_Click(Nothing, EventArgs.Empty)
        ' The version line comes from the assembly's version, and the licensee line is the first
        ' line of License.txt.
        Assert.Equal({"Version " & GetType(frmAbout).Assembly.GetName.Version.ToString, File.ReadLines(AppFixture.TestDir & "License.txt").First}, seen.ToArray)
        Forms.frmMain.mnuHelpManual_Click(Nothing, EventArgs.Empty)
        ' The manual window shows all of Manual.txt.
        Assert.Equal(File.ReadAllText(AppFixture.TestDir & "Manual.txt"), Forms.frmManual.txtManual.Text)
        Forms.frmManual.Close()
    End Sub
End Class
