' Reads the spacing rows of the current product from Tbl_Spacings and turns each one into a
' display record in the shared DInfo array, then draws those records on a picture box or draws a
' header line for printing. CardPatternMake must run first: it fills DInfo and DInfoNo and returns
' the record count, which callers pass to CardPatternSetPic as Patns. CardPatternSetPic lays out
' each record in fixed columns measured in a character unit, and it calls DInfoWrite for the h, k
' and l indices. subCardPatternPrint draws the column titles and leaves the shared pFont set to an
' 8-point Times New Roman font.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.DateAndTime
Partial Module Module1

    ''' <summary>
    ''' Returns the number of DInfo records built, and 0 when the product has no rows. A runtime
    ''' error jumps to ErrorHand and returns the count reached so far. Dsp2th picks what goes in the
    ''' second column: 1 and 2 convert d using half of cwvl, 3 uses CardQCnv, and any other value
    ''' repeats the d text.
    ''' </summary>
    Public Function CardPatternMake(ByRef Dsp2th As Short, ByRef cwvl As Single) As Short
        Dim tmpCmd As OdbcCommand
        Dim tmpRS As OdbcDataReader
        Dim pDED As String
        Dim pfK As Single
        Dim pD As String
        Dim pH As String
        Dim pK As String
        Dim pL As String
        Dim pIED As String
        Dim pi As String
        Dim tmpP As Short
        Dim ji As Short
        Dim pHKLED As String
        Dim Its1 As Short
        Dim pSpc As Short
        Dim ICNT As Short
        Dim pIts1 As String
        Dim pIts2 As String
        Dim ii As Single
        Dim pDth2 As String

        Dim pDsp As String = ""
        Dim pIts0 As String = ""
        pDth2 = ""
        tmpCmd = New OdbcCommand
        tmpRS = Nothing
        tmpCmd.Connection = dCon
        On Error GoTo ErrorHand

        CardPatternMake = 0
        ICNT = 0
        pIts2 = ""
        pIts1 = " "
        tmpP = 0
        ji = 0
        Its1 = 1

        ' Rows come in descending d, so the early exits below end the list at the first row that
        ' fails, and duplicate d values sit next to each other for the check further down.
        tmpCmd.CommandText = "SELECT * FROM Tbl_Spacings WHERE ProductID = ? ORDER BY D DESC"
        ' A Nothing product ID is sent as an empty string.
        tmpCmd.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        tmpRS = tmpCmd.ExecuteReader

        ' With no rows, DInfo and DInfoNo are left as they were.
        If tmpRS.HasRows = False Then
            tmpRS.Close()
            Exit Function
        End If

        Do While tmpRS.Read
            pD = Trim(IIf(IsDBNull(tmpRS.Item("D")) = True, "", tmpRS.Item("D")))
            pi = Trim(IIf(IsDBNull(tmpRS.Item("i")) = True, "", tmpRS.Item("i")))
            pH = Trim(IIf(IsDBNull(tmpRS.Item("h")) = True, "", tmpRS.Item("h")))
            pK = Trim(IIf(IsDBNull(tmpRS.Item("k")) = True, "", tmpRS.Item("k")))
            pL = Trim(IIf(IsDBNull(tmpRS.Item("L")) = True, "", tmpRS.Item("L")))
            pDED = Trim(IIf(IsDBNull(tmpRS.Item("DED")) = True, "", tmpRS.Item("DED")))
            pIED = Trim(IIf(IsDBNull(tmpRS.Item("IED")) = True, "", tmpRS.Item("IED")))
            pHKLED = Trim(IIf(IsDBNull(tmpRS.Item("HKLED")) = True, "", tmpRS.Item("HKLED")))

            pfK = Val(pD)

            ' Its1 only grows, so the number of decimals never drops further down the list. If it
            ' goes above 5, no case matches and pIts0 keeps the previous row's text.
            Its1 = IIf(CardNdec(pfK) > Its1, CardNdec(pfK), Its1)

            Select Case Its1
                Case 1
                    pIts0 = Format(pfK, "#0.0")
                Case 2
                    pIts0 = Format(pfK, "#0.00")
                Case 3
                    pIts0 = Format(pfK, "#0.000")
                Case 4
                    pIts0 = Format(pfK, "#0.0000")
                Case 5
                    pIts0 = Format(pfK, "#0.00000")
            End Select

            ' Except for "E", which only adds brackets, the text is reformatted to a fixed
            ' 00.00000 and may get a marker. For example, d = 3.5 gives "3.5", then "03.50000",
            ' and after the next step " 3.50000".
            Select Case pDED
                Case "E"
                    pIts0 = "[" & pIts0 & "]"
                Case "$"
                    pIts0 = Format(Val(pIts0), "00.00000") & "*"
                Case "1"
                    pIts0 = Format(Val(pIts0), "00.00000") & "*"
                Case "2"
                    pIts0 = Format(Val(pIts0), "00.00000") & "+"
                Case Else
                    pIts0 = Format(Val(pIts0), "00.00000")
            End Select

            ' The leading zero is replaced by a blank so the text keeps the same width.
            If Left(pIts0, 1) = "0" Then
                pIts0 = " " & Mid(pIts0, 2, 9)
            End If

            ' For modes 1 and 2, a row whose d is below cwvl/2 ends the whole function. Because
            ' rows arrive in descending order, every later row would fail too. For example, cwvl
            ' 1.54 gives a limit of 0.77, so the first row with d = 0.7 stops the list.
            If Dsp2th = 1 Then
                If cwvl / 2 > pfK Then tmpRS.Close() : Exit Function
                Card2thCnv(pDth2, pfK, cwvl / 2)
            ElseIf Dsp2th = 2 Then
                If cwvl / 2 > pfK Then tmpRS.Close() : Exit Function
                Card2thCnv(pDth2, pfK, cwvl / 2)
                ' CSng raises an error on non-numeric text, which ends the function through
                ' ErrorHand.
                ii = CSng(pDth2) / 2
                CardSCnv(pDth2, ii)
            ElseIf Dsp2th = 3 Then
                CardQCnv(pDth2, pfK)
            Else
                pDth2 = pIts0
            End If

            If Left(pDth2, 1) = "0" Then
                pDth2 = " " & Mid(pDth2, 2, 9)
            End If

            If Len(pi) > 3 Then
                pIts2 = Trim(pi)
            Else
                pIts2 = Trim(Left(pi, 3))
            End If

            ' Adds a prefix or suffix marker to the intensity text. For "U", only the first U row
            ' always gets "u". A later U row whose intensity equals the previous row's (pIts1
            ' still holds it here) is reduced to " u".
            Select Case pIED
                Case " "
                    pIts2 = pIts2 & " "
                Case "L"
                    pIts2 = "<" & pIts2 & " "
                Case "G"
                    pIts2 = ">" & pIts2 & " "
                Case "B"
                    pIts2 = pIts2 & "b"
                Case "N"
                    pIts2 = pIts2 & "n"
                Case "X"
                    pIts2 = pIts2 & "x"
                Case "1"
                    pIts2 = pIts2 & "*"
                Case "2"
                    pIts2 = pIts2 & "+"
                Case "*"
                    pIts2 = pIts2 & " "
                Case "U"
                    If ICNT = 0 Then
                        pIts2 = pIts2 & "u"
                        ICNT = 1
                    Else
                        If pIts2 = pIts1 Then
                            pIts2 = " u"
                        Else
                            pIts2 = pIts2 & "u"
                        End If
                    End If
                Case Else
                    pIts2 = pIts2 & " "
            End Select

            ' pIts1 is updated only after the "U" comparison, so during that comparison it holds
            ' the previous row's intensity.
            If Len(pi) > 3 Then
                pIts1 = Trim(pi)
            Else
                pIts1 = Trim(Left(pi, 3))
            End If

            ' "E" sets the flag that draws brackets around the indices, and "L" blanks the l
            ' index.
            Select Case pHKLED
                Case "E"
                    ji = 1
                Case "N"
                    pL = pL & "n"
                Case "C"
                    pL = pL & "c"
                Case "*"
                    pL = pL & "*"
                Case "L"
                    pL = ""
            End Select

            ' DInfo grows by one for each row, and its element 0 is never filled.
            CardPatternMake = CardPatternMake + 1
            ReDim Preserve DInfo(CardPatternMake)
            DInfoNo = CardPatternMake
            ' Val stops at marker characters, so " 3.50000*" and "[3.5]" compare as numbers. When
            ' the d value matches the last stored d, the row keeps only its indices, which lists
            ' several hkl under one line.
            If Val(Replace(pDsp, "[", "")) = Val(Replace(pIts0, "[", "")) Then
                DInfo(CardPatternMake).dsp = ("")
                DInfo(CardPatternMake).dth = ("")
                DInfo(CardPatternMake).Its = ("")
            Else
                pDsp = pIts0
                DInfo(CardPatternMake).dsp = (pIts0)
                DInfo(CardPatternMake).dth = (pDth2)
                ' Right-justifies the intensity to five characters, for example "100 " becomes "
                ' 100 ". Text longer than five gives a negative count and raises an error.
                pSpc = 5 - Len(pIts2)
                DInfo(CardPatternMake).Its = (New String(CChar(" "), CInt(pSpc)) & pIts2)
                ' Drops a leading < or > so that tmpP tracks the largest numeric intensity.
                If Left(Trim(New String(DInfo(CardPatternMake).Its)), 1) <> "<" And Left(Trim(New String(DInfo(CardPatternMake).Its)), 1) <> ">" Then
                    pIts0 = Trim(New String(DInfo(CardPatternMake).Its))
                Else
                    pIts0 = Mid(Trim(New String(DInfo(CardPatternMake).Its)), 2)
                End If
                tmpP = IIf(tmpP < Val(pIts0), Val(pIts0), tmpP)
            End If
            ' Blank indices become padding: three spaces for h and k, four for l.
            DInfo(CardPatternMake).H_1 = (IIf(pH = "", "   ", pH))
            DInfo(CardPatternMake).K_1 = (IIf(pK = "", "   ", pK))
            DInfo(CardPatternMake).L_1 = (IIf(pL = "", "    ", pL))
            DInfo(CardPatternMake).Flg = (IIf(ji <> 0, 1, 0))
            ji = 0
        Loop

        tmpRS.Close()

        ' Rescales the intensities so the largest becomes 100, unless it already is 100. For
        ' example, with tmpP = 250, " 125 " becomes "  50 ". Rescaled text loses its < > prefix
        ' and suffix markers. A "<1" entry is kept as it is when tmpP is 100 or more. If tmpP is
        ' 0, CShort fails and the function ends through ErrorHand.
        If tmpP <> 100 Then
            For ICNT = 1 To CardPatternMake
                If Trim(New String(DInfo(ICNT).Its)) <> "" Then
                    If Trim(New String(DInfo(ICNT).Its)) = "<1" And tmpP >= 100 Then
                    Else
                        If Left(Trim(New String(DInfo(ICNT).Its)), 1) <> "<" And Left(Trim(New String(DInfo(ICNT).Its)), 1) <> ">" Then
                            pIts0 = Trim(New String(DInfo(ICNT).Its))
                        Else
                            pIts0 = Mid(Trim(New String(DInfo(ICNT).Its)), 2)
                        End If
                        pIts0 = CStr(CShort(Val(pIts0) / tmpP * 100)) & " "
                        ' A value that rounds to zero is shown as "<1".
                        If Trim(pIts0) = "0" Then
                            pIts0 = "<1 "
                        End If
                        pSpc = 5 - Len(pIts0)
                        DInfo(ICNT).Its = (New String(CChar(" "), CInt(pSpc)) & pIts0)
                    End If
                End If
            Next ICNT
        End If
ErrorHand:
    End Function

    ''' <summary>
    ''' Draws Patns records from DInfo starting at cy, with record w_CLin in orange. On return, cy
    ''' holds the y position of the last record drawn.
    ''' </summary>
    Public Sub CardPatternSetPic(ByVal wPic As PictureBox, ByRef Patns As Short, ByRef w_CLin As Short, ByRef cy As Integer)
        Dim wGRP As Graphics
        Dim ctw As Integer
        Dim i As Integer
        Dim CStartX As Integer
        Dim pDTH3 As String = ""
        Dim ICNT As Short
        Dim pIts0 As String
        Dim ICNTX As Short
        Dim ICNTX1 As Integer
        Dim szDsp2 As SizeF
        Dim pDsp As String = ""
        Dim color_ As Color
        Dim pOrg As Point
        pIts0 = ""

        wGRP = Fnc_AutoRedraw(wPic)
        wGRP.Clear(wPic.BackColor)
        szDsp2 = wGRP.MeasureString("1", pFont)
        ICNTX1 = Fnc_AdjustStringWidth(wGRP, "8", pFont)
        ' ctw is the column unit for every x position below: d at 0 to 1 unit, the second column
        ' at 9, intensity at 15, and indices from 20.
        ctw = (szDsp2.Width - ICNTX1) * pTWPerPXX

        ICNTX = 0
        pIts0 = ""
        pOrg.Y = cy
        For ICNT = 1 To Patns
            CStartX = 0
            ' The brush colour is saved here and restored at the end of each record.
            color_ = pBrush.Color
            If (ICNT = w_CLin) Then
                pBrush.Color = Color.Orange
            Else
                pBrush.Color = Color.Black
            End If
            ' Text that starts with a blank or a bracket is placed one full unit in, and other
            ' text half a unit in.
            If Left(New String(DInfo(ICNT).dsp), 1) = " " Or Left(New String(DInfo(ICNT).dsp), 1) = "[" Then
                CStartX = CStartX + ctw
            Else
                CStartX = CStartX + ctw / 2
            End If

            pOrg.X = CStartX
            ' When dsp equals the last drawn d, ICNTX stays 0 and the d, second-column and
            ' intensity texts are skipped, so blanked duplicate rows show only their indices.
            If New String(DInfo(ICNT).dsp) = pIts0 Then
                ICNTX = 0
            Else
                ICNTX = 1
                pIts0 = FixSTR(New String(DInfo(ICNT).dsp), 9)
                pDsp = New String(DInfo(ICNT).dsp)
                Sub_DrawString(wGRP, pDsp, pOrg.X, pOrg.Y)
            End If

            ' The second column is drawn only when pLblDsp is set. A leading blank is cut off and
            ' replaced by a one-unit shift.
            If pLblDsp <> "" Then
                If Left(New String(DInfo(ICNT).dth), 1) = " " Then
                    pDTH3 = Mid(New String(DInfo(ICNT).dth), 2, 8)
                Else
                    pDTH3 = New String(DInfo(ICNT).dth)
                End If

                pDTH3 = FixSTR(pDTH3, 9)

                CStartX = ctw * 9
                If Left(New String(DInfo(ICNT).dth), 1) = " " Then
                    CStartX = CStartX + ctw
                End If
                If Left(New String(DInfo(ICNT).dth), 1) = "[" Then
                    CStartX = CStartX + ctw
                End If

                pOrg.X = CStartX
                If ICNTX = 1 Then
                    pDsp = pDTH3
                    Sub_DrawString(wGRP, pDsp, pOrg.X, pOrg.Y)
                End If
            End If

            szDsp2 = wGRP.MeasureString("1", pFont)
            ICNTX1 = Fnc_AdjustStringWidth(wGRP, "1", pFont)

            ' Each leading blank in the five-character intensity moves it one unit right, which
            ' right-aligns the trimmed text. For example, "  50 " starts at 17 units.
            CStartX = ctw * 15
            For i = 1 To 5
                If Mid(New String(DInfo(ICNT).Its), i, 1) <> " " Then
                    Exit For
                End If
                CStartX = CStartX + ctw
            Next i
            pOrg.X = CStartX
            If ICNTX = 1 Then
                pDsp = Trim(New String(DInfo(ICNT).Its))
                Sub_DrawString(wGRP, pDsp, pOrg.X, pOrg.Y)
            End If

            ' The opening bracket sits at 20 units when Flg is set, and the indices start one unit
            ' after it. The closing bracket is placed at a fixed 27 units plus 130, whatever the
            ' widths of the indices.
            CStartX = ctw * 20
            i = CStartX
            pOrg.X = CStartX + ctw * 5
            If DInfo(ICNT).Flg <> 0 Then
                pOrg.X = CStartX
                pDsp = "["
                Sub_DrawString(wGRP, pDsp, pOrg.X, pOrg.Y)
            End If
            CStartX = CStartX + ctw
            cy = pOrg.Y
            DInfoWrite(wGRP, DInfo(ICNT).H_1, CStartX, cy, ctw)
            CStartX = CStartX + ctw / 2
            DInfoWrite(wGRP, DInfo(ICNT).K_1, CStartX, cy, ctw)
            CStartX = CStartX + ctw / 2
            DInfoWrite(wGRP, DInfo(ICNT).L_1, CStartX, cy, ctw)
            pOrg.X = i + ctw * 7 + 130
            If DInfo(ICNT).Flg <> 0 Then
                pDsp = "]"
                Sub_DrawString(wGRP, pDsp, pOrg.X, pOrg.Y)
            Else

                pDsp = ""
                Sub_DrawString(wGRP, pDsp, pOrg.X, pOrg.Y)
            End If

            ' Moves down one line height of "1", scaled by pTWPerPXY.
            pOrg.Y = pOrg.Y + (szDsp2.Height - 0) * pTWPerPXY

            pBrush.Color = color_
        Next
    End Sub

    ''' <summary>
    ''' Each index takes exactly two units and cx is advanced by them. A short value gets its blank
    ''' unit before it, so single digits line up on the right. A leading minus is not drawn; a line
    ''' one unit wide is drawn at the text origin instead.
    ''' </summary>
    Public Sub DInfoWrite(ByVal wGRP As Graphics, ByRef dstr As String, ByRef cx As Integer, ByRef cy As Integer, ByRef cw As Integer)
        Dim pCrdVL As String = ""
        Dim pOrg As Point

        If Left(Trim(dstr), 1) = "-" Then
            If Len(Trim(dstr)) <= 2 Then cx = cx + cw
            pOrg.X = cx
            pOrg.Y = cy
            pCrdVL = Mid(dstr, 2)
            Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)
            Sub_DrawLine(wGRP, pOrg.X, pOrg.Y, pOrg.X + cw, pOrg.Y)
            cx = cx + cw
            If Len(Trim(dstr)) > 2 Then cx = cx + cw
        Else
            If Len(Trim(dstr)) <= 1 Then cx = cx + cw
            pOrg.X = cx
            pOrg.Y = cy
            pCrdVL = dstr
            Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)
            cx = cx + cw
            If Len(Trim(dstr)) > 1 Then cx = cx + cw
        End If

    End Sub

    ''' <summary>
    ''' Header positions are fixed offsets from wStartCx. pFont is replaced with an 8-point Times
    ''' New Roman font and stays that way after the call.
    ''' </summary>
    Public Sub subCardPatternPrint(ByVal wGRP As Graphics, ByRef wDsp2th As Short, ByRef wStartCx As Integer, ByVal cy As Integer)

        Dim pCrdVL As String
        Dim pOrg As Point

        pCrdVL = ""

        pOrg.X = wStartCx + 150
        pOrg.Y = cy
        pFont = New Font("Times New Roman", 8)
        pCrdVL = "dÅ"
        Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)

        pOrg.X = wStartCx + 885
        Select Case wDsp2th
            Case 1
                ' The Symbol font is used only for this title, then disposed, and the text font is
                ' restored.
                Dim pTxtFont As Font = pFont
                pFont = New Font("Symbol", 8)
                pCrdVL = "2q"
                Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)
                pFont.Dispose()
                pFont = pTxtFont
            Case 2
                pCrdVL = "SS"
                Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)
            Case 3
                pCrdVL = "Q"
                Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)
            Case Else
                pCrdVL = ""
                Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)
        End Select

        pOrg.X = wStartCx + 1505 + 70
        pCrdVL = "Int"
        Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)

        pOrg.X = wStartCx + 2000 + 80
        pCrdVL = "h"
        Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)

        pOrg.X = wStartCx + 2225 + 90
        pCrdVL = "k"
        Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)

        pOrg.X = wStartCx + 2450 + 100
        pCrdVL = "l"
        Sub_DrawString(wGRP, pCrdVL, pOrg.X, pOrg.Y)
    End Sub
End Module
