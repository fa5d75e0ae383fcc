' These routines read unit-cell and related parameter text for the current product (pPIDNum) over
' the shared ODBC connection aCn, and draw notation text onto a Graphics surface. Each Card*
' reader takes wFlg to choose the source: 0 reads Tbl_Cellpar (CardVolume uses two other tables
' instead), while 1 and 2 read different column sets of Tbl_Xtlpar. Results come back through
' ByRef strings that are cleared first, so a product with no row leaves them empty. aCn must be
' open and pPIDNum set before any reader is called. CardSGSet draws one string per character with
' pFont, placing overbars and lowered digits through Sub_DrawString and Sub_DrawLine.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math
Imports System.Drawing
Imports System.Data.Odbc

Partial Module Module1

    ''' <summary>
    ''' Draws wstr and then ystr from (cx, cy), one character at a time, so that minus signs become
    ''' overbars and some digits are lowered.
    ''' </summary>
    Public Sub CardSGSet(wGRP As Graphics, ByRef wstr As String, ByRef ystr As String, ByRef cx As Single, ByRef cy As Single)
        Dim pt1 As Point
        Dim c0 As Short, c1 As Short, c2 As Short, c3 As Short
        Dim c4 As Short, c5 As Short
        Dim c6 As Integer

        Dim aa As SizeF
        Dim ww As String

        ' A leading "*" starts the text 2400 units to the right. Because wstr is ByRef, the
        ' caller's string also loses the asterisk.
        If Left(wstr, 1) = "*" Then
            wstr = Mid(wstr, 2, Len(wstr))
            pt1.X = CSng(cx + 2400)
        Else
            pt1.X = CInt(cx)
        End If
        ' pt1 is a Point, so both coordinates are held as integers and cy is truncated here.
        pt1.Y = cy

        ' c5 records that the previous character was a minus. c4 records that the previous
        ' character was a digit drawn on the baseline that did not follow a minus, which means the
        ' next digit should be lowered.
        c4 = 0
        c5 = 0
        aa = wGRP.MeasureString("1", pFont)
        c1 = aa.Width
        c0 = aa.Height
15:     For c2 = 1 To Len(wstr)
            ww = Mid(wstr, c2, 1)
            ' The bar is drawn 5 units above cy and spans the width of "1" scaled by pTWPerPXX. X
            ' is not advanced, so the following digit is drawn under the bar, and c5 stops that
            ' digit from arming the lowering.
            If ww = "-" Then 'minus sign is special case
                c3 = pt1.X
                aa = wGRP.MeasureString("1", pFont)
                c1 = aa.Width
                Sub_DrawLine(wGRP, c3, cy - 5, c3 + (CShort(c1) * pTWPerPXX), cy - 5)
                pt1.X = CInt(c3)
                pt1.Y = cy
                c5 = 1
                c4 = 0
            Else
                If ww >= "0" And ww <= "9" Then
                    ' Trace for "21": '2' is drawn at cy and sets c4, then '1' is drawn at cy+30
                    ' and clears c4. Trace for "-21": the bar is drawn, '2' is drawn normally
                    ' without setting c4, then '1' is drawn normally and sets c4.
                    If c4 Then
                        pt1.Y = CSng(cy + 30)
                        ww = Mid(wstr, c2, 1)
                        Sub_DrawString(wGRP, ww, pt1.X, pt1.Y)
                        pt1.Y = cy
                        c4 = 0
                        c5 = 0
                    Else
                        ww = Mid(wstr, c2, 1)
                        Sub_DrawString(wGRP, ww, pt1.X, pt1.Y)
                        c4 = IIf(c5, 0, 1)
                        c5 = 0
                    End If
                    ' The pen advances by the measured glyph width minus the Fnc_AdjustStringWidth
                    ' value for "1", scaled by pTWPerPXX. For example, a width of 12, an
                    ' adjustment of 4 and a factor of 15 move X by 120.
                    aa = wGRP.MeasureString(ww, pFont)
                    c6 = Fnc_AdjustStringWidth(wGRP, "1", pFont)
                    pt1.X = CInt(pt1.X + ((aa.Width - c6) * pTWPerPXX))
                Else
                    ' Any non-digit character is drawn on the baseline and resets both flags, so
                    ' lowering only ever applies to the second of two consecutive digits.
                    ww = Mid(wstr, c2, 1)
                    Sub_DrawString(wGRP, ww, pt1.X, pt1.Y)
                    c4 = 0
                    c5 = 0
                    aa = wGRP.MeasureString(ww, pFont)
                    c6 = Fnc_AdjustStringWidth(wGRP, "1", pFont)
                    pt1.X = CInt(pt1.X + ((aa.Width - c6) * pTWPerPXX))
                End If
            End If
75:     Next c2
        ' ystr continues from where wstr ended and is drawn plainly, with no overbar or lowering
        ' rules.
        For c2 = 1 To Len(ystr)
            ww = Mid(ystr, c2, 1)
            Sub_DrawString(wGRP, ww, pt1.X, pt1.Y)
            aa = wGRP.MeasureString(ww, pFont)
            c6 = Fnc_AdjustStringWidth(wGRP, "1", pFont)
            pt1.X = CInt(pt1.X + ((aa.Width - c6) * pTWPerPXX))
        Next c2
    End Sub

    ''' <summary>
    ''' Fills Adat, Bdat and Cdat with the three cell lengths for the source chosen by wFlg. For
    ''' wFlg 0 or 1 it may also fill Ddat and Edat with length ratios, depending on pCSCode.
    ''' </summary>
    Public Sub CardABCAC(ByRef wFlg As Short, ByRef Adat As String, ByRef Bdat As String, ByRef Cdat As String, ByRef Ddat As String, ByRef Edat As String)
        Dim tbl04 As String
        Dim ctemp As String
        Dim ini As Single, pini As Single, x4i As Single
        Dim i2 As Short, i1 As Short
        Dim Comd As OdbcCommand = New OdbcCommand
        Dim Reader As OdbcDataReader = Nothing
        Comd.Connection = aCn
        ' There is a single positional parameter for the "?" placeholder, and it becomes an empty
        ' string when pPIDNum is Nothing.
        Comd.Parameters.AddWithValue("ProductID", If(pPIDNum, ""))

        tbl04 = ""
        ' Only indexes 1 to 3 are used. The entries stay Nothing when no row is found.
        Dim Txts(3) As String, Erro(3) As String
        Adat = ""
        Bdat = ""
        Cdat = ""
        Ddat = ""
        Edat = ""
        Select Case wFlg
            Case 0 'cells
                tbl04 = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                ' Only the first matching row is read.
                If Reader.HasRows Then
                    Reader.Read()
                    Txts(1) = Trim(IIf(IsDBNull(Reader("a")) = True, "", Reader("a")))
                    Txts(2) = Trim(IIf(IsDBNull(Reader("B")) = True, "", Reader("B")))
                    Txts(3) = Trim(IIf(IsDBNull(Reader("c")) = True, "", Reader("c")))
                    ' A null error value becomes 0, and the format keeps at most six decimals.
                    Erro(1) = Trim(Format(IIf(IsDBNull(Reader("AERROR")) = True, 0, Reader("AERROR")), "#0.######"))
                    Erro(2) = Trim(Format(IIf(IsDBNull(Reader("BERROR")) = True, 0, Reader("BERROR")), "#0.######"))
                    Erro(3) = Trim(Format(IIf(IsDBNull(Reader("CERROR")) = True, 0, Reader("CERROR")), "#0.######"))
                End If
                For i1 = 1 To 3
                    ' Every '0' and '.' is stripped from the error text and the remaining digits
                    ' are appended in parentheses. For example, a = "5.431" with AERROR 0.002
                    ' becomes "5.431(2)".
                    If Val(Erro(i1)) <> 0.0 Then
                        Txts(i1) = Txts(i1) & "("
                        For i2 = 1 To Len(Erro(i1))
                            If Mid(Erro(i1), i2, 1) <> "0" And Mid(Erro(i1), i2, 1) <> "." Then
                                Txts(i1) = Txts(i1) & Mid(Erro(i1), i2, 1)
                            End If
                        Next i2
                        Txts(i1) = Txts(i1) & ")"
                    End If
                Next i1
            Case 1 'xtl par type 1
                tbl04 = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    Txts(1) = Trim(IIf(IsDBNull(Reader("XTLA")) = True, "", Reader("XTLA")))
                    Txts(2) = Trim(IIf(IsDBNull(Reader("XTLB")) = True, "", Reader("XTLB")))
                    Txts(3) = Trim(IIf(IsDBNull(Reader("XTLC")) = True, "", Reader("XTLC")))
                End If
            Case 2 'reduced cell type 1
                tbl04 = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    Txts(1) = Trim(IIf(IsDBNull(Reader("REDCELLA")) = True, "", Reader("REDCELLA")))
                    Txts(2) = Trim(IIf(IsDBNull(Reader("REDCELLB")) = True, "", Reader("REDCELLB")))
                    Txts(3) = Trim(IIf(IsDBNull(Reader("REDCELLC")) = True, "", Reader("REDCELLC")))
                End If
        End Select
        Reader.Close()
        Adat = Txts(1)
        Bdat = Txts(2)
        Cdat = Txts(3)
        ' Val parses only the leading number, so "5.431(2)" yields 5.431 and the appended error
        ' does not disturb the ratios.
        ini = Val(Txts(1))
        pini = Val(Txts(2))
        x4i = Val(Txts(3))
        ' Ratios are computed only for wFlg 0 and 1. For wFlg 2, Ddat and Edat stay empty.
        If wFlg > 1 Then Exit Sub
        ctemp = pCSCode
        ' When pCSCode is "X" or "C", no ratios are produced.
        If ctemp = "X" Or ctemp = "C" Then Exit Sub
        ' A missing b falls back to a, and a missing c then falls back to b. For example, a=5 with
        ' b and c both empty gives b=5 and c=5.
        If pini = 0.0 Then pini = ini
        If x4i = 0.0 Then x4i = pini
        ' For codes A, M and O, both ratios are taken relative to b: a=10, b=5, c=20 gives Ddat
        ' "2" and Edat "4". For every other code only Edat = c/a is set. The Single results
        ' convert to text on assignment.
        If ctemp = "A" Or ctemp = "M" Or ctemp = "O" Then
            If pini = 0.0 Then Exit Sub
            Ddat = ini / pini
            Edat = x4i / pini
        Else
            If ini = 0.0 Then Exit Sub
            Edat = x4i / ini
        End If
    End Sub

    ''' <summary>
    ''' Fills Adat, Bdat and Cdat with the three cell angles for the source chosen by wFlg. It also
    ''' fills Ddat with the Z text for sources 0 and 1.
    ''' </summary>
    Public Sub CardABCZ(ByRef wFlg As Short, ByRef Adat As String, ByRef Bdat As String, ByRef Cdat As String, ByRef Ddat As String)
        Dim tbl04 As String
        Dim i2 As Short, i1 As Short
        Dim Comd As OdbcCommand = New OdbcCommand
        Dim Reader As OdbcDataReader = Nothing
        Comd.Connection = aCn
        Comd.Parameters.AddWithValue("ProductID", If(pPIDNum, ""))

        tbl04 = ""
        Dim Txts(3) As String, Erro(3) As String
        Dim pZS As String = ""
        Adat = ""
        Bdat = ""
        Cdat = ""
        Ddat = ""

        Select Case wFlg
            Case 0 'cells
                tbl04 = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    Txts(1) = Trim(IIf(IsDBNull(Reader("ALPHA")) = True, "", Reader("ALPHA")))
                    Txts(2) = Trim(IIf(IsDBNull(Reader("BETA")) = True, "", Reader("BETA")))
                    Txts(3) = Trim(IIf(IsDBNull(Reader("GAMMA")) = True, "", Reader("GAMMA")))
                    ' The error text is used exactly as stored, without numeric formatting. A
                    ' parenthesised suffix is therefore added whenever that text is non-empty, and
                    ' its '0' and '.' characters are stripped as in CardABCAC.
                    Erro(1) = Trim(IIf(IsDBNull(Reader("ALERROR")) = True, "", Reader("ALERROR")))
                    Erro(2) = Trim(IIf(IsDBNull(Reader("BEERROR")) = True, "", Reader("BEERROR")))
                    Erro(3) = Trim(IIf(IsDBNull(Reader("GAERROR")) = True, "", Reader("GAERROR")))
                End If
                For i1 = 1 To 3
                    If Len(Erro(i1)) <> 0 Then
                        Txts(i1) = Txts(i1) & "("
                        For i2 = 1 To Len(Erro(i1))
                            If Mid(Erro(i1), i2, 1) <> "0" And Mid(Erro(i1), i2, 1) <> "." Then
                                Txts(i1) = Txts(i1) & Mid(Erro(i1), i2, 1)
                            End If
                        Next i2
                        Txts(i1) = Txts(i1) & ")"
                    End If
                Next i1
                ' Z is taken from the row already read. When ZED is "G", a "g" is appended, and
                ' when ZED is "E", Z is wrapped in brackets, so "4" becomes "[4]".
                pZS = ""
                If Reader.HasRows Then
                    pZS = Trim(IIf(IsDBNull(Reader("z")) = True, "", Reader("z")))
                    If Trim(IIf(IsDBNull(Reader("ZED")) = True, "", Reader("ZED"))) = "G" Then
                        pZS = pZS & "g"
                    ElseIf Trim(IIf(IsDBNull(Reader("ZED")) = True, "", Reader("ZED"))) = "E" Then
                        pZS = "[" & pZS & "]"
                    End If
                End If
            Case 1 'xtl par type 1
                tbl04 = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    Txts(1) = Trim(IIf(IsDBNull(Reader("XTLAL")) = True, "", Reader("XTLAL")))
                    Txts(2) = Trim(IIf(IsDBNull(Reader("XTLBE")) = True, "", Reader("XTLBE")))
                    Txts(3) = Trim(IIf(IsDBNull(Reader("XTLGA")) = True, "", Reader("XTLGA")))
                End If
                ' The same Z rule applies here to the XTLZ and XTLZED columns.
                pZS = ""
                If Reader.HasRows Then
                    pZS = Trim(IIf(IsDBNull(Reader("XTLZ")) = True, "", Reader("XTLZ")))
                    If Trim(IIf(IsDBNull(Reader("XTLZED")) = True, "", Reader("XTLZED"))) = "G" Then
                        pZS = pZS & "g"
                    ElseIf Trim(IIf(IsDBNull(Reader("XTLZED")) = True, "", Reader("XTLZED"))) = "E" Then
                        pZS = "[" & pZS & "]"
                    End If
                End If
            Case 2 'reduced cell type 1
                tbl04 = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    Txts(1) = Trim(IIf(IsDBNull(Reader("REDCELLAL")) = True, "", Reader("REDCELLAL")))
                    Txts(2) = Trim(IIf(IsDBNull(Reader("REDCELLBE")) = True, "", Reader("REDCELLBE")))
                    Txts(3) = Trim(IIf(IsDBNull(Reader("REDCELLGA")) = True, "", Reader("REDCELLGA")))
                End If
                ' The reduced-cell source carries no Z, so Ddat comes back empty.
                pZS = ""
        End Select
        Reader.Close()
        Adat = Txts(1)
        Bdat = Txts(2)
        Cdat = Txts(3)

        Ddat = pZS

    End Sub

    ''' <summary>
    ''' Returns a volume in xstr and a second value in ystr, both chosen by wFlg. The second value
    ''' is the melting points for source 0 and the molecular weight for source 1.
    ''' </summary>
    Public Sub CardVolume(ByRef wFlg As Short, ByRef xstr As String, ByRef ystr As String)
        Dim tbl04 As String
        Dim Comd As OdbcCommand = New OdbcCommand
        Dim Reader As OdbcDataReader
        Comd.Connection = aCn
        Comd.Parameters.AddWithValue("ProductID", If(pPIDNum, ""))

        xstr = ""
        ystr = ""
        ' Case 0 runs two queries in sequence on the same command, reusing its ProductID
        ' parameter. Each reader is closed before the next query executes on the connection.
        Select Case wFlg
            Case 0 'cells
                tbl04 = "SELECT * FROM Tbl_Pearson_Colors WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    xstr = Trim(IIf(IsDBNull(Reader("CELLVOL")) = True, "", Reader("CELLVOL")))
                End If
                Reader.Close()
                tbl04 = "SELECT * FROM Tbl_Comments_Melting_Point WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    ystr = Trim(IIf(IsDBNull(Reader("MeltingPoints")) = True, "", Reader("MeltingPoints")))
                End If
                Reader.Close()
            Case 1 'xtl par type 1
                tbl04 = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    xstr = Trim(IIf(IsDBNull(Reader("XTLVOL")) = True, "", Reader("XTLVOL")))
                    ystr = Trim(IIf(IsDBNull(Reader("XTLMOLWT")) = True, "", Reader("XTLMOLWT")))
                End If
                Reader.Close()
            ' The reduced-cell source supplies only a volume, so ystr stays empty.
            Case 2 'reduced cell type 1
                tbl04 = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
                Comd.CommandText = tbl04
                Reader = Comd.ExecuteReader()
                If Reader.HasRows Then
                    Reader.Read()
                    xstr = Trim(IIf(IsDBNull(Reader("REDCELLVOL")) = True, "", Reader("REDCELLVOL")))
                End If
                Reader.Close()
        End Select

    End Sub


End Module
