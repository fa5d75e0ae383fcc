' Shows one card record in this document window. Load resets the unit label, the cross-reference
' grid and the cell styles, then calls CardMakeMainNew, which queries the ODBC connection, draws
' the seven card tabs, sizes the peak list through PatternSet and draws the chart through
' ChartMakeMain. The window title written there carries the card number and wavelength at fixed
' positions, and Activated, ChartMakeMain and the double-click handler read them back from it.
' Unless PdfDtFlg is set or the recent-file list is empty, Activated rebuilds the hosted WPF
' ribbon in frmMain and wires its menu items to this form. Double-clicking the peak list picks
' w_CLine from the Y position MouseDown saved, then redraws the list and the chart; the chart
' print handler uses the same w_CLine, CZm and CZmNo state.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms.Integration

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    'If Card Was double Clicked

    'RibbonDocuメニュー

    Private Sub PatternSet(ByRef Patns As Short)
        ' Only used to measure the font: the rows of picCard2 are laid out from the height of one
        ' digit "1" in pFont.
        Dim picHDC As System.Drawing.Graphics = Module1.Fnc_AutoRedraw(picCard2)          '左パネルHDC
        Dim iHeight As Integer
        ' Sizes are written in twips and divided by twips per pixel. At 15 twips per pixel, 6885
        ' twips gives a left edge of 459 pixels and 3525 twips a width of 235; assigning the
        ' quotient to Integer rounds it.
        Dim iLeftW As Integer = 6885 / pTWPerPXX
        Dim sFSze As SizeF
        Dim iTop As Integer = 750 / pTWPerPXY
        Dim iWidth As Integer = 3525 / pTWPerPXX

        'Set the Card Print Data
        iHeight = 7215 / pTWPerPXY
        ' picCard1 is the fixed viewport; picCard2 is set at (0, 0) and moved only through its
        ' Top.
        picCard1.SetBounds(iLeftW, iTop, iWidth, iHeight)
        picCard1.BorderStyle = BorderStyle.None

        'Set the Label Position
        pFont = New System.Drawing.Font(lblD.Font.Name, 8.25F, FontStyle.Regular)                       'ﾌｫﾝﾄ
        sFSze = picHDC.MeasureString("1", pFont)

        picCard2.Font = pFont
        ' One row per pattern line plus a twentieth of a row as margin: with a 13 pixel row and 20
        ' lines, 260 + 0.65 is stored as 261 pixels. Patns is not changed although it is passed
        ' ByRef.
        picCard2.Height = sFSze.Height * Patns + sFSze.Height * 0.05
        If picCard2.Height > picCard1.Height Then
            ' The reachable range, Maximum less LargeChange plus 1, covers the part of the list that
            ' does not fit. vscrollCard_Scroll turns Value into a negative Top for picCard2. When
            ' the bar is hidden, Maximum keeps its old value.
            vscrollCard.Maximum = (picCard2.Height - picCard1.Height) + vscrollCard.LargeChange - 1
            vscrollCard.Visible = True
        Else
            vscrollCard.Visible = False
        End If
        ' SetBounds puts picCard2 back at Top 0, so a caller that wants to keep the scroll
        ' position must set Top again afterwards, as picCard2_DoubleClick does.
        picCard2.SetBounds(0, 0, iWidth, picCard2.Height)
        picCard2.BorderStyle = BorderStyle.None
        ' Clearing the image means the list is drawn afresh after this call rather than over the
        ' old rows.
        picCard2.Image = Nothing
        ' The scrollbar sits along the right edge of the viewport, at the viewport's full height.
        vscrollCard.SetBounds(iWidth - vscrollCard.Width, 0, vscrollCard.Width, iHeight)
    End Sub

    ''' <summary>
    ''' Builds the chart values for the card named in the title and draws them in picChart at full
    ''' range. It reads the title from position 13, so in wD characters 1 to 11 are the dashed
    ''' number and the wavelength starts at 35, which is title position 47.
    ''' </summary>
    Private Sub ChartMakeMain(ByVal wGpicChart As System.Drawing.Graphics)
        Dim wKFACIn As Single      'KFACの値

        Dim wTop As Short          'データ位置を探すSearching Position of Data

        Dim wPDFFilNo As String

        Dim wD As String

        Dim wPos As Short          'Path Start Point
        Dim a_Char As String        'DelChar Ctrl Character

        a_Char = ""

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' w_CLine 0 means no peak row is picked; picCard2_DoubleClick only ever sets it to 1 or
        ' more.
        w_CLine = 0

        wPos = 0
        wTop = 1

        wD = Mid(Me.Text, 13)

        ' Val returns 0 for a blank or non-numeric tail, so a missing wavelength and a zero one
        ' both fall back to 1.54056.
        wKFACIn = IIf(Val(Mid(wD, 35)) <= 0, 1.54056, Val(Mid(wD, 35)))
        ' Removes the dashes: "12-345-6789" becomes "123456789", the same nine characters
        ' Activated builds into pPIDNum.
        wPDFFilNo = Microsoft.VisualBasic.Left(wD, 2) + Mid(wD, 4, 3) + Mid(wD, 8, 4)

        ' ChartValuesMakeS receives start position 0, search start 1 and the wavelength and
        ' returns a new position; gMax2th is read right after it.
        wPos = ChartValuesMakeS(wPos, wPDFFilNo, wTop, wKFACIn)

        mnuPPopZmOut.Enabled = False
        ' Rounds gMax2th down to an even number and adds 4: 75 gives wTop 37 and gMax2th 78, 80
        ' gives wTop 40 and gMax2th 84. wTop is reused here because its earlier value is no longer
        ' needed.
        wTop = Int(gMax2th / 2)
        gMax2th = ((wTop + 2) * 2)
        ' CZm holds display ranges with CZmNo as the current one. It is cut back to the single
        ' entry 0, spanning 0 to 100 vertically and 0 to gMax2th horizontally, and mnuPPopZmOut is
        ' disabled at the same point.
        CZmNo = 0
        ReDim CZm(CZmNo)
        CZm(CZmNo).Btm = 0 : CZm(CZmNo).Top = 100 : CZm(CZmNo).Lft = 0 : CZm(CZmNo).Rgt = gMax2th

        ' subChartSPic draws on an empty picture. pdc2_PrintPage passes the same Btm, Top, Lft,
        ' Rgt and w_CLine, so the printout matches the screen.
        picChart.Image = Nothing
        subChartSPic(picChart, Me, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    'Printing Operation
    Private Sub pdc1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles pdc1.PrintPage

        ' gSPrint(gSPIdx) picks the entry to print. Its gSPPdf is read with the offsets of wD in
        ' ChartMakeMain: the first 11 characters are the dashed number and the wavelength starts
        ' at 35. HasMorePages is never set, so each print run produces one page.
        CardPrint(e, Mid(gSPrint(gSPIdx).gSPPdf, 1, 11), Val(Mid(gSPrint(gSPIdx).gSPPdf, 35)), gSPrint(gSPIdx).gSPLbl)

    End Sub

    'Printing Operation
    Private Sub pdc2_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles pdc2.PrintPage
        Dim GP As Graphics = e.Graphics

        ' Uses the current range CZm(CZmNo) and the picked row w_CLine, so the printed chart shows
        ' what picChart shows.
        subChartSPrn(GP, Me, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)

    End Sub

    ''' <summary>
    ''' Runs on every activation of this window, after Load the first time, and points the shared
    ''' ribbon and globals at this card.
    ''' </summary>
    Private Sub frmDocument_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        Dim i As Short
        Dim o As Object

        Dim sngR As Graphics

        sngR = CreateGraphics()


        Dim JudgePnt(1) As Point
        Dim a1ID As String
        Dim a2Lbl As String
        Dim a3Wlength As String

        a1ID = ""
        a2Lbl = ""
        a3Wlength = ""

        ' With PdfDtFlg set nothing below runs, so the globals and the ribbon stay as the previous
        ' window left them.
        If PdfDtFlg Then
            Exit Sub
        End If

        w_CLine = 0
        w_BlnLn = False

        'Set the relation between ID and Wlength
        pPIDNum = Mid(Me.Text, 13, 2) & Mid(Me.Text, 16, 3) & Mid(Me.Text, 20, 4)
        ' Wavelength order: the title value from position 47, then pUDefWlength if positive, then
        ' CardRad's second value, then 1.54056. A zero or non-numeric value at any step moves on
        ' to the next one.
        pWlength = Val(Mid(Me.Text, 47))
        If pWlength <= 0 Then
            If pUDefWlength > 0 Then
                pWlength = pUDefWlength
            Else
                Call CardRad(a1ID, a2Lbl, a3Wlength)
                pWlength = IIf(Val(a2Lbl) <= 0, 1.54056, Val(a2Lbl))
            End If
        End If
        pLblDsp = lblDsp.Text
        ' An empty first recent-file entry ends the handler here. On such an activation the ribbon
        ' host below is neither replaced nor rewired, and PdfDat is not updated.
        If GetSetting("PDF2plus", "Recent Files", "RecentFile1", "") = "" Then
            Exit Sub
        End If

        'Make a List of Recent File

        o = GetAllSettings("PDF2plus", "Recent Files")

        ' GetAllSettings gives a two-column array of key and value, and column 1 is the stored
        ' text. p_RecentFilCnt ends as the last index, not the count: three entries leave it at 2.
        p_RecentFilCnt = 0
        For i = 0 To UBound(o, 1)
            p_RecentFilCnt = i
            p_RecentFile(p_RecentFilCnt) = o(p_RecentFilCnt, 1)
        Next

        ' Copies this card's label and wavelength into every cached PdfDat entry with the same
        ' number.
        For i = 0 To PdfDatNo
            If PdfDat(i).wkPIDNum = pPIDNum Then
                PdfDat(i).wkLblDsp = pLblDsp
                PdfDat(i).wkWlength = pWlength
            End If
        Next

        ' Each activation discards the previous host and builds a fresh UserControlDocu1, so the
        ' handlers added below attach to the new controls.
        If pElementHostMain1 Is Nothing = False Then
            pElementHostMain1.Dispose()
        End If


        pClsDocu1 = New UserControlDocu1

        pElementHostMain1 = New ElementHost
        ' Placed 4 pixels left of frmMain's edge and 20 pixels down, as wide as frmMain and as
        ' tall as the ribbon control.
        pElementHostMain1.SetBounds(-4, 20, frmMain.Width, pClsDocu1.Height)

        pElementHostMain1.Child = pClsDocu1
        ' Fills the six recent-file items from index 0, and items past p_RecentFilCnt get an empty
        ' header. Mid from 13 drops the first 12 characters, the length of the "PDF Number: "
        ' prefix.
        For i = 0 To 5
            If i > p_RecentFilCnt Then
                pClsDocu1.mnuRecentFil.Items(i).Header = ""
            Else
                pClsDocu1.mnuRecentFil.Items(i).Header = Mid(p_RecentFile(i), 13)
            End If
        Next i
        'Add Sub menu at Convert Show Menu
        ReDim myConvSub0(6)
        ' The seven sub-items are collected so that one loop can route all their Click events to
        ' mnuConvSub0_Click; an entry that is Nothing is skipped.
        myConvSub0(0) = pClsDocu1.mnuConvSub01
        myConvSub0(1) = pClsDocu1.mnuConvSub02
        myConvSub0(2) = pClsDocu1.mnuConvSub03
        myConvSub0(3) = pClsDocu1.mnuConvSub04
        myConvSub0(4) = pClsDocu1.mnuConvSub05
        myConvSub0(5) = pClsDocu1.mnuConvSub06
        myConvSub0(6) = pClsDocu1.mnuConvSub07
        For i = 0 To myConvSub0.Length - 1
            If myConvSub0(i) Is Nothing = False Then
                AddHandler myConvSub0(i).Click, AddressOf mnuConvSub0_Click
            End If
        Next i


        ' The check marks mirror the current visibility of frmMain's tool strip and status strip.
        pClsDocu1.mnuOptToolbar.IsChecked = frmMain.TStrip1.Visible
        pClsDocu1.mnuOptStatusbar.IsChecked = frmMain.stStrip.Visible
        '20160913
        AddHandler pClsDocu1.mnuCSaveCard.Click, AddressOf Me.mnuCSaveCard_Click
        AddHandler pClsDocu1.mnuCSaveGraph.Click, AddressOf Me.mnuCSaveGraph_Click
        AddHandler pClsDocu1.mnuCardXML.Click, AddressOf Me.mnuCardXML_Click
        AddHandler pClsDocu1.mnuCPCurrent.Click, AddressOf Me.mnuCPCurrent_Click
        AddHandler pClsDocu1.mnuCPSelect.Click, AddressOf Me.mnuCPSelect_Click
        AddHandler pClsDocu1.mnuCPGraph.Click, AddressOf Me.mnuCPGraph_Click
        AddHandler pClsDocu1.mnuCurrentClose.Click, AddressOf Me.mnuCurrentClose_Click
        AddHandler pClsDocu1.mnuAllClose.Click, AddressOf Me.mnuAllClose_Click
        AddHandler pClsDocu1.mnuBookForm.Click, AddressOf Me.mnuBookForm_Click
        AddHandler pClsDocu1.mnuCardExit.Click, AddressOf Me.mnuCardExit_Click

        AddHandler pClsDocu1.mnuECopyCard.Click, AddressOf Me.mnuECopyCard_Click
        AddHandler pClsDocu1.mnuECopyGraph.Click, AddressOf Me.mnuECopyGraph_Click

        AddHandler pClsDocu1.mnuEditGOM.Click, AddressOf Me.mnuEditGOM_Click

        AddHandler pClsDocu1.mnuSearchDlg.Click, AddressOf Me.mnuSearchDlg_Click

        AddHandler pClsDocu1.mnuConv2Theta.Click, AddressOf Me.mnuConv2Theta_Click
        AddHandler pClsDocu1.mnuConvSin.Click, AddressOf Me.mnuConvSin_Click
        AddHandler pClsDocu1.mnuConvQ.Click, AddressOf Me.mnuConvQ_Click
        AddHandler pClsDocu1.mnuConvSub1.Click, AddressOf Me.mnuConvSub1_Click
        AddHandler pClsDocu1.mnuConvSub2.Click, AddressOf Me.mnuConvSub2_Click

        AddHandler pClsDocu1.mnuOptToolbar.Click, AddressOf Me.mnuOptToolbar_Click
        AddHandler pClsDocu1.mnuOptStatusbar.Click, AddressOf Me.mnuOptStatusBar_Click
        AddHandler pClsDocu1.mnuDiffractCurrent.Click, AddressOf Me.mnuDiffractCurrent_Click
        AddHandler pClsDocu1.mnuDiffractAll.Click, AddressOf Me.mnuDiffractAll_Click
        AddHandler pClsDocu1.mnuOptFormat.Click, AddressOf Me.mnuOptFormat_Click
        AddHandler pClsDocu1.mnuOptD2Conv.Click, AddressOf Me.mnuOptD2Conv_Click
        AddHandler pClsDocu1.mnuOptAWElements.Click, AddressOf Me.mnuOptAWElements_Click
        AddHandler pClsDocu1.mnuOptAWFormula.Click, AddressOf Me.mnuOptAWFormula_Click
        AddHandler pClsDocu1.mnuOptXSearch.Click, AddressOf Me.mnuOptXSearch_Click
        AddHandler pClsDocu1.mnuHelpStatistics.Click, AddressOf Me.mnuHelpStatistics_Click
        AddHandler pClsDocu1.mnuHelpManual.Click, AddressOf Me.mnuHelpManual_Click
        AddHandler pClsDocu1.mnuHelpAbout.Click, AddressOf Me.mnuHelpAbout_Click
        AddHandler pClsDocu1.mnuCardExit.Click, AddressOf Me.mnuCardExit_Click

        ' The host is added to frmMain only after every handler is attached.
        frmMain.Controls.Add(pElementHostMain1)
        Dim b As System.Windows.Media.Brush
        ' The ribbon background brush is copied into the hover, focus, pressed and checked states,
        ' so those states look the same as the idle background. The context menus are hidden.
        b = pClsDocu1.RibbonDocu1.Background
        pClsDocu1.RibbonDocu1.MouseOverBackground = b
        pClsDocu1.RibbonDocu1.MouseOverBorderBrush = b
        pClsDocu1.RibbonDocu1.FocusedBackground = b
        pClsDocu1.RibbonDocu1.FocusedBorderBrush = b
        pClsDocu1.RibbonDocu1.PressedBackground = b
        pClsDocu1.RibbonDocu1.PressedBorderBrush = b
        pClsDocu1.RibbonDocu1.CheckedBackground = b
        pClsDocu1.RibbonDocu1.CheckedBorderBrush = b
        pClsDocu1.RibbonDocu1.ContextMenu.Visibility = System.Windows.Visibility.Hidden

        pClsDocu1.btn1.Background = b
        pClsDocu1.btn1.BorderBrush = b
        pClsDocu1.btn1.MouseOverBackground = b
        pClsDocu1.btn1.MouseOverBorderBrush = b
        pClsDocu1.btn1.FocusedBackground = b
        pClsDocu1.btn1.FocusedBorderBrush = b
        pClsDocu1.btn1.PressedBackground = b
        pClsDocu1.btn1.PressedBorderBrush = b
        pClsDocu1.btn1.ContextMenu.Visibility = System.Windows.Visibility.Hidden
        pClsDocu1.btn1.ToolTip = "Save / Print / Export ..."

        pClsDocu1.btn2.Background = b
        pClsDocu1.btn2.BorderBrush = b
        pClsDocu1.btn2.MouseOverBackground = b
        pClsDocu1.btn2.MouseOverBorderBrush = b
        pClsDocu1.btn2.FocusedBackground = b
        pClsDocu1.btn2.FocusedBorderBrush = b
        pClsDocu1.btn2.PressedBackground = b
        pClsDocu1.btn2.PressedBorderBrush = b

        pClsDocu1.mnuSearchDlg.Background = b
        pClsDocu1.mnuSearchDlg.BorderBrush = b
        pClsDocu1.mnuSearchDlg.MouseOverBackground = b
        pClsDocu1.mnuSearchDlg.MouseOverBorderBrush = b
        pClsDocu1.mnuSearchDlg.FocusedBackground = b
        pClsDocu1.mnuSearchDlg.FocusedBorderBrush = b
        pClsDocu1.mnuSearchDlg.PressedBackground = b
        pClsDocu1.mnuSearchDlg.PressedBorderBrush = b

        pClsDocu1.btn4.Background = b
        pClsDocu1.btn4.BorderBrush = b
        pClsDocu1.btn4.MouseOverBackground = b
        pClsDocu1.btn4.MouseOverBorderBrush = b
        pClsDocu1.btn4.FocusedBackground = b
        pClsDocu1.btn4.FocusedBorderBrush = b
        pClsDocu1.btn4.PressedBackground = b
        pClsDocu1.btn4.PressedBorderBrush = b
        pClsDocu1.btn5.Background = b
        pClsDocu1.btn5.BorderBrush = b
        pClsDocu1.btn5.MouseOverBackground = b
        pClsDocu1.btn5.MouseOverBorderBrush = b
        pClsDocu1.btn5.FocusedBackground = b
        pClsDocu1.btn5.FocusedBorderBrush = b
        pClsDocu1.btn5.PressedBackground = b
        pClsDocu1.btn5.PressedBorderBrush = b
        pClsDocu1.btn6.Background = b
        pClsDocu1.btn6.BorderBrush = b
        pClsDocu1.btn6.MouseOverBackground = b
        pClsDocu1.btn6.MouseOverBorderBrush = b
        pClsDocu1.btn6.FocusedBackground = b
        pClsDocu1.btn6.FocusedBorderBrush = b
        pClsDocu1.btn6.PressedBackground = b
        pClsDocu1.btn6.PressedBorderBrush = b
        pClsDocu1.mnuCardExit.Background = b
        pClsDocu1.mnuCardExit.BorderBrush = b
        pClsDocu1.mnuCardExit.MouseOverBackground = b
        pClsDocu1.mnuCardExit.MouseOverBorderBrush = b
        pClsDocu1.mnuCardExit.FocusedBackground = b
        pClsDocu1.mnuCardExit.FocusedBorderBrush = b
        pClsDocu1.mnuCardExit.PressedBackground = b
        pClsDocu1.mnuCardExit.PressedBorderBrush = b

    End Sub

    ''' <summary>
    ''' Runs once when the form is created, before its first Activated. It therefore works with
    ''' whatever ribbon instance the shared pClsDocu1 holds at that moment, which Activated then
    ''' replaces.
    ''' </summary>
    Private Sub frmDocument_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        frmMain.tls1.Enabled = True
        frmMain.tls2.Enabled = True
        frmMain.tls3.Enabled = True
        frmMain.tls4.Enabled = True
        frmMain.tls5.Enabled = True
        ' mnuOptXSearch is enabled or disabled according to pXSearchFlg.
        pClsDocu1.mnuOptXSearch.IsEnabled = pXSearchFlg
        pClsDocu1.mnuECopyCard.IsEnabled = True
        pClsDocu1.mnuOptToolbar.IsChecked = frmMain.TStrip1.Visible
        pClsDocu1.mnuOptStatusbar.IsChecked = frmMain.stStrip.Visible

        ' pConvSub0 and pAtomWork return to 0 for each new window; mnuOptAWElements_Click later
        ' sets pAtomWork to 1.
        pConvSub0 = 0
        pAtomWork = 0

        ' pWlength is cleared here and set again by CardMakeMainNew before the title is written.
        pWlength = 0
        lblDsp.Text = ""
        ' lblDsp shows the unit in the Symbol font. Its text "2q" is also the key that
        ' CardMakeMainNew and picCard2_DoubleClick match to pick unit 1.
        lblDsp.Font = New Font("Symbol", 10, FontStyle.Bold)
        lblDsp.Text = "2q"
        pLblDsp = lblDsp.Text

        w_CLine = 0
        w_BlnLn = False

        dgvCrossRef.ShowCellToolTips = False

        ' The cross-reference grid starts as a single empty cell of zero height, with no headers
        ' and white grid lines, ready for CardCrossRefDGV.
        dgvCrossRef.ColumnCount = 1
        dgvCrossRef.RowCount = 1

        dgvCrossRef.Rows(0).Height = 0

        For i As Short = 0 To dgvCrossRef.Rows.Count - 1

            For j As Short = 0 To dgvCrossRef.Columns.Count - 1
                dgvCrossRef.Item(j, i).Value = Nothing
            Next j

        Next
        dgvCrossRef.ColumnHeadersVisible = False
        dgvCrossRef.RowHeadersVisible = False
        dgvCrossRef.GridColor = Color.White
        ' CellStyle每のセルの設定
        defaultCellStyle = New DataGridViewCellStyle
        ' Selection colours equal the normal ones, so a selected cell looks unselected.
        ' mouseCellStyle, in light sky blue, is built here, but only defaultCellStyle is applied
        ' to the grid.
        defaultCellStyle.BackColor = Color.White
        defaultCellStyle.ForeColor = Color.Black
        defaultCellStyle.SelectionBackColor = Color.White
        defaultCellStyle.SelectionForeColor = Color.Black

        mouseCellStyle = New DataGridViewCellStyle
        mouseCellStyle.BackColor = Color.LightSkyBlue
        mouseCellStyle.ForeColor = Color.Black
        mouseCellStyle.SelectionBackColor = Color.LightSkyBlue
        mouseCellStyle.SelectionForeColor = Color.Black
        dgvCrossRef.DefaultCellStyle = defaultCellStyle


        ' The card is drawn last so that the label, styles and w_CLine set above are in place when
        ' it runs.
        CardMakeMainNew()

    End Sub

    ' Draws cell idx (0 author's, 1 calculated) of the card: a, b, c, A, C at wY and the angles and
    ' Z one row below.
    Private Sub CardCellSet(ByVal wGRP As System.Drawing.Graphics, ByVal idx As Short, ByVal wY As Single, ByVal wFont As System.Drawing.Font, ByVal wSymbol As System.Drawing.Font)
        Dim s1 As String = "", s2 As String = "", s3 As String = "", s4 As String = "", s5 As String = ""
        Sub_DrawString(wGRP, "a", 120, wY)
        Sub_DrawString(wGRP, "b", 1440, wY)
        Sub_DrawString(wGRP, "c", 2760, wY)
        Sub_DrawString(wGRP, "A", 4080, wY)
        Sub_DrawString(wGRP, "C", 5400, wY)
        ' CardABCAC fills the five strings for cell idx. The fourth and fifth go through Val and
        ' "####.####", so 12.34567 prints as 12.3457 and 0 or a blank prints as nothing.
        Call CardABCAC(idx, s1, s2, s3, s4, s5)
        Sub_DrawString(wGRP, s1, 360, wY)
        Sub_DrawString(wGRP, s2, 1680, wY)
        Sub_DrawString(wGRP, s3, 3000, wY)
        Sub_DrawString(wGRP, String.Format("{0:####.####}", Val(s4)), 4440, wY)
        Sub_DrawString(wGRP, String.Format("{0:####.####}", Val(s5)), 5760, wY)
        ' pFont is the font Sub_DrawString draws with. It is switched to wSymbol for the three
        ' angle labels and back to wFont, so callers get pFont as wFont on return.
        pFont = wSymbol
        Sub_DrawString(wGRP, "a", 120, wY + 240)
        Sub_DrawString(wGRP, "b", 1440, wY + 240)
        Sub_DrawString(wGRP, "g", 2760, wY + 240)
        pFont = wFont
        Sub_DrawString(wGRP, "Z", 4080, wY + 240)
        Call CardABCZ(idx, s1, s2, s3, s4)
        Sub_DrawString(wGRP, s1, 360, wY + 240)
        Sub_DrawString(wGRP, s2, 1680, wY + 240)
        Sub_DrawString(wGRP, s3, 3000, wY + 240)
        Sub_DrawString(wGRP, s4, 4440, wY + 240)
    End Sub

    ''' <summary>
    ''' Builds the card pPIDNum in this window from the routines frmOldDoc.CardMakeMainOld and
    ''' CardPrint use: status and title, the seven tabs in CardPrint's order with the quality mark
    ''' in the first, the peak list in the unit of pLblDsp, and the chart. Positions are twips, as
    ''' Sub_DrawString takes them; pFont is set back to the card font after every other font.
    ''' </summary>
    Private Sub CardMakeMainNew()
        Dim pCommand As New System.Data.Odbc.OdbcCommand
        Dim pReader As System.Data.Odbc.OdbcDataReader
        Dim wGRP As System.Drawing.Graphics
        Dim wFontName As String = "Microsoft Sans Serif"
        Dim wFont As New System.Drawing.Font(wFontName, 8.25!, FontStyle.Regular)
        Dim wSymbol As New System.Drawing.Font("Symbol", 8.25!, FontStyle.Regular)
        Dim tRich As System.Windows.Forms.RichTextBox
        Dim wQual As String = ""
        Dim s1 As String = "", s2 As String = "", s3 As String = "", s4 As String = "", s5 As String = ""
        Dim wY As Single
        Dim wUnit As Short
        Dim Patns As Short

        'Status of the card
        pCommand.Connection = aCn
        ' ODBC parameters are positional, so "?" takes the single parameter whatever its name; a
        ' Nothing pPIDNum is sent as an empty string.
        pCommand.CommandText = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        pCommand.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        pReader = pCommand.ExecuteReader()
        ' The three codes are cleared first so that a number with no row leaves them empty instead
        ' of holding the previous card's values. Only the first returned row is read.
        pSTCode = ""
        pDBCode = ""
        pCSCode = ""
        If pReader.HasRows Then
            pReader.Read()
            pSTCode = Trim(IIf(IsDBNull(pReader.Item("StatusCode")), "", pReader.Item("StatusCode")))
            pDBCode = Trim(IIf(IsDBNull(pReader.Item("DBCODE")), "", pReader.Item("DBCODE")))
            pCSCode = Trim(IIf(IsDBNull(pReader.Item("XTSLSYS")), "", pReader.Item("XTSLSYS")))
        End If
        pReader.Close()
        ' The second query reuses the same command and parameter, so it looks up the same
        ' ProductID.
        pCommand.CommandText = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
        pReader = pCommand.ExecuteReader()
        If pReader.HasRows Then
            pReader.Read()
            wQual = Trim(IIf(IsDBNull(pReader.Item("QualFinal")), "", pReader.Item("QualFinal")))
        End If
        pReader.Close()

        'Wavelength as Activated takes it, then the title that Activated, ChartMakeMain and the
        'printing read by position (number from 13, wavelength from 47)
        If pUDefWlength > 0 Then
            ' Unlike Activated, this step does not read the title, because the title is written
            ' just below. A positive pUDefWlength wins, then CardRad's second value, then 1.54056.
            pWlength = pUDefWlength
        Else
            Call CardRad(s1, s2, s3)
            pWlength = IIf(Val(s2) <= 0, 1.54056, Val(s2))
        End If
        ' Fixed layout: "PDF Number: " is 12 characters, the dashed number takes 13–23, the
        ' deleted mark or ten spaces take 24–33 and "  Wavelength:" takes 34–46. The wavelength
        ' therefore always starts at 47, and changing any part shifts what the readers find.
        Me.Text = "PDF Number: " & Mid(pPIDNum, 1, 2) & "-" & Mid(pPIDNum, 3, 3) & "-" & Mid(pPIDNum, 6, 4) & IIf(pDBCode = "D", " [Deleted]", "          ") & "  Wavelength:" & pWlength

        'Tab 1: quality mark, formula, names
        wGRP = Fnc_AutoRedraw(tabCard1)
        pFont = wFont
        ' Code "S" shows "Quality =" followed by a bold 12 point asterisk drawn slightly lower.
        ' "I" shows a lower-case i, the seven other listed codes are shown as they are, and any
        ' other code shows nothing.
        Select Case wQual
            Case "S"
                s1 = "Quality ="
            Case "I"
                s1 = "Quality = i"
            Case "O", "C", "R", "H", "P", "G", "M"
                s1 = "Quality = " & wQual
            Case Else
                s1 = ""
        End Select
        Sub_DrawString(wGRP, s1, 120, 120)
        If wQual = "S" Then
            pFont = New System.Drawing.Font(wFontName, 12, FontStyle.Bold)
            Sub_DrawString(wGRP, "*", 1100, 160)
            pFont = wFont
        End If
        ' CardFmlaMak returns formula, name, mineral name and other names in s1 to s4, and each
        ' passes through CnvPicode before it is shown.
        Call CardFmlaMak(s1, s2, s3, s4)
        Sub_DrawString(wGRP, "Formula", 120, 480)
        Call CnvPicode(2, 0, s1)
        Call CardFmlaSet(wGRP, s1, wFontName, 1020, 480)
        pFont = wFont
        Sub_DrawString(wGRP, "Name", 120, 900)
        Call CnvPicode(2, 0, s2)
        ' Name and Also Called go into rich text boxes, which RtextPicode then formats with
        ' wSymbol.
        txtChemicalName.Text = s2
        tRich = txtChemicalName
        Call RtextPicode(tRich, wSymbol)
        Sub_DrawString(wGRP, "Mineral", 120, 1800)
        Sub_DrawString(wGRP, "  Name", 120, 1980)
        Call CdRefPicode(wGRP, wFontName, 8.25!, s3, 1020, 1800, 5500)
        pFont = wFont
        Sub_DrawString(wGRP, "Also", 120, 2130)
        Sub_DrawString(wGRP, "  Called", 120, 2310)
        Call CnvPicode(2, 0, s4)
        txtAlsoCalled.Text = s4
        tRich = txtAlsoCalled
        Call RtextPicode(tRich, wSymbol)

        'Tab 2: experimental conditions and primary reference
        wGRP = Fnc_AutoRedraw(tabCard2)
        Sub_DrawString(wGRP, "Rad.", 120, 120)
        Call CardRad(s1, s2, s3)
        Call CnvPicode(2, 0, s1)
        Call PrintPicode(wGRP, s1, wFontName, 8.25!, 600, 120)
        pFont = wSymbol
        Sub_DrawString(wGRP, "l", 1800, 120)
        pFont = wFont
        Sub_DrawString(wGRP, s2, 2040, 120)
        Sub_DrawString(wGRP, "Filter", 3240, 120)
        Call CardFilter(s1)
        Sub_DrawString(wGRP, s1, 3720, 120)
        Sub_DrawString(wGRP, "d-sp", 5040, 120)
        ' s4 is emptied before Carddsp so that the Camera Diameter line shows only what Carddsp
        ' leaves there, not the Also Called text from tab 1.
        s4 = ""
        Call Carddsp(s1, s4)
        Sub_DrawString(wGRP, s1, 5520, 120)
        Sub_DrawString(wGRP, "Cut off", 120, 420)
        Sub_DrawString(wGRP, s3, 840, 420)
        Sub_DrawString(wGRP, "Int.", 1920, 420)
        Call CardInt(s1)
        Sub_DrawString(wGRP, s1, 2280, 420)
        Sub_DrawString(wGRP, "I/Icor.", 4080, 420)
        Call CardIIcor(s1)
        Sub_DrawString(wGRP, s1, 4680, 420)
        Sub_DrawString(wGRP, "Ref.", 120, 720)
        ' The value placed in s1 before CardRefeMak selects which reference comes back: "  " here,
        ' "UC" for the author's cell tab and "OP" for the optical tab.
        s1 = "  "
        Call CardRefeMak(s1, s2)
        wY = 720
        ' wY is passed as a variable, and the Camera Diameter line is placed 300 twips below wY as
        ' it stands after the call.
        Call CardRefeSet(wGRP, s2, 600, wY, 5880)
        Sub_DrawString(wGRP, "Camera Diameter", 120, wY + 300)
        Sub_DrawString(wGRP, s4, 1440, wY + 300)

        'Tab 3: author's cell
        wGRP = Fnc_AutoRedraw(tabCard3)
        Sub_DrawString(wGRP, "Sys.", 120, 120)
        Call CardSystem(s1)
        Sub_DrawString(wGRP, s1, 600, 120)
        Sub_DrawString(wGRP, "S.G.", 2280, 120)
        Sub_DrawString(wGRP, "Aspect", 4440, 120)
        Call CardSGGet(0, s1, s2)
        Call CardSGSet(wGRP, s1, s2, 2760, 120)
        Call CardCellSet(wGRP, 0, 360, wFont, wSymbol)
        Sub_DrawString(wGRP, "Volume", 120, 840)
        Sub_DrawString(wGRP, "mp", 3240, 840)
        Call CardVolume(0, s1, s2)
        Sub_DrawString(wGRP, s1, 840, 840)
        Call CnvPicode(2, 0, s2)
        Call PrintPicode(wGRP, s2, wFontName, 8.25!, 3600, 840)
        Sub_DrawString(wGRP, "Ref.", 120, 1080)
        s1 = "UC"
        Call CardRefeMak(s1, s2)
        wY = 1080
        ' Without a cell reference, "Ibid." is shown unless pCSCode is "X", in which case the line
        ' is left blank.
        If Len(s2) <> 0 Then
            Call CardRefeSet(wGRP, s2, 600, wY, 5880)
        ElseIf pCSCode <> "X" Then
            Sub_DrawString(wGRP, "Ibid.", 600, wY)
        End If
        wY = wY + 360
        Sub_DrawString(wGRP, "Dx", 120, wY)
        Call CardDxDm(s1, s2)
        Sub_DrawString(wGRP, s1, 480, wY)
        Sub_DrawString(wGRP, "Dm", 1440, wY)
        Sub_DrawString(wGRP, s2, 1800, wY)
        Sub_DrawString(wGRP, "SS/FOM:", 2760, wY)
        Call CardSSFOMGet(s1, s2, s3, s4)
        Call CardSSFOMSet(wGRP, 3540, wY, s1, s2, s3, s4)
        wY = wY + 240
        Call CardRfactor(s1, s2, s3)
        ' When s2 is not blank the line shows the sigma(Iobs) label with s2; otherwise it shows
        ' the R-factor label with s1.
        Sub_DrawString(wGRP, IIf(Trim(s2) <> "", "sigma(Iobs)=+/-", "R-factor:"), 120, wY)
        Sub_DrawString(wGRP, IIf(Trim(s2) <> "", s2, s1), 1200, wY)
        Sub_DrawString(wGRP, "Error:", 2760, wY)
        Sub_DrawString(wGRP, s3, 3540, wY)

        'Tab 4: calculated cell and reduced cell
        wGRP = Fnc_AutoRedraw(tabCard4)
        Sub_DrawString(wGRP, "S.G.", 120, 120)
        Call CardSGGet(1, s1, s2)
        Call CardSGSet(wGRP, s1, s2, 600, 120)
        Sub_DrawString(wGRP, "Cell Parameters:", 120, 360)
        Call CardCellSet(wGRP, 1, 600, wFont, wSymbol)
        Sub_DrawString(wGRP, "Volume", 120, 1080)
        Sub_DrawString(wGRP, "Molecular Weight", 2280, 1080)
        Call CardVolume(1, s1, s2)
        Sub_DrawString(wGRP, s1, 840, 1080)
        Sub_DrawString(wGRP, s2, 3600, 1080)
        Sub_DrawString(wGRP, "Reduced Cell:", 120, 1380)
        Sub_DrawString(wGRP, "a", 120, 1620)
        Sub_DrawString(wGRP, "b", 1440, 1620)
        Sub_DrawString(wGRP, "c", 2760, 1620)
        Sub_DrawString(wGRP, "Volume", 4080, 1620)
        ' Index 2 selects the reduced cell in CardABCAC, CardVolume and CardABCZ, just as 0 and 1
        ' select the author's and the calculated cells.
        Call CardABCAC(2, s1, s2, s3, s4, s5)
        Sub_DrawString(wGRP, s1, 360, 1620)
        Sub_DrawString(wGRP, s2, 1680, 1620)
        Sub_DrawString(wGRP, s3, 3000, 1620)
        Call CardVolume(2, s4, s5)
        Sub_DrawString(wGRP, s4, 4800, 1620)
        pFont = wSymbol
        Sub_DrawString(wGRP, "a", 120, 1860)
        Sub_DrawString(wGRP, "b", 1440, 1860)
        Sub_DrawString(wGRP, "g", 2760, 1860)
        pFont = wFont
        Call CardABCZ(2, s1, s2, s3, s4)
        Sub_DrawString(wGRP, s1, 360, 1860)
        Sub_DrawString(wGRP, s2, 1680, 1860)
        Sub_DrawString(wGRP, s3, 3000, 1860)

        'Tab 5: optical data, only when the card has some
        wGRP = Fnc_AutoRedraw(tabCard5)
        Call CardOpticalGet(s1, s2, s3, s4, s5)
        ' A card with all five optical values blank leaves tab 5 empty. When any value is present,
        ' each is converted and drawn, and the reference falls back to "Ibid.".
        If Trim(s1) <> "" Or Trim(s2) <> "" Or Trim(s3) <> "" Or Trim(s4) <> "" Or Trim(s5) <> "" Then
            pFont = wSymbol
            Sub_DrawString(wGRP, "ea", 120, 120)
            Sub_DrawString(wGRP, "hwb", 1440, 120)
            Sub_DrawString(wGRP, "eg", 2760, 120)
            pFont = wFont
            Sub_DrawString(wGRP, "Sign", 4200, 120)
            Sub_DrawString(wGRP, "2V", 5500, 120)
            Call CnvPicode(2, 0, s1)
            Call PrintPicode(wGRP, s1, wFontName, 8.25!, 480, 120)
            Call CnvPicode(2, 0, s2)
            Call PrintPicode(wGRP, s2, wFontName, 8.25!, 1920, 120)
            Call CnvPicode(2, 0, s3)
            Call PrintPicode(wGRP, s3, wFontName, 8.25!, 3120, 120)
            Call CnvPicode(2, 0, s4)
            Call PrintPicode(wGRP, s4, wFontName, 8.25!, 4680, 120)
            Call CnvPicode(2, 0, s5)
            Call PrintPicode(wGRP, s5, wFontName, 8.25!, 5760, 120)
            Sub_DrawString(wGRP, "Ref.", 120, 420)
            s1 = "OP"
            Call CardRefeMak(s1, s2)
            Call CardRefeSet(wGRP, IIf(Len(s2) <> 0, s2, "Ibid."), 600, 420, 5880)
        End If

        'Tab 6: CAS, Pearson, mineral and zeolite classes, cross references
        wGRP = Fnc_AutoRedraw(tabCard6)
        Sub_DrawString(wGRP, "CAS Number", 120, 120)
        Call CardCasPearson(s1, s2)
        Sub_DrawString(wGRP, s1, 1440, 120)
        Sub_DrawString(wGRP, "Pearson", 120, 420)
        Sub_DrawString(wGRP, s2, 1440, 420)
        Sub_DrawString(wGRP, "Cross-References", 3240, 420)
        Sub_DrawString(wGRP, "Mineral Classification", 120, 1320)
        Call CardChmicalClass(s1)
        wY = 1320
        Call CardRefeSet(wGRP, s1, 1980, wY, 4560)
        wY = wY + 300
        Sub_DrawString(wGRP, "Zeolite Classification", 120, wY)
        Call CardZeolite(s1)
        Call CardRefeSet(wGRP, s1, 1980, wY, 4560)
        Call CardCrossRefMak(s1, s2, s3)
        ' Non-blank parts are joined with ", ": "A", "B" and a blank third give "A, B". The grid
        ' is filled only when the result is not blank.
        If Trim(s2) <> "" Then s1 = s1 & ", " & s2
        If Trim(s3) <> "" Then s1 = s1 & ", " & s3
        If Trim(s1) <> "" Then Call CardCrossRefDGV(s1, dgvCrossRef)

        'Tab 7: comments
        Call CardComments(s1)
        Call CnvPicode(2, 0, s1)
        Call PrinterPicture(2, s1, s2)
        ' The leading line break leaves an empty first line in the comment box.
        txtCardComment.Text = vbCrLf + s2
        tRich = txtCardComment
        Call RtextPicode(tRich, New System.Drawing.Font("Symbol", 8))

        'Peak list in the unit of pLblDsp (Load has set lblDsp)
        Select Case pLblDsp
            ' Unit codes are 1, 2 and 3 for the labels "2q", "SS" and "Q", and 0 for anything
            ' else; picCard2_DoubleClick uses the same mapping.
            Case "2q"
                wUnit = 1
            Case "SS"
                wUnit = 2
            Case "Q"
                wUnit = 3
            Case Else
                wUnit = 0
        End Select
        ' CardPatternMake returns the row count. PatternSet sizes picCard2 and the scrollbar from
        ' it before CardPatternSetPic draws, with w_CLine still 0 so no row is picked.
        Patns = CardPatternMake(wUnit, pWlength)
        Call PatternSet(Patns)
        Call CardPatternSetPic(picCard2, Patns, w_CLine, 0)

        'Chart
        Call ChartMakeMain(picChart.CreateGraphics())

    End Sub

    Private Sub frmDocument_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode

        Dim wTb As Short

        ' ModifierKeys must equal Control alone, so Ctrl+Shift+Tab is not handled. The index wraps
        ' from the last tab back to 0.
        If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Control And KeyCode = System.Windows.Forms.Keys.Tab Then

            wTb = tabStrip1.SelectedIndex
            If wTb = (tabStrip1.TabCount - 1) Then
                tabStrip1.SelectedIndex = 0
            Else
                tabStrip1.SelectedIndex = wTb + 1
            End If
        End If

    End Sub

    Private Sub tabStrip1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Values 1 to 7 are matched. Every case except 4 brings the chosen panel to the front and
        ' makes it visible without hiding the others; case 4 instead hides every other panel.
        Select Case tabStrip1.SelectedIndex
            Case 1
                tabCard1.BringToFront()
                tabCard1.Visible = True
            Case 2
                tabCard2.BringToFront()
                tabCard2.Visible = True
            Case 3
                tabCard3.BringToFront()
                tabCard3.Visible = True
            Case 4
                tabCard1.Visible = False
                tabCard2.Visible = False
                tabCard3.Visible = False
                tabCard5.Visible = False
                tabCard6.Visible = False
                txtCardComment.Visible = False
                tabCard4.Visible = True
            Case 5
                tabCard5.BringToFront()
                tabCard5.Visible = True
            Case 6
                tabCard6.BringToFront()
                tabCard6.Visible = True
            Case 7
                txtCardComment.BringToFront()
                txtCardComment.Visible = True
        End Select
    End Sub


    Private Sub vscrollCard_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vscrollCard.Scroll
        ' With Value 100 the list's Top becomes -100, so its row at 100 pixels sits at the
        ' viewport's top edge.
        picCard2.Top = -vscrollCard.Value
    End Sub

    Private Sub picCard2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picCard2.DoubleClick


        Dim wLbl As Short
        Dim picCardHDC As System.Drawing.Graphics
        Dim nFontPS As Font
        Dim sFSze As SizeF
        Dim wKFACIn As Single      'KFACの値

        picCardHDC = Fnc_AutoRedraw(picCard2)          '左パネルHDC
        ' Same face and size as PatternSet, so the measured row height matches the drawn rows.
        nFontPS = New Font(pFont.Name, 8.25)
        sFSze = picCardHDC.MeasureString("1", nFontPS)

        ' wCurrentY is in twips, so the pixel row height is converted too. A 13 pixel row at 15
        ' twips per pixel is 195 twips; a click at 30 pixels is 450 twips, and Fix(2.3) + 1 picks
        ' row 3. The Y is relative to picCard2, which moves when scrolled, so rows count from the
        ' top of the list.
        w_CLine = Fix(wCurrentY / (sFSze.Height * pTWPerPXY)) + 1

        Console.Write(picCard2.Top & vbCr)

        Select Case lblDsp.Text
            Case "2q"
                wLbl = 1
            Case "SS"
                wLbl = 2
            Case "Q"
                wLbl = 3
            Case Else
                wLbl = 0
        End Select

        ' The wavelength comes from title position 47, with 1.54056 when it is zero or not a
        ' number.
        wKFACIn = IIf(Val(Mid(Me.Text, 47)) <= 0, 1.54056, Val(Mid(Me.Text, 47)))
        Dim Patns As Short
        Patns = CardPatternMake(wLbl, wKFACIn)
        ' Rebuilding the list through PatternSet resets picCard2 to Top 0, so Top is taken back
        ' from the scrollbar afterwards to keep the scroll position.
        Call PatternSet(Patns)
        CardPatternSetPic(picCard2, Patns, w_CLine, 0)


        picCard2.Top = -vscrollCard.Value

        ' The chart is redrawn with the current range and the new w_CLine.
        picChart.Image = Nothing
        subChartSPic(picChart, Me, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
    End Sub

    Private Sub picCard2_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCard2.MouseDown
        ' Converts to the old numeric button codes: Left (&H100000) gives 1 and Right (&H200000)
        ' gives 2. Shift is derived the same way from ModifierKeys, with Shift giving 1, Control 2
        ' and Alt 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' Pixel coordinates are turned into twips for wCurrentX and wCurrentY.
        Dim X As Single = eventArgs.X * pTWPerPXX
        Dim Y As Single = eventArgs.Y * pTWPerPXY

        ' Only a left press records the position. Any other button stores 0, which makes a
        ' following double-click pick row 1.
        If Button = 1 Then
            wCurrentX = X   'X座標の記録
            wCurrentY = Y   'Y座標の記録
        Else
            wCurrentX = 0.0#   'X座標の記録
            wCurrentY = 0.0#   'Y座標の記録
        End If

    End Sub

    Private Sub cmdBravais_Click(sender As Object, e As EventArgs) Handles cmdBravais.Click
        ' Opens frmCrystal modally, so this handler returns only when it closes.
        frmCrystal.ShowDialog()
    End Sub

    Private Sub cmdPD3_Click(sender As Object, e As EventArgs) Handles cmdPD3.Click

    End Sub

    Private Sub cmbPD3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPD3.SelectedIndexChanged

    End Sub

    Private Sub mnuOptAWElements_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo mnuOptAWElements_Click_Error

        Dim i As Short
        Dim wElem As String
        Dim wWker As String
        Dim pName As String
        Dim hwnd As Object


        ' Builds a "+"-separated element list from pCFormula. Each capital letter after the first
        ' character starts a new element, lower-case letters extend it, and digits and other
        ' characters are dropped, so "Fe2O3" gives "Fe+O".
        wElem = ""
        For i = 1 To Len(pCFormula)
            Select Case Mid(pCFormula, i, 1)
                Case "A" To "Z"
                    If i > 1 Then
                        wElem = wElem & "+"
                    End If
                    wElem = wElem & Mid(pCFormula, i, 1)
                Case "a" To "z"
                    wElem = wElem & Mid(pCFormula, i, 1)
            End Select
        Next
        ' The element list is placed between txtAtomWork(3) and txtAtomWork(5).
        wElem = txtAtomWork(3) & wElem & txtAtomWork(5)

        ' Double quotes inside the text are removed and the whole is wrapped in one pair, so
        ' Explorer.exe receives it as a single argument.
        wWker = ""
        For i = 1 To Len(wElem)
            If Mid(wElem, i, 1) <> Chr(34) Then
                wWker = wWker & Mid(wElem, i, 1)
            End If
        Next
        wWker = Chr(34) & wWker & Chr(34)


        pName = "Search"
        ' FindWindow matches the exact window title; the window titled "Search" is minimized
        ' before the launch.
        hwnd = FindWindow(vbNullString, pName)          'Find Execute Window Object
        ShowWindow(hwnd, SW_SHOWMINIMIZED)
        ' txtAtomWork(0) is the working directory.
        ShellExecute(0, "open", "Explorer.exe", wWker, txtAtomWork(0), SW_SHOWMAXIMIZED)


        ' After the launch, the window with this exact title is looked up and maximized.
        pName = "List of substances | Search materials | Inorganic Material Database - Windows Internet Explorer"
        hwnd = FindWindow(vbNullString, pName)          'Find Execute Window Object
        ShowWindow(hwnd, SW_SHOWMAXIMIZED)

        ' The Elements and Formula options are kept exclusive: this one is checked, the other
        ' unchecked and pAtomWork set to 1. An error anywhere above jumps past these lines, so the
        ' checks stay as they were.
        pClsDocu1.mnuOptAWFormula.IsChecked = False
        pAtomWork = 1
        pClsDocu1.mnuOptAWElements.IsChecked = True
        Exit Sub

mnuOptAWElements_Click_Error:
        ' Shows the error number and text; no option state is changed.
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "AtomWork Elements")
    End Sub

#Region "Designer Object List"
#End Region
End Class
