' Prints a stick chart of peak intensity against 2 Theta for one product onto a supplied Graphics
' surface. subChartSPrn builds the product key from header text, fills gCInfo through
' ChartValuesMakeS, and reads status and quality codes over ODBC for the header. It then draws
' axes with ticks spaced by sub_ChtMrk and one vertical line per peak. Every drawing call goes
' through the Sub_Draw* helpers, which share module state. That state is pFont, pPen, pBrush, the
' pTWPerPX* divisors, pRatio and the pMRG* margins, so font and pen must be set before each call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.Application

Partial Module Module1

    ''' <summary>
    ''' The four wcSng* ByRef arguments are overwritten below with the chart range, Y from 0 to 100
    ''' and X from 0 to gMax2th, so the caller gets that range back whatever it passed in.
    ''' </summary>
    Sub subChartSPrn(wGRP As Graphics, ByRef CurrentForm As Form, ByRef wcSngYB As Single, ByRef wcSngYT As Single, ByRef wcSngXL As Single, ByRef wcSngXR As Single, ByRef w_CLin As Short)
        '''**************************************************************
        ''' Purpose: Main subroutine to handle Printing of Plots.
        '''Arguments:            
        '''     CurrentForm - Form ID of CPLOT displayed on screen
        '''     wcSngYB - Y bottom value
        '''     wcSngYT - Y Top value 
        '''     wcSngXL - X left value
        '''     wcSngXR - X Right value 
        '''     w_CLin  - To delineate chart lines with specifically reqd color
        '''Returns: None
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim sgX As Double
        Dim cErr As Byte
        Dim cCoord As Point
        Dim aSQL As String
        Dim sgTOC As Byte()
        Dim pX1 As Single
        Dim pRecCount, cKount, hKount, iKount As Short
        Dim ocmd As New Odbc.OdbcCommand
        ocmd.Connection = aCn
        sgTOC = New Byte(7) {}
        Dim pPAR As String
        Dim cUnit, cTrack As Byte
        Dim dMin, dMax As Double
        Dim sgXr2, sgXr1, sgXr2Mod1, sngWL, X, sgXr3Mod1, sngTOC As Single
        Dim sPID, pRCode As String
        Try

            ' pRecCount is reused as the left X origin of the header text (pMargin + 240), not as
            ' a record count.
            pRecCount = 240
            cUnit = 100
            pFont = New Font("Times New Roman", 8)
            ''Reset the axis variables and complete the graph
            g_SngXR = 5800
            g_SngYB = 2690
            g_SngXL = pMargin + 600
            g_SngYT = 400
            sgXr1 = 200
            ''Add the width of the reference datasource information to the total width
            pRecCount = pMargin + pRecCount
            X = 0
            ''Reset the axis variables and complete the graph
            g_SngXR = 5800
            g_SngYB = 2690
            g_SngXL = pMargin + 600
            ' These second assignments are the values the plot uses. The plot area runs from
            ' g_SngXL to g_SngXL + 5800 across and from 800 down to 800 + 2690 = 3490, the
            ' baseline.
            g_SngYT = 800

            pFont.Dispose()
            pFont = New Font("Times New Roman", 10)
            ' cCoord still holds its default (0,0) here, so this single space is drawn at the page
            ' origin.
            aSQL = " "
            Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
            cCoord.X = 0
            cCoord.Y = 0
            ''Draw the product identification information

            pFont.Dispose()
            pFont = New Font("Times New Roman", 9)
            cCoord.X = pRecCount
            cCoord.Y = 60
            ' The header text comes from the current gSPrint entry when a print list exists,
            ' otherwise from the form caption starting at its 13th character.
            If gSPCnt > 0 Then
                pPAR = Trim(gSPrint(gSPIdx).gSPPdf)
            Else
                pPAR = VB.Mid(CurrentForm.Text, 13)
            End If
            ' The wavelength is read from character 35 on. If Val gives 0 or less, including for
            ' non-numeric text, 1.54056 is used instead.
            pX1 = IIf(Val(VB.Mid(pPAR, 35)) <= 0, 1.54056, Val(VB.Mid(pPAR, 35)))

            ' Characters 1-2, 4-6 and 8-11 are joined, dropping positions 3 and 7. For example
            ' "12-345-6789" gives "123456789".
            sPID = VB.Left(pPAR, 2) & VB.Mid(pPAR, 4, 3) & VB.Mid(pPAR, 8, 4)
            iKount = 0
            cKount = 1
            ' The returned count is the number of gCInfo entries plotted in the peak loop below.
            iKount = ChartValuesMakeS(iKount, sPID, cKount, pX1)
            ' gMax2th is rounded down to even and 4 is added, leaving margin at the right. For
            ' example 57 gives Int(28.5)=28, then (28+2)*2=60.
            cKount = Int(gMax2th / 2)
            gMax2th = (cKount + 2) * 2
            wcSngYB = 0
            wcSngYT = 100
            wcSngXL = 0
            wcSngXR = gMax2th
            ''
            ''---------------------Search Compound Table for Status Code and DBCode-----------------
            pPIDNum = sPID
            aSQL = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
            ocmd.CommandText = aSQL
            ocmd.Parameters.Clear()
            ocmd.Parameters.AddWithValue("ProductID", pPIDNum)
            Dim xrec As Odbc.OdbcDataReader = ocmd.ExecuteReader()

            ' Reset so that a compound with no matching row is not marked deleted. Only the
            ' first row is read.
            pSTCode = ""
            pDBCode = ""
            pCSCode = ""
            If xrec.HasRows Then
                xrec.Read()
                pSTCode = Trim(IIf(IsDBNull(xrec("StatusCode")), "", xrec("StatusCode")))
                pDBCode = Trim(IIf(IsDBNull(xrec("DBCODE")), "", xrec("DBCODE")))
                pCSCode = Trim(IIf(IsDBNull(xrec("XTSLSYS")), "", xrec("XTSLSYS")))
            End If
            xrec.Close()
            ' The header shows the first 11 characters of pPAR, plus " [Deleted]" when the status
            ' row's DBCODE is "D".
            aSQL = Mid(pPAR, 1, 11) & IIf(pDBCode = "D", " [Deleted]", "")
            Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)

            ''Draw the data quality information
            cCoord.X = pRecCount + 1720

            aSQL = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
            ocmd.CommandText = aSQL
            ocmd.Parameters.Clear()
            ocmd.Parameters.AddWithValue("ProductID", pPIDNum)
            xrec = ocmd.ExecuteReader()
            pRCode = ""
            If xrec.HasRows Then
                xrec.Read()
                pRCode = Trim(IIf(IsDBNull(xrec("QualFinal")), "", xrec("QualFinal")))
            End If
            xrec.Close()

            ' Known quality codes print a label. "S" prints "Quality =" and then a 10-point
            ' asterisk lower and to the right, and it leaves pFont at 8 point instead of 9 for the
            ' wavelength text. Empty or unlisted codes print nothing.
            Select Case pRCode
                Case "S"
                    aSQL = "Quality ="
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                    pFont.Dispose()
                    pFont = New Font("Times New Roman", 10)
                    cCoord.X = pRecCount + 2360
                    cCoord.Y = 90
                    aSQL = " *"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                    pFont.Dispose()
                    pFont = New Font("Times New Roman", 8)
                    cCoord.Y = 60
                Case "I"  ''intermediate
                    aSQL = "Quality = i"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "B"  ''blank
                    aSQL = ""
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "O"  ''no entry
                    aSQL = "Quality = O"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "C"  ''calculated
                    aSQL = "Quality = C"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "R"  ''randomly selected
                    aSQL = "Quality = R"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "H"
                    aSQL = "Quality = H"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "P"
                    aSQL = "Quality = P"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "G"
                    aSQL = "Quality = G"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
                Case "M"
                    aSQL = "Quality = M"
                    Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
            End Select
            cCoord.X = pRecCount + 7450
            aSQL = "Wavelength=" & pX1
            Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)

            ' A horizontal rule at Y 360 separates the header from the plot.
            Sub_DrawLine(wGRP, pRecCount - 120, 360, pRecCount + 9660, 360)
            ' These are drawing units per data unit. With gMax2th 60, g_SngX1 = 5800/60 ≈ 96.67
            ' per degree, and g_SngY1 = 2690/100 = 26.9 per intensity unit.
            g_SngX1 = g_SngXR / (wcSngXR - wcSngXL)
            g_SngY1 = g_SngYB / (wcSngYT - wcSngYB)
            sngWL = g_SngXL
            sngTOC = g_SngYT + g_SngYB
            ' Eight Fnc_QBColor codes, indexed by cno - 1 in the peak loop, so each cno there must
            ' lie in 1..8.
            sgTOC(0) = 9
            sgTOC(1) = 10
            sgTOC(2) = 12
            sgTOC(3) = 13
            sgTOC(4) = 1
            sgTOC(5) = 2
            sgTOC(6) = 4
            sgTOC(7) = 5

            ' The axis titles are offset from the plot corners by multiples of cUnit (100).
            cCoord.X = g_SngXL - cUnit * 4.5
            cCoord.Y = g_SngYT - cUnit * 3.5
            aSQL = "Intensity"

            Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)

            cCoord.X = g_SngXL + g_SngXR * 0.45
            cCoord.Y = g_SngYT + g_SngYB + cUnit * 4
            aSQL = "2 Theta"
            Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
            cTrack = 4
            ' wcSngYT was set to 100 above, so this branch applies: a step of 25 gives ticks at 0,
            ' 25, 50, 75 and 100.
            If wcSngYT = 100 Then
                sgX = wcSngYT / cTrack
            Else
                dMin = wcSngYB
                dMax = wcSngYT
                sub_ChtMrk(cErr, dMin, dMax, sgX, cTrack)
                If cErr > 0 Then
                    Exit Sub
                End If
            End If
            ' Each tick runs 150 units left of the axis, with its label shifted further left by
            ' its length. For cKount 2: y = 3490 - 26.9*50 = 2145, and label "50" starts 400 left
            ' of the axis.
            For cKount = 0 To cTrack
                If wcSngYT - wcSngYB < cKount * sgX Then Exit For
                sgXr3Mod1 = sngTOC - g_SngY1 * cKount * sgX
                sgXr2Mod1 = sngWL - cUnit * 1.5
                Sub_DrawLine(wGRP, sngWL, sgXr3Mod1, sgXr2Mod1, sgXr3Mod1)

                sgXr2 = wcSngYB + cKount * sgX
                cCoord.X = sngWL - cUnit * (Len(CStr(sgXr2)) + 2)
                cCoord.Y = sgXr3Mod1 - cUnit

                aSQL = sgXr2
                Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
            Next cKount

            '''*****Now put in the X-axis Markers and find out the value of g_SngXL (2 theta increments)
            cTrack = 6
            dMin = wcSngXL
            dMax = wcSngXR
            sub_ChtMrk(cErr, dMin, dMax, sgX, cTrack)
            If cErr > 0 Then
                Exit Sub
            End If
            For cKount = 0 To cTrack
                If wcSngXR - wcSngXL < cKount * sgX Then Exit For
                sgXr2Mod1 = sngWL + g_SngX1 * cKount * sgX
                ' X is 0 throughout, so ticks hang 150 units below the baseline sngTOC.
                sgXr3Mod1 = sngTOC + X + cUnit * 1.5
                Sub_DrawLine(wGRP, sgXr2Mod1, sngTOC + X, sgXr2Mod1, sgXr3Mod1)
                sgXr2 = wcSngXL + cKount * sgX
                ' Moving left by (length - 0.5) * 100 roughly centres each label under its tick.
                cCoord.X = sgXr2Mod1 - cUnit * (Len(CStr(sgXr2)) - 0.5)
                cCoord.Y = sgXr3Mod1
                aSQL = sgXr2
                Sub_DrawString(wGRP, aSQL, cCoord.X, cCoord.Y)
            Next cKount

            ' The peaks are drawn with a doubled pen width, restored after the loop.
            pPen.Width = 2 * pWDPerDT
            sgXr2 = 0
            For hKount = 1 To iKount
                ' Peaks outside the X range or below wcSngYB are skipped. Lines that would rise
                ' above the plot top are clipped to g_SngYT. For example, tth 30 and Its 50 with
                ' gMax2th 60 plot at g_SngXL + 2900, from y 3490 up to 2145.
                If gCInfo(hKount).tth >= wcSngXL And gCInfo(hKount).tth <= wcSngXR And gCInfo(hKount).Its >= wcSngYB Then
                    sgXr3Mod1 = sngTOC - (gCInfo(hKount).Its - wcSngYB) * g_SngY1
                    sgXr2Mod1 = sngWL + (gCInfo(hKount).tth - wcSngXL) * g_SngX1
                    If sgXr3Mod1 < g_SngYT Then sgXr3Mod1 = g_SngYT
                    ' When w_CLin > 0, entry w_CLin is drawn in orange and all others in the first
                    ' palette colour. sgXr2 keeps the X of the orange line, so later peaks landing
                    ' on exactly that X are not drawn over it. Otherwise each peak takes the
                    ' colour of its cno.
                    If w_CLin > 0 Then
                        If sgXr2 <> sgXr2Mod1 Then
                            If hKount = w_CLin Then
                                sgXr2 = sgXr2Mod1
                                pPen.Color = Color.FromArgb(255, 127, 0)
                                Sub_DrawLine(wGRP, sgXr2Mod1, sngTOC, sgXr2Mod1, sgXr3Mod1)
                            Else
                                pPen.Color = Fnc_QBColor(sgTOC(0))
                                Sub_DrawLine(wGRP, sgXr2Mod1, sngTOC, sgXr2Mod1, sgXr3Mod1)
                            End If
                        End If
                    Else
                        pPen.Color = Fnc_QBColor(sgTOC(gCInfo(hKount).cno - 1))
                        Sub_DrawLine(wGRP, sgXr2Mod1, sngTOC, sgXr2Mod1, sgXr3Mod1)
                    End If
                End If
            Next hKount
            pPen.Width = 1 * pWDPerDT

            ' The axes are drawn last in colour 0, over the peaks. The Y axis extends 150 above
            ' the plot, and the X axis extends sgXr1 (200) past the right edge.
            pPen.Color = Fnc_QBColor(0)
            Sub_DrawLine(wGRP, g_SngXL, g_SngYT + g_SngYB + X, g_SngXL, g_SngYT - cUnit * 1.5)
            Sub_DrawLine(wGRP, g_SngXL, g_SngYT + g_SngYB + X, g_SngXL + g_SngXR + sgXr1, g_SngYT + g_SngYB + X)

        Catch ex As Exception
            ' Any failure stops the remaining drawing and reports through Err in a message box.
            MsgBox(Err.Number & ":" & Err.Description, vbExclamation, "ChartSPrn / Printer")
        End Try
    End Sub

    ''' <summary>
    ''' Each corner is converted in stages: divide by pTWPerPXX/pTWPerPXY, scale by pRatio, add the
    ''' margin. Point holds integers, so each stage rounds. For example, 1440 / 15 = 96, then 96*2 +
    ''' 50 = 242. Filling uses pBrush, and the outline uses a temporary pen at pPen's colour and
    ''' scaled width.
    ''' </summary>
    Sub Sub_DrawRectangle(wGRP As Graphics,
                              wSX As Single, wSY As Single,
                              wEX As Single, wEY As Single, wFill As Boolean)
        ' Draws input filled rectangle.
        Dim aRectangle(1) As Point
        Dim wPen As Pen

        wPen = New Pen(pPen.Color, pPen.Width * pRatio)
        aRectangle(0).X = wSX / pTWPerPXX
        aRectangle(0).Y = wSY / pTWPerPXY
        aRectangle(1).X = wEX / pTWPerPXX
        aRectangle(1).Y = wEY / pTWPerPXY

        aRectangle(0).X = aRectangle(0).X * pRatio + pMRGLeft
        aRectangle(0).Y = aRectangle(0).Y * pRatio + pMRGTop
        aRectangle(1).X = aRectangle(1).X * pRatio + pMRGLeft
        aRectangle(1).Y = aRectangle(1).Y * pRatio + pMRGTop

        If wFill = True Then
            wGRP.FillRectangle(pBrush, aRectangle(0).X, aRectangle(0).Y,
                              aRectangle(1).X - aRectangle(0).X, aRectangle(1).Y - aRectangle(0).Y)
        Else
            wGRP.DrawRectangle(wPen, aRectangle(0).X, aRectangle(0).Y,
                              aRectangle(1).X - aRectangle(0).X, aRectangle(1).Y - aRectangle(0).Y)
        End If
        wPen.Dispose()

    End Sub

    ''' <summary>
    ''' This is the outline-only overload, using the same coordinate conversion and temporary pen as
    ''' the version above.
    ''' </summary>
    Sub Sub_DrawRectangle(wGRP As Graphics, wSX As Single, wSY As Single, wEX As Single, wEY As Single)
        ' Draws non-filled rectangle.
        Dim aRectangle(1) As Point
        Dim wPen As Pen

        wPen = New Pen(pPen.Color, pPen.Width * pRatio)
        aRectangle(0).X = wSX / pTWPerPXX
        aRectangle(0).Y = wSY / pTWPerPXY
        aRectangle(1).X = wEX / pTWPerPXX
        aRectangle(1).Y = wEY / pTWPerPXY

        aRectangle(0).X = aRectangle(0).X * pRatio + pMRGLeft
        aRectangle(0).Y = aRectangle(0).Y * pRatio + pMRGTop
        aRectangle(1).X = aRectangle(1).X * pRatio + pMRGLeft
        aRectangle(1).Y = aRectangle(1).Y * pRatio + pMRGTop

        wGRP.DrawRectangle(wPen, aRectangle(0).X, aRectangle(0).Y,
                              aRectangle(1).X - aRectangle(0).X, aRectangle(1).Y - aRectangle(0).Y)
        wPen.Dispose()
    End Sub

    ''' <summary>
    ''' A new pen is built from pPen on every call, so callers set pPen.Color or pPen.Width first,
    ''' as subChartSPrn does before each peak line.
    ''' </summary>
    Sub Sub_DrawLine(wGRP As Graphics, wSX As Single, wSY As Single, wEX As Single, wEY As Single)
        ' Draws line from (x1,y1) to (x2,y2).
        Dim aLine(1) As Point
        Dim wPen As Pen

        wPen = New Pen(pPen.Color, pPen.Width * pRatio)
        aLine(0).X = wSX / pTWPerPXX
        aLine(0).Y = wSY / pTWPerPXY
        aLine(1).X = wEX / pTWPerPXX
        aLine(1).Y = wEY / pTWPerPXY

        aLine(0).X = aLine(0).X * pRatio + pMRGLeft
        aLine(0).Y = aLine(0).Y * pRatio + pMRGTop
        aLine(1).X = aLine(1).X * pRatio + pMRGLeft
        aLine(1).Y = aLine(1).Y * pRatio + pMRGTop

        wGRP.DrawLine(wPen, aLine(0).X, aLine(0).Y,
                              aLine(1).X, aLine(1).Y)
        wPen.Dispose()
    End Sub

    ''' <summary>
    ''' Only pFont's name and a size scaled by pRatio are copied, so style is not carried over.
    ''' Single coordinates passed by callers are converted to Integer on entry.
    ''' </summary>
    Sub Sub_DrawString(wGRP As Graphics, wString As String, wX As Integer, wY As Integer)
        ' Draws String; (x,y) is the upper left corner of the string.
        Dim wFont As Font
        Dim wPoint As Point

        wFont = New Font(pFont.Name, pFont.Size * pRatio)

        wPoint.X = wX
        wPoint.Y = wY
        wPoint.X = wPoint.X / pTWPerPXX
        wPoint.Y = wPoint.Y / pTWPerPXY
        wPoint.X = wPoint.X * pRatio + pMRGLeft
        wPoint.Y = wPoint.Y * pRatio + pMRGTop

        wGRP.DrawString(wString, wFont, pBrush,
                            wPoint.X, wPoint.Y)
        wFont.Dispose()
    End Sub

    ''' <summary>
    ''' The radius is converted with the X divisor only, so the circle stays round whatever
    ''' pTWPerPXY is.
    ''' </summary>
    Sub Sub_DrawCircle(wGRP As Graphics, wSX As Integer, wSY As Integer, wRadius As Integer)
        ' Draws circle with center at (wSX, wSY) with radius wRadius.
        Dim wCenter As Point
        Dim wPen As Pen
        Dim pCRadius As Integer

        wPen = New Pen(pPen.Color, pPen.Width * pRatio)
        wCenter.X = wSX
        wCenter.Y = wSY

        wCenter.X = wCenter.X / pTWPerPXX
        wCenter.Y = wCenter.Y / pTWPerPXY

        pCRadius = wRadius / pTWPerPXX

        wCenter.X = wCenter.X * pRatio + pMRGLeft
        wCenter.Y = wCenter.Y * pRatio + pMRGTop
        pCRadius = pCRadius * pRatio

        wGRP.DrawEllipse(wPen, wCenter.X - pCRadius,
            wCenter.Y - pCRadius, 2 * pCRadius, 2 * pCRadius)
        wPen.Dispose()
    End Sub

    ''' <summary>
    ''' The position is converted like the other helpers, but the image is drawn at its own size
    ''' without pRatio scaling.
    ''' </summary>
    Sub Sub_DrawImage(wGRP As Graphics, wImage As Image, wX As Integer, wY As Integer)
        ' Draws picture at (x,y).
        Dim wPoint As Point

        wPoint.X = wX
        wPoint.Y = wY
        wPoint.X = wPoint.X / pTWPerPXX
        wPoint.Y = wPoint.Y / pTWPerPXY
        wPoint.X = wPoint.X * pRatio + pMRGLeft
        wPoint.Y = wPoint.Y * pRatio + pMRGTop

        wGRP.DrawImage(wImage, wPoint.X, wPoint.Y)
    End Sub

End Module
