Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection

''' <summary>
''' The result list (frmResult, frmSave) on a result set of this class's cards: RN 700-799, card
''' numbers 00007…, their strong lines two spaces apart as the list reads them.
''' </summary>
<Collection("App")>
Public Class ResultListTests
    Implements IDisposable

    ''' <summary>
    ''' Set by Open and closed in Dispose; a test that opens twice closes the first list itself.
    ''' </summary>
    Private f As frmResult

    Public Sub New()
        ' Strong-line d values and intensities per card; the list shows the first three d values.
        AppFixture.AddCard(700, "000070001", "Sodium Chloride", "Na Cl", "C", "*", {2.821, 1.994, 3.258, 1.628}, {100, 55, 13, 15})
        AppFixture.AddCard(701, "000070002", "Silicon Oxide", "Si O2", "H", "I", {3.342, 4.257, 1.817, 2.457}, {100, 22, 14, 8})
        AppFixture.AddCard(702, "000070003", "Potassium Chloride", "K Cl", "C", "C", {3.146, 2.224, 1.816}, {100, 60, 20})
    End Sub

    ''' <summary>Makes NewTableDef of this class's rows, as a search leaves it, and opens the list.</summary>
    Private Sub Open()
        ' SELECT INTO creates NewTableDef, so any table left from before is dropped first.
        DropTables()
        AppFixture.Sql(pCn, "SELECT RN, PDF, QMK INTO NewTableDef FROM PDF2LIST WHERE RN BETWEEN ? AND ?", 700, 799)
        ' What frmMenu_Load sets when the search started from the menu.
        If p_CmdMenu Is Nothing Then ReDim p_CmdMenu(12) : p_CmdMenu(1) = New Button
        ' gSQL becomes the window title; the two counters start from zero.
        gSQL = "(Test)" : pbNoShow = 0 : pbNoData = 0
        f = New frmResult
        ' Loading the list must show no message.
        Assert.Empty(Answer(Sub() f.Show()))
        ' Lets pending window messages run so the grid is filled before the asserts.
        Application.DoEvents()
    End Sub

    Private Sub Run(ByVal name As String, ParamArray args() As Object)
        ' Invokes a private handler by name through reflection with the given sender and args.
        f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    ''' <summary>Selects rows first..last as a drag over their headers does.</summary>
    Private Sub SelectRows(ByVal first As Integer, ByVal last As Integer)
        f.dgv1.ClearSelection()
        f.dgv1.CurrentCell = f.dgv1(0, first)
        For i As Integer = first To last
            f.dgv1.Rows(i).Selected = True
        Next
        ' The mouse-up handler takes in the selection, so it runs after the rows are marked.
        Run("dgv1_MouseUp", f.dgv1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    Private Function Column(ByVal c As Integer) As String()
        ' Each row's value in column c as text.
        Return f.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(c).Value)).ToArray
    End Function

    <Fact>
    Public Sub ResultSetOpensWithItsCardsAndStrongLines()
        ' Search with no result list open shows the menu with Results off; the list turns it on.
        Dim menu = PDF2plus.My.MyProject.Forms.frmMenu
        menu.Show()
        Try
            ' A search started with no list open leaves cmdMenu01 off and cmdMenu02 on.
            PDF2plus.My.MyProject.Forms.frmMain.mnuSearchDlg_Click(Nothing, EventArgs.Empty)
            Assert.Equal({False, True}, {menu.cmdMenu01.Enabled, menu.cmdMenu02.Enabled})
            Open()
            Assert.True(menu.cmdMenu01.Enabled)
        Finally
            menu.Close()
        End Try
        Assert.True(f.dgv1.Visible)
        Assert.Equal("Results: (Test)", f.Text)
        Assert.Equal({"000070001", "000070002", "000070003"}, Column(0))
        ' Only three d values show, joined by two spaces; card 700's 1.628 is left out.
        Assert.Equal({"2.821  1.994  3.258", "3.342  4.257  1.817", "3.146  2.224  1.816"}, Column(3))
        Dim bar As Bitmap = f.dgv1(4, 0).Value
        ' The bar picture in column 4 has at least one red pixel two rows above its bottom edge.
        Assert.Contains(Enumerable.Range(0, bar.Width).Select(Function(x) bar.GetPixel(x, bar.Height - 2).ToArgb), Function(c) c = Color.Red.ToArgb)
        ' A column widened by the user: when the button is up, the timer's tick sets the widths again.
        f.dgv1.Columns(5).Width += 30
        ' whfgDown and whfgTime are the private fields the tick reads; with them set, the tick
        ' gives column 5 the width of column 6 again.
        f.GetType().GetField("whfgDown", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, True)
        f.GetType().GetField("whfgTime", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, Now.AddMinutes(1))
        Run("tim1_Tick", f.tim1, EventArgs.Empty)
        Assert.Equal(f.dgv1.Columns(6).Width, f.dgv1.Columns(5).Width)
        ' Strong lines that end with a space.
        f.Close()
        ' A trailing space on the stored lines still yields a bar picture.
        AppFixture.Sql(pCn, "UPDATE PDF2LIST SET DSP = ? WHERE RN = ?", "2.821  1.994  3.258 ", 700)
        Open()
        Assert.IsType(Of Bitmap)(f.dgv1(4, 0).Value)
    End Sub

    <Fact>
    Public Sub ExtractFiltersAndBackRestores()
        Open()
        f.dgv1.CurrentCell = f.dgv1(2, 2)
        ' Double-clicking a cell of column 2 picks criterion index 2 in cmbRsltExt.
        Run("dgv1_DoubleClick", f.dgv1, EventArgs.Empty)
        Assert.Equal(2, f.cmbRsltExt.SelectedIndex)
        f.txtRsltExt.Text = "Cl"
        Assert.Empty(Answer(Sub() Run("cmdRsltExt_Click", f.cmdRsltExt, EventArgs.Empty)))
        ' Cl keeps the cards with Na Cl and K Cl, 700 and 702.
        Assert.Equal({"000070001", "000070003"}, Column(0))
        f.txtRsltExt.Text = "Zz"
        ' An extract with no hit shows the message and leaves the list as it was.
        Assert.Equal({"No hit result, Try again."}, Answer(Sub() Run("cmdRsltExt_Click", f.cmdRsltExt, EventArgs.Empty)).ToArray)
        Assert.Equal({"000070001", "000070003"}, Column(0))
        ' Back restores all three rows.
        Run("cmdRsltBack_Click", f.cmdRsltBack, EventArgs.Empty)
        Assert.Equal(3, f.dgv1.RowCount)
        f.cmbRsltExt.SelectedIndex = 1 : f.txtRsltExt.Text = "SILICON"
        Run("cmdRsltExt_Click", f.cmdRsltExt, EventArgs.Empty)
        ' SILICON matches card 701, whose name the list holds in capitals.
        Assert.Equal({"000070002"}, Column(0))
        f.cmbRsltExt.SelectedIndex = 0 : f.txtRsltExt.Text = ""
        Run("cmdRsltCancel_Click", f.cmdRsltCancel, EventArgs.Empty)
        ' Cancel puts back the last used criterion and text, undoing the blanking just done.
        Assert.Equal(1, f.cmbRsltExt.SelectedIndex)
        Assert.Equal("SILICON", f.txtRsltExt.Text)
    End Sub

    <Fact>
    Public Sub CopyPutsTheSelectedRowsOnTheClipboard()
        Open()
        SelectRows(1, 2)
        Run("cmdRsltCopy_Click", f.cmdRsltCopy, EventArgs.Empty)
        ' A header line, then one tab-separated line per selected row with an empty DEL field and
        ' the name in capitals, each ending in CR LF.
        Assert.Equal("PDF ID" & vbTab & "Strong Lines(d)" & vbTab & "SYS" & vbTab & "QTY" & vbTab & "DEL" & vbTab & "Chemical Name" & vbTab & "Chemical Formula" & vbCrLf &
                     "000070002" & vbTab & "3.342  4.257  1.817" & vbTab & "H" & vbTab & "I" & vbTab & vbTab & "SILICON OXIDE" & vbTab & "Si O2" & vbCrLf &
                     "000070003" & vbTab & "3.146  2.224  1.816" & vbTab & "C" & vbTab & "C" & vbTab & vbTab & "POTASSIUM CHLORIDE" & vbTab & "K Cl" & vbCrLf, Clipboard.GetText)
    End Sub

    <Fact>
    Public Sub SaveCardWritesEachSelectedCardInTheChosenFolder()
        Dim dir As String = Path.GetTempPath & "PDF2plusResultSave"
        ' The stored folder setting is kept and written back at the end.
        Dim before As String = GetSetting("PDF2plus", "Save Path", "SavePath", "")
        Directory.CreateDirectory(dir)
        gFInfo(gcFormatInfoFld + 2).sel = 0
        Open()
        SelectRows(0, 1)
        ' The user picks the folder in frmSave and clicks OK.
        Dim t As New Timer With {.Interval = 50}
        ' frmSave is modal, so a timer works it: it fills each visible instance with the folder
        ' and clicks OK.
        AddHandler t.Tick, Sub()
                               For Each s As frmSave In Application.OpenForms.OfType(Of frmSave).Where(Function(x) x.Visible).ToList
                                   s.RtxtSave.Text = dir
                                   s.cmdSaveOK.PerformClick()
                               Next
                           End Sub
        t.Start()
        Run("cmdRsltSaveC_Click", f.cmdRsltSaveC, EventArgs.Empty)
        ' Stopped once the handler returns, so no later frmSave is driven.
        t.Stop()
        Dim text As String = File.ReadAllText(dir & "/000070002.txt")
        Assert.StartsWith("000070002", text)
        Assert.Contains("3.342", text)
        ' One file per selected card, named by its PDF number; rows 0 and 1 are cards 700 and 701.
        Assert.Equal({"000070001.txt", "000070002.txt"}, Directory.GetFiles(dir).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p).ToArray)
        Directory.Delete(dir, True)
        ' The next start takes the chosen folder.
        GetFormatItems()
        ' GetFormatItems reads back the folder chosen in frmSave.
        Assert.Equal(dir, gSavePath)
        SaveSetting("PDF2plus", "Save Path", "SavePath", before)
    End Sub

    <Fact>
    Public Sub PrintOfTwoPagesGoesOnAndEnds()
        ' Eighty more rows make 83, enough for a second page; the numbers 000070710 and on keep
        ' nine digits.
        For rn As Integer = 710 To 789
            AppFixture.Sql(pCn, "INSERT INTO PDF2LIST (RN, PDF, NAM, FML, DSP, SYS, QMK, DEL) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", rn, "000070" & rn, "CARD " & rn, "X", "1.000  2.000  3.000", "C", "*", "")
        Next
        Open()
        SelectRows(0, f.dgv1.RowCount - 1)
        Dim pages As New List(Of String)
        Dim e As PrintPageEventArgs
        ' Each page is drawn on an 850 by 1100 bitmap and kept as base64 PNG so pages compare as
        ' strings; the cap of five ends the loop even if HasMorePages stays set.
        Do
            Using bmp As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(bmp), m As New MemoryStream
                e = New PrintPageEventArgs(g, New Rectangle(0, 0, 850, 1100), New Rectangle(0, 0, 850, 1100), New PageSettings)
                Run("pdc1_PrintPage", f.pdc1, e)
                bmp.Save(m, Imaging.ImageFormat.Png)
                pages.Add(Convert.ToBase64String(m.ToArray))
            End Using
        Loop While e.HasMorePages And pages.Count < 5
        ' Printing ends after exactly two pages, and the second differs from the first.
        Assert.Equal(2, pages.Count)
        Assert.NotEqual(pages(0), pages(1))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' f is Nothing when a test failed before Open.
        If f IsNot Nothing Then f.Close() : f.Dispose()
        DropTables()
        AppFixture.RemoveCards(700, 799, "00007")
    End Sub

    Private Shared Sub DropTables()
        ' DROP TABLE IF EXISTS lets this run whether or not each table was made.
        For Each t As String In {"NewTableDef", "BckTableDef", "wTableDef"}
            AppFixture.Sql(pCn, "DROP TABLE IF EXISTS " & t)
        Next
    End Sub
End Class
