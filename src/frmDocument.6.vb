' Menu, popup and mouse handlers for a document window that shows a card pattern in picCard2 and a
' chart in picChart. The wavelength command rebuilds the pattern and chart, writes the formatted
' number into the caption and resets the zoom stack CZm to one full-view entry. Left-button drags
' on the chart share w_BlnLn, the clamped w_Sng* corners and mySTPoint across MouseDown, MouseMove
' and MouseUp, and each finished drag pushes a new view onto CZm. The diffractogram commands read
' numbers back out of window captions by fixed position into gGraphPDF and gGraphPer before
' showing frmDiffractgram.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a wavelength and, if it is positive, rebuilds the card pattern and chart for it.
    ''' </summary>
    Private Sub mnuConvSub2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim bindX As Short
        Dim bindY As Short
        Dim bindZ As Short
        Dim bindGrc As System.Drawing.Graphics
        Dim bindTmp As String
        Dim bindW As String
        Dim bindT As String
        bindTmp = ""
        bindGrc = Fnc_AutoRedraw(picCard2)
        bindW = InputBox("Wavelength", "Input Wavelength")
        ' Val gives 0 for empty or non-numeric input, so Cancel, text and zero or negative values
        ' all leave the existing state unchanged.
        If Val(bindW) <= 0 Then Exit Sub
        pAuthWlength = 1
        pWlength = Val(bindW)
        bindTmp = " <Wavelength:" & pWlength & ">"
        pConvSub0 = 0
        ' Maps the display label to the mode code passed to CardPatternMake: "2q" gives 1, "SS" 2,
        ' "Q" 3, and any other text gives 0.
        Select Case lblDsp.Text
            Case "2q"
                bindZ = 1
            Case "SS"
                bindZ = 2
            Case "Q"
                bindZ = 3
            Case Else
                bindZ = 0
        End Select
        pLblDsp = lblDsp.Text
        bindT = pPIDNum
        ' The caption splits pPIDNum into groups of 2, 3 and 4 characters, so "123456789" gives
        ' "PDF Number: 12-345-6789". The diffractogram handlers rely on this layout: "PDF Number:
        ' " is 12 characters, so the groups start at positions 13, 16 and 20.
        Text = "PDF Number: " & VB.Left(bindT, 2) & "-" & Mid(bindT, 3, 3) & "-" & Mid(bindT, 6, 4) & IIf(pDBCode = "D", " [Deleted]", "          ") & bindTmp
        bindX = CardPatternMake(bindZ, pWlength)
        w_CLine = 0
        Call PatternSet(bindX)

        Call CardPatternSetPic(picCard2, bindX, w_CLine, 0)
        bindY = 0
        bindY = ChartValuesMakeS(bindY, bindT, 1, pWlength)
        ' Rounds the chart's x limit down to an even number and adds 4 of margin. For example, 57
        ' gives Int(28.5) = 28 and then (28 + 2) * 2 = 60.
        bindX = Int(gMax2th / 2)
        gMax2th = (bindX + 2) * 2

        w_BlnLn = False
        mnuPPopZmOut.Enabled = False

        ' Resets the zoom stack to a single entry. CZm(0) is the full view (0 to 100 vertically, 0
        ' to gMax2th horizontally), and MouseUp also uses it as the clamping limit.
        CZmNo = 0
        ReDim CZm(CZmNo)

        CZm(CZmNo).Btm = 0
        CZm(CZmNo).Top = 100
        CZm(CZmNo).Lft = 0
        CZm(CZmNo).Rgt = gMax2th

        picChart.Image = Nothing
        Call subChartSPic(picChart, Me, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
        Call sub_Wavelength()
    End Sub
    Private Sub mnuOptXSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim bindPth As String
        Dim bindFle As String
        frmMenu.Close()
        ' Adds a backslash only when the application folder does not already end in one; the same
        ' rule builds the database path passed as the argument.
        bindPth = IIf(VB.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath & "XSearch\XSearch.EXE", My.Application.Info.DirectoryPath & "\XSearch\XSearch.EXE")
        bindFle = IIf(VB.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath & "WinPDF2.mdb", My.Application.Info.DirectoryPath & "\WinPDF2.mdb")
        ' The started process is kept in pProcess, and pProcessFLG records that a process was
        ' launched.
        pProcess = System.Diagnostics.Process.Start(bindPth, bindFle)
        pProcessFLG = True
    End Sub
    ''' <summary>
    ''' Modal: this handler does not return until the format dialog closes.
    ''' </summary>
    Private Sub mnuOptFormat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmFormat.ShowDialog()
    End Sub
    Private Sub mnuOptD2Conv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmConv.Show()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Charts only this window's number, with a weight of 1.
    ''' </summary>
    Private Sub mnuDiffractCurrent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        gGraphCnt = 0
        ReDim gGraphPDF(gGraphCnt)
        ReDim gGraphPer(gGraphCnt)
        ' Rebuilds the 9-digit number from the caption positions written by the wavelength
        ' handler.
        gGraphPDF(gGraphCnt) = Mid(Text, 13, 2) & Mid(Text, 16, 3) & Mid(Text, 20, 4)
        gGraphPer(gGraphCnt) = 1
        frmDiffractgram.Show()
    End Sub
    ''' <summary>
    ''' Builds a list of up to gcDiffMax + 1 numbers that starts with this window's own number, then
    ''' shows them with equal weights.
    ''' </summary>
    Private Sub mnuDiffractAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim bindI As Short
        Dim bindJ As Short
        Dim bindA As Object
        Dim bindP As String
        Dim bindnum As Single
        ' With no first recent-file entry there is nothing to compare, so the command does
        ' nothing.
        If GetSetting("PDF2plus", "Recent Files", "RecentFile1", "") = "" Then Exit Sub
        ' GetAllSettings returns a two-column array of names and values; column 1 holds the value,
        ' which is read at the same caption positions.
        bindA = GetAllSettings("PDF2plus", "Recent Files")
        gGraphCnt = 0
        ReDim gGraphPDF(gGraphCnt)
        ReDim gGraphPer(gGraphCnt)
        gGraphPDF(gGraphCnt) = Mid(Text, 13, 2) & Mid(Text, 16, 3) & Mid(Text, 20, 4)
        ' First pass: open windows whose number matches a recent-file value are added, scanning
        ' from the last open form down.
        For bindI = Application.OpenForms.Count - 1 To 0 Step -1
            bindP = Mid(Application.OpenForms(bindI).Text, 13, 2) & Mid(Application.OpenForms(bindI).Text, 16, 3) & Mid(Application.OpenForms(bindI).Text, 20, 4)
            If bindP <> gGraphPDF(0) Then
                For bindJ = 0 To UBound(bindA)
                    If bindP = Mid(bindA(bindJ, 1), 13, 2) & Mid(bindA(bindJ, 1), 16, 3) & Mid(bindA(bindJ, 1), 20, 4) Then
                        gGraphCnt = gGraphCnt + 1
                        ReDim Preserve gGraphPDF(gGraphCnt)
                        ReDim Preserve gGraphPer(gGraphCnt)
                        gGraphPDF(gGraphCnt) = bindP
                        If gGraphCnt >= gcDiffMax Then GoTo GoNext
                    End If
                Next bindJ
            End If
            If gGraphCnt >= gcDiffMax Then GoTo GoNext
        Next bindI
GoNext:
        ' Second pass: every open window whose caption starts with "PDF Number:" and is not
        ' already listed gets added while room remains.
        For bindI = Application.OpenForms.Count - 1 To 0 Step -1
            bindP = Mid(Application.OpenForms(bindI).Text, 13, 2) & Mid(Application.OpenForms(bindI).Text, 16, 3) & Mid(Application.OpenForms(bindI).Text, 20, 4)
            If VB.Left(Application.OpenForms(bindI).Text, 11) = "PDF Number:" Then
                For bindJ = 0 To gcDiffMax
                    ' The search ends with bindJ > gGraphCnt only when bindP was not found in the
                    ' list.
                    If bindJ > gGraphCnt Then Exit For
                    If bindP = gGraphPDF(bindJ) Then Exit For
                Next bindJ
                If bindJ > gGraphCnt And gGraphCnt < gcDiffMax Then
                    gGraphCnt = gGraphCnt + 1
                    ReDim Preserve gGraphPDF(gGraphCnt)
                    ReDim Preserve gGraphPer(gGraphCnt)
                    gGraphPDF(gGraphCnt) = bindP
                End If
                If gGraphCnt >= gcDiffMax Then GoTo GoNext2
            End If
        Next bindI
GoNext2:

        ' Every entry gets the same share. For example, 4 entries (gGraphCnt = 3) give 0.25 each.
        bindnum = 1 / (gGraphCnt + 1)
        For bindJ = 0 To gGraphCnt
            gGraphPer(bindJ) = bindnum
        Next bindJ

        frmDiffractgram.Show()
        Exit Sub

    End Sub
    Private Sub mnuOptToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Toggles the main form's toolbar and keeps the check mark on pClsDocu1's menu item in
        ' step with it.
        frmMain.TStrip1.Visible = Not (frmMain.TStrip1.Visible)
        pClsDocu1.mnuOptToolbar.IsChecked = frmMain.TStrip1.Visible
    End Sub
    Private Sub mnuOptStatusBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmMain.stStrip.Visible = Not (frmMain.stStrip.Visible)
        pClsDocu1.mnuOptStatusbar.IsChecked = frmMain.stStrip.Visible
    End Sub
    ''' <summary>
    ''' A left press starts a rubber-band zoom. The start point, converted to world units with the
    ''' pTWPerPX* factors, is clamped to the plot box from g_SngXL to g_SngXL + g_SngXR and from
    ''' g_SngYT to g_SngYT + g_SngYB.
    ''' </summary>
    Private Sub picChart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChart.MouseDown
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim World_X As Single = pTWPerPXX * eventArgs.X
        Dim World_Y As Single = pTWPerPXY * eventArgs.Y

        Dim p As System.Drawing.Point = System.Windows.Forms.Control.MousePosition

        If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
            w_BlnLn = True
            w_SngXS = World_X
            If w_SngXS < g_SngXL Then w_SngXS = g_SngXL
            If w_SngXS > g_SngXL + g_SngXR Then w_SngXS = g_SngXL + g_SngXR

            w_SngYS = World_Y
            If w_SngYS < g_SngYT Then w_SngYS = g_SngYT
            If w_SngYS > g_SngYT + g_SngYB Then w_SngYS = g_SngYT + g_SngYB

            w_SngXE = w_SngXS
            w_SngYE = w_SngYS

            ' The pixel start point is kept separately because the outline is drawn in pixels
            ' while the zoom is computed from the world-unit corners.
            Me.mySTPoint.X = eventArgs.X
            Me.mySTPoint.Y = eventArgs.Y
        ElseIf eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
        End If
    End Sub
    ''' <summary>
    ''' Runs only during a left drag. It updates the clamped end corner and draws a dotted outline
    ''' normalised so that its width and height are never negative.
    ''' </summary>
    Private Sub picChart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChart.MouseMove
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim World_X As Single = pTWPerPXX * eventArgs.X
        Dim World_Y As Single = pTWPerPXY * eventArgs.Y
        Dim Grc As System.Drawing.Graphics
        Dim CursorPen As System.Drawing.Pen
        Dim p As System.Drawing.Point
        Dim r As System.Drawing.Rectangle

        If w_BlnLn = False Then Exit Sub
        Grc = picChart.CreateGraphics()
        CursorPen = New System.Drawing.Pen(System.Drawing.Color.Black)
        p.X = eventArgs.X
        p.Y = eventArgs.Y
        CursorPen.DashStyle = Drawing2D.DashStyle.Dot

        w_SngXE = World_X
        If w_SngXE < g_SngXL Then w_SngXE = g_SngXL
        If w_SngXE > g_SngXL + g_SngXR Then w_SngXE = g_SngXL + g_SngXR

        w_SngYE = World_Y
        If w_SngYE < g_SngYT Then w_SngYE = g_SngYT
        If w_SngYE > g_SngYT + g_SngYB Then w_SngYE = g_SngYT + g_SngYB

        If p.X > mySTPoint.X Then
            r.X = mySTPoint.X
        Else
            r.X = p.X
        End If
        If p.Y > mySTPoint.Y Then
            r.Y = mySTPoint.Y
        Else
            r.Y = p.Y
        End If

        r.Width = Math.Abs(p.X - mySTPoint.X)
        r.Height = Math.Abs(p.Y - mySTPoint.Y)

        Grc.DrawRectangle(CursorPen, r)

        ' Refresh repaints the control and wipes earlier outlines, so the second draw leaves only
        ' the current rectangle visible.
        picChart.Refresh()

        Grc.DrawRectangle(CursorPen, r)
        CursorPen.Dispose()
        Grc.Dispose()

    End Sub
    ''' <summary>
    ''' Ends the drag, turns the selected box into a new zoom window on CZm and redraws the chart
    ''' for it.
    ''' </summary>
    Private Sub picChart_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChart.MouseUp
        Dim Button As Short = CShort(eventArgs.Button \ &H100000)
        Dim Shift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim World_X As Single = pTWPerPXX * eventArgs.X
        Dim World_Y As Single = pTWPerPXY * eventArgs.Y

        Dim bindY As Single
        Dim bindY2 As Single
        Dim bindX As Single
        Dim bindX2 As Single
        Dim bindY0 As Short
        Dim bindX0 As Short
        Dim Grc As System.Drawing.Graphics
        Dim newPen As System.Drawing.Pen
        Dim bindWork As Single

        Dim p As System.Drawing.Point
        Dim r As System.Drawing.Rectangle

        If w_BlnLn = False Then Exit Sub
        ' Clearing the flag first stops MouseMove from drawing more outlines, even if a later step
        ' raises an error.
        w_BlnLn = False
        On Error GoTo ErrHit
        newPen = New System.Drawing.Pen(picChart.BackColor, 1.0F)

        Grc = picChart.CreateGraphics()
        p.X = eventArgs.X
        p.Y = eventArgs.Y


        If p.X > mySTPoint.X Then
            r.X = mySTPoint.X
        Else
            r.X = p.X
        End If
        If p.Y > mySTPoint.Y Then
            r.Y = mySTPoint.Y
        Else
            r.Y = p.Y
        End If
        r.Width = Math.Abs(p.X - mySTPoint.X)
        r.Height = Math.Abs(p.Y - mySTPoint.Y)

        ' Drawing in the back colour erases the last dotted outline.
        Grc.DrawRectangle(newPen, r)
        newPen.Dispose()
        Grc.Dispose()


        ' Pixel Y grows downward, so the bottom of the plot maps to Btm and g_SngYT maps to Top.
        ' For example, with Btm 0, Top 100, g_SngYT 10, g_SngYB 200 and w_SngYS 110, the value is
        ' (210 - 110) / 200 * 100 = 50.
        bindY = CZm(CZmNo).Btm + (CZm(CZmNo).Top - CZm(CZmNo).Btm) * (g_SngYT + g_SngYB - w_SngYS) / g_SngYB
        bindY2 = CZm(CZmNo).Btm + (CZm(CZmNo).Top - CZm(CZmNo).Btm) * (g_SngYT + g_SngYB - w_SngYE) / g_SngYB
        If bindY > bindY2 Then
            bindWork = bindY
            bindY = bindY2
            bindY2 = bindWork
        End If
        ' Widens the range to even bounds: the low end is rounded down and the high end goes to
        ' the next even value above. For example, 37.3 becomes 36 and 61 becomes 62; an exact 60
        ' also becomes 62.
        bindY0 = Int(bindY / 2)
        bindY = bindY0 * 2
        bindY0 = Int(bindY2 / 2)
        bindY2 = (bindY0 + 1) * 2

        bindX = CZm(CZmNo).Lft + (CZm(CZmNo).Rgt - CZm(CZmNo).Lft) * (w_SngXS - g_SngXL) / g_SngXR
        bindX2 = CZm(CZmNo).Lft + (CZm(CZmNo).Rgt - CZm(CZmNo).Lft) * (w_SngXE - g_SngXL) / g_SngXR

        If bindX > bindX2 Then
            bindWork = bindX
            bindX = bindX2
            bindX2 = bindWork
        End If
        bindX0 = Int(bindX / 2)
        bindX = bindX0 * 2
        bindX0 = Int(bindX2 / 2)
        bindX2 = (bindX0 + 1) * 2
        ' Keeps the new window inside the full view stored in CZm(0).
        If bindY < CZm(0).Btm Then bindY = CZm(0).Btm
        If bindY2 < CZm(0).Btm Then bindY2 = CZm(0).Btm
        If bindY > CZm(0).Top Then bindY = CZm(0).Top
        If bindY2 > CZm(0).Top Then bindY2 = CZm(0).Top

        If bindX < CZm(0).Lft Then bindX = CZm(0).Lft
        If bindX2 < CZm(0).Lft Then bindX2 = CZm(0).Lft
        If bindX > CZm(0).Rgt Then bindX = CZm(0).Rgt
        If bindX2 > CZm(0).Rgt Then bindX2 = CZm(0).Rgt
        ' A click without movement, or a box that collapses after snapping, just redraws the
        ' current view and pushes nothing.
        If Int(w_SngYS) = Int(w_SngYE) Or Int(w_SngXS) = Int(w_SngXE) Or Int(bindY) = Int(bindY2) Or Int(bindX) = Int(bindX2) Then
            picChart.Image = Nothing
            Call subChartSPic(picChart, Me, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
            Exit Sub
        End If
        ' The stack grows to at most index 8. Beyond that, entries 1 to 7 shift down, dropping the
        ' oldest zoom but never the full view in CZm(0), and the new window overwrites the top
        ' slot.
        If CZmNo > 7 Then
            For bindX0 = 1 To 7
                CZm(bindX0).Btm = CZm(bindX0 + 1).Btm
                CZm(bindX0).Top = CZm(bindX0 + 1).Top
                CZm(bindX0).Lft = CZm(bindX0 + 1).Lft
                CZm(bindX0).Rgt = CZm(bindX0 + 1).Rgt
            Next bindX0
        Else
            CZmNo = CZmNo + 1
            ReDim Preserve CZm(CZmNo)
        End If
        CZm(CZmNo).Btm = bindY
        CZm(CZmNo).Top = bindY2
        CZm(CZmNo).Lft = bindX
        CZm(CZmNo).Rgt = bindX2

        picChart.Image = Nothing
        Call subChartSPic(picChart, Me, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
        If CZmNo > 0 Then
            mnuPPopZmOut.Enabled = True
        Else
            mnuPPopZmOut.Enabled = False
        End If
        Exit Sub

' Any error reports its number and description; the drag flag has already been cleared.
ErrHit:
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Chart / Zoom")
    End Sub
    ''' <summary>
    ''' Dispatches by sender; Print, Save and Copy forward to the document menu handlers, passing
    ''' pClsDocu1's items as the sender.
    ''' </summary>
    Private Sub PopupMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPPopPrint.Click, mnuPPopSave.Click, mnuPPopCopy.Click, mnuPPopZmOut.Click
        Dim bindGrc As System.Drawing.Graphics
        Dim bindTr As Boolean
        bindGrc = Fnc_AutoRedraw(picChart)
        bindTr = True
        If bindTr = (sender Is mnuPPopPrint) Then
            Call mnuCPGraph_Click(pClsDocu1.mnuCPGraph, New System.EventArgs())
        ElseIf bindTr = (sender Is mnuPPopSave) Then
            Call mnuCSaveGraph_Click(pClsDocu1.mnuCSaveGraph, New System.EventArgs())
        ElseIf bindTr = (sender Is mnuPPopCopy) Then
            Call mnuECopyGraph_Click(pClsDocu1.mnuECopyGraph, New System.EventArgs())
        ElseIf bindTr = (sender Is mnuPPopZmOut) Then
            'Button Zoom Out
            If CZmNo <= 1 Then CZmNo = 0 Else CZmNo = CZmNo - 1
            ReDim Preserve CZm(CZmNo)
            picChart.Image = Nothing
            Call subChartSPic(picChart, Me, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
            If CZmNo > 0 Then
                mnuPPopZmOut.Enabled = True
            Else
                mnuPPopZmOut.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Window commands arrange the child windows of frmMain.
    ''' </summary>
    Private Sub mnuWindowCascade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmMain.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub
    Private Sub mnuWindowTileHorizontal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmMain.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub
    Private Sub mnuWindowTileVertical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmMain.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)

    End Sub
    ''' <summary>
    ''' The statistics and manual windows open modeless; About opens modal.
    ''' </summary>
    Private Sub mnuHelpStatistics_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        frmStat.Show()

    End Sub

    Private Sub mnuHelpManual_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmManual.Show()
        Exit Sub
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        frmAbout.ShowDialog()

    End Sub
End Class
