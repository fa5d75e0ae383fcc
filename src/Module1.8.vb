' Prints the rows of DInfo as a card pattern list, flowing down up to three column blocks per page
' and resuming from pCurrentRow on the next page. Each block starts with a header drawn by
' subCardPatternPrint, and then one text line per row. A row's name, second name and Its values
' are printed only when its dsp differs from the previous row's, while H_1, K_1 and L_1 are always
' printed. pPageCNT and pCurrentRow are shared with the caller and carry the position between
' print events.
Partial Module Module1

#Region "CardPatternPrint"
    ''' <summary>
    ''' Patns is the last DInfo index printed. w_ph is the Y where the first blocks of a page begin.
    ''' </summary>
    Public Sub CardPatternPrint(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef Dsp2th As Short, ByRef Patns As Short _
                              , ByRef w_ph As Short)
        Dim bFrItem As Short
        Dim g As Graphics
        Dim pDspPosx As Integer
        Dim pDthPosx As Integer
        Dim k As Short
        Dim mTEXT2Pixel As Integer, pBlkY As Short, pBlkX As Short
        Dim szString As SizeF
        Dim Pos As Point
        Dim Y_Pos As Integer, X_pos As Integer, X_pos1 As Integer
        Dim iTROW As Short
        Dim iCR As Short

        Dim iTmp1 As Integer

        Dim sGNmre As String = "" '-- Gene Name for Print
        Dim sDth As String = ""
        Dim strTmp As String = ""

        g = e.Graphics

        ' pcFooter is the Y limit. A row that would start below it opens the next block.
        pBlkY = pcFooter
        pPen.Width = 1 * pWDPerDT

        '****************** Drawing Table lines *********************
        If pPageCNT = 1 Then
            Pos.Y = 420
            X_pos1 = pMargin + 7170
            subCardPatternPrint(g, Dsp2th, X_pos1, Pos.Y)
        End If

        sGNmre = ""
        bFrItem = 0

        iCR = 0
        szString = g.MeasureString("1", pFont)

        ' pDspPosx is the horizontal step for every column offset. With a step of 100, the second
        ' name goes at +800, Its at +1500, the bracket at +2000 and the closing bracket at +2900
        ' from the block's left edge.
        iTmp1 = Fnc_AdjustStringWidth(g, "8", pFont)

        pDspPosx = (szString.Width - iTmp1) * pTWPerPXX
        mTEXT2Pixel = szString.Height * pTWPerPXY * 1

        Pos.Y = 600
        For iTROW = pCurrentRow To Patns
            Y_Pos = Pos.Y

            If Y_Pos > pBlkY Then
                ' iCR counts the blocks opened in this call. Mod 3 picks the left, middle or right
                ' column.
                pBlkX = iCR Mod 3

                If iCR < 3 Then
                    Pos.Y = w_ph + (mTEXT2Pixel * 2)

                Else
                    ' The fourth block would wrap back to the left column, so the page ends here.
                    ' The current row is saved so the next event starts with it.
                    If pBlkX = 0 Then
                        e.HasMorePages = True
                        pPageCNT += 1
                        pCurrentRow = iTROW
                        Exit Sub

                    Else
                        Pos.Y = 720
                    End If
                End If

                Select Case pBlkX
                    Case 0
                        X_pos1 = pMargin + 340
                    Case 1
                        X_pos1 = pMargin + 3755
                    Case 2
                        X_pos1 = pMargin + 7170
                End Select

                subCardPatternPrint(g, Dsp2th, X_pos1, Pos.Y)
                Pos.Y = Pos.Y + (mTEXT2Pixel * 2)
                Y_Pos = Pos.Y
                iCR += 1
            Else
                Select Case True
                    ' Before any block is open, a row below w_ph opens the left block at w_ph
                    ' first.
                    Case iCR < 1 And Y_Pos > w_ph
                        Pos.Y = w_ph + (mTEXT2Pixel * 2)
                        X_pos1 = pMargin + 340
                        subCardPatternPrint(g, Dsp2th, X_pos1, Pos.Y)
                        Pos.Y = Pos.Y + (mTEXT2Pixel * 2)
                        Y_Pos = Pos.Y
                        iCR += 1
                End Select
            End If

            ' A dsp that starts with a space or "[" is shifted a full step; any other dsp is
            ' shifted half a step.
            X_pos = X_pos1
            Select Case True
                Case (Left(DInfo(iTROW).dsp, 1) = " ")
                    X_pos = X_pos + pDspPosx
                Case (Left(DInfo(iTROW).dsp, 1) = "[")
                    X_pos = X_pos + pDspPosx
                Case Else
                    X_pos = X_pos + (pDspPosx / 2)
            End Select

            Pos.X = X_pos

            ' Repeated names leave bFrItem at 0, which suppresses dsp, dth and Its for that row.
            If DInfo(iTROW).dsp = sGNmre Then
                bFrItem = 0
            Else
                bFrItem = 1
                sGNmre = FixSTR(DInfo(iTROW).dsp, 9)

                strTmp = DInfo(iTROW).dsp
                Call Sub_DrawString(g, strTmp, Pos.X, Pos.Y)
            End If

            ' When Dsp2th is 0, the second-name column is skipped entirely.
            If Dsp2th = 0 Then GoTo skp2dth
            '***
            If Left(DInfo(iTROW).dth, 1) = " " Then
                sDth = Mid(DInfo(iTROW).dth, 2, 8)
            Else
                sDth = DInfo(iTROW).dth
            End If
            sDth = FixSTR(sDth, 9)
            X_pos = X_pos1 + (pDspPosx * 8)
            If Left(DInfo(iTROW).dth, 1) = " " Then
                X_pos = X_pos + pDspPosx
            End If
            If Left(DInfo(iTROW).dth, 1) = "[" Then
                X_pos = X_pos + pDspPosx
            End If
            Pos.X = X_pos

            If bFrItem = 1 Then
                strTmp = sDth

                Call Sub_DrawString(g, strTmp, Pos.X, Pos.Y)
            End If


skp2dth:
            '***
            X_pos = X_pos1 + (pDspPosx * 15)
            ' Its is indented one step per leading space, for up to five characters.
            For k = 1 To 5
                If Mid(DInfo(iTROW).Its, k, 1) <> " " Then Exit For
                X_pos = X_pos + pDspPosx
            Next
            Pos.X = X_pos

            If bFrItem = 1 Then
                strTmp = Trim(DInfo(iTROW).Its)
                Call Sub_DrawString(g, strTmp, Pos.X, Pos.Y)
            End If

            X_pos = X_pos1 + (pDspPosx * 20)
            pDthPosx = X_pos

            Pos.X = X_pos + (pDspPosx * 5)
            ' A nonzero Flg wraps the H, K and L values in brackets. Otherwise an empty string is
            ' drawn at the closing position.
            If DInfo(iTROW).Flg <> 0 Then
                Pos.X = X_pos
                strTmp = "["
                Call Sub_DrawString(g, strTmp, Pos.X, Pos.Y)
            End If
            X_pos = X_pos + pDspPosx
            Y_Pos = Pos.Y

            Call DInfoWrite(g, DInfo(iTROW).H_1, X_pos, Y_Pos, pDspPosx)

            ' Half a step separates the H, K and L values, each drawn by DInfoWrite from the
            ' shared X_pos.
            X_pos = X_pos + (pDspPosx / 2)

            Call DInfoWrite(g, DInfo(iTROW).K_1, X_pos, Y_Pos, pDspPosx)

            X_pos = X_pos + (pDspPosx / 2)

            Call DInfoWrite(g, DInfo(iTROW).L_1, X_pos, Y_Pos, pDspPosx)

            Pos.X = pDthPosx + (pDspPosx * 9)

            If DInfo(iTROW).Flg <> 0 Then
                strTmp = "]"
            Else
                strTmp = ""
            End If
            Call Sub_DrawString(g, strTmp, Pos.X, Pos.Y)

            ' Each row advances one text height. Headers advance two.
            Pos.Y = Pos.Y + mTEXT2Pixel
        Next

    End Sub
#End Region
End Module
