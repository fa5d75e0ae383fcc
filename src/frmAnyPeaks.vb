' Searches two binary index files for entries that match user-entered d and intensity ranges, and
' joins several such condition rows with AND to narrow the candidates. Each condition row in
' dgvSearch holds a d range and an intensity range. The search subs turn these ranges into key
' record numbers in AnyPeaksKey.dat, and each key names a run of (PN1, PN2) pairs in
' AnyPeaksData.dat. Per-pair counters in myNoCNT and the bounds in myPDF1 and myPDF2 carry a
' search's result to the output subs. Those subs turn pairs into codes with fnc_CNVPDF, write them
' to work tables in WinPDF2.mdb, join them with PDF2LIST and bind the result to dgvResult, so a
' search must run before any output. Row 0 of dgvSearch is painted as a header, so condition rows
' start at index 1.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridViewContentAlignment

Friend Class frmAnyPeaks

    Private Structure PDF2B
        Dim PDFNo1 As Int16
        Dim PDFNo2 As Int16
        Dim Intensity As Byte
        Dim dValue As Integer
    End Structure

    Private Structure PDFNumber
        Dim PDFNo1 As Int16
    End Structure

    Private myCon As OleDbConnection
    Private myCmd As OleDbCommand
    Private myTrn As OleDbTransaction
    Private myDat() As PDF2BDat
    ''' <summary>
    ''' Layout of one 4-byte record in AnyPeaksData.dat: two Int16 numbers that together name one
    ''' entry, matching the record length passed to FileOpen for file 2.
    ''' </summary>
    Private Structure PDF2BDat
        Dim PN1 As Int16
        Dim PN2 As Int16
    End Structure
    ''' <summary>
    ''' Folder for the data files and the database, chosen in frmAnyPeaks_Load; file names are
    ''' appended to it with no separator, so it must end in a path separator.
    ''' </summary>
    Private myPath As String = String.Empty
    Private myColInd As Integer
    Private myRowInd As Integer
    Private myEnd As Integer
    ''' <summary>
    ''' Set while file numbers 1 and 2 are open for a search. The search subs check it before
    ''' opening, since DoEvents inside their loops can let a second search start over the first.
    ''' </summary>
    Private myFileOpen As Boolean
    Private myCellChange As Boolean
    ''' <summary>
    ''' Set by sub_GetHitNumbers when the user cancels, so that sub_GetHitNumbersAll stops running
    ''' the remaining rows.
    ''' </summary>
    Private myCanceled As Boolean

    Private myDgv(,) As Integer
    ''' <summary>
    ''' Layout of one 8-byte record in AnyPeaksKey.dat: ADRS is the first data record number and
    ''' DCNT the count of consecutive data records that belong to this key.
    ''' </summary>
    Private Structure PDF2BKey
        Dim ADRS As Integer
        Dim DCNT As Integer
    End Structure

    ''' <summary>
    ''' Base column width in pixels, and columns 2 and 3 use half of it. With seven columns, 5 × 66
    ''' + 2 × 33 = 396, so the width formula 66 × 6 + 3 gives 399 and fits every column plus 3.
    ''' </summary>
    Private myDgvWidth As Integer = 66
    ''' <summary>
    ''' Every pair read for the single row searched by sub_GetHitNumbersCurrent, duplicates
    ''' included; Nothing tells the caller that the fetch failed or could not start.
    ''' </summary>
    Private myPDF() As myPDFHitRSLT

    Private Structure myPDFHitRSLT
        Dim PDFNo1 As Int16
        Dim PDFNo2 As Int16
    End Structure

    ''' <summary>
    ''' Per-pair AND counter indexed by (PN1, PN2): after the search has processed row k, a cell
    ''' holds k only if the pair was found in every row from 1 to k. CNT is a Byte, so it can count
    ''' at most 255 rows.
    ''' </summary>
    Private myNoCNT(,) As myPDFNoCNT

    Private Structure myPDFNoCNT
        Dim CNT As Byte
    End Structure

    ''' <summary>
    ''' Lowest (index 0) and highest (index 1) PN1 and PN2 seen in the last search. They bound the
    ''' part of myNoCNT that the later scans read, and a zero in index 1 makes the output subs do
    ''' nothing.
    ''' </summary>
    Private myPDF1(1) As Int16
    Private myPDF2(1) As Int16

    ''' <summary>
    ''' Recomputes hit and candidate counts for rows 1 to the current row, because each row's AND
    ''' result depends on every row above it. Each row's column 4 gets that row's own distinct hits,
    ''' and the current row's column 5 gets the number of pairs found in all rows up to it. The row
    ''' above gets "AND" in column 6.
    ''' </summary>
    Private Sub sub_GetHitNumbers()

        Dim wPDFCNT As Long
        Dim wHitCNT As Long
        Dim wPDF2 As PDF2BKey
        Dim wPDF1 As PDF2BDat
        Dim wBegin(1) As Double
        Dim wADRS As Integer
        Dim wDCNT As Integer
        Dim noPDF As Integer
        Dim i As Integer
        Dim j As Integer
        Dim wRow As Integer
        Dim wRowInd(1) As Integer
        Dim wFlg(,) As Boolean
        ' Declared as a Byte, so the current row index must stay within 0 to 255.
        Dim wIndex As Byte = dgvSearch.CurrentCell.RowIndex

        ' Returns before Try so that the Finally block does not close the files that a search
        ' already running is still reading.
        If myFileOpen = True Then Exit Sub
        Try
            '--- 初期設定
            cmdUnknown.Text = "Compare Unknown                            (1000 > Candidates)"
            cmdUnknown.Enabled = False
            picRslt1.Visible = False
            picRslt2.Visible = False
            '--- Search情報の取得
            wBegin(0) = dgvSearch.Item(0, wIndex).Value
            wBegin(0) = Int(wBegin(0) * 1000)
            wBegin(1) = dgvSearch.Item(1, wIndex).Value
            wBegin(1) = Int(wBegin(1) * 1000)

            ' ReDim drops every counter from the previous search, so all pairs start at 0 and the
            ' AND chain is rebuilt from row 1.
            ReDim myNoCNT(450, 10000)
            '-----検索開始-----
            ' Key records are 8 bytes (two Integers) and data records are 4 bytes (two Int16),
            ' matching PDF2BKey and PDF2BDat. The guard above skips the search when the files are
            ' already open, because DoEvents in the loops lets other clicks run in the meantime.
            FileOpen(1, myPath & "AnyPeaksKey.dat", OpenMode.Random, , , 8)
            FileOpen(2, myPath & "AnyPeaksData.dat", OpenMode.Random, , , 4)
            myFileOpen = True
            Me.Cursor = Cursors.AppStarting
            ' Disabling the grid stops clicks that are handled during DoEvents from moving the
            ' current cell that this loop depends on; Finally enables it again.
            Me.dgvSearch.Enabled = False
            frmProgressBar.Show()
            frmProgressBar.TopMost = True
            ' Row 0 is the painted header, so condition rows run from 1 to the current one.
            For wRow = 1 To wIndex
                ' d values are scaled by 1000 and truncated to whole key numbers; for example, a
                ' range of 2.3456 to 2.5 gives keys 2345 to 2500.
                wBegin(0) = dgvSearch.Item(0, wRow).Value
                wBegin(0) = Int(wBegin(0) * 1000)
                wBegin(1) = dgvSearch.Item(1, wRow).Value
                wBegin(1) = Int(wBegin(1) * 1000)
                wRowInd(0) = dgvSearch(2, wRow).Value
                wRowInd(1) = dgvSearch(3, wRow).Value
                ' Intensities are reduced to ten-wide buckets with Int((I - 1) / 10): 1 to 10 give
                ' bucket 0, 11 to 20 give bucket 1, and 91 to 100 give bucket 9.
                wRowInd(0) = Int((wRowInd(0) - 1) / 10)
                wRowInd(1) = Int((wRowInd(1) - 1) / 10)

                ' Created fresh for each row. It marks pairs already counted for this row, so
                ' column 4 counts each pair once even if several keys list it.
                ReDim wFlg(450, 10000)
                wHitCNT = 0
                ' Each key number i is combined with every bucket j in the row's intensity range.
                For i = wBegin(0) To wBegin(1)
                    ' Percent of keys done in this row. With keys 2345 to 2500 there are 156
                    ' steps, so key 2345 gives 1 / 156 × 100 ≈ 0.64, which CByte rounds to 1, and
                    ' the last key gives 100.
                    frmProgressBar.Pbar1.Value = CByte(((i - wBegin(0)) + 1) / (wBegin(1) - wBegin(0) + 1) * 100)
                    frmProgressBar.Pbar1.Refresh()
                    For j = wRowInd(0) To wRowInd(1)
                        ' Lets the cancel action set pPBarFlg while the search runs. The throw
                        ' then lands in the Catch with the flag still at 1, which selects the
                        ' cancel message.
                        System.Windows.Forms.Application.DoEvents()
                        ' The flag is checked once per key record, so a cancel takes effect after
                        ' the current key's data records have been read.
                        If pPBarFlg = 1 Then
                            frmProgressBar.Close()
                            Throw New Exception
                        End If
                        ' The record number is i * 10 + j: key 2345 with bucket 4 reads record
                        ' 23454, so each d key owns ten consecutive key records, one per bucket.
                        FileGet(1, wPDF2, i * 10 + j)
                        wADRS = wPDF2.ADRS
                        wDCNT = wPDF2.DCNT
                        ' A key with DCNT 0 gives an empty loop; otherwise data records ADRS to
                        ' ADRS + DCNT - 1 are read in order.
                        For noPDF = wADRS To wADRS + wDCNT - 1
                            FileGet(2, wPDF1, noPDF)
                            ' Counts every record read across all rows; within the loops it serves
                            ' only to detect the first pair, which seeds the bounds.
                            wPDFCNT = wPDFCNT + 1

                            ' Moves a pair from wRow - 1 to wRow only if it reached every earlier
                            ' row. A pair missing from row 1 stays at 0 and never catches up. A
                            ' pair met twice in the same row is already at wRow and does not move
                            ' again.
                            If myNoCNT(wPDF1.PN1, wPDF1.PN2).CNT = wRow - 1 Then _
                            myNoCNT(wPDF1.PN1, wPDF1.PN2).CNT = wRow
                            If wFlg(wPDF1.PN1, wPDF1.PN2) = False Then
                                wFlg(wPDF1.PN1, wPDF1.PN2) = True
                                wHitCNT = wHitCNT + 1
                            End If
                            ' The first pair sets both ends of each range, and later pairs only
                            ' widen them, so the final scan covers every pair that could have a
                            ' non-zero count.
                            If wPDFCNT = 1 Then
                                myPDF1(0) = wPDF1.PN1
                                myPDF1(1) = wPDF1.PN1
                                myPDF2(0) = wPDF1.PN2
                                myPDF2(1) = wPDF1.PN2
                            Else
                                If wPDF1.PN1 < myPDF1(0) Then _
                                myPDF1(0) = wPDF1.PN1
                                If wPDF1.PN1 > myPDF1(1) Then _
                                myPDF1(1) = wPDF1.PN1
                                If wPDF1.PN2 < myPDF2(0) Then _
                                myPDF2(0) = wPDF1.PN2
                                If wPDF1.PN2 > myPDF2(1) Then _
                                myPDF2(1) = wPDF1.PN2
                            End If
                        Next noPDF

                    Next j
                Next i
                ' Distinct pairs found for this row alone, without regard to the rows above.
                dgvSearch(4, wRow).Value = wHitCNT
            Next wRow

            '-----検索終了----- 
            wPDFCNT = 0
            ' wPDFCNT is now reused as the candidate count. Only the bounding rectangle is
            ' scanned, and a count equal to the current row index means the pair matched every row
            ' from 1 to it.
            For i = myPDF1(0) To myPDF1(1)
                For j = myPDF2(0) To myPDF2(1)
                    System.Windows.Forms.Application.DoEvents()
                    If myNoCNT(i, j).CNT = wIndex Then _
                    wPDFCNT = wPDFCNT + 1
                Next j
            Next i
            dgvSearch(5, wIndex).Value = wPDFCNT
            ' Marks the row above as joined to this one with AND; when wIndex is 0 nothing is
            ' marked.
            If wIndex > 0 And wIndex - 1 < dgvSearch.RowCount - 1 Then _
            dgvSearch(6, wIndex - 1).Value = "AND"
            ' Keeps the current cell on the row just searched, which the Current button reads as
            ' its stop row.
            dgvSearch.CurrentCell = dgvSearch(5, wIndex)
        Catch
            If pPBarFlg = 1 Then
                myCanceled = True
                MsgBox("Your search has been canceled.", MsgBoxStyle.Exclamation)
            Else
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        Finally
            ' Runs after success, error and cancel alike: it closes both files, clears myFileOpen
            ' and resets pPBarFlg so the next search does not see a stale cancel.
            FileClose(1)
            FileClose(2)
            myFileOpen = False
            Me.Cursor = Cursors.Default
            dgvSearch.Enabled = True
            dgvSearch.Focus()
            pPBarFlg = 0
            frmProgressBar.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same AND search as sub_GetHitNumbers, but turns the d limits into keys through 1000
    ''' / d. Because the reciprocal reverses the order, the key range is put in order with Ceiling
    ''' and Floor. Its counter array has 201 rows on the first index instead of 451.
    ''' </summary>
    Private Sub sub_GetHitNumbers_Kd()

        Dim wPDFCNT As Long
        Dim wHitCNT As Long
        Dim wPDF2 As PDF2BKey
        Dim wPDF1 As PDF2BDat
        Dim wBegin(1) As Double
        Dim wADRS As Integer
        Dim wDCNT As Integer
        Dim noPDF As Integer
        Dim i As Integer
        Dim j As Integer
        Dim wRow As Integer
        Dim iMin As Integer
        Dim iMax As Integer
        Dim wRowInd(1) As Integer
        Dim wFlg(,) As Boolean
        Dim wIndex As Byte = dgvSearch.CurrentCell.RowIndex

        Try
            wBegin(0) = dgvSearch.Item(0, wIndex).Value
            wBegin(0) = 1000 / wBegin(0)
            wBegin(1) = dgvSearch.Item(1, wIndex).Value
            wBegin(1) = 1000 / wBegin(1)

            ' Example: d from 2.0 to 2.5 gives 500 and 400; since 500 > 400, keys run from
            ' Ceiling(400) = 400 to Floor(500) = 500.
            If wBegin(0) > wBegin(1) Then
                iMin = Math.Ceiling(wBegin(1))
                iMax = Math.Floor(wBegin(0))
            Else
                iMin = Math.Floor(wBegin(0))
                iMax = Math.Ceiling(wBegin(1))
            End If

            ' The array is sized 0 to 200 by 0 to 10000, so every PN1 read must be at most 200.
            ReDim myNoCNT(200, 10000)
            '-----検索開始-----
            If myFileOpen = True Then Exit Sub
            FileOpen(1, myPath & "AnyPeaksKey.dat", OpenMode.Random, , , 8)
            FileOpen(2, myPath & "AnyPeaksData.dat", OpenMode.Random, , , 4)
            myFileOpen = True

            Me.Cursor = Cursors.AppStarting
            Me.dgvSearch.Enabled = False
            frmProgressBar.Show()
            frmProgressBar.TopMost = True
            For wRow = 1 To wIndex
                wBegin(0) = dgvSearch.Item(0, wRow).Value
                wBegin(0) = 1000 / wBegin(0)
                wBegin(1) = dgvSearch.Item(1, wRow).Value
                wBegin(1) = 1000 / wBegin(1)

                If wBegin(0) > wBegin(1) Then
                    iMin = Math.Ceiling(wBegin(1))
                    iMax = Math.Floor(wBegin(0))
                Else
                    iMin = Math.Floor(wBegin(0))
                    iMax = Math.Ceiling(wBegin(1))
                End If

                wRowInd(0) = dgvSearch(2, wRow).Value
                wRowInd(1) = dgvSearch(3, wRow).Value
                wRowInd(0) = Int((wRowInd(0) - 1) / 10)
                wRowInd(1) = Int((wRowInd(1) - 1) / 10)

                ReDim wFlg(200, 10000)
                wHitCNT = 0
                For i = iMin To iMax
                    frmProgressBar.Pbar1.Value = CByte((i - iMin + 1) / (iMax - iMin + 1) * 100)
                    frmProgressBar.Pbar1.Refresh()
                    For j = wRowInd(0) To wRowInd(1)
                        System.Windows.Forms.Application.DoEvents()
                        If pPBarFlg = 1 Then
                            frmProgressBar.Close()
                            Throw New Exception
                        End If
                        FileGet(1, wPDF2, i * 10 + j)
                        wADRS = wPDF2.ADRS
                        wDCNT = wPDF2.DCNT
                        For noPDF = wADRS To wADRS + wDCNT - 1
                            FileGet(2, wPDF1, noPDF)
                            wPDFCNT = wPDFCNT + 1

                            If myNoCNT(wPDF1.PN1, wPDF1.PN2).CNT = wRow - 1 Then _
                            myNoCNT(wPDF1.PN1, wPDF1.PN2).CNT = wRow
                            If wFlg(wPDF1.PN1, wPDF1.PN2) = False Then
                                wFlg(wPDF1.PN1, wPDF1.PN2) = True
                                wHitCNT = wHitCNT + 1
                            End If
                            If wPDFCNT = 1 Then
                                myPDF1(0) = wPDF1.PN1
                                myPDF1(1) = wPDF1.PN1
                                myPDF2(0) = wPDF1.PN2
                                myPDF2(1) = wPDF1.PN2
                            Else
                                If wPDF1.PN1 < myPDF1(0) Then _
                                myPDF1(0) = wPDF1.PN1
                                If wPDF1.PN1 > myPDF1(1) Then _
                                myPDF1(1) = wPDF1.PN1
                                If wPDF1.PN2 < myPDF2(0) Then _
                                myPDF2(0) = wPDF1.PN2
                                If wPDF1.PN2 > myPDF2(1) Then _
                                myPDF2(1) = wPDF1.PN2
                            End If

                        Next noPDF

                    Next j
                Next i
                dgvSearch(4, wRow).Value = wHitCNT
            Next wRow

            '-----検索終了----- 
            wPDFCNT = 0
            For i = myPDF1(0) To myPDF1(1)
                For j = myPDF2(0) To myPDF2(1)
                    System.Windows.Forms.Application.DoEvents()
                    If myNoCNT(i, j).CNT = wIndex Then _
                    wPDFCNT = wPDFCNT + 1
                Next j
            Next i
            dgvSearch(5, wIndex).Value = wPDFCNT
            dgvSearch.CurrentCell = dgvSearch(5, wIndex)

        Catch
            If pPBarFlg = 1 Then
                MsgBox("Your search has been canceled.", MsgBoxStyle.Exclamation)
            Else
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        Finally
            FileClose(1)
            FileClose(2)
            myFileOpen = False
            Me.Cursor = Cursors.Default
            ' This variant also removes the form's context menu when the search ends.
            ContextMenuStrip = Nothing
            dgvSearch.Enabled = True
            dgvSearch.Focus()
            pPBarFlg = 0
            frmProgressBar.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reruns the search row by row after the conditions change. sub_GetHitNumbers always restarts
    ''' from row 1, so each pass recomputes every row above it; n rows cost 1 + 2 + … + n row scans,
    ''' which is 15 for five rows.
    ''' </summary>
    Private Sub sub_GetHitNumbersAll()

        Dim wIndex As Integer
        '--- まずクリア
        For wIndex = 0 To dgvSearch.Rows.Count - 1
            ' Hit counts and AND marks are cleared here, and column 5 is rewritten for each row by
            ' that row's own pass.
            dgvSearch(4, wIndex).Value = ""
            dgvSearch(6, wIndex).Value = ""
        Next wIndex

        ' Starts from a clean cancel state so that a leftover flag does not stop the first pass.
        pPBarFlg = 0
        myCanceled = False
        frmProgressBar.Close()
        dgvResult.DataSource = Nothing

        '--- 一行ずつ検索
        For wIndex = 1 To dgvSearch.Rows.Count - 1
            ' sub_GetHitNumbers reads its target row from CurrentCell, so the loop moves the
            ' current cell before each call.
            dgvSearch.CurrentCell = dgvSearch(4, wIndex)
            Call sub_GetHitNumbers()
            ' Stops at the first cancelled row; the rows after it keep empty columns 4 and 6.
            If myCanceled Then _
            Exit For
        Next wIndex

        pPBarFlg = 0
        frmProgressBar.Close()

    End Sub

    ''' <summary>
    ''' Collects every pair listed under the current row's key and bucket ranges into myPDF. There
    ''' is no AND against other rows and no removal of duplicates; sub_OutputCurrentResult removes
    ''' duplicates later with SELECT DISTINCT. Keys and buckets are mapped the same way as in
    ''' sub_GetHitNumbers.
    ''' </summary>
    Private Sub sub_GetHitNumbersCurrent()

        Dim wPDF As PDF2BKey
        Dim wPDF1 As PDF2BDat
        Dim wBegin(1) As Double
        Dim wADRS As Integer
        Dim wDCNT As Integer
        Dim noPDF As Integer
        Dim i As Integer
        Dim j As Integer
        Dim wRowInd As Integer
        Dim wRowInd2(1) As Integer
        Dim wHitNo As Integer


        wRowInd = dgvSearch.CurrentCell.RowIndex
        ' Setting myPDF to Nothing tells cmdHitResult_Click to stop rather than write an older
        ' list.
        If myFileOpen = True Then myPDF = Nothing : Exit Sub
        Try
            ' Starts with one element. wHitNo starts at -1, so the first pair lands at index 0,
            ' and each later pair grows the array by one with ReDim Preserve.
            ReDim myPDF(0)

            FileOpen(1, myPath & "AnyPeaksKey.dat", OpenMode.Random, , , 8)
            FileOpen(2, myPath & "AnyPeaksData.dat", OpenMode.Random, , , 4)
            myFileOpen = True
            Me.Cursor = Cursors.AppStarting

            wBegin(0) = dgvSearch(0, wRowInd).Value
            wBegin(0) = Int(wBegin(0) * 1000)
            wBegin(1) = dgvSearch(1, wRowInd).Value
            wBegin(1) = Int(wBegin(1) * 1000)
            wRowInd2(0) = dgvSearch(2, wRowInd).Value
            wRowInd2(1) = dgvSearch(3, wRowInd).Value
            wRowInd2(0) = Int((wRowInd2(0) - 1) / 10)
            wRowInd2(1) = Int((wRowInd2(1) - 1) / 10)

            wHitNo = -1
            For i = wBegin(0) To wBegin(1)
                frmProgressBar.Pbar1.Value = CByte(((i - wBegin(0)) + 1) / (wBegin(1) - wBegin(0) + 1) * 100)
                frmProgressBar.Pbar1.Refresh()
                For j = wRowInd2(0) To wRowInd2(1)
                    System.Windows.Forms.Application.DoEvents()
                    If pPBarFlg = 1 Then
                        frmProgressBar.Close()
                        Throw New Exception
                    End If
                    FileGet(1, wPDF, i * 10 + j)
                    wADRS = wPDF.ADRS
                    wDCNT = wPDF.DCNT
                    For noPDF = wADRS To wADRS + wDCNT - 1
                        FileGet(2, wPDF1, noPDF)
                        wHitNo = wHitNo + 1
                        ReDim Preserve myPDF(wHitNo)
                        myPDF(wHitNo).PDFNo1 = wPDF1.PN1
                        myPDF(wHitNo).PDFNo2 = wPDF1.PN2
                    Next noPDF

                Next j
            Next i

        Catch
            ' An error leaves myPDF as Nothing, so the caller writes no partial list.
            myPDF = Nothing
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        Finally
            FileClose(1)
            FileClose(2)
            myFileOpen = False
            Me.Cursor = Cursors.Default
            dgvSearch.Enabled = True
            dgvSearch.Focus()
            pPBarFlg = 0
            frmProgressBar.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists every pair whose AND count reached wStopRow, meaning it was found in all rows from 1
    ''' to wStopRow, together with its PDF2LIST details. It rebuilds two work tables in WinPDF2.mdb
    ''' and inserts the pair codes into OldTableDef. It then joins them with PDF2LIST into
    ''' NewTableDef and binds that table to dgvResult. It reads the myNoCNT counts and bounds left
    ''' by the last search.
    ''' </summary>
    Private Sub sub_OutputFinalResult(ByVal wStopRow As Integer)
        Dim wConn As New OleDbConnection
        Dim wCmd As New OleDbCommand
        Dim wPDF As String
        Dim wStopWatch As New Stopwatch
        Dim i As Integer
        ' This local hides the field of the same name, so the transaction belongs to this call
        ' only.
        Dim myTrn As OleDbTransaction
        Dim wDAdp As System.Data.OleDb.OleDbDataAdapter
        Dim wCmd2 As System.Data.OleDb.OleDbCommand
        Dim dt As DataTable
        Dim j As Integer

        '----- 現在の表示をクリア 
        If myPDF1(1) = 0 Or myPDF2(1) = 0 Then Exit Sub

        ' A zero upper bound, as set in frmAnyPeaks_Load before any search, ends the sub before it
        ' touches the database.
        Try
            picRslt1.Visible = False
            picRslt2.Visible = False
            wConn.ConnectionString = _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "WinPDF2.mdb"
            wConn.Open()
            wCmd.Connection = wConn

            '-----
            '---- 元となるデータベース作成
            '-----                        
            If isExistsTable("OldTableDef") = True Then
                ' isExistsTable opens its own connection, so the existence check runs apart from
                ' wConn.
                wCmd.CommandText = _
                "DROP TABLE OldTableDef"
                wCmd.ExecuteNonQuery()
            End If
            ' SELECT INTO followed by DELETE leaves an empty table with the same column types as
            ' the PDF and Score columns of Score_Default.
            wCmd.CommandText = _
            "SELECT PDF, Score INTO OldTableDef FROM Score_Default"
            wCmd.ExecuteNonQuery()
            wCmd.CommandText = "DELETE FROM OldTableDef"
            wCmd.ExecuteNonQuery()

            '-----結果ファイルの作成
            If isExistsTable("NewTableDef") = True Then
                wCmd.CommandText = _
                "DROP TABLE NewTableDef"
                wCmd.ExecuteNonQuery()
            End If
            '-----　結果格納用テーブル準備。
            wCmd.CommandText = "SELECT "
            ' NewTableDef gets the column set that the join below fills: PDF and Score plus six
            ' PDF2LIST columns.
            wCmd.CommandText &= "PDF, Score, NAM, FML, DSP, SYS, QMK ,DEL "
            wCmd.CommandText &= "INTO NewTableDef FROM Score_Default"
            wCmd.ExecuteNonQuery()
            wCmd.CommandText = "DELETE FROM NewTableDef"
            wCmd.ExecuteNonQuery()

            ' Only the per-pair inserts and the join run in this transaction; the DROP and SELECT
            ' INTO steps above have already run outside it.
            myTrn = wConn.BeginTransaction
            wCmd.Transaction = myTrn
            frmProgressBar.Show()

            ' Walks the same bounding rectangle as the search, because pairs outside it have a
            ' count of 0.
            For i = myPDF1(0) To myPDF1(1)
                frmProgressBar.Pbar1.Value = CByte(((i - myPDF1(0)) + 1) / (myPDF1(1) - myPDF1(0) + 1) * 100)
                For j = myPDF2(0) To myPDF2(1)
                    System.Windows.Forms.Application.DoEvents()
                    If pPBarFlg = 1 Then
                        frmProgressBar.Close()
                        Throw New Exception
                    End If

                    ' The test is >= rather than =, because a pair found in more rows than
                    ' wStopRow still matched rows 1 to wStopRow. With rows 1 to 3 searched and
                    ' wStopRow 2, pairs with counts 2 and 3 are both listed.
                    If myNoCNT(i, j).CNT >= wStopRow Then
                        wPDF = fnc_CNVPDF(i, j)
                        wCmd.CommandText = "INSERT INTO OldTableDef (PDF, Score) "
                        wCmd.CommandText &= "VALUES (?, 0);"
                        wCmd.Parameters.Clear()
                        ' OleDb binds ? placeholders by position, so the parameter name plays no
                        ' part; clearing the parameters first keeps exactly one value per insert.
                        wCmd.Parameters.AddWithValue("@PDF", wPDF)
                        wCmd.ExecuteNonQuery()
                    End If
                Next j
            Next i
            wCmd.Parameters.Clear()


            ' The inner join keeps only codes that exist in PDF2LIST; any code absent there is
            ' left out of the result.
            wCmd.CommandText = "INSERT INTO NewTableDef "
            wCmd.CommandText &=
            "SELECT OldTableDef.PDF, OldTableDef.Score, "
            wCmd.CommandText &=
            "PDF2LIST.NAM, PDF2LIST.FML, "
            wCmd.CommandText &=
            "PDF2LIST.DSP, PDF2LIST.SYS, "
            wCmd.CommandText &=
            "PDF2LIST.QMK ,PDF2LIST.DEL "
            wCmd.CommandText &=
            "FROM PDF2LIST INNER JOIN OldTableDef "
            wCmd.CommandText &=
            "ON PDF2LIST.PDF = OldTableDef.PDF"

            wCmd.ExecuteNonQuery()
            myTrn.Commit()

            wCmd2 = wConn.CreateCommand

            wDAdp = New OleDbDataAdapter(wCmd2)
            dt = New DataTable

            wStopWatch.Start()
            Cursor.Current = Cursors.WaitCursor

            wCmd2.CommandText = "SELECT * FROM NewTableDef"
            wDAdp.Fill(dt)
            Me.dgvResult.RowTemplate.HeaderCell = New myDataGridViewRowHeaderCell
            Me.dgvResult.RowTemplate.Height = 275 / pTWPerPXY
            Me.dgvResult.DataSource = dt
            Call sub_SetGridStyleAP()
            wStopWatch.Stop()
            Cursor.Current = Cursors.Default
            ' Compare Unknown is enabled only when there are fewer than 1000 results, and the
            ' button text shows which side of that limit the list is on.
            If Me.dgvResult.RowCount < 1000 Then
                Me.cmdUnknown.Text = "Compare Unknown                            (1000 > Candidates)"
                If Me.cmdUnknown.Enabled = False Then _
                Me.cmdUnknown.Enabled = True

            Else
                Me.cmdUnknown.Text = "Compare Unknown                            (1000 <= Candidates)"
                Me.cmdUnknown.Enabled = False

            End If

        Catch
            ' pPBarFlg is still 1 here after a cancel thrown from the loop, which separates a
            ' cancel from a real error.
            If pPBarFlg = 1 Then
                MsgBox("Your search has been canceled.", MsgBoxStyle.Exclamation)
            Else
                MsgBox(Err.Description, MsgBoxStyle.Critical)
            End If
        Finally
            ' Closes the progress form and the connection in every case and clears pPBarFlg for
            ' the next run.
            frmProgressBar.Close()
            wConn.Close()
            wCmd = Nothing
            pPBarFlg = 0
        End Try

    End Sub

    ''' <summary>
    ''' Writes the list gathered by sub_GetHitNumbersCurrent through the same work-table steps as
    ''' sub_OutputFinalResult. It takes pairs from myPDF instead of the AND counters and uses SELECT
    ''' DISTINCT, because myPDF can list a pair more than once. This loop has no cancel check.
    ''' </summary>
    Private Sub sub_OutputCurrentResult()
        Dim wConn As New OleDbConnection
        Dim wCmd As New OleDbCommand
        Dim wPDF As String
        Dim i As Integer
        Dim myTrn As OleDbTransaction
        Dim wDAdp As System.Data.OleDb.OleDbDataAdapter
        Dim wCmd2 As System.Data.OleDb.OleDbCommand
        Dim dt As DataTable

        '----- 現在の表示をクリア 
        If myPDF1(1) = 0 Or myPDF2(1) = 0 Then Exit Sub

        ' The entry test above uses the bounds of the last AND search, not the contents of myPDF.
        Try
            picRslt1.Visible = False
            picRslt2.Visible = False
            wConn.ConnectionString = _
            "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "WinPDF2.mdb"
            wConn.Open()
            wCmd.Connection = wConn

            '-----
            '---- 元となるデータベース作成
            '-----                        
            If isExistsTable("OldTableDef") = True Then
                wCmd.CommandText = _
                "DROP TABLE OldTableDef"
                wCmd.ExecuteNonQuery()
            End If
            wCmd.CommandText = _
            "SELECT PDF, Score INTO OldTableDef FROM Score_Default"
            wCmd.ExecuteNonQuery()
            wCmd.CommandText = "DELETE FROM OldTableDef"
            wCmd.ExecuteNonQuery()

            '-----結果ファイルの作成
            If isExistsTable("NewTableDef") = True Then
                wCmd.CommandText = _
                "DROP TABLE NewTableDef"
                wCmd.ExecuteNonQuery()
            End If
            '-----　結果格納用テーブル準備。
            wCmd.CommandText = "SELECT "
            wCmd.CommandText &= "PDF, Score, NAM, FML, DSP, SYS, QMK ,DEL "
            wCmd.CommandText &= "INTO NewTableDef FROM Score_Default"
            wCmd.ExecuteNonQuery()
            wCmd.CommandText = "DELETE FROM NewTableDef"
            wCmd.ExecuteNonQuery()

            myTrn = wConn.BeginTransaction
            wCmd.Transaction = myTrn
            frmProgressBar.Show()

            ' Runs one insert per element, duplicates included; with 200 elements, element 49
            ' shows (49 + 1) / 200 × 100 = 25 percent.
            For i = 0 To myPDF.Length - 1
                System.Windows.Forms.Application.DoEvents()
                frmProgressBar.Pbar1.Value = CByte(((i - 0) + 1) / (myPDF.Length - 1 - 0 + 1) * 100)
                wPDF = fnc_CNVPDF(myPDF(i).PDFNo1, myPDF(i).PDFNo2)
                wCmd.CommandText = "INSERT INTO OldTableDef (PDF, Score) "
                wCmd.CommandText &= "VALUES (?, 0);"
                wCmd.Parameters.Clear()
                wCmd.Parameters.AddWithValue("@PDF", wPDF)
                wCmd.ExecuteNonQuery()
            Next i
            wCmd.Parameters.Clear()

            wCmd.CommandText = "INSERT INTO NewTableDef "
            ' DISTINCT folds the repeated codes, because both copies carry Score 0 and their whole
            ' rows match.
            wCmd.CommandText &=
            "SELECT DISTINCT OldTableDef.PDF,  OldTableDef.Score, "
            wCmd.CommandText &=
            "PDF2LIST.NAM, PDF2LIST.FML, "
            wCmd.CommandText &=
            "PDF2LIST.DSP, PDF2LIST.SYS, "
            wCmd.CommandText &=
            "PDF2LIST.QMK ,PDF2LIST.DEL "
            wCmd.CommandText &=
            "FROM PDF2LIST INNER JOIN OldTableDef "
            wCmd.CommandText &=
            "ON PDF2LIST.PDF = OldTableDef.PDF"

            wCmd.ExecuteNonQuery()
            myTrn.Commit()

            wCmd2 = wConn.CreateCommand

            wDAdp = New OleDbDataAdapter(wCmd2)
            dt = New DataTable

            wCmd2.CommandText = "SELECT * FROM NewTableDef"
            wDAdp.Fill(dt)
            Me.dgvResult.RowTemplate.HeaderCell = New myDataGridViewRowHeaderCell
            Me.dgvResult.RowTemplate.Height = 275 / pTWPerPXY
            Me.dgvResult.DataSource = dt
            Call sub_SetGridStyleAP()

            If Me.dgvResult.RowCount < 1000 Then
                Me.cmdUnknown.Text = "Compare Unknown                            (1000 > Candidates)"
                If Me.cmdUnknown.Enabled = False Then _
                Me.cmdUnknown.Enabled = True

            Else
                Me.cmdUnknown.Text = "Compare Unknown                            (1000 <= Candidates)"
                Me.cmdUnknown.Enabled = False

            End If

        Catch
            MsgBox(Err.Description, MsgBoxStyle.Critical)

        Finally
            wConn.Close()
            wCmd = Nothing
            frmProgressBar.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a code from a two-digit prefix chosen by the PN1 range, three digits from an adjusted
    ''' PN1 and four digits from PN2, nine characters while PN2 is below 10000. The tests run from
    ''' the highest threshold down, so each PN1 takes the first range it reaches. For example, (120,
    ''' 45) takes the &gt;= 100 branch and gives "04" &amp; "020" &amp; "0045" = "040200045", while
    ''' (10, 7) gives "000100007".
    ''' </summary>
    Private Function fnc_CNVPDF(ByVal PDF1 As Int16, ByVal PDF2 As Int16) As String

        If PDF1 >= 170 Then
            Return "01" & Microsoft.VisualBasic.Format(PDF1 - 100, "000") & Microsoft.VisualBasic.Format(PDF2, "0000")
        ElseIf PDF1 >= 150 Then
            Return "05" & Microsoft.VisualBasic.Format(PDF1 - 150, "000") & Microsoft.VisualBasic.Format(PDF2, "0000")
        ElseIf PDF1 >= 100 Then
            Return "04" & Microsoft.VisualBasic.Format(PDF1 - 100, "000") & Microsoft.VisualBasic.Format(PDF2, "0000")
        ElseIf PDF1 >= 91 Then
            Return "03" & Microsoft.VisualBasic.Format(PDF1 - 26, "000") & Microsoft.VisualBasic.Format(PDF2, "0000")
        Else
            Return "00" & Microsoft.VisualBasic.Format(PDF1, "000") & Microsoft.VisualBasic.Format(PDF2, "0000")
        End If

    End Function

    ''' <summary>
    ''' Returns True when WinPDF2.mdb holds a user table named strTableName. It opens a separate
    ''' connection each call and reads the OLE DB table schema restricted to type TABLE, where item
    ''' 2 of each row is TABLE_NAME. The result starts as False and stays so when no row matches.
    ''' </summary>
    Private Function isExistsTable(ByRef strTableName As Object) As Boolean
        Dim wConn As New OleDbConnection
        Dim dt As DataTable
        Dim wIndex As Integer

        wConn.ConnectionString = _
         "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & myPath & "WinPDF2.mdb"
        wConn.Open()

        isExistsTable = False

        dt = wConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, _
            New Object() {Nothing, Nothing, Nothing, "TABLE"})

        For wIndex = 0 To dt.Rows.Count - 1
            If strTableName = dt.Rows(wIndex).Item(2).ToString Then
                isExistsTable = True
                Exit For
            End If
        Next wIndex
        wConn.Close()
        wConn = Nothing

    End Function

    ''' <summary>
    ''' Runs on every close, so wTpFlag, wTpNo and wTp are reset even when a search was cancelled or
    ''' never run.
    ''' </summary>
    Private Sub frmAnyPeaks_FormClosing(ByVal sender As Object, _
ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        wTpFlag = 0
        wTpNo = -1
        ReDim wTp(0)

    End Sub

    ''' <summary>
    ''' Chooses the data folder, clears the search bounds and builds dgvSearch as a seven-column
    ''' grid whose row 0 is drawn as a header by dgvSearch_CellPainting.
    ''' </summary>
    Private Sub frmAnyPeaks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dataGridViewCellStyle1 As New DataGridViewCellStyle
        Dim i As Byte


        dataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.BottomCenter

        ''''---- フォルダーの設定
        If Dir(pFilDirU & "AnyPeaksKey.dat", FileAttribute.Normal) = "AnyPeaksKey.dat" Then
            ' pFilDirU is used only when AnyPeaksKey.dat exists there. Otherwise the application
            ' folder is used, with a backslash added if it lacks one, because file names are
            ' appended directly.
            myPath = pFilDirU
        Else
            myPath = IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", _
             My.Application.Info.DirectoryPath, _
            My.Application.Info.DirectoryPath & "\")
        End If

        ' Zero upper bounds keep the output subs from running before the first search.
        myPDF1(0) = 0
        myPDF1(1) = 0
        myPDF2(0) = 0
        myPDF2(1) = 0

        Me.dgvSearch.ColumnHeadersVisible = False
        Me.dgvSearch.RowHeadersVisible = False

        dgvSearch.RowTemplate.Height = 275 / pTWPerPXY
        dgvSearch.RowCount = 2
        dgvSearch.ColumnCount = 7

        ' Columns 2 and 3 hold the intensity limits and get half width; the painted header spans
        ' them as one "Intensity" label.
        For i = 0 To 6
            If i = 2 Or i = 3 Then
                dgvSearch.Columns(i).Width = myDgvWidth / 2
            Else
                dgvSearch.Columns(i).Width = myDgvWidth
            End If

        Next i
        dgvSearch.Width = dgvSearch.Columns(0).Width * 6 + 3

        dgvSearch.ReadOnly = True
        ' Mono keeps no values in a new row: the last row is a real row, and Add inserts before it.
        dgvSearch.AllowUserToAddRows = False
        dgvSearch.AllowUserToResizeRows = False
        dgvSearch.AllowUserToResizeColumns = False
        dgvSearch.Rows(0).DefaultCellStyle.BackColor = dgvSearch.RowHeadersDefaultCellStyle.BackColor
        dgvSearch.Rows(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvSearch.ColumnHeadersDefaultCellStyle.Alignment = dataGridViewCellStyle1.Alignment

        dataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.BottomRight
        dgvSearch.DefaultCellStyle.Alignment = dataGridViewCellStyle1.Alignment
        dgvSearch.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Leaves a single row, the header row 0; cmdAdd_Click adds the condition rows.
        dgvSearch.Rows.Clear()
        dgvSearch.Rows.Add()
        Me.ActiveControl = txtd0

    End Sub

    ''' <summary>
    ''' Fills every cell with the header background. For row 0 it replaces normal painting with
    ''' labels that span columns: "d" over columns 0 and 1, "Intensity" over 2 and 3, "Hits" over 4
    ''' and "Candidates" over 5. Other rows are then painted normally because Handled stays False
    ''' for them.
    ''' </summary>
    Private Sub dgvSearch_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvSearch.CellPainting

        Dim headerBackBrush As New SolidBrush(dgvSearch.ColumnHeadersDefaultCellStyle.BackColor)
        Dim dgvCell As DataGridViewCell
        Dim gridLinePen As New Pen(dgvSearch.GridColor, _
            1)
        Dim wSgtROW As String = Nothing
        Dim wRect As Rectangle = e.CellBounds
        Dim Cell As Rectangle
        Dim wColIND As Integer = e.ColumnIndex
        Try
            Cell = e.CellBounds()
            dgvCell = dgvSearch(e.ColumnIndex, e.RowIndex)

            e.Graphics.FillRectangle(headerBackBrush, Cell)
            '----- RowHeader縦罫線
            If e.RowIndex = 0 Then

                e.Graphics.DrawLine(gridLinePen, e.CellBounds.Left - 1, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                ' ColumnIndex - 1 picks the labels by the right-hand column: 0 and 2 stand for
                ' columns 1 and 3, and 3 and 4 stand for columns 4 and 5. Columns 0, 2 and 6 get
                ' only the fill and the bottom line.
                Select Case e.ColumnIndex - 1
                    Case 0, 2
                        e.Graphics.DrawLine(gridLinePen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                        Dim wCel As Rectangle = e.CellBounds
                        If e.ColumnIndex = 1 Then
                            ' The label rectangles take X from the grid's left edge rather than
                            ' from the cell, so a label drawn from column 1 or 3 also covers the
                            ' column to its left; at width 66, "d" spans X 0 to 132.
                            wCel.Width = myDgvWidth * 2
                            wSgtROW = "d"
                            wCel.X = 0
                        ElseIf e.ColumnIndex = 3 Then
                            wCel.Width = myDgvWidth
                            wSgtROW = "Intensity"
                            wCel.X = dgvSearch.Columns(0).Width + dgvSearch.Columns(1).Width
                        End If
                        wCel.Y = 3
                        System.Windows.Forms.TextRenderer.DrawText(e.Graphics, wSgtROW, e.CellStyle.Font, wCel, e.CellStyle.ForeColor, dgvSearch.ColumnHeadersDefaultCellStyle.BackColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)

                    Case 3, 4
                        e.Graphics.DrawLine(gridLinePen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                        Dim wCel As Rectangle = e.CellBounds
                        wCel.Width = dgvSearch.Columns(e.ColumnIndex).Width
                        ' Columns 0 to 3 sum to 66 + 66 + 33 + 33 = 198, where "Hits" starts;
                        ' "Candidates" moves on by column 4's width to 264.
                        wCel.X = dgvSearch.Columns(0).Width + dgvSearch.Columns(1).Width + dgvSearch.Columns(2).Width + dgvSearch.Columns(3).Width
                        wCel.Y = 3
                        If e.ColumnIndex = 4 Then
                            wSgtROW = "Hits"
                        ElseIf e.ColumnIndex = 5 Then
                            wSgtROW = "Candidates"
                            wCel.X = wCel.X + dgvSearch.Columns(4).Width
                        End If
                        System.Windows.Forms.TextRenderer.DrawText(e.Graphics, wSgtROW, e.CellStyle.Font, wCel, e.CellStyle.ForeColor, dgvSearch.ColumnHeadersDefaultCellStyle.BackColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End Select
                ' Handled = True stops the grid from painting row 0 over the custom drawing.
                e.Handled = True
            End If



        Finally
            ' The brush and pen are created on each call and disposed here even if drawing fails.
            headerBackBrush.Dispose()
            gridLinePen.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Selects the whole row of the clicked cell, so the row the buttons act on is shown as
    ''' selected.
    ''' </summary>
    Private Sub dgvSearch_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSearch.CellClick
        Dim i As Integer = Me.dgvSearch.CurrentCell.RowIndex

        Me.dgvSearch.Rows(i).Selected = True
    End Sub

    ''' <summary>
    ''' Opens a card only from column 0 and only when its value is numerically above 0, so empty or
    ''' zero cells are ignored; Val("040200045") is 40200045.
    ''' </summary>
    Private Sub dgvResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvResult.DoubleClick

        Dim i As Integer = Me.dgvResult.CurrentCell.RowIndex
        Dim j As Integer = Me.dgvResult.CurrentCell.ColumnIndex
        Dim wPDFCard As String

        wPDFCard = Trim(CType(Me.dgvResult.Item(j, i).Value, String))

        If j = 0 And Val(wPDFCard) > 0 Then
            Call Module3.ResultToCardProc(wPDFCard)

            Me.dgvResult.ClearSelection()

        End If

    End Sub

    Private Sub dgvResult_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvResult.Sorted
        Call sub_DrawDgvRowNo(dgvResult)
    End Sub

    ''' <summary>
    ''' Adds a condition from the four text boxes as the new last row and reruns the AND search for
    ''' it. At least one d limit and one intensity limit must be filled, and the validation handlers
    ''' copy a lone limit to its partner.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Dim wRow As Integer

        If Me.txtd0.Text = "" And Me.txtd1.Text = "" Then
            MsgBox("d-value : Null is not available", MsgBoxStyle.Critical)
            Me.txtd0.Focus()
            Exit Sub
        ElseIf Me.txtI0.Text = "" And Me.txtI1.Text = "" Then
            MsgBox("Intensity : Null is not available", MsgBoxStyle.Critical)
            Me.txtI0.Focus()
            Exit Sub
        End If

        '--- 行追加
        dgvSearch.Rows.Insert(dgvSearch.Rows.Count - 1, 1)
        ' The insert above placed the new row before the old last row, which moved down. Its
        ' values are copied back into the new row, and the last row is refilled from the text
        ' boxes. When only row 0 exists, the insert lands at index 0, the old row becomes row 1
        ' and takes the input, and the new row 0 is drawn as the header.
        wRow = dgvSearch.Rows.Count - 1
        '--- 前行コピー

        If wRow > 1 Then

            dgvSearch(0, wRow - 1).Value = dgvSearch(0, wRow).Value
            dgvSearch(1, wRow - 1).Value = dgvSearch(1, wRow).Value
            dgvSearch(2, wRow - 1).Value = dgvSearch(2, wRow).Value
            dgvSearch(3, wRow - 1).Value = dgvSearch(3, wRow).Value
            dgvSearch(4, wRow - 1).Value = dgvSearch(4, wRow).Value
            dgvSearch(5, wRow - 1).Value = dgvSearch(5, wRow).Value
            dgvSearch(6, wRow - 1).Value = dgvSearch(6, wRow).Value

        End If

        '--- 最終行にテキストボックス値転記
        dgvSearch(0, wRow).Value = txtd0.Text
        dgvSearch(1, wRow).Value = txtd1.Text
        dgvSearch(2, wRow).Value = txtI0.Text
        dgvSearch(3, wRow).Value = txtI1.Text
        dgvSearch(4, wRow).Value = ""
        dgvSearch(5, wRow).Value = ""
        dgvSearch(6, wRow).Value = ""
        dgvSearch.CurrentCell = dgvSearch(0, wRow)
        ' Freezing row 0 keeps the painted header in view while the grid scrolls.
        dgvSearch.Rows(0).Frozen = True

        dgvResult.DataSource = Nothing
        ' The new last row is current, so the search covers rows 1 to it.
        Call sub_GetHitNumbers()
        If cmdClear.Enabled = False Then _
        cmdClear.Enabled = True
        If cmdDelete.Enabled = False Then _
        cmdDelete.Enabled = True
        ' Current is enabled when row 1 has candidates, and Final only when the last row, which
        ' holds the full AND, has some as well.
        If Val(dgvSearch.Item(5, 1).Value) > 0 Then
            If cmdCurrent.Enabled = False Then _
            cmdCurrent.Enabled = True
            If Val(dgvSearch.Item(5, dgvSearch.RowCount - 1).Value) > 0 Then
                If cmdFinal.Enabled = False Then _
                cmdFinal.Enabled = True
            Else
                cmdFinal.Enabled = False
            End If
        Else
            cmdCurrent.Enabled = False
            cmdFinal.Enabled = False
        End If

        ' Adds 18 pixels of width once the rows are taller than the grid, so 399 becomes 417.
        If dgvSearch.Rows(0).Height * dgvSearch.Rows.Count + 3 > dgvSearch.Height Then
            dgvSearch.Width = myDgvWidth * (dgvSearch.Columns.Count - 1) + 3 + 18
        Else
            dgvSearch.Width = myDgvWidth * (dgvSearch.Columns.Count - 1) + 3
        End If

        txtd0.Text = ""
        txtd1.Text = ""
        txtI0.Text = ""
        txtI1.Text = ""
        txtd0.Focus()

    End Sub

    ''' <summary>
    ''' Shows the pairs that matched every row, using the last row as the stop row. Nothing happens
    ''' when that row's candidate count is empty or zero.
    ''' </summary>
    Private Sub cmdFinal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFinal.Click

        Dim wOpeRow As Integer = dgvSearch.Rows.Count - 1
        Dim wCurRow As Integer
        Dim wViewROW As Integer


        If wOpeRow < 1 Then
            Exit Sub
        Else
            wCurRow = dgvSearch.CurrentCell.RowIndex
            ' Scrolls so that the last row shows with five rows above it when there are enough
            ' rows; with 8 rows (last index 7) the first row shown is 2.
            wViewROW = wOpeRow - 5

            If dgvSearch.Item(5, wOpeRow).Value = Nothing Or _
              dgvSearch.Item(5, wOpeRow).Value = 0 Then
                Exit Sub
            End If
            dgvResult.DataSource = Nothing
            Call sub_OutputFinalResult(wOpeRow)
            dgvSearch.ClearSelection()
            dgvSearch(5, wOpeRow).Selected = True
            If wViewROW >= 0 Then dgvSearch.FirstDisplayedScrollingRowIndex = wViewROW
        End If
    End Sub

    ''' <summary>
    ''' Shows the pairs that matched rows 1 to the current row, using the counters of the last
    ''' search. This works because a count of k or more means rows 1 to k all matched.
    ''' </summary>
    Private Sub cmdCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCurrent.Click

        Dim wOpeRow As Integer = dgvSearch.Rows.Count - 1
        Dim wCurRow As Integer
        If wOpeRow < 1 Then
            Exit Sub
        Else
            wCurRow = dgvSearch.CurrentCell.RowIndex
            If wCurRow < 1 Then
                Exit Sub
            End If
            If dgvSearch.Item(5, wCurRow).Value = Nothing Or _
               Val(dgvSearch.Item(5, wCurRow).Value) <= 0 Then
                Exit Sub
            End If
            dgvResult.DataSource = Nothing
            Call sub_OutputFinalResult(wCurRow)
            dgvSearch.ClearSelection()
            dgvSearch(5, wCurRow).Selected = True
        End If


    End Sub

    ''' <summary>
    ''' Shows the pairs found for the current row alone, based on its own hit count in column 4 and
    ''' without the AND against other rows.
    ''' </summary>
    Private Sub cmdHitResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHitResult.Click
        Dim wOpeRow As Integer = dgvSearch.Rows.Count - 1
        Dim wCurRow As Integer
        If wOpeRow < 1 Then
            Exit Sub
        Else
            wCurRow = dgvSearch.CurrentCell.RowIndex
            If wCurRow < 1 Then
                Exit Sub
            End If
            If dgvSearch.Item(4, wCurRow).Value = Nothing Or _
               Val(dgvSearch.Item(4, wCurRow).Value) <= 0 Then
                Exit Sub
            End If
            dgvResult.DataSource = Nothing
            Call sub_GetHitNumbersCurrent()
            ' Nothing means the fetch failed or was refused while the files were open, so no
            ' output is written.
            If myPDF Is Nothing Then Exit Sub
            Call sub_OutputCurrentResult()
            dgvSearch.ClearSelection()
            dgvSearch(4, wCurRow).Selected = True
        End If
    End Sub

    Private Sub txtd0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtd0.GotFocus
        Me.txtd0.SelectAll()
    End Sub

    Private Sub txtd0_PreviewKeyDown(ByVal sender As Object, _
ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtd0.PreviewKeyDown

        ' Enter moves focus as Tab would, which also runs the box's validation.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtd0_Validating(ByVal sender As Object, _
ByVal e As System.ComponentModel.CancelEventArgs) Handles txtd0.Validating

        ' A zero or non-numeric entry becomes empty, and any other value is shown with five
        ' decimals, so "2.3" becomes "2.30000"; Val reads only the leading number, so "2.3a" also
        ' gives "2.30000".
        Me.txtd0.Text = IIf(Val(Me.txtd0.Text) = 0, "", String.Format("{0:#0.00000}", Val(Trim(Me.txtd0.Text))))


    End Sub

    Private Sub txtd1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtd1.GotFocus
        Me.txtd1.SelectAll()
    End Sub

    Private Sub txtd1_PreviewKeyDown(ByVal sender As Object, _
   ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtd1.PreviewKeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtd1_Validating(ByVal sender As Object, _
ByVal e As System.ComponentModel.CancelEventArgs) Handles txtd1.Validating

        Me.txtd1.Text = IIf(Val(Me.txtd1.Text) = 0, "", String.Format("{0:#0.00000}", Val(Trim(Me.txtd1.Text))))

        Dim wR As String
        ' Copies a lone limit to the empty side so that a single value searches one key: d1 "2.5"
        ' with d0 empty makes both 2.50000, which the search turns into key 2500 only.
        If Me.txtd0.Text = "" Then
            Me.txtd0.Text = Me.txtd1.Text
        ElseIf Me.txtd1.Text = "" Then
            Me.txtd1.Text = Me.txtd0.Text
        End If

        ' Swaps the limits so that txtd0 holds the smaller one, because the search loops count
        ' upward and would run no steps on a reversed range; "3.1" and "2.5" become 2.5 and 3.1.
        If Val(Me.txtd0.Text) > Val(Me.txtd1.Text) Then
            wR = Me.txtd0.Text
            Me.txtd0.Text = Me.txtd1.Text
            Me.txtd1.Text = wR
        End If
    End Sub

    Private Sub txtI0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtI0.GotFocus
        Me.txtI0.SelectAll()
    End Sub

    Private Sub txtI0_PreviewKeyDown(ByVal sender As Object, _
ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtI0.PreviewKeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtI0_Validating(ByVal sender As Object, _
ByVal e As System.ComponentModel.CancelEventArgs) Handles txtI0.Validating

        ' Rounds to a whole number; 49.6 shows as "50", which the search puts in bucket Int(49 /
        ' 10) = 4.
        Me.txtI0.Text = IIf(Val(Me.txtI0.Text) = 0, "", String.Format("{0:#0}", Val(Trim(Me.txtI0.Text))))

    End Sub

    Private Sub txtI1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtI1.GotFocus
        Me.txtI1.SelectAll()
    End Sub

    Private Sub txtI1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtI1.KeyDown
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub txtI1_PreviewKeyDown(ByVal sender As Object, _
ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtI1.PreviewKeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Tab Then
        End If

    End Sub

    ''' <summary>
    ''' Runs on Validated rather than Validating and applies to the intensity limits the same fill
    ''' and swap that txtd1_Validating applies to d.
    ''' </summary>
    Private Sub txtI1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtI1.Validated
        Dim ws As String

        Me.txtI1.Text = IIf(Val(Me.txtI1.Text) = 0, "", String.Format("{0:#0}", Val(Trim(Me.txtI1.Text))))
        If Me.txtI0.Text = "" Then
            Me.txtI0.Text = Me.txtI1.Text
        ElseIf Me.txtI1.Text = "" Then
            Me.txtI1.Text = Me.txtI0.Text
        End If

        If Val(Me.txtI0.Text) > Val(Me.txtI1.Text) Then
            ws = Me.txtI0.Text
            Me.txtI0.Text = Me.txtI1.Text
            Me.txtI1.Text = ws
        End If

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        '--- If 最終行なら最終行直前の行の値を読み、最終行削除 else カレント行削除  その後再検索

        Dim wOpeRow As Integer = dgvSearch.Rows.Count - 1
        Dim wCurRow As Integer

        If wOpeRow < 1 Then
            Exit Sub
        Else
            wCurRow = dgvSearch.CurrentCell.RowIndex
            If wCurRow < 1 Then
                Exit Sub
            End If
            ' With only one condition left, deleting it resets the whole grid.
            If (wCurRow = 1) And (wOpeRow = 1) Then
                Call sub_dgvClear()
            Else
                ' For the last row, the row above's values move down and the row above is removed,
                ' so the last row object stays in place. No search runs: columns 4 and 5 keep the
                ' counts computed when that row was last, and a count of k or more still means
                ' rows 1 to k matched.
                If wCurRow = dgvSearch.Rows.Count - 1 Then
                    '-----
                    dgvSearch(0, wCurRow).Value = dgvSearch(0, wCurRow - 1).Value
                    dgvSearch(1, wCurRow).Value = dgvSearch(1, wCurRow - 1).Value
                    dgvSearch(2, wCurRow).Value = dgvSearch(2, wCurRow - 1).Value
                    dgvSearch(3, wCurRow).Value = dgvSearch(3, wCurRow - 1).Value
                    dgvSearch(4, wCurRow).Value = dgvSearch(4, wCurRow - 1).Value
                    dgvSearch(5, wCurRow).Value = dgvSearch(5, wCurRow - 1).Value
                    dgvSearch.Rows.RemoveAt(wCurRow - 1)
                    cmdUnknown.Text = "Compare Unknown                            (1000 > Candidates)"
                    cmdUnknown.Enabled = False
                Else

                    ' Removing a middle row changes the AND chain for every row below it, so all
                    ' results are cleared and recomputed.
                    dgvSearch.Rows.RemoveAt(wCurRow)
                    Call sub_CellClear()
                    dgvResult.DataSource = Nothing
                    Call sub_GetHitNumbersAll()

                End If

                If Val(dgvSearch.Item(5, 1).Value) > 0 Then
                    If cmdCurrent.Enabled = False Then _
                    cmdCurrent.Enabled = True

                    If Val(dgvSearch.Item(5, dgvSearch.RowCount - 1).Value) > 0 Then
                        If cmdFinal.Enabled = False Then _
                        cmdFinal.Enabled = True
                    Else
                        cmdFinal.Enabled = False
                    End If
                Else

                    cmdCurrent.Enabled = False
                    cmdFinal.Enabled = False
                End If
            End If
        End If

        If dgvSearch.Rows(0).Height * dgvSearch.Rows.Count + 3 > dgvSearch.Height Then
            dgvSearch.Width = myDgvWidth * (dgvSearch.Columns.Count - 1) + 3 + 18
        Else
            dgvSearch.Width = myDgvWidth * (dgvSearch.Columns.Count - 1) + 3
        End If

        txtd0.Focus()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Call sub_dgvClear()
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: only header row 0, no results, and the action
    ''' buttons disabled until a condition is added.
    ''' </summary>
    Private Sub sub_dgvClear()
        dgvSearch.Rows.Clear()
        dgvSearch.Rows.Add()
        dgvResult.DataSource = Nothing
        cmdClear.Enabled = False
        cmdDelete.Enabled = False
        cmdCurrent.Enabled = False
        cmdFinal.Enabled = False
        picRslt1.Visible = False
        picRslt2.Visible = False
        cmdUnknown.Text = "Compare Unknown                            (1000 > Candidates)"
        cmdUnknown.Enabled = False
        dgvSearch.Width = dgvSearch.Columns(0).Width * 6 + 3
        txtd0.Focus()
    End Sub

    Private Sub sub_CellClear()
        Dim i As Integer

        ' Starts at 1 because row 0 is the header.
        For i = 1 To dgvSearch.Rows.Count - 1
            dgvSearch(4, i).Value = ""
            dgvSearch(5, i).Value = ""
            dgvSearch(6, i).Value = ""
        Next i
    End Sub

    ''' <summary>
    ''' Setting pPBarFlg to 1 makes the next check in a running loop throw, and that loop's Catch
    ''' reports it as a cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        pPBarFlg = 1
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Gives every condition row the intensity limits now in the text boxes, then recomputes all
    ''' rows, since each row's AND result depends on the rows above it.
    ''' </summary>
    Private Sub cmdRepaceAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim wOpeRow As Integer = dgvSearch.Rows.Count - 1
        Dim i As Integer

        For i = 1 To wOpeRow
            dgvSearch(2, i).Value = txtI0.Text
            dgvSearch(3, i).Value = txtI1.Text
        Next i
        Call sub_CellClear()
        dgvResult.DataSource = Nothing
        Call sub_GetHitNumbersAll()
        txtd0.Focus()
    End Sub

    Private Sub cmdUnknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnknown.Click
        Dim wPath2 As String = String.Empty
        Dim wColCnt As Byte = 3


        ' UserLoad hands back "Cancel" or an empty path when nothing was loaded, and the sub then
        ' stops.
        Call UserLoad(wPath2, wColCnt)

        If Trim(wPath2) = "Cancel" Or Trim(wPath2) = "" Then
            Exit Sub
        End If

        ' Tolerances left at zero get defaults: 2 for both d limits, and 50 and 150 for the lower
        ' and upper intensity limits.
        If gUDspErL = 0 Then gUDspErL = 2
        If gUDspErR = 0 Then gUDspErR = 2
        If gUItsErL = 0 Then gUItsErL = 50
        If gUItsErU = 0 Then gUItsErU = 150
        wUdsp2th = 0


        Call UserSort(wUdsp2th)

        Call sub_DrawHfgRslt(dgvResult, dgvResult, picRslt1, picRslt2, 1)

        dgvResult.Sort(dgvResult.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        Call AnyPeaksScore()
        dgvResult.CurrentCell = dgvResult(0, 0)
    End Sub
End Class
