' Simulates and plots a summed peak profile. Load picks one or two wavelengths and calls
' ChartValuesMakeC once per graph entry for each wavelength. It then sets up the full-view window
' and calls subCDataC, which samples every peak across the 2 Theta range, sums the samples into
' PkD and scales the result to 0-100. subCDataC must run before subChartC, because it sets the
' plot-area fields and PkD that subChartC reads when drawing axes, legend and curve to the picture
' box or a printer page. Zooming never rebuilds PkD: a left-button drag pushes a new window onto
' the CZm stack, Back pops one, and both only redraw from CZm(CZmNo).
Option Strict Off
Option Explicit On

Friend Class frmCurve
    Inherits System.Windows.Forms.Form

    Dim w_CLine As Short
    ''' <summary>
    ''' True only while a left-button drag is in progress; set in MouseDown and cleared in MouseUp,
    ''' and both MouseMove and MouseUp do nothing while it is False.
    ''' </summary>
    Dim w_BlnLn As Boolean
    ''' <summary>
    ''' Drag start (XS, YS) and end (XE, YE) in the same scaled units as the plot area, always
    ''' clamped to the plot rectangle.
    ''' </summary>
    Dim w_SngXS, w_SngYS, w_SngXE, w_SngYE As Single
    ''' <summary>
    ''' Plot area set by subCDataC: XL and YT are the left and top offsets, while XR and YB are the
    ''' width and height, so the right edge is XL + XR and the bottom is YT + YB.
    ''' </summary>
    Dim w_SngXL, w_SngYT, w_SngXR, w_SngYB As Single
    ''' <summary>
    ''' X1 and Y1 are plot units per data unit, recomputed by subChartC for each window; Y0 is an
    ''' extra gap below the plot for the x axis, nonzero only when the window bottom is 0.
    ''' </summary>
    Dim w_SngX0, w_SngY0, w_SngX1, w_SngY1 As Single

    Const wcSngDS As Single = 2 'Scaling Step
    ''' <summary>
    ''' Primary and secondary wavelength; wSngWL2 stays 0 unless a paired option is chosen, and
    ''' every second-wavelength branch tests wSngWL2 &gt; 0.
    ''' </summary>
    Dim wSngWL1, wSngWL2 As Single
    ''' <summary>
    ''' Number of peak entries returned by ChartValuesMakeC; subCDataC loops gCInfo(1 To Patns).
    ''' </summary>
    Dim Patns As Short

    ''' <summary>
    ''' One sample of the summed profile: PDX is the 2 Theta position, PDY the summed (later
    ''' normalized) intensity.
    ''' </summary>
    Private Structure PData
        Dim PDX As Single
        Dim PDY As Single
    End Structure

    ''' <summary>
    ''' PDC is the last used index of PkD. PDN is a cursor shared by the build, export and plot
    ''' code, so each of them resets it before use.
    ''' </summary>
    Dim PkD() As PData
    Dim PDN As Integer
    Dim PDC As Integer

    ''' <summary>
    ''' Drag start in pixels, kept apart from w_SngXS/YS because the rubber-band rectangle is drawn
    ''' in pixel coordinates.
    ''' </summary>
    Dim mySTPoint As Point

    Private Sub frmCurve_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Pulls the form back onto the screen if it was placed at a negative position.
        If Me.Left < 0 Then Me.Left = 0
        If Me.Top < 0 Then Me.Top = 0
    End Sub

    Private Sub frmCurve_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Col As Short
        Dim sSN As String
        Dim wun As Boolean
        Dim tCnt As Short
        Dim SV As Byte

        ' The pTWPerPXX factors cancel, so this is (frmMain.Width - Me.Width) / 2, e.g. 1000 and
        ' 800 pixels give Left = 100.
        Me.Left = (pTWPerPXX * frmMain.Width - pTWPerPXX * Me.Width) / 2 / pTWPerPXX
        Me.Top = (pTWPerPXY * frmMain.Height - pTWPerPXY * Me.Height) / 2 / pTWPerPXY

        ' Back only becomes visible when txt1 has text; its Enabled state is managed separately
        ' from the zoom depth.
        If Trim(frmParameters.txt1.Text) <> "" Then
            Me.cmdBack.Visible = True
        End If

        Patns = 0
        If p_OptUlambda(0).Checked = True Then
            ' Val returns 0 for blank or non-numeric text, so any value that is not positive falls
            ' back to the default wavelength.
            wSngWL1 = IIf(Val(frmParameters.txtUlambda.Text) <= 0, 1.54056, Val(frmParameters.txtUlambda.Text))
            wSngWL2 = 0
        Else
            wSngWL2 = 0

            wun = True
            ' Each Checked value is compared with True and the first checked option wins; if none
            ' is checked, wSngWL1 keeps its previous value.
            If wun = p_OptU(0).Checked Then
                wSngWL1 = 2.2897
            ElseIf wun = p_OptU(1).Checked Then
                wSngWL1 = 1.93604
            ElseIf wun = p_OptU(2).Checked Then
                wSngWL1 = 1.78897
            ElseIf wun = p_OptU(3).Checked Then
                wSngWL1 = 1.54056
            ElseIf wun = p_OptU(4).Checked Then
                wSngWL1 = 1.54184
            ElseIf wun = p_OptU(5).Checked Then
                ' Only this option sets a second wavelength, which triggers the second pass below.
                wSngWL2 = 1.54056
                wSngWL1 = 1.54439
            ElseIf wun = p_OptU(6).Checked Then
                wSngWL1 = 0.7093
            ElseIf wun = p_OptU(7).Checked Then
                wSngWL1 = 0.55941
            End If
        End If
        tCnt = 0

        ' The key is characters 1-2, 4-6 and 8-11 of the entry text, so a layout like
        ' "AB-CDE-FGHI" becomes "ABCDEFGHI"; entries starting with "Unknown" pass that word
        ' instead.
        For Col = 1 To gGraphCnt
            If Microsoft.VisualBasic.Left(gGraphPDF(Col), 7) = "Unknown" Then
                Patns = ChartValuesMakeC(Patns, "Unknown", Col, wSngWL1, tCnt)
            Else
                sSN = Microsoft.VisualBasic.Left(gGraphPDF(Col), 2) & Mid(gGraphPDF(Col), 4, 3) & Mid(gGraphPDF(Col), 8, 4)
                Patns = ChartValuesMakeC(Patns, sSN, Col, wSngWL1, tCnt)
            End If
        Next Col

        ' The second pass uses column numbers gGraphCnt + Col, and subCDataC treats entries whose
        ' cno exceeds gGraphCnt as second-wavelength peaks.
        If wSngWL2 > 0 Then
            For Col = 1 To gGraphCnt
                If Microsoft.VisualBasic.Left(gGraphPDF(Col), 7) = "Unknown" Then
                    Patns = ChartValuesMakeC(Patns, "Unknown", gGraphCnt + Col, wSngWL2, tCnt)
                Else
                    sSN = Microsoft.VisualBasic.Left(gGraphPDF(Col), 2) & Mid(gGraphPDF(Col), 4, 3) & Mid(gGraphPDF(Col), 8, 4)
                    Patns = ChartValuesMakeC(Patns, sSN, gGraphCnt + Col, wSngWL2, tCnt)
                End If
            Next Col
        End If
        ' Rounds the 2 Theta maximum up to an even value at least 2 higher: 81 gives Int(40.5) =
        ' 40, so 84, and 80 also gives 84.
        Col = Int(gMax2th / 2)
        gMax2th = (Col + 2) * 2

        'Initial Value
        w_CLine = 0
        w_BlnLn = 0
        cmdBack.Enabled = 0

        'zoom in
        CZmNo = 0
        ' Zoom stack entry 0 is the full view (intensity 0-100, 2 Theta 0 to gMax2th); MouseUp
        ' clamps every later zoom to it.
        ReDim CZm(CZmNo)
        CZm(CZmNo).Btm = 0
        CZm(CZmNo).Top = 100
        CZm(CZmNo).Lft = 0
        CZm(CZmNo).Rgt = gMax2th
        ' Layout 1 sizes picChart and sets the plot area as fractions of a 10475 x 3690 area.
        SV = 1
        ' Builds PkD once over the full range; zooms and Back only redraw from it.
        subCDataC(SV, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)

        picChart.Image = Nothing
        sub_DrawPicture(Fnc_AutoRedraw(picChart))
    End Sub

    Private Sub frmCurve_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the chart always returns to the parameters form.
        frmParameters.Show()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
        Dim iFn As Integer
        Dim sOU, wFilPth As String

        ' Mode 2 gives the CSV filter; an empty result means cancel or error.
        wFilPth = GetFilNamBM("", 2)

        If wFilPth = "" Then Exit Sub

        ' Starting PDN at -1 makes the first pass write index 0, so rows cover PkD(0) to PkD(PDC)
        ' under an "X,Y" header.
        PDN = -1
        sOU = "X,Y"

        Do While PDN < PDC
            ' DoEvents keeps the window responsive while a long profile is concatenated.
            System.Windows.Forms.Application.DoEvents()
            PDN = PDN + 1
            sOU = sOU & vbCrLf & PkD(PDN).PDX & "," & PkD(PDN).PDY
        Loop

        'Make File
        iFn = FreeFile()
        ' Output mode replaces any existing file, and PrintLine writes the whole text followed by
        ' a line break.
        FileOpen(iFn, wFilPth, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        PrintLine(iFn, sOU)
        FileClose(iFn)
    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(picChart.Image)
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        pdg1.Document = pdc1
        Dim wpri As DialogResult = pdg1.ShowDialog

        If wpri = System.Windows.Forms.DialogResult.OK Then

            ' Scale factor 1000 / (6 x dpi), e.g. 600 dpi gives about 0.278; below 167 dpi the
            ' formula would reach about 1 or more, so it is fixed at 1. Negative resolution codes
            ' also fall into that case.
            pWDPerDT = 1000 / (6 * pdc1.DefaultPageSettings.PrinterResolution.X) 'ImageScale
            If pdc1.DefaultPageSettings.PrinterResolution.X < 167 Then
                pWDPerDT = 1
            End If

            ' Fires pdc1_PrintPage, which draws the current zoom window.
            pdc1.Print()

        End If
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim wFilNam As String

        wFilNam = GetFilNamBM("", 1) 'Get FileName

        If wFilNam <> "" Then
            ' FilterIndex is read after the dialog, so it reflects the filter the user chose; 1-5
            ' follow the order of the mode 1 filter string, and "All Files" saves without an
            ' explicit format.
            Select Case sfd1.FilterIndex
                Case 1
                    picChart.Image.Save(wFilNam, System.Drawing.Imaging.ImageFormat.Bmp)
                Case 2
                    picChart.Image.Save(wFilNam, System.Drawing.Imaging.ImageFormat.Wmf)
                Case 3
                    picChart.Image.Save(wFilNam, System.Drawing.Imaging.ImageFormat.Emf)
                Case 4
                    picChart.Image.Save(wFilNam, System.Drawing.Imaging.ImageFormat.Gif)
                Case 5
                    picChart.Image.Save(wFilNam, System.Drawing.Imaging.ImageFormat.Jpeg)
                Case Else
                    picChart.Image.Save(wFilNam)
            End Select
        End If
    End Sub

    Private Sub cmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBack.Click

        ' Pops one zoom level and never below 0: from levels 0 or 1 it returns to the full view.
        If Not CZmNo > 1 Then
            CZmNo = 0
        Else
            CZmNo = CZmNo - 1
        End If
        ' Shrinking CZm keeps its upper bound equal to CZmNo, which MouseUp relies on when it
        ' pushes.
        ReDim Preserve CZm(CZmNo)

        picChart.Image = Nothing
        sub_DrawPicture(Fnc_AutoRedraw(picChart))
    End Sub

    Private Sub picChart_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChart.MouseDown

        ' Integer division turns MouseButtons.Left (&H100000) into 1 and Keys.Shift (&H10000) into
        ' 1; X and Y are scaled into the same units as the plot-area fields.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = pTWPerPXX * eventArgs.X
        Dim Y As Single = pTWPerPXY * eventArgs.Y

        If (Button <> 1) Then Exit Sub

        w_BlnLn = True

        w_SngXS = X
        ' The start point is clamped to [XL, XL+XR] x [YT, YT+YB], so a press outside the plot
        ' starts on its nearest edge.
        If w_SngXS < w_SngXL Then w_SngXS = w_SngXL
        If w_SngXS > w_SngXL + w_SngXR Then w_SngXS = w_SngXL + w_SngXR

        w_SngYS = Y
        If w_SngYS < w_SngYT Then w_SngYS = w_SngYT
        If w_SngYS > w_SngYT + w_SngYB Then w_SngYS = w_SngYT + w_SngYB

        ' The end equals the start until the mouse moves, so a click without a drag is rejected in
        ' MouseUp as a zero-size selection.
        w_SngXE = w_SngXS
        w_SngYE = w_SngYS

        mySTPoint.X = eventArgs.X
        mySTPoint.Y = eventArgs.Y
    End Sub

    Private Sub picChart_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChart.MouseMove

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = pTWPerPXX * eventArgs.X
        Dim Y As Single = pTWPerPXY * eventArgs.Y
        Dim g As Graphics
        Dim mypen As Pen
        Dim workPt As Point
        Dim workRC As Rectangle

        If w_BlnLn = False Then Exit Sub

        g = picChart.CreateGraphics()
        mypen = New Pen(Color.Black)

        workPt.X = eventArgs.X
        workPt.Y = eventArgs.Y
        mypen.DashStyle = Drawing2D.DashStyle.Dot

        With Me
            w_SngXE = X
            ' The end point is clamped like the start; the pixel rectangle below is not clamped.
            If w_SngXE < w_SngXL Then w_SngXE = w_SngXL
            If w_SngXE > w_SngXL + w_SngXR Then w_SngXE = w_SngXL + w_SngXR
            w_SngYE = Y
            If w_SngYE < w_SngYT Then w_SngYE = w_SngYT
            If w_SngYE > w_SngYT + w_SngYB Then w_SngYE = w_SngYT + w_SngYB

            ' Builds the rectangle from two corners in any order: a start of (50,40) and a current
            ' point of (20,70) give X 20, Y 40, W 30, H 30.
            If workPt.X > mySTPoint.X Then workRC.X = mySTPoint.X Else workRC.X = workPt.X
            If workPt.Y > mySTPoint.Y Then workRC.Y = mySTPoint.Y Else workRC.Y = workPt.Y
            workRC.Width = Math.Abs(workPt.X - mySTPoint.X)
            workRC.Height = Math.Abs(workPt.Y - mySTPoint.Y)

            ' Refresh repaints the control from its Image and wipes earlier frames, and the second
            ' draw leaves only the current frame visible.
            g.DrawRectangle(mypen, workRC)

            picChart.Refresh()
            g.DrawRectangle(mypen, workRC)
        End With
        mypen.Dispose()
        g.Dispose()
    End Sub

    Private Sub picChart_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picChart.MouseUp

        Dim workPt As Point
        Dim workRC As Rectangle

        Dim Button As Short = eventArgs.Button \ &H100000
        Dim g As Graphics
        Dim Shift As Short
        Dim Shift2th As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = pTWPerPXX * eventArgs.X
        Dim Y As Single = pTWPerPXY * eventArgs.Y
        Dim wSngStr As Single
        Dim wSngBtm As Single
        Dim wSngRgt As Single
        Dim wSngLft As Single
        Dim wSngwk As Single
        Dim mypen As Pen

        If w_BlnLn = False Then Exit Sub

        ' Redraws the last frame in the background colour to erase it; a later full redraw also
        ' clears it.
        mypen = New Pen(picChart.BackColor, 1) 'Eraze Mode
        g = picChart.CreateGraphics()

        ' Cleared before any calculation, so an error below cannot leave a drag active.
        w_BlnLn = False

        On Error GoTo subChart_MouseUpErr
        workPt.X = eventArgs.X
        workPt.Y = eventArgs.Y

        'Draw Line Frame
        '----------------------------------------------
        If workPt.X > mySTPoint.X Then workRC.X = mySTPoint.X Else workRC.X = workPt.X
        If workPt.Y > mySTPoint.Y Then workRC.Y = mySTPoint.Y Else workRC.Y = workPt.Y
        workRC.Width = Math.Abs(workPt.X - mySTPoint.X)
        workRC.Height = Math.Abs(workPt.Y - mySTPoint.Y)
        g.DrawRectangle(mypen, workRC)
        g.Dispose()
        mypen.Dispose()

        ' Screen Y grows downward, so (bottom - y) / height gives the fraction from the bottom;
        ' with window 0-100 and YT 553.5, YB 2583, y = YT maps to 100 and y = YT+YB maps to 0.
        wSngBtm = CZm(CZmNo).Btm + (CZm(CZmNo).Top - CZm(CZmNo).Btm) * (w_SngYT + w_SngYB - w_SngYS) / w_SngYB
        wSngStr = CZm(CZmNo).Btm + (CZm(CZmNo).Top - CZm(CZmNo).Btm) * (w_SngYT + w_SngYB - w_SngYE) / w_SngYB
        If wSngBtm > wSngStr Then
            wSngwk = wSngBtm : wSngBtm = wSngStr : wSngStr = wSngwk
        End If
        ' Snaps the range outward to even values: 13.7 becomes 12 and 47.2 becomes 48, while an
        ' already even top such as 48 becomes 50.
        Shift = Int(wSngBtm / 2)
        wSngBtm = Shift * 2
        Shift = Int(wSngStr / 2)
        wSngStr = (Shift + 1) * 2

        ' Keeps the new window inside the full view stored in CZm(0).
        If wSngBtm < CZm(0).Btm Then wSngBtm = CZm(0).Btm
        If wSngStr < CZm(0).Btm Then wSngStr = CZm(0).Btm
        If wSngBtm > CZm(0).Top Then wSngBtm = CZm(0).Top
        If wSngStr > CZm(0).Top Then wSngStr = CZm(0).Top

        ' Same linear mapping for 2 Theta from the left edge: in window 0-84, a point halfway
        ' across the plot width gives 42.
        wSngLft = CZm(CZmNo).Lft + (CZm(CZmNo).Rgt - CZm(CZmNo).Lft) * (w_SngXS - w_SngXL) / w_SngXR
        wSngRgt = CZm(CZmNo).Lft + (CZm(CZmNo).Rgt - CZm(CZmNo).Lft) * (w_SngXE - w_SngXL) / w_SngXR
        If wSngLft > wSngRgt Then
            wSngwk = wSngLft : wSngLft = wSngRgt : wSngRgt = wSngwk
        End If
        Shift = Int(wSngLft / 2)
        wSngLft = Shift * 2
        Shift = Int(wSngRgt / 2)
        wSngRgt = (Shift + 1) * 2

        If wSngLft < CZm(0).Lft Then wSngLft = CZm(0).Lft
        If wSngRgt < CZm(0).Lft Then wSngRgt = CZm(0).Lft
        If wSngLft > CZm(0).Rgt Then wSngLft = CZm(0).Rgt
        If wSngRgt > CZm(0).Rgt Then wSngRgt = CZm(0).Rgt

        ' Rejects a click, a drag that is flat in either direction, or a range that collapses
        ' after snapping and clamping; the chart is redrawn to clear the frame and the stack is
        ' left unchanged.
        If (Int(w_SngYS) = Int(w_SngYE)) Or (Int(w_SngXS) = Int(w_SngXE)) Or _
          (Int(wSngBtm) = Int(wSngStr)) Or (Int(wSngLft) = Int(wSngRgt)) Then

            picChart.Image = Nothing
            sub_DrawPicture(Fnc_AutoRedraw(picChart))
            Exit Sub
        End If

        ' Caps the stack at indexes 0-8: at depth 8, entries 2-8 move down one place, dropping the
        ' oldest zoom but never the full view at 0, and the new window overwrites index 8.
        If CZmNo > 7 Then
            For Shift = 1 To 7
                CZm(Shift).Btm = CZm(Shift + 1).Btm
                CZm(Shift).Top = CZm(Shift + 1).Top
                CZm(Shift).Lft = CZm(Shift + 1).Lft
                CZm(Shift).Rgt = CZm(Shift + 1).Rgt
            Next Shift
        Else
            CZmNo = CZmNo + 1
            ReDim Preserve CZm(CZmNo)
        End If
        CZm(CZmNo).Btm = wSngBtm
        CZm(CZmNo).Top = wSngStr
        CZm(CZmNo).Lft = wSngLft
        CZm(CZmNo).Rgt = wSngRgt

        picChart.Image = Nothing
        sub_DrawPicture(Fnc_AutoRedraw(picChart))

        Exit Sub

subChart_MouseUpErr: 
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Chart / Zoom")
    End Sub

    Private Sub pdc1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdc1.PrintPage
        Dim g As Graphics
        g = e.Graphics
        ' Printer-specific scale and margins are set only for this page and restored afterwards;
        ' subChartC handles its own errors, so the reset always runs. HasMorePages is left False,
        ' so one page is printed.
        pRatio = 1.2
        pMRGLeft = 10
        pMRGTop = 80
        subChartC("Printer", g, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
        pRatio = 1
        pMRGLeft = 0
        pMRGTop = 0

    End Sub

    Private Sub sub_DrawPicture(ByVal wGRP As Graphics)

        ' Shifts the left margin only while drawing to the picture box, then restores it.
        pMRGLeft = -15

        subChartC("Picture", wGRP, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
        picChart.Refresh()
        pMRGLeft = 0
    End Sub

    ''' <summary>
    ''' Builds the profile: each peak is sampled from its start to wcSngXR in steps of 1/2000 of the
    ''' range, shaped by a width derived from the txt1 value, summed into PkD, and scaled so the
    ''' tallest point is 100. The action buttons stay disabled if any step raises an error.
    ''' </summary>
    Private Sub subCDataC(ByRef wkNo As Byte, ByRef wcSngYB As Single, ByRef wcSngYT As Single, ByRef wcSngXL As Single, ByRef wcSngXR As Single, ByRef w_CLin As Short)

        Dim Col, LtN, PkN As Short
        Dim wCHgt, wCWdt As Short
        Dim CY As Single
        Dim sCNT As Single
        Dim cX As Single
        Dim whvl As Single
        Dim wTHT As Single
        Dim sTHT As String = ""

        Dim cleft As Single

        Dim CNT As Single
        Dim KL As Single
        Dim CNOw, KNO, wln, w_yS, w_yE As Single

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        On Error GoTo subCDataC_Err

        cmdExport.Enabled = False
        cmdPrint.Enabled = False
        cmdSave.Enabled = False
        cmdCopy.Enabled = False
        cmdBack.Enabled = False

        ' Layout 1 sets the plot to 10% left offset and 85% width, with 15% top offset and 70%
        ' height (553.5 and 2583 of 3690); layout 2 uses fixed values.
        Select Case wkNo
            Case 1
                wCHgt = 3690
                wCWdt = 10475

                picChart.Top = 630 / pTWPerPXY
                picChart.Width = 9900 / pTWPerPXX
                picChart.Left = 550 / pTWPerPXX

                w_SngXR = wCWdt * 0.85
                w_SngYB = wCHgt * 0.7
                w_SngXL = wCWdt * 0.1
                w_SngYT = wCHgt * 0.15
                w_SngX0 = wCWdt * 0.03
                ' The gap below the plot is only added when the window starts at intensity 0.
                If wcSngYB = 0 Then
                    w_SngY0 = wCHgt * 0.03
                Else
                    w_SngY0 = 0
                End If

            Case 2
                w_SngXR = 5800
                w_SngYB = 2690
                w_SngXL = 600
                w_SngYT = 400
                w_SngX0 = 200
                If wcSngYB = 0 Then
                    w_SngY0 = 200
                Else
                    w_SngY0 = 0
                End If

            Case Else
                Exit Sub

        End Select

        ' A blank, non-numeric or non-positive txt1 gives a width parameter of 1.
        If Val(IIf(Trim(frmParameters.txt1.Text) = "", "0", Trim(frmParameters.txt1.Text))) <= 0 Then
            whvl = 1
        Else
            whvl = Val(Trim(frmParameters.txt1.Text))
        End If

        'Step along 2 Theta
        CNT = (wcSngXR - wcSngXL) / 2000
        KL = 3.1415927

        ' The expressions below are the Bragg relation d = lambda / (2 sin theta), with theta
        ' converted from degrees by KL / 180. KNO becomes an offset in 1/d derived from whvl.
        Call Card2thCnv(sTHT, 2, wSngWL1 / 2)

        CNOw = CSng(sTHT) - whvl
        KNO = wSngWL1 / (2 * Math.Sin((CNOw / 2) * KL / 180))
        KNO = 0.5 - 1 / KNO


        If wSngWL2 > 0 Then

            Call Card2thCnv(sTHT, 2, wSngWL2 / 2)

            CNOw = CSng(sTHT) - whvl
            wln = wSngWL2 / (2 * Math.Sin((CNOw / 2) * KL / 180))
            wln = 0.5 - 1 / wln
        Else
            wln = 0
        End If

        PDC = 0
        PDN = PDC
        ReDim PkD(PDC)

        w_yS = 0
        w_yE = 0
        cleft = wcSngXR
        LtN = 0
        For Col = 1 To Patns

            PDN = 0
            ' The peak's 1/d is shifted by the offset of its own wavelength and converted back
            ' through Card2thCnv; the difference from the peak's own tth becomes the width wTHT.
            If gCInfo(Col).cno > gGraphCnt Then
                cX = wSngWL2 / (2 * Math.Sin((gCInfo(Col).tth / 2) * KL / 180))
                CNOw = 1 / cX - wln
                cX = 1 / CNOw

                Call Card2thCnv(sTHT, cX, wSngWL2 / 2)
                wTHT = gCInfo(Col).tth - CSng(sTHT)

            Else
                cX = wSngWL1 / (2 * Math.Sin((gCInfo(Col).tth / 2) * KL / 180))
                CNOw = 1 / cX - KNO
                cX = 1 / CNOw

                Call Card2thCnv(sTHT, cX, wSngWL1 / 2)
                wTHT = gCInfo(Col).tth - CSng(sTHT)

            End If

            ' The sweep start is carried over from the previous peak through w_yE, which takes the
            ' first sample position of each sweep.
            w_yS = w_yE
            w_yE = 0
            cX = w_yS
            Do While True
                System.Windows.Forms.Application.DoEvents()

                If w_yE = 0 Then
                    w_yE = cX
                End If
                cX = cX + CNT

                ' The last sample is capped at cleft, so every sweep ends exactly at the right
                ' limit.
                If cX >= cleft Then
                    cX = cleft
                End If

                If cX < gCInfo(Col).tth Then
                    CY = gCInfo(Col).tth - cX
                Else
                    CY = cX - gCInfo(Col).tth
                End If

                'Peak shape: Lorentz or Gauss
                If frmParameters.cmb1.SelectedIndex = 1 Then
                    sCNT = gCInfo(Col).Its / (1 + 4 * (CY / wTHT) ^ 2)
                Else
                    sCNT = gCInfo(Col).Its * Math.Exp(-1 * (CY / wTHT) ^ 2 * 4 * Math.Log(2))
                End If

                If gCInfo(Col).cno > gGraphCnt Then
                    ' Second-wavelength entries are doubled in intensity.
                    sCNT = sCNT * 2
                End If

                ' The first peak appends every sample. Later peaks find their first matching x by
                ' exact Single equality and then assume the same grid, stepping PDN by one; a
                ' sample with no match is appended.
                If Col = 1 Then
                    PDN = PDC + 1
                Else
                    If PDN < 1 Then
                        For PkN = 0 To PDC
                            If PkD(PkN).PDX = cX Then
                                PDN = PkN
                                Exit For
                            End If
                        Next PkN

                        If PDN < 1 Then
                            PDN = PDC + 1
                        End If
                    Else
                        PDN = PDN + 1
                    End If
                End If

                If PDN > PDC Then
                    PDC = PDN
                    ' New elements start at y 0, so the line below both creates and accumulates.
                    ReDim Preserve PkD(PDC)
                    PkD(PDN).PDX = cX
                End If
                PkD(PDN).PDY = PkD(PDN).PDY + sCNT
                ' LtN is a Short, so the running maximum is rounded to an integer when stored.
                If LtN < PkD(PDN).PDY Then LtN = PkD(PDN).PDY

                If cX >= cleft Then
                    Exit Do
                End If

            Loop

        Next Col

        ' Appends a closing point at cleft with zero height so the curve ends on the baseline.
        PDN = PDC + 1
        PDC = PDN
        ReDim Preserve PkD(PDC)
        PkD(PDN).PDX = cleft
        PkD(PDN).PDY = 0
        ' Index 0 is skipped; every other point becomes a percentage of the maximum, so the
        ' highest summed point comes out at about 100.
        For Col = 1 To PDC
            PkD(Col).PDY = (PkD(Col).PDY / LtN) * 100
        Next Col

        cmdExport.Enabled = True
        cmdPrint.Enabled = True
        cmdSave.Enabled = True
        cmdCopy.Enabled = True

        ' Back is only enabled once the stack holds at least one zoom.
        If CZmNo > 0 Then
            cmdBack.Enabled = True
        Else
            cmdBack.Enabled = False
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub


subCDataC_Err: 
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "CDataC / Display")
    End Sub

    ''' <summary>
    ''' Draws axis captions, tick marks and labels, the legend and the profile for the window given
    ''' by the four bounds. wOBJ "Picture" clears the surface first and colours the curve; other
    ''' targets draw in black.
    ''' </summary>
    Private Sub subChartC(ByVal wOBJ As String, ByVal wGRP As Graphics, ByRef wcSngYB As Single, ByRef wcSngYT As Single, ByRef wcSngXL As Single, ByRef wcSngXR As Single, ByRef w_CLin As Short)
        On Error GoTo subChartC_Err

        Dim wStr As String
        Dim wMKS As String
        Dim fntNm As String
        Dim fntSz As Single
        Dim brsh As SolidBrush

        Dim Col, wCnt, wMSG As Short
        Dim wx1, w_yy1, wY, VHL, HZL As Single
        Dim wSz As Byte = 100
        Dim SV As Byte 'Chart Size Setting
        Dim wkNo As Byte
        Dim wCol As Double
        Dim wL, wH As Double

        Dim SngX3(1), SngY3(1), w_SngX(1), w_SngY(1) As Single
        Dim p_SngX As Point

        fntNm = "Times New Roman" 'Font   Name
        fntSz = 9 'Font   Size for Title

        brsh = New System.Drawing.SolidBrush(System.Drawing.Color.Black)

        If wOBJ = "Picture" Then
            wGRP.Clear(picChart.BackColor)
        End If

        Dim pTxtFont As Font = pFont
        pFont = New Font(fntNm, fntSz)

        'Change Ratio
        w_SngX1 = w_SngXR / (wcSngXR - wcSngXL)
        w_SngY1 = w_SngYB / (wcSngYT - wcSngYB)

        wx1 = w_SngXL
        w_yy1 = w_SngYT + w_SngYB

        'Axis Captions
        p_SngX.X = w_SngXL - (wSz * 4.5)
        p_SngX.Y = w_SngYT - (wSz * 4.5)
        wStr = "Intensity"
        Call Sub_DrawString(wGRP, wStr, p_SngX.X, p_SngX.Y)

        p_SngX.X = w_SngXL + w_SngXR * 0.45
        p_SngX.Y = w_SngYT + w_SngYB + wSz * 5.5
        wStr = "2 Theta"
        Call Sub_DrawString(wGRP, wStr, p_SngX.X, p_SngX.Y)

        'Vertical Axis(left)
        SV = 4
        ' The full-height view uses four fixed steps of 25 (0, 25, 50, 75, 100); zoomed views ask
        ' sub_ChtMrk for a step size, and a nonzero wkNo ends drawing early.
        If wcSngYT = 100 Then
            wCol = wcSngYT / SV
        Else
            wL = wcSngYB
            wH = wcSngYT
            sub_ChtMrk(wkNo, wL, wH, wCol, SV)
            If wkNo > 0 Then Exit Sub
        End If

        For Col = 0 To SV
            ' Stops once the next tick would pass the top of the window.
            If wcSngYT - wcSngYB < Col * wCol Then
                Exit For
            End If

            VHL = w_yy1 - (w_SngY1 * Col * wCol)
            HZL = wx1 - wSz * 1.5

            SngX3(0) = wx1
            SngY3(0) = VHL
            SngX3(1) = HZL
            SngY3(1) = VHL

            pPen.Color = Color.Black

            Call Sub_DrawLine(wGRP, SngX3(0), SngY3(0), SngX3(1), SngY3(1))

            wY = wcSngYB + (Col * wCol)

            ' Labels are shifted left by their text length, so longer numbers end near the axis.
            p_SngX.X = wx1 - (wSz * (Len(CStr(wY)) + 2))
            p_SngX.Y = VHL - wSz
            wStr = wY

            Call Sub_DrawString(wGRP, wStr, p_SngX.X, p_SngX.Y)
        Next Col

        'Horizontal Axis bottomSide
        SV = 6
        wL = wcSngXL
        wH = wcSngXR
        Call sub_ChtMrk(wkNo, wL, wH, wCol, SV)
        If wkNo > 0 Then Exit Sub

        For Col = 0 To SV
            If wcSngXR - wcSngXL < Col * wCol Then
                Exit For
            End If

            VHL = wx1 + w_SngX1 * Col * wCol
            HZL = w_yy1 + w_SngY0 + wSz * 1.5

            SngX3(0) = VHL
            SngY3(0) = w_yy1 + w_SngY0
            SngX3(1) = VHL
            SngY3(1) = HZL

            pPen.Color = Color.Black
            Call Sub_DrawLine(wGRP, SngX3(0), SngY3(0), SngX3(1), SngY3(1))

            wY = wcSngXL + (Col * wCol)

            p_SngX.X = VHL - (wSz * (Len(CStr(wY)) - 0.5))
            p_SngX.Y = HZL
            wStr = wY

            Call Sub_DrawString(wGRP, wStr, p_SngX.X, p_SngX.Y)
        Next Col

        SngX3(0) = w_SngXL 'Start
        ' The left axis runs from below the plot (including the Y0 gap) to slightly above its top.
        SngY3(0) = w_SngYT + w_SngYB + w_SngY0
        SngX3(1) = w_SngXL 'Start
        SngY3(1) = w_SngYT - (wSz * 1.5)
        pPen.Color = Color.Black
        Call Sub_DrawLine(wGRP, SngX3(0), SngY3(0), SngX3(1), SngY3(1))

        SngX3(0) = w_SngXL 'Start
        SngY3(0) = w_SngYT + w_SngYB + w_SngY0
        SngX3(1) = w_SngXL + w_SngXR 'Start
        SngY3(1) = w_SngYT + w_SngYB + w_SngY0
        pPen.Color = Color.Black
        Call Sub_DrawLine(wGRP, SngX3(0), SngY3(0), SngX3(1), SngY3(1))

        'Legend Data
        For Col = 1 To gGraphCnt

            ' Values under 10% get two extra spaces, so one-digit percentages line up with
            ' two-digit ones.
            If gGraphPer(Col) < 0.1 Then
                wMKS = Microsoft.VisualBasic.Left(gGraphPDF(Col), 11) & "       " & CStr(gGraphPer(Col) * 100) & "%"
            Else
                wMKS = Microsoft.VisualBasic.Left(gGraphPDF(Col), 11) & "     " & CStr(gGraphPer(Col) * 100) & "%"
            End If


            ' The first row holds the wavelengths; odd entries then start a new row 360 lower at x
            ' 360, and even entries share that row at x 3150.
            If Col = 1 Then
                wMSG = 3870
                p_SngX.Y = wMSG
                p_SngX.X = 360
                wStr = "Wavelength : " & wSngWL1 & IIf(wSngWL2 > 0, " & " & CStr(wSngWL2), "")
                Call Sub_DrawString(wGRP, wStr, p_SngX.X, p_SngX.Y)
            End If

            wCnt = Col Mod 2
            If wCnt = 1 Then
                wMSG = wMSG + 360
                p_SngX.Y = wMSG
                p_SngX.X = 360
                wStr = wMKS
                Call Sub_DrawString(wGRP, wStr, p_SngX.X, p_SngX.Y)
            Else
                p_SngX.Y = wMSG
                p_SngX.X = 3150
                wStr = wMKS
                Call Sub_DrawString(wGRP, wStr, p_SngX.X, p_SngX.Y)

            End If
        Next Col

        'INTENSITY DATA PLOT
        '============================================
        If wOBJ = "Picture" Then
            pPen.Color = Fnc_QBColor(9)
        Else
            pPen.Color = Color.Black
        End If

        PDN = 0
        ' Each segment joins consecutive PkD points. Segments ending left of the plot are skipped,
        ' and both ends are clamped to the plot rectangle.
        w_SngX(0) = w_SngXL + ((PkD(PDN).PDX - wcSngXL) * w_SngX1)
        w_SngY(0) = w_SngYT + w_SngYB - ((PkD(PDN).PDY - wcSngYB) * w_SngY1)
        Do While PDN < PDC

            w_SngX(1) = w_SngXL + ((PkD(PDN).PDX - wcSngXL) * w_SngX1)
            w_SngY(1) = w_SngYT + w_SngYB - ((PkD(PDN).PDY - wcSngYB) * w_SngY1)

            'Clip
            If w_SngX(1) >= w_SngXL Then
                If w_SngX(0) <= w_SngXL Then w_SngX(0) = w_SngXL
                If w_SngX(0) >= w_SngXL + w_SngXR Then w_SngX(0) = w_SngXL + w_SngXR
                If w_SngX(1) <= w_SngXL Then w_SngX(1) = w_SngXL
                If w_SngX(1) >= w_SngXL + w_SngXR Then w_SngX(1) = w_SngXL + w_SngXR
                If w_SngY(0) <= w_SngYT Then w_SngY(0) = w_SngYT
                If w_SngY(0) >= w_SngYT + w_SngYB Then w_SngY(0) = w_SngYT + w_SngYB
                If w_SngY(1) <= w_SngYT Then w_SngY(1) = w_SngYT
                If w_SngY(1) >= w_SngYT + w_SngYB Then w_SngY(1) = w_SngYT + w_SngYB

                SngX3(0) = w_SngX(0)
                SngY3(0) = w_SngY(0)
                SngX3(1) = w_SngX(1)
                SngY3(1) = w_SngY(1)
                Call Sub_DrawLine(wGRP, SngX3(0), SngY3(0), SngX3(1), SngY3(1))
            End If

            w_SngX(0) = w_SngX(1)
            w_SngY(0) = w_SngY(1)

            ' Stops after the first point that reaches the right edge, since later points lie
            ' outside the window.
            If w_SngX(1) >= w_SngXL + w_SngXR Then Exit Do
            PDN = PDN + 1
        Loop

        If CZmNo > 0 Then
            cmdBack.Enabled = True
        Else
            cmdBack.Enabled = False
        End If

        brsh.Dispose()
        pFont.Dispose()
        ' Restores the font that was current before drawing.
        pFont = pTxtFont
        Exit Sub

subChartC_Err: 
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "ChartC / Display")
    End Sub

    ''' <summary>
    ''' Shows the save dialog, starting in the folder of the last saved file. Mode 1 offers image
    ''' formats and other modes offer CSV. It returns the chosen path, or an empty string on cancel
    ''' or error.
    ''' </summary>
    Private Function GetFilNamBM(ByRef Filename As String, ByRef wkNo As Byte) As String

        On Error GoTo GetFilNam_Err

        ' An empty stored setting falls back to cSavePath.
        If GetSetting("PDF2plus", "Save Path", "SavePath") = "" Then
            gSavePath = cSavePath
        Else
            gSavePath = GetSetting("PDF2plus", "Save Path", "SavePath")
        End If

        ' The callers pass "", so a cancelled dialog leaves FileName empty and the function
        ' returns "".
        sfd1.FileName = Filename

        sfd1.OverwritePrompt = True
        ' The stored value is a full file name, so its parent folder is used unless it is itself a
        ' directory.
        sfd1.InitialDirectory = IIf(System.IO.Directory.Exists(gSavePath), gSavePath, System.IO.Path.GetDirectoryName(gSavePath))
        If wkNo = 1 Then
            sfd1.Filter = "Bitmap File (*.BMP)|*.BMP|Meta File (*.WMF)|*.WMF|Extend Meta File (*.EMF)|*.EMF|GIF File (*.GIF)|*.GIF|JPEG File (*.JPG)|*.JPG|All Files (*.*)|*.*"
        Else
            sfd1.Filter = "CSV File (*.CSV)|*.CSV|All Files (*.*)|*.*"
        End If
        sfd1.FilterIndex = 1

        sfd1.ShowDialog()

        GetFilNamBM = sfd1.FileName
        ' Only a non-empty choice is remembered for the next dialog.
        If Trim(sfd1.FileName) <> "" Then
            gSavePath = sfd1.FileName
            SaveSetting("PDF2plus", "Save Path", "SavePath", gSavePath)
        End If
        Exit Function

GetFilNam_Err: 
        GetFilNamBM = ""
        ' Error 32755 returns an empty string without a message; other errors are reported.
        If Err.Number <> 32755 Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Chart / Save")
        End If

    End Function

End Class
