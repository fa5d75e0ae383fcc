' Reads per-product fields from ODBC tables keyed by the current product ID in pPIDNum, formats
' them as card text and returns the results through ByRef string parameters. Most routines create
' one OdbcCommand on the shared connection aCn, bind pPIDNum once and reuse that command for
' successive SELECTs, reading only the first row of each. CardCrossRefMak and CardChmicalClass
' instead loop over every matching row, and CardChmicalClass uses dCon. CardSSFOMSet draws the
' figure text onto a Graphics surface, and CardCrossRefDGV splits a comma list into grid rows.
' Callers must set pPIDNum and open the connections first; a missing row or a null column yields
' empty strings.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data.Odbc
Partial Module Module1
    ''' <summary>
    ''' Returns DX in xstr and DM in ystr from Tbl_CFORM_Search, wrapping DX in brackets when
    ''' Tbl_Cellpar has DXED = "E"; for example DX "4.21" with DXED "E" gives "[4.21]".
    ''' </summary>
    Sub CardDxDm(ByRef xstr As String, ByRef ystr As String)
        Dim vInputValue As New OdbcCommand
        vInputValue.Connection = aCn
        ' The SQL uses a positional "?" placeholder, so this single parameter serves both queries
        ' that follow; the name is not used for matching.
        vInputValue.Parameters.AddWithValue("ProductID", pPIDNum & "")
        Dim vSQLStr, vMType As String
        Dim vOdbcReader As OdbcDataReader
        Dim vFlag As Short
        Dim vVal As Single
        vFlag = 0
        vSQLStr = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        vMType = ""
        If (vOdbcReader.HasRows) Then
            vOdbcReader.Read()
            vMType = Trim(IIf(IsDBNull(vOdbcReader.Item("MFILE")) = True, "", vOdbcReader.Item("MFILE")))
            ' vFlag stays 0 when there is no Cellpar row or DXED is null, so DX is then never
            ' bracketed.
            If Trim(IIf(IsDBNull(vOdbcReader.Item("DXED")) = True, "", vOdbcReader.Item("DXED"))) = "E" Then vFlag = 1
        End If
        ' The reader must be closed before the same command runs ExecuteReader again, or the
        ' second query fails.
        vOdbcReader.Close()

        vSQLStr = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        ' Cleared first so that a missing CFORM row returns empty strings rather than the caller's
        ' old values.
        xstr = ""
        ystr = ""
        If (vOdbcReader.HasRows) Then
            vOdbcReader.Read()
            xstr = Trim(IIf(IsDBNull(vOdbcReader.Item("DX")) = True, "", vOdbcReader.Item("DX")))
            vVal = Val(xstr)
            ' Val returns 0 for empty or non-numeric text, so "0", "" or "abc" are never
            ' bracketed.
            If vVal <> 0 Then
                If vFlag <> 0 Then xstr = "[" + xstr + "]"
            End If
            ystr = Trim(IIf(IsDBNull(vOdbcReader.Item("DM")) = True, "", vOdbcReader.Item("DM")))
            vVal = Val(ystr)
        End If
        vOdbcReader.Close()
    End Sub
    ''' <summary>
    ''' Fills vstr with NUMOBSLINE, xstr with the rounded SSFOM, ystr with AVGERR2T to three
    ''' decimals and zstr with NPOSS; all four stay empty if there is no Xtlpar row or SSFOM is
    ''' blank.
    ''' </summary>
    Sub CardSSFOMGet(ByRef vstr As String, ByRef xstr As String, ByRef ystr As String, ByRef zstr As String)
        Dim vInputValue As New OdbcCommand
        vInputValue.Connection = aCn
        vInputValue.Parameters.AddWithValue("ProductID", pPIDNum & "")
        vstr = ""
        xstr = ""
        ystr = ""
        zstr = ""
        Dim vSQLStr As String
        Dim vOdbcReader As OdbcDataReader
        Dim vSSFOM_INT As Short
        Dim vVal As Single
        vSQLStr = "SELECT * FROM Tbl_Xtlpar WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        If Not vOdbcReader.HasRows Then
            vOdbcReader.Close()
            Exit Sub
        Else
            vOdbcReader.Read()
            xstr = Trim(IIf(IsDBNull(vOdbcReader.Item("SSFOM")) = True, "", vOdbcReader.Item("SSFOM")))
            If Len(xstr) <> 0 Then
                vstr = Trim(IIf(IsDBNull(vOdbcReader.Item("NUMOBSLINE")) = True, "", vOdbcReader.Item("NUMOBSLINE")))
                ' Adding 0.5 before Int rounds half up: 12.5 becomes 13, 12.4 becomes 12, and 0.4
                ' becomes 0, which is shown as "<1".
                vVal = Val(xstr) + 0.5
                vSSFOM_INT = Int(vVal)
                ' Str puts a leading space before non-negative numbers, which Trim removes.
                xstr = IIf(vSSFOM_INT = 0, "<1", Trim(Str(vSSFOM_INT)))
                ystr = Trim(IIf(IsDBNull(vOdbcReader.Item("AVGERR2T")) = True, "", vOdbcReader.Item("AVGERR2T")))
                vVal = Val(ystr)
                ' The "#" format drops the leading zero, so 0.0123 prints as ".012" and a blank or
                ' non-numeric value prints as ".000".
                ystr = Format(vVal, "#.000")
                zstr = Trim(IIf(IsDBNull(vOdbcReader.Item("NPOSS")) = True, "", vOdbcReader.Item("NPOSS")))
            End If
        End If
        vOdbcReader.Close()
    End Sub
    ''' <summary>
    ''' Draws "F", then vstr lowered as a subscript, then "=wstr(xstr,ystr)" left to right from (cx,
    ''' cy); nothing is drawn when wstr is empty.
    ''' </summary>
    Sub CardSSFOMSet(ByVal wGRP As Graphics, ByRef cx As Single, ByRef cy As Single, ByRef vstr As String,
                     ByRef wstr As String, ByRef xstr As String, ByRef ystr As String)
        Dim vVal As Integer
        Dim vDotPos As Point
        Dim vwstr As String = ""
        Dim vwSizeF As SizeF
        ' The width reported for "1" is subtracted from each measured width below so that the
        ' three pieces sit closer together than MeasureString alone would place them.
        vVal = Fnc_AdjustStringWidth(wGRP, "1", pFont)
        If Len(wstr) = 0 Then Exit Sub
            vDotPos.X = cx
            vDotPos.Y = cy
            vwstr = "F"
            Sub_DrawString(wGRP, vwstr, vDotPos.X, vDotPos.Y)
            vwSizeF = wGRP.MeasureString(vwstr, pFont)
            ' The pixel width is scaled by pTWPerPXX into the units of cx; vDotPos is an integer
            ' Point, so each position is rounded when assigned.
            vDotPos.X = vDotPos.X + (vwSizeF.Width - vVal) * pTWPerPXX
            vDotPos.Y = cy + 30
            vwstr = vstr
            Sub_DrawString(wGRP, vwstr, vDotPos.X, vDotPos.Y)
            vwSizeF = wGRP.MeasureString(vwstr, pFont)
            vDotPos.X = vDotPos.X + (vwSizeF.Width - vVal) * pTWPerPXX
            vDotPos.Y = cy
            vwstr = "=" & wstr & "(" & xstr & "," & ystr & ")"
            Sub_DrawString(wGRP, vwstr, vDotPos.X, vDotPos.Y)
    End Sub

    ''' <summary>
    ''' Returns RFACTOR in xstr when Tbl_Measpar INTENSOURC is "C", otherwise in ystr; zstr briefly
    ''' holds INTENSOURC, then returns Sigma.
    ''' </summary>
    Sub CardRfactor(ByRef xstr As String, ByRef ystr As String, ByRef zstr As String)
        Dim vInputValue As New OdbcCommand
        vInputValue.Connection = aCn
        vInputValue.Parameters.AddWithValue("ProductID", pPIDNum & "")
        Dim vSQLStr As String
        Dim vOdbcReader As OdbcDataReader
        vSQLStr = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        ' With no Measpar row zstr is "", so the R factor goes to ystr.
        zstr = ""
        If (vOdbcReader.HasRows) Then
            vOdbcReader.Read()
            zstr = Trim(IIf(IsDBNull(vOdbcReader.Item("INTENSOURC")) = True, "", vOdbcReader.Item("INTENSOURC")))
        End If
        vOdbcReader.Close()
        vSQLStr = "SELECT * FROM Tbl_Pearson_Colors WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        xstr = ""
        ystr = ""
        If (vOdbcReader.HasRows) Then
            vOdbcReader.Read()
            ' Only one of xstr and ystr is ever filled, and the other stays "".
            If zstr = "C" Then
                xstr = Trim(IIf(IsDBNull(vOdbcReader.Item("RFACTOR")) = True, "", vOdbcReader.Item("RFACTOR")))
            Else
                ystr = Trim(IIf(IsDBNull(vOdbcReader.Item("RFACTOR")) = True, "", vOdbcReader.Item("RFACTOR")))
            End If
            ' Overwrites the intensity source code, so on return zstr no longer holds INTENSOURC.
            zstr = Trim(IIf(IsDBNull(vOdbcReader.Item("Sigma")) = True, "", vOdbcReader.Item("Sigma")))
        Else
            zstr = ""
        End If
        vOdbcReader.Close()
    End Sub

    ''' <summary>
    ''' Reads five optical columns, trims each one and drops its first character; for example a
    ''' stored "ABC" is returned as "BC", and a null or blank column returns "".
    ''' </summary>
    Sub CardOpticalGet(ByRef Adat As String, ByRef Bdat As String,
                       ByRef Cdat As String, ByRef Ddat As String,
                       ByRef Edat As String)
        Dim vInputValue As New OdbcCommand
        vInputValue.Connection = aCn
        vInputValue.Parameters.AddWithValue("ProductID", pPIDNum & "")
        Dim vSQLStr As String
        Dim vOdbcReader As OdbcDataReader
        Dim vStr(5) As String
        Adat = ""
        Bdat = ""
        Cdat = ""
        Ddat = ""
        Edat = ""
        vSQLStr = "SELECT * FROM tbl_Comments_Optical_Data WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        If Not vOdbcReader.HasRows Then
            vOdbcReader.Close()
            Exit Sub
        Else
            vOdbcReader.Read()
            If Trim(IIf(IsDBNull(vOdbcReader.Item("OpticalData_Alpha")) = True, "", vOdbcReader.Item("OpticalData_Alpha"))) <> "" Then
                ' Mid from position 2 of a one-character value returns "".
                Adat = Mid(Trim(vOdbcReader.Item("OpticalData_Alpha")), 2)
            End If
            If Trim(IIf(IsDBNull(vOdbcReader.Item("OpticalData_Beta")) = True, "", vOdbcReader.Item("OpticalData_Beta"))) <> "" Then
                Bdat = Mid(Trim(vOdbcReader.Item("OpticalData_Beta")), 2)
            End If
            If Trim(IIf(IsDBNull(vOdbcReader.Item("OpticalData_Gamma")) = True, "", vOdbcReader.Item("OpticalData_Gamma"))) <> "" Then
                Cdat = Mid(Trim(vOdbcReader.Item("OpticalData_Gamma")), 2)
            End If
            If Trim(IIf(IsDBNull(vOdbcReader.Item("OpticalData_Sign")) = True, "", vOdbcReader.Item("OpticalData_Sign"))) <> "" Then
                Ddat = Mid(Trim(vOdbcReader.Item("OpticalData_Sign")), 2)
            End If
            If Trim(IIf(IsDBNull(vOdbcReader.Item("OpticalData_2V")) = True, "", vOdbcReader.Item("OpticalData_2V"))) <> "" Then
                Edat = Mid(Trim(vOdbcReader.Item("OpticalData_2V")), 2)
            End If
            vOdbcReader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns the CAS number in xstr and a compacted Pearson string in ystr, bracketed when
    ''' PEARSONE is "E".
    ''' </summary>
    Sub CardCasPearson(ByRef xstr As String, ByRef ystr As String)
        Dim vInputValue As New OdbcCommand
        vInputValue.Connection = aCn
        vInputValue.Parameters.AddWithValue("ProductID", pPIDNum & "")
        Dim vSQLStr As String
        Dim vOdbcReader As OdbcDataReader
        vSQLStr = "SELECT * FROM Tbl_LitRef_PF_ST WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        xstr = ""
        If (vOdbcReader.HasRows) Then
            vOdbcReader.Read()
            xstr = Trim(IIf(IsDBNull(vOdbcReader.Item("CAS")) = True, "", vOdbcReader.Item("CAS")))
        End If
        vOdbcReader.Close()
        vSQLStr = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        Dim vArray As String
        Dim vP As String
        ystr = ""
        vArray = ""
        If Not vOdbcReader.HasRows Then
            vOdbcReader.Close()
        Else
            vOdbcReader.Read()
            ystr = Trim(IIf(IsDBNull(vOdbcReader.Item("Pearson")) = True, "", vOdbcReader.Item("Pearson")))
            vArray = Trim(IIf(IsDBNull(vOdbcReader.Item("PEARSONE")) = True, "", vOdbcReader.Item("PEARSONE")))
            vOdbcReader.Close()
            ' Joins the trimmed first two characters with the trimmed characters 3 to 9, so "cF
            ' 8" becomes "cF8"; anything past the ninth character is dropped.
            vP = Trim(Mid(ystr, 1, 2))
            ystr = Trim(Mid(ystr, 3, 7))
            ystr = vP & ystr
            ystr = IIf(vArray = "E", "[" & ystr & "]", ystr)
        End If
    End Sub
    ''' <summary>
    ''' Formats every alternate product ID for the product as 2-3-4 hyphenated groups and spreads
    ''' them over three comma-separated strings: IDs 1–5 go in xstr, 6–10 in ystr and the rest in
    ''' zstr.
    ''' </summary>
    Sub CardCrossRefMak(ByRef xstr As String, ByRef ystr As String, ByRef zstr As String)
        Dim vInputValue As New OdbcCommand
        Dim vOdbcReader As OdbcDataReader
        Dim vSQLStr, tStr As String
        Dim vNum As Short
        vInputValue.Connection = aCn
        vInputValue.Parameters.AddWithValue("ProductID", pPIDNum & "")
        tStr = ""
        xstr = ""
        ystr = ""
        zstr = ""
        vNum = 0
        vSQLStr = "SELECT * FROM tbl_CrossRef_Alternate WHERE ProductID = ?"
        vInputValue.CommandText = vSQLStr
        vOdbcReader = vInputValue.ExecuteReader()
        If (vOdbcReader.HasRows) Then
            Do While vOdbcReader.Read
                ' DoEvents lets the form keep handling messages while many rows are read.
                System.Windows.Forms.Application.DoEvents()
                vNum = vNum + 1
                tStr = IIf(IsDBNull(vOdbcReader.Item("ProductID_Alt")) = True, "", vOdbcReader.Item("ProductID_Alt"))
                ' "123456789" becomes "12-345-6789"; a shorter ID leaves empty groups, so "1234"
                ' becomes "12-34-".
                tStr = Mid(tStr, 1, 2) & "-" & Mid(tStr, 3, 3) & "-" & Mid(tStr, 6, 4)
                ' The separator test uses each range's first index, so the 7th ID is added to ystr
                ' after ", " but the 6th starts ystr without one.
                Select Case vNum
                    Case 1 To 5
                        If vNum > 1 Then xstr = xstr & ", "
                        xstr = xstr & tStr
                    Case 6 To 10
                        If vNum > 6 Then ystr = ystr & ", "
                        ystr = ystr & tStr
                    Case Is > 10
                        If vNum > 11 Then zstr = zstr & ", "
                        zstr = zstr & tStr
                End Select
            Loop
        End If
        vOdbcReader.Close()
    End Sub
    ''' <summary>
    ''' Writes each comma-separated item of wDat, trimmed, into column 0 of successive rows from row
    ''' 0 and sets each of those rows to a fixed height.
    ''' </summary>
    Sub CardCrossRefDGV(ByRef wDat As String, ByRef wDGV As DataGridView)
        Dim vi, vRCnt As Short
        Dim vStr As String
        vRCnt = -1
        vStr = ""
        For vi = 1 To Len(wDat)
            If Mid(wDat, vi, 1) = "," Then
                vStr = Trim(vStr)
                vRCnt = vRCnt + 1
                ' Adds one row whenever the grid has fewer than vRCnt+2 rows, so row vRCnt exists
                ' before it is written; rows after the last item keep their previous values.
                If (wDGV.RowCount - 1) < (vRCnt + 1) Then wDGV.Rows.Add(1)
                ' 275 is divided by pTWPerPXY to convert it to pixels for the row height.
                wDGV.Rows(vRCnt).Height = 275 / pTWPerPXY
                wDGV.Item(0, vRCnt).Value = vStr
                vStr = ""
            Else
                ' Empty items between commas still take a row, so "a,,b" fills three rows with
                ' "a", "", "b".
                vStr = vStr + Mid(wDat, vi, 1)
            End If
        Next vi
        ' Writes the text after the last comma; a trailing comma or trailing spaces add no extra
        ' row.
        If Trim(vStr) <> "" Then
            vStr = Trim(vStr)
            vRCnt = vRCnt + 1
            If (wDGV.RowCount - 1) < (vRCnt + 1) Then wDGV.Rows.Add(1)
            wDGV.Rows(vRCnt).Height = 275 / pTWPerPXY
            wDGV.Item(0, vRCnt).Value = vStr
        End If
        wDGV.FirstDisplayedScrollingRowIndex = 0
    End Sub
    ''' <summary>
    ''' Builds a comma-separated list of "Name Category" entries from Tbl_MinClassTBL: for each
    ''' MinClass row of the product it adds the class-level entry, where SubClassCode is null, and
    ''' then the matching subclass entry.
    ''' </summary>
    Sub CardChmicalClass(ByRef wstr As String)
        Dim wTestCmd, wTestCmd1 As OdbcCommand
        Dim wTestSearch, wsearch As OdbcDataReader
        Dim wTStr1, wTStr2 As String
        wTestCmd = New OdbcCommand()
        wTestCmd1 = New OdbcCommand()
        wTestCmd.Connection = dCon
        wTestCmd1.Connection = dCon
        wstr = ""
        wTestCmd.CommandText = "SELECT * FROM Tbl_MinClass WHERE ProductID = ?"
        wTestCmd.Parameters.AddWithValue("ProductID", pPIDNum & "")
        wTestSearch = wTestCmd.ExecuteReader()
        If wTestSearch.HasRows Then
            Do While wTestSearch.Read
                wTStr1 = Trim(IIf(IsDBNull(wTestSearch.Item("MinClassCode")) = True, "", wTestSearch.Item("MinClassCode")))
                wTStr2 = Trim(IIf(IsDBNull(wTestSearch.Item("SubClassCode")) = True, "", wTestSearch.Item("SubClassCode")))
                ' A second command is used because wTestSearch is still open on wTestCmd while
                ' these lookups run.
                wTestCmd1.CommandText = "SELECT * FROM Tbl_MinClassTBL WHERE MinClassCode = ? AND SubClassCode is Null"
                ' Parameters are cleared because this command alternates between one and two
                ' positional parameters; otherwise values from the previous query would stay
                ' bound.
                wTestCmd1.Parameters.Clear()
                wTestCmd1.Parameters.AddWithValue("MinClassCode", wTStr1)
                wsearch = wTestCmd1.ExecuteReader()
                If wsearch.HasRows Then
                    wsearch.Read()
                    If Len(Trim(wstr)) > 0 Then wstr = wstr & ","
                    ' Trim on the next step removes the leading space that the first entry gets
                    ' here, so the result reads "A x, B y" rather than " A x".
                    wstr = Trim(wstr) & " " & Trim(IIf(IsDBNull(wsearch.Item("Class/SubClassName")) = True, "", wsearch.Item("Class/SubClassName")))
                    wstr = Trim(wstr) & " " & Trim(IIf(IsDBNull(wsearch.Item("Class/SubClassCategory")) = True, "", wsearch.Item("Class/SubClassCategory")))
                End If
                wsearch.Close()
                ' A blank SubClassCode is compared as "", so it matches rows with an empty code,
                ' not rows with a null code.
                wTestCmd1.CommandText = "SELECT * FROM Tbl_MinClassTBL WHERE MinClassCode = ? AND SubClassCode = ?"
                wTestCmd1.Parameters.Clear()
                wTestCmd1.Parameters.AddWithValue("MinClassCode", wTStr1)
                wTestCmd1.Parameters.AddWithValue("SubClassCode", wTStr2)
                wsearch = wTestCmd1.ExecuteReader()
                If wsearch.HasRows Then
                    wsearch.Read()
                    If Len(Trim(wstr)) > 0 Then wstr = wstr & ","
                    wstr = Trim(wstr) & " " & Trim(IIf(IsDBNull(wsearch.Item("Class/SubClassName")) = True, "", wsearch.Item("Class/SubClassName")))
                    wstr = Trim(wstr) & " " & Trim(IIf(IsDBNull(wsearch.Item("Class/SubClassCategory")) = True, "", wsearch.Item("Class/SubClassCategory")))
                End If
                wsearch.Close()
            Loop
        End If
        wTestSearch.Close()
    End Sub

End Module
