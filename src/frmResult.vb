' Displays the rows of a database search in two grids and lets the user filter, sort, restore,
' copy, save and print them. Loading opens an OLE DB connection and gets a query fragment from
' fnc_CreateSQLString over PDF2LIST joined to the RN list in NewTableDef. sub_DGVResults prepends
' SELECT TOP to fill the preview grid dgvD, and the Shown event then refills dgv1 with the full
' result and swaps the grids. wTableDef holds the previous RN list so an empty filter can put it
' back, and BckTableDef keeps the first list for Back. Bar-graph images exist only for a 50-row
' window that scrolling, resizing and sorting redraw.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Friend Class frmResult
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 key-state poll, called only from tim1_Tick; a nonzero result means the key or mouse
    ''' button is down now or was pressed since the previous poll, and zero means neither.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "User32.dll" (ByVal vKey As Integer) As Integer

    Const wcColCnt As Short = 9


    ''' <summary>
    ''' Set once tim1_Tick sees the left mouse button down during a resize watch; it switches the
    ''' tick from waiting for a press to waiting for the release.
    ''' </summary>
    Dim whfgDown As Boolean
    ''' <summary>
    ''' Deadline of the current resize watch, one minute after it starts; the default Date value,
    ''' compared with Nothing, means no watch is running.
    ''' </summary>
    Dim whfgTime As Date
    ''' <summary>
    ''' Snapshot of the row 0 height, the on-screen X of column 5 and the widths of columns 5 and 4;
    ''' tim1_Tick compares the first three with live values to decide whether a resize happened and
    ''' the bar graphs must be redrawn.
    ''' </summary>
    Dim whfgRowH As Single, whfgColP As Single, whfgColB As Single, whfgColS As Single
    Dim whfgCntR As Short

    ''' <summary>
    ''' Range-selection state for the popup menu: wRngRfr and wRngRto are the first and last rows
    ''' whose column 1 colour PopupMenu_Click resets, and wRngRow a single highlighted row; all are
    ''' zeroed together on load, reload and toggle.
    ''' </summary>
    Dim wRngFlg As Short
    Dim wRngCnt As Short
    Dim wRngRow As Integer, wRngRfr As Integer, wRngRto As Integer
    ''' <summary>
    ''' Row of the last entry opened by double-clicking column 0; cmdRsltLink_Click reads columns 1
    ''' and 2 of this row.
    ''' </summary>
    Dim wCrdRow As Integer
    ''' <summary>
    ''' Sort state read and advanced by fnc_CreateSQLString: 0 means no order chosen yet, 2 means
    ''' the last order on wSrtStr0 was ascending, 1 descending, and 3 (set by cmdRsltExt_Click)
    ''' means the next build applies the pending filter before sorting.
    ''' </summary>
    Dim wSrtFLG As Short
    ''' <summary>
    ''' wSrtStr1 is the column requested for the next build and wSrtStr0 the column of the previous
    ''' one; an equal pair toggles the direction, a different pair starts ascending.
    ''' </summary>
    Dim wSrtStr0 As String, wSrtStr1 As String
    ''' <summary>
    ''' Filter state built by cmdRsltExt_Click: wSelCmb is the table-qualified column, wSelTxt the
    ''' typed value and wSelStr the WHERE clause, holding a ? placeholder when a value is given;
    ''' subDgvRsltClear maps wSelCmb back to a combo index.
    ''' </summary>
    Dim wSelStr As String, wSelCmb As String, wSelTxt As String

    ''' <summary>
    ''' myMeLoad becomes true once the Shown handler has loaded the full result into dgv1.
    ''' </summary>
    Private myMeLoad As Boolean, myInitializing As Boolean
    ''' <summary>
    ''' Row range that sub_DrawDGVPicture last filled with bar graphs; the next call empties the
    ''' images in this range first, and the resize, width and height handlers redraw from
    ''' myPreFirstRow.
    ''' </summary>
    Private myPreFirstRow As Integer, myPreLastRow As Integer
    Private myMouseRow As Integer
    Private myMouseCol As Integer
    ''' <summary>
    ''' 1-based first and last rows of the current selection, 0 when none; copy, save and print loop
    ''' from myStartRow to myStopRow and test each row's Selected flag, and sub_PrintResults moves
    ''' myStartRow forward to resume on the next page.
    ''' </summary>
    Private myStartRow As Integer, myStopRow As Integer
    ''' <summary>
    ''' Stays false until a full result is bound to dgv1, so the width, height and selection
    ''' handlers ignore the events raised while columns are being built.
    ''' </summary>
    Private mySelChangeOK As Boolean

    ''' <summary>
    ''' True between mouse-down and mouse-up on dgv1; only then does a selection change in column 4
    ''' draw the enlarged chart.
    ''' </summary>
    Private myMouseDownFLG As Boolean
    Private myMousePos As Integer

    ''' <summary>
    ''' Single OLE DB connection, opened in the Load handler and closed in FormClosing; every query
    ''' and table rebuild in this form runs on it.
    ''' </summary>
    Private myCon As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' mySQL is the current query fragment without its SELECT keyword; mySQLBck is the same kind of
    ''' fragment over BckTableDef, built once while it is still empty and read by the Back button.
    ''' </summary>
    Private mySQL As String, mySQLBck As String = ""

    Private Const myFixedRows As Integer = 1
    Private Const myFixedCols As Integer = 1


    ''' <summary>
    ''' Runs mySQL and binds the rows either to the preview grid dgvD (wWhole False, at most 50
    ''' rows) or to dgv1 (wWhole True, up to pbNoShow rows, or all of them when pbNoShow is below
    ''' 1). An empty result shows a message and rebuilds NewTableDef from wTableDef before dropping
    ''' it, so a filter that matches nothing leaves the previous list in place; a non-empty full
    ''' result drops wTableDef instead. Any error restores the cursor and timer, hides the form
    ''' through the cancel handler and reports the error.
    ''' </summary>
    Private Sub sub_DGVResults(ByVal wWhole As Boolean)
        Dim wk0CM As New System.Data.OleDb.OleDbCommand
        Dim wk1DA As System.Data.OleDb.OleDbDataAdapter
        Dim wk1CM As System.Data.OleDb.OleDbCommand
        Dim wk1DT As DataTable
        Dim wk0Col As Integer

        ' wk1CM belongs to the data adapter and carries the SELECT; wk0CM runs the table
        ' maintenance statements on the same connection.
        wk1CM = myCon.CreateCommand
        wk1DA = New System.Data.OleDb.OleDbDataAdapter(wk1CM)
        wk1DT = New DataTable

        On Error GoTo Label1
        wk0CM.Connection = myCon

        ' Processes pending window messages before the query blocks the UI thread.
        Application.DoEvents()
        If wWhole = False Then
            Cursor.Current = Cursors.WaitCursor
            ' The main form's timer is paused only on the preview path; the empty-result branches,
            ' the error handler and the end of the full path turn it back on.
            frmMain.MainTimer0.Enabled = False
            ' Data Grid
            If dgvD.Columns.Count > 0 Then
                ' Removes index 0 once per existing column, so every column goes, the unbound
                ' bar-graph column included, before the new table is bound.
                For wk0Col = 0 To dgvD.Columns.Count - 1
                    dgvD.Columns.RemoveAt(0)
                Next
            End If

            ' Preview size: pbNoShow below 1 is replaced by pbNoData and the preview takes 50
            ' rows; values from 1 to 49 are used as they are, and larger ones are capped at 50.
            ' For example 20 gives SELECT TOP 20 and 200 gives SELECT TOP 50.
            If pbNoShow < 1 Then
                pbNoShow = pbNoData
                wk1CM.CommandText = "SELECT TOP 50 " & mySQL
            Else
                If pbNoShow < 50 Then
                    wk1CM.CommandText = "SELECT TOP " & pbNoShow & " " & mySQL
                Else
                    wk1CM.CommandText = "SELECT TOP 50 " & mySQL
                End If
            End If

            wk1DA.Fill(wk1DT)
            dgvD.DataSource = wk1DT
            '
            If wk1DT.Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                frmMain.MainTimer0.Enabled = True
                '
                pbNoRSet = 0
                Me.Text = "Results: " & gSQL
                ' Shows the bound row count against pbNoData with thousands separators, e.g. 0 and
                ' 12345 give "0 / 12,345".
                lblRsltRec.Text = (String.Format("{0:###,##0}", pbNoRSet) & " / " & String.Format("{0:###,##0}", pbNoData))
                lblRsltRec.Refresh()

                MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
                wk1DT.Dispose()
                wk1DA.Dispose()

                ' Restores the RN list that fnc_CreateSQLString saved in wTableDef, so after a
                ' search with no hits NewTableDef again matches what was listed before; wTableDef
                ' is then dropped.
                wk0CM.CommandText = "Delete from NewTableDef"
                wk0CM.ExecuteNonQuery()
                '
                wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef"
                wk0CM.ExecuteNonQuery()
                '
                wk0CM.CommandText = "DROP TABLE wTableDef"
                wk0CM.ExecuteNonQuery()
                Exit Sub
            End If

            ' The two style routines differ only by the bar-graph column, so the choice depends on
            ' whether it is already present; sub_DrawDGVPicture then inserts it at index 4 and
            ' draws rows 0 to 49.
            If dgvD.Columns.Contains("Bar Graph(d)") Then
                sub_SetGridStyleBG(0, dgvD)
            Else
                sub_SetGridStyle(0, dgvD)
            End If
            sub_DrawDGVPicture(0, dgvD)
            dgvD.Refresh()
            wk1DT.Dispose()
            wk1DA.Dispose()
        Else
            ' Full load: pbNoShow below 1 is replaced by pbNoData and no TOP is used; otherwise at
            ' most pbNoShow rows are fetched.
            If pbNoShow < 1 Then
                pbNoShow = pbNoData
                wk1CM.CommandText = "SELECT " & mySQL
            Else
                wk1CM.CommandText = "SELECT TOP " & pbNoShow & " " & mySQL
            End If

            wk1DA.Fill(wk1DT)
            '
            If wk1DT.Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                frmMain.MainTimer0.Enabled = True
                '
                pbNoRSet = 0
                Me.Text = "Results: " & gSQL
                lblRsltRec.Text = (String.Format("{0:###,##0}", pbNoRSet) & " / " & String.Format("{0:###,##0}", pbNoData))
                lblRsltRec.Refresh()

                MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
                wk1DT.Dispose()
                wk1DA.Dispose()

                wk0CM.CommandText = "Delete from NewTableDef"
                wk0CM.ExecuteNonQuery()
                '
                wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef"
                wk0CM.ExecuteNonQuery()
                '
                wk0CM.CommandText = "DROP TABLE wTableDef"
                wk0CM.ExecuteNonQuery()
                Exit Sub
            Else
                ' pbNoRSet records the number of rows actually bound, shown before the slash in
                ' lblRsltRec.
                pbNoRSet = wk1DT.Rows.Count
            End If


            '
            If isExistsTable("wTableDef") Then
                ' A filter that found rows is kept, so the undo copy in wTableDef is no longer
                ' needed.
                wk0CM.CommandText = "DROP TABLE wTableDef"
                wk0CM.ExecuteNonQuery()
            End If
            '
            If pbNoRSet < 1 Then p_CmdMenu(1).Enabled = False Else p_CmdMenu(1).Enabled = True

            ' Print, copy and save stay disabled until dgv1_MouseUp sees a selection, and any
            ' range highlight from the previous list is forgotten.
            txtRslt.Visible = False
            cmdRsltPrint.Enabled = False
            cmdRsltCopy.Enabled = False
            cmdRsltSaveR.Enabled = False
            cmdRsltSaveC.Enabled = False


            ' Initialize
            mnuHfgRange.Checked = False
            wRngFlg = 0 : wRngCnt = 0 : wRngRow = 0 : wRngRfr = 0 : wRngRto = 0 : wCrdRow = 0
            If dgv1.Columns.Count > 0 Then
                For wk0Col = 0 To dgv1.Columns.Count - 1
                    dgv1.Columns.RemoveAt(0)
                Next
            End If
            '
            dgv1.DataSource = wk1DT    ' Assign the datatable as the datagridview's data source
            '
            If dgv1.Columns.Contains("Bar Graph(d)") Then
                sub_SetGridStyleBG(0, dgv1)
            Else
                sub_SetGridStyle(0, dgv1)
            End If
            ' Draws bar graphs for rows 0 to 49 only; the scroll, resize and sort handlers draw
            ' other windows.
            sub_DrawDGVPicture(0, dgv1)
            ' 
            whfgRowH = dgv1.Rows(0).Height
            ' Baseline for the resize detection in tim1_Tick, taken after the image column exists
            ' so that column 5 is SYS and column 4 the bar graph.
            whfgColP = dgv1.GetColumnDisplayRectangle(5, False).X
            whfgColB = dgv1.Columns(5).Width
            whfgColS = dgv1.Columns(4).Width
            '
            dgv1.Visible = False    ' After next command executes

            Me.Text = "Results: " & gSQL

            lblRsltRec.Text = (String.Format("{0:###,##0}", pbNoRSet) & " / " & String.Format("{0:###,##0}", pbNoData))
            lblRsltRec.Refresh()

            dgvD.Visible = False
            dgv1.Visible = True
            ' From here on the width, height and selection handlers may redraw; the span is reset
            ' because row indexes of the old list no longer apply.
            mySelChangeOK = True
            myStartRow = 0
            myStopRow = 0
            dgv1.Refresh()
            wk1DT.Dispose()
            wk1DA.Dispose()

            Cursor.Current = Cursors.Default
            frmMain.MainTimer0.Enabled = True
        End If
        Exit Sub
' Shared error exit for both paths: restores cursor and timer, hides the form via the cancel
' handler and shows the error number and text.
Label1:
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True
        wk1DT.Dispose()
        wk1DA.Dispose()
        '
        wk1DT.Dispose()
        wk1DA.Dispose()
        cmdRsltCancel_Click(cmdRsltCancel, New System.EventArgs())
        '
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
    End Sub
    ''' <summary>
    ''' Rebuilds the RN tables and returns the query fragment (columns, FROM, join and ORDER BY,
    ''' without SELECT) for the next load. It first copies NewTableDef into a freshly created empty
    ''' wTableDef with the List_Default layout, then either applies the pending filter (wSrtFLG 3),
    ''' rebuilds NewTableDef in QMK order, or keeps NewTableDef and only chooses an ORDER BY,
    ''' advancing the sort state in each case.
    ''' </summary>
    Private Function fnc_CreateSQLString() As String
        Dim wk0CM As New System.Data.OleDb.OleDbCommand
        Dim wk1SQL As String
        wk0CM.Connection = myCon
        '
        If isExistsTable("wTableDef") Then
            wk0CM.CommandText = "DROP TABLE wTableDef"
            wk0CM.ExecuteNonQuery()
        End If
        ' SELECT INTO copies the columns and rows of List_Default; the DELETE that follows keeps
        ' only the structure, so wTableDef starts empty with matching column types.
        wk0CM.CommandText = "SELECT RN,PDF,QMK INTO wTableDef FROM List_Default"
        wk0CM.ExecuteNonQuery()
        wk0CM.CommandText = "DELETE FROM wTableDef"
        wk0CM.ExecuteNonQuery()
        ' 
        wk0CM.CommandText = "Select RN,PDF,QMK from NewTableDef "
        ' wTableDef now holds the current RN list; the steps below rebuild NewTableDef from it,
        ' and sub_DGVResults copies it back when the new query returns nothing.
        wk0CM.CommandText = "Insert into wTableDef " & wk0CM.CommandText
        wk0CM.ExecuteNonQuery()
        '
        ' 
        If wSrtFLG = 3 Then
            ' Filter step: NewTableDef is recreated empty and refilled with the PDF2LIST rows that
            ' join to the saved list and satisfy wSelStr, so each filter narrows the list that was
            ' on screen.
            If isExistsTable("NewTableDef") Then
                wk0CM.CommandText = "DROP TABLE NewTableDef"
                wk0CM.ExecuteNonQuery()
            End If
            wk0CM.CommandText = "SELECT RN,PDF,QMK INTO NewTableDef FROM List_Default"
            wk0CM.ExecuteNonQuery()
            wk0CM.CommandText = "DELETE FROM NewTableDef"
            wk0CM.ExecuteNonQuery()
            '
            wk0CM.CommandText = "Select PDF2LIST.RN,PDF2LIST.PDF,PDF2LIST.QMK from PDF2LIST right join wTableDef on PDF2LIST.RN = wTableDef.RN "
            wk0CM.CommandText = wk0CM.CommandText & wSelStr
            wk0CM.CommandText = "Insert into NewTableDef " & wk0CM.CommandText
            ' OLE DB binds parameters by position, so this value fills the single ? in wSelStr
            ' whatever its name; with blank text wSelStr has no placeholder and no parameter is
            ' added. The % on both sides lets LIKE match the text anywhere, e.g. Fe becomes %Fe%.
            If Trim(wSelTxt) <> "" Then wk0CM.Parameters.AddWithValue("@p1", "%" & wSelTxt & "%")
            wk0CM.ExecuteNonQuery()
            ' The display query reads its columns from PDF2LIST through the filtered NewTableDef;
            ' its ORDER BY is appended by the sort block at the end.
            wk1SQL = " PDF2LIST.PDF,NAM,FML,DSP,SYS,PDF2LIST.QMK,DEL from PDF2LIST "
            wk1SQL = wk1SQL & "right join NewTableDef on PDF2LIST.RN = NewTableDef.RN"
            Debug.Print(wk1SQL)
        Else
            ' To rank QMK codes, NewTableDef is rebuilt from wTableDef with known codes rewritten
            ' to digits: i to 0, O to 1, blank to 2, C to 3, R to 4, H to 5 and P to 6, while *
            ' and any other code are copied unchanged. Only NewTableDef.QMK is rewritten; the grid
            ' still shows PDF2LIST.QMK.
            If wSrtStr1 = "QMK" Then
                '
                If isExistsTable("NewTableDef") Then
                    wk0CM.CommandText = "DROP TABLE NewTableDef"
                    wk0CM.ExecuteNonQuery()
                End If
                wk0CM.CommandText = "SELECT RN,PDF,QMK INTO NewTableDef FROM List_Default"
                wk0CM.ExecuteNonQuery()
                wk0CM.CommandText = "DELETE FROM NewTableDef"
                wk0CM.ExecuteNonQuery()
                ' Same column again after an ascending QMK sort: the final query orders by
                ' NewTableDef.QMK descending and the flag becomes 1, so the next QMK request falls
                ' to the Else branch and sorts ascending again.
                If wSrtStr0 = wSrtStr1 And wSrtFLG = 2 Then
                    wSrtFLG = 1
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK <> '*' and QMK <> 'i' and QMK <> 'O' and QMK <> '' and QMK <> 'C' and QMK <> 'R' and QMK <> 'H' and QMK <> 'P' order by QMK DESC"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'P'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '6' where QMK = 'P'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'H'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '5' where QMK = 'H'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'R'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '4' where QMK = 'R'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'C'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '3' where QMK = 'C'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = ''"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '2' where QMK = ''"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'O'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '1' where QMK = 'O'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'i'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '0' where QMK = 'i'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = '*'"
                    wk0CM.ExecuteNonQuery()
                    '
                    wk1SQL = " PDF2LIST.PDF,NAM,FML,DSP,SYS,PDF2LIST.QMK,DEL from PDF2LIST "
                    wk1SQL = wk1SQL & "right join NewTableDef on PDF2LIST.RN = NewTableDef.RN order by NewTableDef.QMK DESC"
                    Debug.Print(wk1SQL)
                Else
                    ' First QMK request, or a repeat after a descending one: the pair is recorded
                    ' and the flag set to 2 so that the following identical request sorts
                    ' descending.
                    wSrtStr0 = wSrtStr1
                    wSrtFLG = 2
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = '*'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'i'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '0' where QMK = 'i'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'O'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '1' where QMK = 'O'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = ''"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '2' where QMK = ''"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'C'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '3' where QMK = 'C'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'R'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '4' where QMK = 'R'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'H'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '5' where QMK = 'H'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK = 'P'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Update NewTableDef Set QMK = '6' where QMK = 'P'"
                    wk0CM.ExecuteNonQuery()
                    wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from wTableDef where QMK <> '*' and QMK <> 'i' and QMK <> 'O' and QMK <> '' and QMK <> 'C' and QMK <> 'R' and QMK <> 'H' and QMK <> 'P' order by QMK ASC"
                    wk0CM.ExecuteNonQuery()
                    '
                    wk1SQL = " PDF2LIST.PDF,NAM,FML,DSP,SYS,PDF2LIST.QMK,DEL from PDF2LIST "
                    wk1SQL = wk1SQL & "right join NewTableDef on PDF2LIST.RN = NewTableDef.RN order by NewTableDef.QMK ASC"
                End If
                Debug.Print(wk1SQL)
            Else
                ' Plain sort: NewTableDef is left as it is and the ORDER BY comes from the block
                ' below.
                wk1SQL = " PDF2LIST.PDF,NAM,FML,DSP,SYS,PDF2LIST.QMK,DEL from PDF2LIST "
                wk1SQL = wk1SQL & "right join NewTableDef on PDF2LIST.RN = NewTableDef.RN"
                Debug.Print(wk1SQL)
                '
                If mySQLBck = "" Then
                    ' The first plain build copies NewTableDef into BckTableDef and fixes
                    ' mySQLBck, ordered by PDF ascending; later builds leave both alone because
                    ' mySQLBck is no longer empty.
                    If isExistsTable("BckTableDef") Then
                        wk0CM.CommandText = "DROP TABLE BckTableDef"
                        wk0CM.ExecuteNonQuery()
                    End If
                    wk0CM.CommandText = "SELECT * INTO BckTableDef FROM NewTableDef"
                    wk0CM.ExecuteNonQuery()
                    mySQLBck = " PDF2LIST.PDF,NAM,FML,DSP,SYS,PDF2LIST.QMK,DEL from PDF2LIST right join BckTableDef on PDF2LIST.RN = BckTableDef.RN order by PDF2LIST.PDF ASC"
                End If

            End If
        End If
        '
        If wSrtStr1 <> "QMK" Then
            ' Direction toggle for ordinary columns. Trace on first load: wSrtStr1 and wSrtStr0
            ' are both empty and wSrtFLG is 0, so the inner Else picks PDF2LIST.PDF ascending and
            ' sets the flag to 2; a further build with the same column gives DESC and flag 1, and
            ' the one after that ASC and flag 2 again.
            If wSrtStr0 = wSrtStr1 Then
                If wSrtFLG = 2 Then
                    wk1SQL = wk1SQL & " order by " & wSrtStr1 & " DESC"
                    wSrtFLG = 1
                Else
                    If wSrtFLG = 1 Then
                        wk1SQL = wk1SQL & " order by " & wSrtStr1 & " ASC"
                        wSrtFLG = 2
                    Else
                        ' Reached when the column is unchanged but the flag is 0 or 3, that is on
                        ' first load and right after a filter; the order falls back to
                        ' PDF2LIST.PDF ascending.
                        wSrtStr1 = "PDF2LIST.PDF"
                        wk1SQL = wk1SQL & " order by " & wSrtStr1 & " ASC"
                        wSrtFLG = 2
                        wSrtStr0 = wSrtStr1
                    End If
                End If
            Else
                wk1SQL = wk1SQL & " order by " & wSrtStr1 & " ASC"
                wSrtFLG = 2
                wSrtStr0 = wSrtStr1
            End If
        End If
        Return wk1SQL
    End Function
    ''' <summary>
    ''' Applies headers, widths, alignment and a shared 8-point font to a grid bound to the seven
    ''' query columns. The arrays are indexed by column position, so the grid may have at most seven
    ''' columns; alignment code 0 is left, 1 centred and anything else right. Column 0 is frozen so
    ''' it stays in view when scrolling sideways, and the header height is fixed at 30 pixels.
    ''' </summary>
    Private Sub sub_SetGridStyle(ByVal wFirstRow As Integer, ByVal wDGV As System.Windows.Forms.DataGridView)
        Dim wHeaders() As String = New String() {"PDF ID", "Chemical Name", "Chemical Formula", "Strong Lines(d)", "SYS", "QTY", "DEL"}
        Dim wWidths() As Integer = New Integer() {70, 200, 140, 100, 30, 30, 30}
        Dim wAlign() As Byte = New Byte() {1, 0, 0, 1, 1, 1, 1}
        Dim wColCnt As Integer, wCol As Integer
        Dim wColName As String
        Dim wLastRow As Integer
        Dim i As Integer
        Dim wFont As System.Drawing.Font

        wColCnt = wHeaders.Length()
        wLastRow = CType(IIf((wFirstRow + 50 > wDGV.Rows.Count), wDGV.Rows.Count - 1, wFirstRow + 50 - 1), Integer)

        With wDGV
            .ReadOnly = True
            .RowHeadersVisible = True
            .AllowUserToAddRows = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            wFont = New System.Drawing.Font("Microsoft Sans Serif", 8)
            .DefaultCellStyle.Font = wFont
            .ColumnHeadersDefaultCellStyle.Font = wFont
            .RowHeadersDefaultCellStyle.Font = wFont
            For i = 0 To .Columns.Count - 1
                .Columns(i).HeaderText = wHeaders(i)
                .Columns(i).Width = wWidths(i)
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                If wAlign(i) = 0 Then
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ElseIf wAlign(i) = 1 Then
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Else
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                If i = 0 Then
                    .ColumnHeadersHeight = 30
                    .Columns(i).Frozen = True
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Same styling as sub_SetGridStyle for a grid that already contains the bar-graph column at
    ''' index 4, so the arrays carry eight entries, with Bar Graph(d) 100 pixels wide and centred.
    ''' </summary>
    Private Sub sub_SetGridStyleBG(ByVal wFirstRow As Integer, ByVal wDGV As System.Windows.Forms.DataGridView)
        Dim wHeaders() As String = New String() {"PDF ID", "Chemical Name", "Chemical Formula", "Strong Lines(d)", "Bar Graph(d)", "SYS", "QTY", "DEL"}
        Dim wWidths() As Integer = New Integer() {70, 200, 140, 100, 100, 30, 30, 30}
        Dim wAlign() As Byte = New Byte() {1, 0, 0, 1, 1, 1, 1, 1}
        Dim wColCnt As Integer, wCol As Integer
        Dim wColName As String
        Dim wLastRow As Integer
        Dim i As Integer
        Dim wFont As System.Drawing.Font

        wColCnt = wHeaders.Length()
        wLastRow = CType(IIf((wFirstRow + 50 > wDGV.Rows.Count), wDGV.Rows.Count - 1, wFirstRow + 50 - 1), Integer)

        With wDGV
            .ReadOnly = True
            .RowHeadersVisible = True
            .AllowUserToAddRows = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            wFont = New System.Drawing.Font("Microsoft Sans Serif", 8)
            .DefaultCellStyle.Font = wFont
            .ColumnHeadersDefaultCellStyle.Font = wFont
            .RowHeadersDefaultCellStyle.Font = wFont
            For i = 0 To .Columns.Count - 1
                .Columns(i).HeaderText = wHeaders(i)
                .Columns(i).Width = wWidths(i)
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                If wAlign(i) = 0 Then
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                ElseIf wAlign(i) = 1 Then
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Else
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                If i = 0 Then
                    .ColumnHeadersHeight = 30
                    .Columns(i).Frozen = True
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Fills the bar-graph image column for a window of up to 50 rows starting at wFirstRow and
    ''' numbers those rows in their headers. The window ends at wFirstRow + 49 or at the last row,
    ''' e.g. 120 rows and wFirstRow 100 give rows 100 to 119. Images of the previously drawn window
    ''' are emptied first, and the new window is stored in myPreFirstRow and myPreLastRow.
    ''' </summary>
    Private Sub sub_DrawDGVPicture(ByVal wFirstRow As Integer, ByVal wDGV As System.Windows.Forms.DataGridView)
        Dim wName As String, wSDsp() As Single, wForm As Object
        ' For DataGridview
        Dim wNewColumnL As New DataGridViewImageColumn()
        Dim wLastRow As Integer
        Dim i As Integer, ii As Integer, wkStr As String
        Dim wRow As Integer, wCol As Integer
        ' Add Picture column
        wLastRow = CType(IIf((wFirstRow + 50 > wDGV.Rows.Count), wDGV.Rows.Count - 1, wFirstRow + 50 - 1), Integer)
        wkStr = ""
        ReDim wSDsp(2)
        '
        If wDGV.Columns.Contains("Bar Graph(d)") Then
            ' When the column already exists only the old window's cells are emptied; otherwise it
            ' is inserted once at index 4, after Strong Lines(d).
            For wRow = myPreFirstRow To myPreLastRow
                wDGV.Item("Bar Graph(d)", wRow).Value = Nothing
            Next
        Else
            With wNewColumnL
                .Name = "Bar Graph(d)"
                .ValuesAreIcons = False
                .ImageLayout = DataGridViewImageCellLayout.Zoom
                .Description = "イメージ"
                ' Insert it at column index 4.
                .Width = 100
                ' Inserting shifts SYS, QTY and DEL to indexes 5 to 7, which the copy, print,
                ' double-click and timer code rely on.
                wDGV.Columns.Insert(4, wNewColumnL)
                wDGV.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        End If

        ' Draw 3 Strong Lines' Bar Graph
        For wRow = wFirstRow To wLastRow
            ii = wRow + 1
            wkStr = Trim(ii.ToString())
            ' Row numbers are 1-based and padded to six characters, e.g. row index 41 shows as
            ' four spaces and 42; dgv1_MouseUp stops early on a row that has never received such a
            ' number.
            wDGV.Rows(wRow).HeaderCell.Value = wkStr.PadLeft(6)
            Me.picRslt0.Image = Nothing
            ' The name goes to subChartBGPic, and the three strong-line values parsed from column
            ' 3 choose which peaks are coloured.
            wName = Trim(wDGV.Item(0, wRow).Value)
            For i = 0 To 2
                ' 3 Strong Lines Extraction
                wSDsp(i) = fnc_SelectStrongLines(wDGV.Item(3, wRow).Value.ToString())(i)
            Next i
            subChartBGPic(wName, wSDsp(0), wSDsp(1), wSDsp(2), wDGV, wRow, False)
            ' picRslt0 is reused for every row, so a new Bitmap copy of its image is stored in the
            ' cell before the next row redraws it.
            wDGV.Item("Bar Graph(d)", wRow).Value = New Bitmap(picRslt0.Image)
        Next
        '
        ' Row Maker No
        wDGV.RowTemplate.HeaderCell = New myDataGridViewRowHeaderCell
        ' Set the Column Alignment Code.
        wDGV.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Base header width; dgv1_Scroll widens it as row numbers gain digits.
        wDGV.RowHeadersWidth = 65
        ' TopLeftHeaderCell Froze
        wDGV.TopLeftHeaderCell.Value = "No."
        wDGV.TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        myPreFirstRow = wFirstRow
        myPreLastRow = wLastRow

    End Sub
    ''' <summary>
    ''' Splits a strong-lines string into three Single values. Non-space characters extend the
    ''' current group, a single space is skipped and a space followed by another space starts the
    ''' next group; e.g. "3.03  2.50  1.91" yields 3.03, 2.50 and 1.91. A run of n spaces advances n
    ''' - 1 groups, and a single space between digits joins them, so "1 5" reads as 15. The strings
    ''' become Single through the implicit conversion Option Strict Off allows.
    ''' </summary>
    Private Function fnc_SelectStrongLines(ByVal wString As String) As Single()
        ' 3 Strong Reflect Lines extrtaction
        Dim i As Integer, ii As Integer
        Dim wStrline(2) As String, wAscNo As Byte
        Dim wDspLine(2) As Single
        '
        wAscNo = 0
        For i = 0 To wString.Length - 1
            If wString.Substring(i, 1) <> Space(1) Then
                wStrline(wAscNo) = wStrline(wAscNo) & wString.Substring(i, 1)
            Else
                If Mid(wString, i + 1, 2) = Space(2) Then
                    wAscNo += 1
                End If
            End If
        Next
        '
        wDspLine(0) = wStrline(0)
        wDspLine(1) = wStrline(1)
        wDspLine(2) = wStrline(2)
        '
        Return wDspLine
    End Function
    ''' <summary>
    ''' Redraws the current window when the bar-graph column (index 4) changes width, so the stored
    ''' bitmaps match the new cell size; the guards skip events raised before a full result is bound
    ''' or while the image column is missing.
    ''' </summary>
    Private Sub dgv1_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgv1.ColumnWidthChanged
        If mySelChangeOK = False Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        If dgv1.Rows.Count = 0 Then
            Exit Sub
        End If
        If dgv1.Columns.Count < 8 Then
            Exit Sub
        End If

        If e.Column.Index <> 4 Then
            Exit Sub
        End If

        sub_DrawDGVPicture(myPreFirstRow, dgv1)

    End Sub
    ''' <summary>
    ''' Row height changes also redraw, since subChartBGPic sizes each bitmap to the row height.
    ''' </summary>
    Private Sub dgv1_RowHeightChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgv1.RowHeightChanged
        If mySelChangeOK = False Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        If dgv1.Rows.Count = 0 Then
            Exit Sub
        End If
        If dgv1.Columns.Count < 8 Then
            Exit Sub
        End If

        sub_DrawDGVPicture(myPreFirstRow, dgv1)
    End Sub
    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown

    End Sub

    ''' <summary>
    ''' Vertical scrolling redraws bar graphs for the 50 rows starting at the new position; events
    ''' are ignored while Cursor.Current is the wait cursor, and horizontal scrolls never redraw.
    ''' </summary>
    Private Sub dgv1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgv1.Scroll
        Dim porg As Integer, pnew As Integer, c As Integer, ts As Double, fno As Integer, s As Double
        If Cursor.Current = Cursors.WaitCursor Then
            Exit Sub
        End If

        If e.ScrollOrientation() = ScrollOrientation.HorizontalScroll Then
            Exit Sub
        End If

        Dim number As Integer
        ' 
        pnew = e.NewValue
        ' NewValue is used as the first row of the redrawn window.
        sub_DrawDGVPicture(pnew, dgv1)
        '
        ' RowHeadersWidthの再設定.
        number = CInt(dgv1.RowHeadersWidth)
        Console.WriteLine(number.ToString())
        '
        Dim xCount As Integer
        ' Header width follows the digit count of the first displayed row index plus 17: 1 or 2
        ' digits give 65, 3 or 4 give 70, 5 or 6 give 75 and 7 give 80; e.g. top row 990 gives
        ' 1007, four digits, so 70. Any other length leaves the width unchanged.
        xCount = CInt(dgv1.FirstDisplayedScrollingRowIndex + 17)

        Select Case (Len(Trim(xCount.ToString())) - 1)
            Case 0, 1
                dgv1.RowHeadersWidth = 65
            Case 2, 3
                dgv1.RowHeadersWidth = 70
            Case 4, 5
                dgv1.RowHeadersWidth = 75
            Case 6
                dgv1.RowHeadersWidth = 80
        End Select
        '
        dgv1.Refresh()
    End Sub

    ''' <summary>
    ''' After a header-click sort the rows have moved, so the window is redrawn from row 0 and the
    ''' grid scrolled to the top to match it.
    ''' </summary>
    Private Sub dgv1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.Sorted
        sub_DrawDGVPicture(0, dgv1)
        dgv1.FirstDisplayedScrollingRowIndex = 0
    End Sub
    ''' <summary>
    ''' Resets selection, sort state and output buttons and puts the filter combo and text box back
    ''' to the last applied filter. The combo index comes from wSelCmb with its table prefix removed
    ''' (NAM 1 up to DEL 6, anything else 0), matching the order of items added in the Load handler.
    ''' Does nothing at all when dgv1 has no current cell.
    ''' </summary>
    Private Sub subDgvRsltClear()
        Dim wRow As Integer, wCol As Integer
        Dim wSC As String
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        wRow = dgv1.CurrentCell.RowIndex
        wCol = dgv1.CurrentCell.ColumnIndex
        cmdRsltPrint.Enabled = False
        cmdRsltCopy.Enabled = False
        cmdRsltSaveR.Enabled = False
        cmdRsltSaveC.Enabled = False
        dgv1.ClearSelection()
        '
        wCrdRow = 0
        wSrtFLG = 0
        wSrtStr0 = ""
        wSrtStr1 = ""
        wSC = Replace(wSelCmb, "PDF2LIST.", "")
        If wSC = "NAM" Then
            cmbRsltExt.SelectedIndex = 1
        Else
            If wSC = "FML" Then
                cmbRsltExt.SelectedIndex = 2
            Else
                If wSC = "DSP" Then
                    cmbRsltExt.SelectedIndex = 3
                Else
                    If wSC = "SYS" Then
                        cmbRsltExt.SelectedIndex = 4
                    Else
                        If wSC = "QMK" Then
                            cmbRsltExt.SelectedIndex = 5
                        Else
                            If wSC = "DEL" Then
                                cmbRsltExt.SelectedIndex = 6
                            Else
                                cmbRsltExt.SelectedIndex = 0
                            End If
                        End If
                    End If
                End If
            End If
        End If
        cmbRsltExt.Refresh()
        txtRsltExt.Text = wSelTxt
        txtRsltExt.Refresh()

    End Sub
    ''' <summary>
    ''' Builds text for the selected rows between myStartRow and myStopRow, reading columns in the
    ''' order 0, 3, 5, 6, 7, 1, 2, so the bar-graph column 4 is skipped and name and formula come
    ''' last. wFNC 0 makes tab-separated lines and puts them on the clipboard; wFNC 1 makes
    ''' comma-separated lines and returns them in wString for saving. Any other wFNC leaves wString
    ''' empty.
    ''' </summary>
    Private Sub sub_DGVRange(ByVal wFNC As Byte, ByRef wString As String)
        Dim wRow As Integer
        Dim wCol As Integer
        Dim wTmpName As String
        Dim wNo As Integer
        Dim wAdd As Short
        Dim wType As Short
        '
        Dim wStrP As Integer, wStrL As Integer, i As Integer, ii As Integer
        Dim wkString As String
        '
        wString = ""
        wRow = 0

        Select Case wFNC
            Case 0
                My.Computer.Clipboard.Clear()
                wString = Trim(dgv1.Columns(0).HeaderCell.Value) & vbTab
                wString = wString & Trim(dgv1.Columns(3).HeaderCell.Value) & vbTab
                wString = wString & Trim(dgv1.Columns(5).HeaderCell.Value) & vbTab
                wString = wString & Trim(dgv1.Columns(6).HeaderCell.Value) & vbTab
                wString = wString & Trim(dgv1.Columns(7).HeaderCell.Value) & vbTab
                wString = wString & Trim(dgv1.Columns(1).HeaderCell.Value) & vbTab
                wString = wString & Trim(dgv1.Columns(2).HeaderCell.Value) & vbCrLf
                For wRow = myStartRow To myStopRow
                    If dgv1.Rows(wRow - 1).Selected = True Then
                        wString = wString & Trim(CType(dgv1.Item(0, wRow - 1).Value, String)) & vbTab
                        wString = wString & Trim(CType(dgv1.Item(3, wRow - 1).Value, String)) & vbTab
                        wString = wString & Trim(CType(dgv1.Item(5, wRow - 1).Value, String)) & vbTab
                        wString = wString & Trim(CType(dgv1.Item(6, wRow - 1).Value, String)) & vbTab
                        wString = wString & Trim(CType(dgv1.Item(7, wRow - 1).Value, String)) & vbTab
                        wString = wString & Trim(CType(dgv1.Item(1, wRow - 1).Value, String)) & vbTab
                        wString = wString & Trim(CType(dgv1.Item(2, wRow - 1).Value, String)) & vbCrLf
                    End If
                Next
                wAdd = 0 : wType = 0
                ' The finished text passes through CnvPicode before it reaches the clipboard, and
                ' PIcd and PIcdNo are reset afterwards.
                CnvPicode(wAdd, wType, wString)
                ReDim PIcd(0) : PIcdNo = -1
                My.Computer.Clipboard.SetText(wString)
            Case 1
                wString = Trim(dgv1.Columns(0).HeaderCell.Value) & ", "
                wString = wString & Trim(dgv1.Columns(3).HeaderCell.Value) & ", "
                wString = wString & Trim(dgv1.Columns(5).HeaderCell.Value) & ", "
                wString = wString & Trim(dgv1.Columns(6).HeaderCell.Value) & ", "
                wString = wString & Trim(dgv1.Columns(7).HeaderCell.Value) & ", "
                ' Only the name and formula fields are wrapped in double quotes; a quote inside
                ' those values is written unchanged.
                wString = wString & ControlChars.Quote & Trim(dgv1.Columns(1).HeaderCell.Value) & ControlChars.Quote & ", "
                wString = wString & ControlChars.Quote & Trim(dgv1.Columns(2).HeaderCell.Value) & ControlChars.Quote
                For wRow = myStartRow To myStopRow
                    If dgv1.Rows(wRow - 1).Selected = True Then
                        ' Case 1 puts the line break before each record rather than after it, so
                        ' the text has no trailing newline; PrintLine in cmdRsltSaveR_Click adds
                        ' the final one.
                        wString = wString & vbCrLf & Trim(CType(dgv1.Item(0, wRow - 1).Value, String)) & ", "
                        wString = wString & Trim(CType(dgv1.Item(3, wRow - 1).Value, String)) & ", "
                        wString = wString & Trim(CType(dgv1.Item(5, wRow - 1).Value, String)) & ", "
                        wString = wString & Trim(CType(dgv1.Item(6, wRow - 1).Value, String)) & ", "
                        wString = wString & Trim(CType(dgv1.Item(7, wRow - 1).Value, String)) & ", "
                        wString = wString & ControlChars.Quote & Trim(CType(dgv1.Item(1, wRow - 1).Value, String)) & ControlChars.Quote & ", "
                        wString = wString & ControlChars.Quote & Trim(CType(dgv1.Item(2, wRow - 1).Value, String)) & ControlChars.Quote
                    End If
                Next
                wType = 0 : wAdd = 0
                CnvPicode(wType, wAdd, wString)
                ReDim PIcd(0) : PIcdNo = -1
        End Select

    End Sub
    ''' <summary>
    ''' Hides rather than closes, so the form instance, its open connection and its tables stay
    ''' available for the next Show.
    ''' </summary>
    Private Sub cmdRsltCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltCancel.Click

        subDgvRsltClear()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Passes the current entry to the executable named in the Shell call and then ends this
    ''' application. If column 2 of the last double-clicked row carries the back colour compared
    ''' below, the card text for its column 1 value is written to PDF.TMP in the program folder and
    ''' that value is appended to pCommand; otherwise pCommand is passed unchanged. Any error is
    ''' reported, the launch is still attempted and the application still ends.
    ''' </summary>
    Private Sub cmdRsltLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltLink.Click
        Dim xRet As Integer
        Dim strRslt As Double
        Dim wkstr As String = ""
        Dim s As String = ""
        Dim wOpn As Integer
        Dim wFilE As String, wType As String

        On Error GoTo Linkerr
        wFilE = ""
        wType = ""
        wOpn = 2
        If System.Drawing.ColorTranslator.ToOle(dgv1(wOpn, wCrdRow).Style.BackColor) = &H80000002 Then
            ' Because the argument is a String, only the alignment part applies: the trimmed value
            ' is right-aligned in nine characters, e.g. 12345 becomes four spaces followed by
            ' 12345.
            s = String.Format("{0,9:000000000}", Trim(dgv1.Item(1, wCrdRow).Value))
            CardItemFormat1(s, wType, wkstr, 2)
            xRet = FreeFile()
            ' Builds the path with exactly one separator whether or not the directory path already
            ' ends in a backslash.
            wFilE = IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath & "PDF.TMP", My.Application.Info.DirectoryPath & "\PDF.TMP")
            FileOpen(xRet, wFilE, OpenMode.Output)
            PrintLine(xRet, wkstr)
            FileClose(xRet)
        End If
        pCommand = pCommand & s
        ' The executable is taken from the same folder, with pCommand, now ending in the entry
        ' value, as its whole argument string.
        strRslt = Shell(My.Application.Info.DirectoryPath & "\XRTrace.exe " & pCommand, 1)
        ' Closing is followed by End, which terminates the entire application, so the Exit Sub
        ' below is never reached.
        Me.Close()
        End
        Exit Sub
Linkerr:
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Link Error")
        strRslt = Shell(My.Application.Info.DirectoryPath & "\XRTrace.exe " & pCommand, 1)
        Me.Close()
        End
    End Sub

    ''' <summary>
    ''' Returns to the options form, leaving this form hidden with its state reset by
    ''' subDgvRsltClear.
    ''' </summary>
    Private Sub cmdRsltQuery_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltQuery.Click
        subDgvRsltClear()
        '
        Me.Hide()
        frmOptions.Show()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clicking the result text box removes the highlight that cmdRsltExt_Click puts on the filter
    ''' inputs by restoring their normal colour pair.
    ''' </summary>
    Private Sub txtRslt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRslt.Click
        Dim wColor As System.Drawing.Color

        cmbRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        cmbRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        cmbRsltExt.Refresh()
        txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        txtRsltExt.Refresh()

    End Sub

    ''' <summary>
    ''' Applies the combo's column and the text box value as a filter on the current list. Non-empty
    ''' lblRslt text marks an operation in progress, so the click is ignored then. Index 0 clears
    ''' the stored filter and the colours and changes nothing else; indexes 1 to 6 choose NAM, FML,
    ''' DSP, SYS, QMK or DEL in PDF2LIST.
    ''' </summary>
    Private Sub cmdRsltExt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltExt.Click
        ' Extract button click Event  2014/2/10
        Dim wColor As System.Drawing.Color
        If lblRslt.Text <> "" Then
            Exit Sub
        End If
        Select Case cmbRsltExt.SelectedIndex
            Case 1
                wSelCmb = "PDF2LIST.NAM"
            Case 2
                wSelCmb = "PDF2LIST.FML"
            Case 3
                wSelCmb = "PDF2LIST.DSP"
            Case 4
                wSelCmb = "PDF2LIST.SYS"
            Case 5
                wSelCmb = "PDF2LIST.QMK"
            Case 6
                wSelCmb = "PDF2LIST.DEL"
            Case Else
                wSelCmb = "" : wSelTxt = ""
                cmbRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                cmbRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
                cmbRsltExt.Refresh()
                txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
                txtRsltExt.Refresh()
                Exit Sub
        End Select
        wSelTxt = txtRsltExt.Text
        cmbRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
        cmbRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        cmbRsltExt.Refresh()
        txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&HFFFFC0)
        txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        txtRsltExt.Refresh()
        ' wSrtFLG 3 makes fnc_CreateSQLString apply the filter, and clearing both sort columns
        ' makes it sort by PDF ascending afterwards.
        wSrtFLG = 3 : wSrtStr0 = "" : wSrtStr1 = ""
        wSelStr = " where"
        If Trim(wSelTxt) = "" Then
            ' Blank text selects rows where the column is null, empty or a single space; otherwise
            ' a LIKE with a positional parameter is used, and fnc_CreateSQLString supplies its
            ' value.
            wSelStr = wSelStr & " ( " & wSelCmb & " is null or " & wSelCmb & " = '' or " & wSelCmb & " = ' ' )"
        Else
            wSelStr = wSelStr & " ( " & wSelCmb & " like ? )"
        End If

        lblRslt.Text = "Extracting....."
        lblRslt.Refresh()
        '
        mySQL = fnc_CreateSQLString()
        ' The filter narrows the list now in NewTableDef; if it matches nothing, sub_DGVResults
        ' puts the previous list back and the grid is left as it was.
        sub_DGVResults(True)
        dgv1.Focus()
        lblRslt.Text = ""
        lblRslt.Refresh()
        ' Enables Back, which reloads the first list kept in BckTableDef.
        If cmdRsltBack.Enabled = False Then cmdRsltBack.Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads the first result set kept in BckTableDef, into the list and into NewTableDef.
    ''' </summary>
    Private Sub cmdRsltBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRsltBack.Click
        Dim wColor As System.Drawing.Color
        Dim wRow As Integer, wCol As Integer

        Dim wk0CM As New System.Data.OleDb.OleDbCommand
        Dim wk1DA As System.Data.OleDb.OleDbDataAdapter
        Dim wk1CM As System.Data.OleDb.OleDbCommand
        Dim wk1DT As DataTable
        Dim wk0Col As Integer

        wk1CM = myCon.CreateCommand
        wk1DA = New System.Data.OleDb.OleDbDataAdapter(wk1CM)
        wk1DT = New DataTable

        On Error GoTo Label1
        lblRslt.Text = "Restore....."
        lblRslt.Refresh()
        '
        wk0CM.Connection = myCon
        ' Data Grid
        If dgv1.Columns.Count > 0 Then
            For wk0Col = 0 To dgv1.Columns.Count - 1
                dgv1.Columns.RemoveAt(0)
            Next
        End If

        ' Same row limit rule as the full load in sub_DGVResults, applied to the BckTableDef
        ' query.
        If pbNoShow < 1 Then
            pbNoShow = pbNoData
            wk1CM.CommandText = "SELECT " & mySQLBck
        Else
            wk1CM.CommandText = "SELECT TOP " & pbNoShow & " " & mySQLBck
        End If
        wk1DA.Fill(wk1DT)
        pbNoRSet = wk1DT.Rows.Count
        ' NewTableDef is refilled from BckTableDef so later filters and sorts start from the
        ' restored list; wTableDef is dropped as there is nothing left to undo.
        wk0CM.CommandText = "Delete from NewTableDef"
        wk0CM.ExecuteNonQuery()
        wk0CM.CommandText = "Insert into NewTableDef Select RN,PDF,QMK from BckTableDef"
        wk0CM.ExecuteNonQuery()
        '
        If isExistsTable("wTableDef") Then
            wk0CM.CommandText = "DROP TABLE wTableDef"
            wk0CM.ExecuteNonQuery()
        End If

        ' The command at p_CmdMenu(1) is available only while the result has rows.
        If pbNoRSet < 1 Then p_CmdMenu(1).Enabled = False Else p_CmdMenu(1).Enabled = True

        txtRslt.Visible = False
        cmdRsltPrint.Enabled = False
        cmdRsltCopy.Enabled = False
        cmdRsltSaveR.Enabled = False
        cmdRsltSaveC.Enabled = False

        ' Initialize
        mnuHfgRange.Checked = False
        wRngFlg = 0 : wRngCnt = 0 : wRngRow = 0 : wRngRfr = 0 : wRngRto = 0 : wCrdRow = 0

        dgv1.DataSource = wk1DT    ' Assign the SQL dataset as the datagridview's data source
        '
        If dgv1.Columns.Contains("Bar Graph(d)") Then
            sub_SetGridStyleBG(0, dgv1)
        Else
            sub_SetGridStyle(0, dgv1)
        End If
        sub_DrawDGVPicture(0, dgv1)

        ' 
        whfgRowH = dgv1.Rows(0).Height
        ' Resize baseline for tim1_Tick, taken after sub_DrawDGVPicture has inserted the bar-graph
        ' column.
        whfgColP = dgv1.GetColumnDisplayRectangle(5, False).X
        whfgColB = dgv1.Columns(5).Width
        whfgColS = dgv1.Columns(4).Width

        dgv1.Visible = False    ' After next command executes

        Me.Text = "Results: " & gSQL

        lblRsltRec.Text = (String.Format("{0:###,##0}", pbNoRSet) & " / " & String.Format("{0:###,##0}", pbNoData))
        lblRsltRec.Refresh()

        dgvD.Visible = False
        dgv1.Visible = True
        mySelChangeOK = True
        myStartRow = 0
        myStopRow = 0
        dgv1.Refresh()
        '
        wk1DT.Dispose()
        wk1DA.Dispose()

        lblRslt.Text = ""
        lblRslt.Refresh()
        ' Back stays disabled until the next filter, and the filter inputs return to index 0 and
        ' an empty value; the sort state and the stored filter are not reset here.
        cmdRsltBack.Enabled = False
        cmbRsltExt.SelectedIndex = 0    ' Colname
        cmbRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        cmbRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        cmbRsltExt.Refresh()
        txtRsltExt.Text = ""   ' Value
        txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        txtRsltExt.Refresh()
        '
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True
        '
        Exit Sub
' Error exit: restores cursor and timer, hides the form via the cancel handler and reports the
' error.
Label1:
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True
        wk1DT.Dispose()
        wk1DA.Dispose()
        wk1DT.Dispose()
        wk1DA.Dispose()
        cmdRsltCancel_Click(cmdRsltCancel, New System.EventArgs())

        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
    End Sub
    ''' <summary>
    ''' Toggles range mode from the context menu. Before toggling it undoes column 1 colouring: the
    ''' single row wRngRow if it has the range colour, then every row from wRngRfr to wRngRto after
    ''' ordering them (e.g. 8 and 3 become 3 to 8), or wRngRfr alone when no end was set. Row 0
    ''' counts as unset and is never recoloured. All range state is then zeroed and the output
    ''' buttons disabled; while mnuHfgRange is checked, double-clicks in dgv1 are ignored.
    ''' </summary>
    Private Sub PopupMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectRangeToolStripMenuItem.Click

        Dim wColor As System.Drawing.Color
        Dim wRow As Integer, wCol As Integer

        If wRngRow >= 1 Then
            wRow = wRngRow : wCol = 1
            If System.Drawing.ColorTranslator.ToOle(dgv1(wCol, wRow).Style.BackColor) = &HFFC0FF Then
                dgv1(wCol, wRow).Style.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                dgv1(wCol, wRow).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)

            End If
        End If
        If wRngRto < 1 Then
            If wRngRfr >= 1 Then
                wRngRto = wRngRfr
            End If
        Else
            If wRngRfr > wRngRto Then
                wRow = wRngRfr : wRngRfr = wRngRto : wRngRto = wRow
            End If
        End If
        If wRngRfr >= 1 Then
            For wRow = wRngRfr To wRngRto
                wCol = 1
                dgv1(wCol, wRow).Style.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
                dgv1(wCol, wRow).Style.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            Next
        End If

        wRngFlg = 0 : wRngCnt = 0 : wRngRow = 0 : wRngRfr = 0 : wRngRto = 0

        '
        txtRslt.Visible = False
        cmdRsltPrint.Enabled = False
        cmdRsltCopy.Enabled = False
        cmdRsltSaveR.Enabled = False
        cmdRsltSaveC.Enabled = False
        '
        If mnuHfgRange.Checked = True Then
            mnuHfgRange.Checked = False
            Cursor.Current = Cursors.Default
            Exit Sub
        Else
            ' dgv1_Scroll skips its redraw whenever Cursor.Current is the wait cursor.
            mnuHfgRange.Checked = True
            Cursor.Current = Cursors.WaitCursor
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Each press starts a fresh selection span and lets dgv1_SelectionChanged draw the column 4
    ''' chart until the button is released.
    ''' </summary>
    Private Sub dgv1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv1.MouseDown
        dgv1.ClearSelection()
        myStartRow = 0
        myStopRow = 0
        myMousePos = e.X
        myMouseDownFLG = True
    End Sub
    ''' <summary>
    ''' Turns the grid's selection into the 1-based span myStartRow to myStopRow and enables print,
    ''' copy and save when it is usable; otherwise the buttons are disabled and the span zeroed. It
    ''' stops early, leaving the buttons as they are, when the current row has no header number,
    ''' which is the case for rows that sub_DrawDGVPicture has never numbered.
    ''' </summary>
    Private Sub dgv1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv1.MouseUp
        Dim wRow As DataGridViewRow
        Dim wIdx As Integer
        Dim wFirst As Integer, wERC As Integer
        Dim i As Integer
        Dim wStartRow As Integer, wStopRow As Integer

        picRslt0.Visible = False
        myMouseDownFLG = False
        wIdx = dgv1.CurrentCell.RowIndex
        If dgv1.Rows(wIdx).HeaderCell.Value = Nothing Then
            Exit Sub
        End If
        wERC = CInt(dgv1.Rows(wIdx).HeaderCell.Value.ToString)

        If dgv1.SelectedRows.Count > 0 Then
            ' A full selection maps straight to 1 and RowCount; otherwise the loop takes the
            ' lowest and highest index, e.g. rows 3, 7 and 5 selected out of 20 give 4 to 8.
            If dgv1.SelectedRows.Count = dgv1.RowCount Then
                myStartRow = 1
                myStopRow = dgv1.RowCount
            Else
                ' Converts the selection into a 1-based span of its lowest and highest rows, in
                ' whatever order SelectedRows lists them. A non-contiguous selection yields its
                ' outer rows, and later loops check Selected per row.
                For Each wRow In dgv1.SelectedRows
                    If myStartRow = 0 Or wRow.Index + 1 < myStartRow Then
                        myStartRow = wRow.Index + 1
                    End If
                    If wRow.Index + 1 > myStopRow Then myStopRow = wRow.Index + 1
                Next

                wStartRow = myStartRow : wStopRow = myStopRow
                If myStartRow > myStopRow Then
                    myStartRow = wStopRow : myStopRow = wStartRow
                End If
            End If

            ' Both bounds are 1-based, so the span is usable when it starts within RowCount and
            ' ends at 1 or above.
            If myStartRow <= dgv1.RowCount And myStopRow >= 1 Then
                If cmdRsltPrint.Enabled = False Then cmdRsltPrint.Enabled = True
                If cmdRsltCopy.Enabled = False Then cmdRsltCopy.Enabled = True
                If cmdRsltSaveR.Enabled = False Then cmdRsltSaveR.Enabled = True
                If cmdRsltSaveC.Enabled = False Then cmdRsltSaveC.Enabled = True
                Exit Sub
            End If
            dgv1.ClearSelection()
        End If
        If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
        If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
        If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
        If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
        lblRslt.Text = ""
        lblRslt.Refresh()
        myStartRow = 0
        myStopRow = 0
    End Sub
    ''' <summary>
    ''' Draws the enlarged bar graph into picRslt0 at 180 by 60 pixels when the mouse is held on
    ''' column 4 of any row but row 0; a selection in any column past 0 also clears the stored span,
    ''' which mouse-up rebuilds. The guards skip events raised before a full result is bound.
    ''' </summary>
    Private Sub dgv1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.SelectionChanged
        Dim wColor As System.Drawing.Color
        Dim wRow As Integer, wCol As Integer
        Dim wHW As Integer, wTW As Integer
        Dim wSDsp() As Single, wName As String
        Dim ii As Integer
        '

        If mySelChangeOK = False Then
            Exit Sub
        End If
        If dgv1.CurrentCell Is Nothing Then
            Exit Sub
        End If
        If dgv1.Rows.Count = 0 Then
            Exit Sub
        End If
        If dgv1.CurrentCell.RowIndex = 0 Then
            Exit Sub
        End If
        wHW = dgv1.RowHeadersWidth
        ' セルの行 
        wRow = dgv1.CurrentCell.RowIndex
        ' セルの列
        wCol = dgv1.CurrentCell.ColumnIndex
        If wCol > 0 Then
            myStartRow = 0 : myStopRow = 0
            If wCol = 4 And myMouseDownFLG Then
                ReDim wSDsp(2)

                wName = Trim(dgv1.Item(0, wRow).Value)
                For ii = 0 To 2
                    ' 3 Strong Lines Extraction
                    wSDsp(ii) = fnc_SelectStrongLines(dgv1.Item(3, wRow).Value.ToString())(ii)
                Next ii
                subChartBGPic(wName, wSDsp(0), wSDsp(1), wSDsp(2), dgv1, wRow, True)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Lays out the grid and labels from the form size, dividing the design offsets by pTWPerPXX
    ''' and pTWPerPXY; e.g. a value of 15 turns the 255 offset into 17 pixels. The form is kept at
    ''' least 1700 / pTWPerPXY high, and the current bar-graph window is redrawn from myPreFirstRow.
    ''' </summary>
    Private Sub sub_ResizeForm()

        If WindowState = FormWindowState.Minimized Then Exit Sub

        dgv1.Width = CInt(Me.Width - 255 / pTWPerPXX)

        txtRslt.Left = CInt(Me.Width - txtRslt.Width - 300 / pTWPerPXX)
        lblRslt.Left = CInt(Me.Width - lblRslt.Width - 300 / pTWPerPXX)
        lblRsltRec.Left = CInt(Me.Width - lblRsltRec.Width - 300 / pTWPerPXX)

        '
        If Me.Height < 1700 / pTWPerPXY Then Me.Height = CInt(1700 / pTWPerPXY)
        dgv1.Height = CInt(Me.Height - (1570 / pTWPerPXX) - 30)

        sub_DrawDGVPicture(myPreFirstRow, dgv1)
    End Sub
    ''' <summary>
    ''' Closing releases the database connection and stops the resize watch; Cancel is written back
    ''' unchanged, so this handler never cancels the close.
    ''' </summary>
    Private Sub frmResult_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        '
        myCon.Close()
        tim1.Enabled = False
        dgv1.AllowUserToResizeRows = False
        dgv1.AllowUserToResizeColumns = False
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Sets up the form, opens the database and shows the preview. The link button is visible only
    ''' when pCommand, trimmed, ends with ".RAW," including the comma. The combo items are added in
    ''' the order cmdRsltExt_Click and subDgvRsltClear rely on: (BLANK), then the six filterable
    ''' columns. dgvD is shown first and the Shown handler swaps in dgv1; any error is reported and
    ''' the remaining steps are skipped.
    ''' </summary>
    Private Sub frmResult_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo Loaderr
        '
        Me.Owner = frmMain
        Me.Left = CInt(300 / pTWPerPXX)
        Me.Top = CInt((pTWPerPXY * frmMain.TStrip1.Height() + 300) / pTWPerPXY)

        ' Link Button
        If Microsoft.VisualBasic.Right(Trim(pCommand), 5) = ".RAW," Then
            If cmdRsltLink.Visible = False Then cmdRsltLink.Visible = True
        Else
            If cmdRsltLink.Visible = True Then cmdRsltLink.Visible = False
        End If

        txtRslt.Visible = False
        cmdRsltPrint.Enabled = False
        cmdRsltCopy.Enabled = False
        cmdRsltSaveR.Enabled = False
        cmdRsltSaveC.Enabled = False

        ' Initialize
        mnuHfgRange.Checked = False
        wRngFlg = 0 : wRngCnt = 0 : wRngRow = 0 : wRngRfr = 0 : wRngRto = 0 : wCrdRow = 0
        wSrtFLG = 0 : wSrtStr0 = "" : wSrtStr1 = ""
        wSelStr = "" : wSelCmb = "" : wSelTxt = ""

        cmbRsltExt.Items.Clear()
        cmbRsltExt.Items.Add("(BLANK)")
        cmbRsltExt.Items.Add("Chemical Name")
        cmbRsltExt.Items.Add("Chemical Formula")
        cmbRsltExt.Items.Add("3 Strong Lines")
        cmbRsltExt.Items.Add("SYS")
        cmbRsltExt.Items.Add("QTY")
        cmbRsltExt.Items.Add("DEL")
        cmbRsltExt.SelectedIndex = 0    ' Colname
        cmbRsltExt.Refresh()
        txtRsltExt.Text = ""   ' Value
        txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        txtRsltExt.Refresh()
        '
        picRslt0.Visible = False

        dgvD.Width = CInt(Me.Width - 255 / pTWPerPXX - 10)
        dgvD.Height = CInt(Me.Height - (1570 / pTWPerPXX) - 10)
        dgv1.Width = CInt(Me.Width - 255 / pTWPerPXX - 10)
        dgv1.Height = CInt(Me.Height - (1570 / pTWPerPXX) - 10)
        '
        dgvD.Visible = True
        dgv1.Visible = False
        '
        txtRslt.Left = CInt(Me.Width - txtRslt.Width - 300 / pTWPerPXX)
        lblRslt.Left = CInt(Me.Width - lblRslt.Width - 300 / pTWPerPXX)
        lblRsltRec.Left = CInt(Me.Width - lblRsltRec.Width - 300 / pTWPerPXX)

        ' The database is the .mdb file in the startup folder, opened through the OLE DB provider
        ' named in the string; it stays open until FormClosing.
        myCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\WinPDF2.mdb"
        myCon.Open()
        ' Order matters: fnc_CreateSQLString needs the open connection to build its tables, and
        ' its result in mySQL is what sub_DGVResults runs.
        mySQL = fnc_CreateSQLString()
        sub_DGVResults(False)
        Exit Sub
Loaderr:
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
    End Sub
    ''' <summary>
    ''' Once the form is visible, a non-empty preview triggers the full load into dgv1; with an
    ''' empty preview nothing more happens, as sub_DGVResults has already reported it.
    ''' </summary>
    Private Sub frmResult_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown


        If dgvD.RowCount = 0 Then
            Exit Sub
        End If

        sub_DGVResults(True)
        dgv1.Visible = True
        dgvD.Visible = False
        myMeLoad = True

    End Sub
    ''' <summary>
    ''' Copies the selected rows to the clipboard through sub_DGVRange, then resets buttons,
    ''' selection and span. With no selected rows it only disables the buttons. When every row is
    ''' selected the span is set to the whole grid here; otherwise the span from dgv1_MouseUp is
    ''' used.
    ''' </summary>
    Private Sub cmdRsltCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltCopy.Click
        Dim wString As String = ""

        If dgv1.SelectedRows.Count > 0 Then
            If dgv1.SelectedRows.Count = dgv1.RowCount Then
                myStartRow = 1
                myStopRow = dgv1.RowCount
            End If
        Else
            If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
            If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
            If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
            If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
            lblRslt.Text = ""
            lblRslt.Refresh()
            dgv1.ClearSelection()
            myStartRow = 0
            myStopRow = 0
            Exit Sub
        End If

        txtRslt.Visible = False

        lblRslt.Text = "Copying to Clipboard ..."
        lblRslt.Refresh()
        sub_DGVRange(0, wString)    ' 0 : Clipboard Copy     1 : Save Clipboard
        ' Disable Print / Save / Copy Button
        If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
        If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
        If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
        If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
        lblRslt.Text = ""
        lblRslt.Refresh()
        dgv1.ClearSelection()
        myStartRow = 0
        myStopRow = 0
    End Sub
    ''' <summary>
    ''' Saves the selected rows as comma-separated text to a file chosen through GetFilNamBM. It is
    ''' ignored while lblRslt shows a busy message and stops early when the built text is blank. A
    ''' cancelled dialog gives an empty name, so nothing is written, but buttons and selection are
    ''' still reset.
    ''' </summary>
    Private Sub cmdRsltSaveR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltSaveR.Click
        Dim wFilename As String
        Dim wString As String
        Dim wAsci As Byte, wTMP As Byte
        Dim wBuffer() As Object
        Dim wRet() As Integer
        Dim xRet As Integer
        '
        wFilename = ""
        wString = ""
        '
        If lblRslt.Text <> "" Then
            Exit Sub
        End If
        '
        If dgv1.SelectedRows.Count > 0 Then
            If dgv1.SelectedRows.Count = dgv1.RowCount Then
                myStartRow = 1
                myStopRow = dgv1.RowCount
            End If
        Else
            If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
            If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
            If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
            If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
            lblRslt.Text = ""
            lblRslt.Refresh()
            dgv1.ClearSelection()
            myStartRow = 0
            myStopRow = 0
            Exit Sub
        End If
        txtRslt.Visible = False

        lblRslt.Text = "Saving....."
        lblRslt.Refresh()
        sub_DGVRange(1, wString)    ' 0 : Clipboard Copy     1 : Save Clipboard
        If Trim(wString) = "" Then
            lblRslt.Text = ""
            lblRslt.Refresh()
            Exit Sub
        End If
        '
        wTMP = 0
        wFilename = GetFilNamBM(wFilename, wTMP)
        If Trim(wFilename) <> "" Then
            xRet = FreeFile()
            FileOpen(xRet, wFilename, OpenMode.Output)
            ' Output mode replaces any existing file, and PrintLine adds the final line break.
            PrintLine(xRet, wString)
            FileClose(xRet)
        End If
        ' Disable Print / Save / Copy Button
        If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
        If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
        If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
        If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
        lblRslt.Text = ""
        lblRslt.Refresh()
        dgv1.ClearSelection()
        myStartRow = 0
        myStopRow = 0
    End Sub
    ''' <summary>
    ''' Writes one text file per selected row, named after its PDF ID, into the save folder. frmSave
    ''' is shown modally first; each entry's text then comes from CardItemImage, CardItemSelect or
    ''' CardItemFormat1 as gFInfo(gcFormatInfoFld + 2).sel is 2, 1 or anything else. lblRslt shows
    ''' each saved ID while the loop runs.
    ''' </summary>
    Private Sub cmdRsltSaveC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltSaveC.Click
        Dim wFilename As String, wRet As Integer, wType As String
        Dim wString As String = ""
        Dim xRet As Integer, wPath As String
        Dim i As Integer, ii As Integer
        Dim wPDF As String, wMSG As String
        Dim wHeight As Short
        Dim AA As Integer, BB As Integer, xx As Integer

        wFilename = ""
        wString = ""
        wType = ""
        '

        If lblRslt.Text <> "" Then
            Exit Sub
        End If
        '
        If dgv1.SelectedRows.Count > 0 Then
            If dgv1.SelectedRows.Count = dgv1.RowCount Then
                myStartRow = 1
                myStopRow = dgv1.RowCount
            End If
        Else
            If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
            If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
            If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
            If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
            lblRslt.Text = ""
            lblRslt.Refresh()
            dgv1.ClearSelection()
            myStartRow = 0
            myStopRow = 0
            Exit Sub
        End If
        ' Marging Item Input (.WIN file) 
        frmSave.ShowDialog()

        For i = myStartRow To myStopRow
            If dgv1.Rows(i - 1).Selected = True Then
                wPDF = Trim(CType(dgv1.Item(0, i - 1).Value, String))
                lblRslt.Text = wPDF & " Saved"
                lblRslt.Refresh()
                ii = CInt(gcFormatInfoFld + 2)
                If gFInfo(ii).sel = 2 Then
                    CardItemImage(Trim(wPDF), wType, wString, 0)
                ElseIf gFInfo(ii).sel = 1 Then
                    CardItemSelect(Trim(wPDF), wType, wString, 0)
                Else
                    CardItemFormat1(Trim(wPDF), wType, wString, 0)
                End If
                xRet = FreeFile()
                ' A dot anywhere in gSavePath, even in a folder name, makes it count as a file
                ' path, and only the folder before the last \ or / is kept; e.g. C:\out\list.txt
                ' gives C:\out, and row 00-001 is written to C:\out\00-001.txt. Without a dot
                ' gSavePath itself is the folder, or cSavePath when it is blank.
                If InStr(1, gSavePath, ".", vbBinaryCompare) > 0 Then
                    wPath = Mid$(gSavePath, 1, Math.Max(InStrRev(gSavePath, "\"), InStrRev(gSavePath, "/")) - 1)
                Else
                    If Trim(gSavePath) = "" Then
                        wPath = cSavePath
                    Else
                        wPath = gSavePath
                    End If
                End If
                wPath = IIf(Microsoft.VisualBasic.Right(Trim(wPath), 1) = "\", Trim(wPath), Trim(wPath) & "\") & Trim(wPDF) & ".txt"
                ' Output mode overwrites an existing file of the same name.
                FileOpen(xRet, wPath, OpenMode.Output)
                PrintLine(xRet, wString)
                FileClose(xRet)
            End If
        Next
        If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
        If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
        If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
        If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
        '
        lblRslt.Text = ""
        lblRslt.Refresh()
        dgv1.ClearSelection()
        myStartRow = 0
        myStopRow = 0
    End Sub
    ''' <summary>
    ''' Prints the selected rows after the print dialog is confirmed; pdc1_PrintPage hands each page
    ''' to sub_PrintResults, and buttons, selection and span are reset afterwards whether or not
    ''' anything printed.
    ''' </summary>
    Private Sub cmdRsltPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRsltPrint.Click
        Dim wResult As System.Windows.Forms.DialogResult
        If dgv1.SelectedRows.Count > 0 Then
            If dgv1.SelectedRows.Count = dgv1.RowCount Then
                myStartRow = 1
                myStopRow = dgv1.RowCount
            End If
        Else
            If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
            If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
            If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
            If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
            lblRslt.Text = ""
            lblRslt.Refresh()
            dgv1.ClearSelection()
            myStartRow = 0
            myStopRow = 0
            Exit Sub
        End If
        ' Print
        pdg1.Document = pdc1
        wResult = pdg1.ShowDialog()
        If wResult = Windows.Forms.DialogResult.OK Then
            ' Scale from the printer's horizontal resolution: 1000 / (6 × dpi), e.g. 600 dpi gives
            ' about 0.278; below 167 dpi, where the formula would pass 1, the value is 1.
            pWDPerDT = CSng(1000 / (6 * pdc1.DefaultPageSettings.PrinterResolution.X))
            If pdc1.DefaultPageSettings.PrinterResolution.X < 167 Then
                pWDPerDT = 1
            End If
            pdc1.Print()
        End If
        ' Disable Print / Save / Copy Button
        If cmdRsltPrint.Enabled = True Then cmdRsltPrint.Enabled = False
        If cmdRsltCopy.Enabled = True Then cmdRsltCopy.Enabled = False
        If cmdRsltSaveR.Enabled = True Then cmdRsltSaveR.Enabled = False
        If cmdRsltSaveC.Enabled = True Then cmdRsltSaveC.Enabled = False
        lblRslt.Text = ""
        lblRslt.Refresh()
        dgv1.ClearSelection()
        myStartRow = 0
        myStopRow = 0
    End Sub
    ''' <summary>
    ''' Draws a stick chart of one entry's peaks into picRslt0: 180 by 60 pixels for the enlarged
    ''' view (wPicture True), or the size of the row's bar-graph cell otherwise. ChartValuesMakeS
    ''' fills gCInfo with wClickCt peaks and sets gMax2th; each peak inside the position range
    ''' becomes a vertical line from the bottom edge, its height the intensity as a percentage of
    ''' the full height. Errors are shown in a message box and leave the picture as drawn so far.
    ''' </summary>
    Private Sub subChartBGPic(ByRef wkPDF As String, ByRef wk3SDsp1 As Single, ByRef wk3SDsp2 As Single, ByRef wk3SDsp3 As Single, _
                                ByVal wDGV As System.Windows.Forms.DataGridView, ByVal wRow As Integer, ByVal wPicture As Boolean)
        ' for pdf card
        Dim wClickCt As Short
        Dim wkScale As Single, wkFontSize As Single, wConstMin As Single
        Dim wCardHeight As Single, wCardWidth As Single, wCardTop As Single, wCardLeft As Single
        Dim wkWidth As Single, wkBr As Single
        Dim i As Short, wkSng1 As Single
        Dim wX1 As Single, wY1 As Single, wX2 As Single, wY2 As Single
        Dim wMaxIts As Single
        Dim wMax2th As Single, wMin2th As Single, wMaxIts2 As Single, wMinIts2 As Single
        Dim wTV2TF As Single, wTV2TH As Single
        Dim wkDsp As String, wkItensity As Single
        Dim wkGraph As Graphics
        Dim wkTotaline As Short
        Dim wk2TH As Short

        On Error GoTo Chart

        ' Result BG Pic Setting
        If wPicture = True Then
            Me.picRslt0.Height = 60
            Me.picRslt0.Width = 180
        Else
            Me.picRslt0.Height = wDGV.Rows(wRow).Height
            Me.picRslt0.Width = wDGV.Columns(4).Width
        End If
        Me.picRslt0.Image = Nothing
        wkGraph = Fnc_AutoRedraw(picRslt0)

        ' Initialize
        wX1 = 0.0# : wY1 = 0.0# : wX2 = 0.0# : wY2 = 0.0#
        wConstMin = 0.0#
        wkFontSize = 0.0#
        wkScale = 0.0#
        wkWidth = 0.0# : wkBr = 0.0# : wkSng1 = 0.0#
        ' Drawing works in scaled units, pixel size times pTWPerPXY and pTWPerPXX; wCardLeft and
        ' wCardTop keep their default 0, so the chart starts at the top-left corner.
        wCardHeight = CType(Me.picRslt0.Height * pTWPerPXY, Single)
        wCardWidth = CType(Me.picRslt0.Width * pTWPerPXX, Single)
        ' Click Peaks
        wClickCt = 0 : wkTotaline = 0
        wTV2TH = 0.0# : wTV2TF = 0.0#

        ' Column1〜Column2の長さ（Line:直線）
        wkWidth = (wCardWidth - wCardLeft * 2)
        ' Label Y Position
        wY1 = wCardTop
        '
        wkItensity = 0
        ' Strong Relection Line Draw
        wClickCt = ChartValuesMakeS(wClickCt, wkPDF, 1, wkItensity)
        ' Buffer
        i = CShort(Int(gMax2th / 2))
        ' Takes gMax2th down to an even value and adds 4, writing it back to the shared gMax2th:
        ' 73 gives i 36 and 76, and 80 gives i 40 and 84.
        gMax2th = CShort((i + 2) * 2)
        wk2TH = gMax2th
        '
        wMaxIts = CSng(wk2TH / 2)

        ' wMin2th <- 2th Limit --> wMax2th
        ' wMinIts2 <- Its Limit --> wMaxIts2
        wMin2th = 0
        wMax2th = wk2TH
        ' 縦軸iTensity 100%

        wMinIts2 = 0
        ' 縦軸iTensity 100%
        wMaxIts2 = 100
        wX1 = (wCardLeft)
        wX2 = (wCardLeft + wCardWidth)

        wY2 = (wCardTop + wCardHeight)

        ' Scale factors: wTV2TH is units per position step and wTV2TF units per intensity percent;
        ' e.g. a 300-unit-high card gives 3 per percent, so a peak of 50 rises to y 150 from the
        ' top, and a peak above 100 is clamped to the top edge.
        wTV2TH = ((wX2 - wX1) / (wMax2th - wMin2th))

        wTV2TF = ((wY2 - wY1) / (wMaxIts2 - wMinIts2))

        For i = 1 To wClickCt

            ' Test wMin2th  start wMax2th, Its over wMinIts2
            If gCInfo(i).tth >= wMin2th And gCInfo(i).tth <= wMax2th And gCInfo(i).Its >= wMinIts2 Then
                ' Peaks outside 0 to the rounded maximum position, or with negative intensity, are
                ' skipped.
                wkDsp = CStr(String.Format("{0:#0.00}", Val(gCInfo(i).dsp)))
                ' Colour choice compares values formatted to two decimals, so 3.031 and 3.03
                ' match; the first, second and third strong lines get QBColor 12, 9 and 5, and
                ' every other peak 6.
                If wkDsp = String.Format("{0:#0.00}", Val(wk3SDsp1)) Then
                    pPen.Color = Fnc_QBColor(12)
                Else
                    If wkDsp = String.Format("{0:#0.00}", Val(wk3SDsp2)) Then
                        pPen.Color = Fnc_QBColor(9)
                    Else
                        If wkDsp = String.Format("{0:#0.00}", Val(wk3SDsp3)) Then
                            pPen.Color = Fnc_QBColor(5)
                        Else
                            pPen.Color = Fnc_QBColor(6)
                        End If
                    End If
                End If

                ' 2th Its  
                wY1 = ((wY2) - (gCInfo(i).Its - wMinIts2) * wTV2TF)
                '
                wX2 = (wX1 + (gCInfo(i).tth - wMin2th) * wTV2TH)
                ' Peak Line Graph
                If wY1 < (wCardTop) Then
                    wY1 = (wCardTop)
                End If
                '
                Sub_DrawLine(wkGraph, wX2, wY2, wX2, wY1)
            End If
        Next

        Exit Sub

Chart:
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Chart / Display")
    End Sub
    ''' <summary>
    ''' One-shot: redraws the bar graphs from row 0 and refreshes the resize baseline used by
    ''' tim1_Tick.
    ''' </summary>
    Private Sub HfgRsltTimer0_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tim2.Tick
        tim2.Enabled = False

        ' Drawing Picture
        sub_DrawDGVPicture(0, dgv1)
        ' 
        whfgRowH = dgv1.Rows(0).Height
        whfgColP = dgv1.GetColumnDisplayRectangle(5, False).X
        whfgColB = dgv1.Columns(5).Width
        whfgColS = dgv1.Columns(4).Width

    End Sub

    ''' <summary>
    ''' Watches for a mouse-driven row or column resize for up to one minute, one tick at a time;
    ''' the timer disables itself on entry and re-arms only when it has to keep watching. Once the
    ''' left button has been seen down and then up, a change in row 0 height, column 5 position or
    ''' column 5 width forces columns 4 and 5 to column 6's width, redraws from row 0 and takes a
    ''' new baseline. Every path that ends the watch turns user resizing of rows and columns off.
    ''' </summary>
    Private Sub tim1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tim1.Tick

        Dim whfgMX As System.TimeSpan = New TimeSpan(0, 1, 0) ' - one minute
        Dim whfgHC As System.Windows.Forms.DataGridView
        whfgHC = dgv1    '

        tim1.Enabled = False

        ' Nothing on a Date field is its default value, so the one-minute deadline starts only
        ' when no watch is running.
        If whfgDown = False And whfgTime = Nothing Then
            'All keyboard keys not pressed Down , RowEdge Move Event Now Doing
            whfgTime = Now + whfgMX
        End If

        If Now > whfgTime Then
            whfgDown = False : whfgTime = Nothing
            whfgHC.AllowUserToResizeRows = False
            whfgHC.AllowUserToResizeColumns = False
        Else
            If whfgDown = False Then
                ' and All mouse buttons not pressed Down  Resize Row and Column Size Check
                If GetAsyncKeyState(&H10) = 0 Then
                    whfgTime = Nothing
                    whfgHC.AllowUserToResizeRows = False
                    whfgHC.AllowUserToResizeColumns = False
                    Exit Sub
                Else
                    If GetAsyncKeyState(Keys.LButton) <> 0 Then
                        whfgDown = True
                    End If
                End If
            Else
                ' Left button released after being seen down: compare with the baseline from the
                ' last load or redraw.
                If GetAsyncKeyState(Keys.LButton) = 0 Then

                    If whfgRowH <> dgv1.Rows(0).Height Or whfgColP <> dgv1.GetColumnDisplayRectangle(5, False).X _
                    Or whfgColB <> dgv1.Columns(5).Width Then

                        ' Columns 4 and 5 are set to column 6's width; with the default widths
                        ' this narrows both to 30 pixels.
                        If whfgHC.Columns(4).Width <> whfgHC.Columns(6).Width Then
                            whfgHC.Columns(4).Width = whfgHC.Columns(6).Width
                        End If

                        If whfgHC.Columns(5).Width <> whfgHC.Columns(6).Width Then
                            whfgHC.Columns(5).Width = whfgHC.Columns(6).Width
                        End If

                        sub_DrawDGVPicture(0, dgv1)
                        '

                        whfgRowH = dgv1.Rows(0).Height
                        whfgColP = dgv1.GetColumnDisplayRectangle(5, False).X
                        whfgColB = dgv1.Columns(5).Width
                        whfgColS = dgv1.Columns(4).Width

                        whfgDown = False : whfgTime = Nothing
                        whfgHC.AllowUserToResizeRows = False
                        whfgHC.AllowUserToResizeColumns = False

                        Exit Sub
                    End If
                End If
            End If

            ' Recheck
            tim1.Enabled = True
            whfgHC = Nothing

        End If

    End Sub
    ''' <summary>
    ''' Asks for a save file name and returns it, or an empty string when cancelled. The starting
    ''' folder comes from the stored SavePath setting, or cSavePath when none is stored: the value
    ''' itself if it is an existing folder, otherwise its parent, since a successful choice stores
    ''' the full file name. Error 32755 returns an empty name without a message; any other error is
    ''' reported.
    ''' </summary>
    Private Function GetFilNamBM(ByRef Filename As String, ByRef wkNo As Byte) As String
        On Error GoTo L0

        If GetSetting("PDF2plus", "Save Path", "SavePath", "") = "" Then
            gSavePath = cSavePath
        Else
            gSavePath = GetSetting("PDF2plus", "Save Path", "SavePath", "")
        End If

        Filename = ""   ' BLANK
        sfd1.FileName = Filename

        ' GetDirectoryName of a stored file name gives its folder, e.g. C:\out\list.txt opens in
        ' C:\out.
        sfd1.InitialDirectory = IIf(System.IO.Directory.Exists(gSavePath), gSavePath, System.IO.Path.GetDirectoryName(gSavePath))
        sfd1.Filter = "Text File (*.txt)|*.txt|All Files (*.*)|*.*"
        sfd1.FilterIndex = CShort(1)
        sfd1.OverwritePrompt = True
        sfd1.ShowDialog()
        GetFilNamBM = sfd1.FileName

        If Trim(sfd1.FileName) <> "" Then       ' NewAddition OK
            gSavePath = sfd1.FileName       '
            SaveSetting("PDF2plus", "Save Path", "SavePath", gSavePath)
        End If
        '
        Exit Function
L0:
        Filename = ""                          ' BLANK
        GetFilNamBM = ""
        If Err.Number = 32755 Then
        Else
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Chart / Save")
        End If
    End Function
    ''' <summary>
    ''' Each page event prints from the current myStartRow; sub_PrintResults sets HasMorePages when
    ''' the page fills.
    ''' </summary>
    Private Sub pdc1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdc1.PrintPage
        sub_PrintResults(e)
    End Sub
    ''' <summary>
    ''' Draws one text line per selected row from myStartRow, with ID, name and formula (name and
    ''' formula cut to 30 characters), strong lines, SYS, QTY and DEL at fixed X positions mostly
    ''' offset by pMargin. Lines start at Y 500 and advance by the font height times pTWPerPXY. When
    ''' Y passes pcFooter the page ends with HasMorePages set and myStartRow moved to the first
    ''' unprinted row, so the next PrintPage call resumes there; errors end the page silently.
    ''' </summary>
    Private Sub sub_PrintResults(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim g As Graphics
        Dim i As Integer
        Dim wPoint As Point
        Dim wPDF As String
        Dim wString As String, wkNM As String, wkFML As String, wkSDsp() As Single
        Dim wHeight As Integer
        Dim wSizeF As SizeF
        g = e.Graphics

        On Error GoTo PrintErr

        pFont = New System.Drawing.Font("Microsoft Sans Serif", 9)
        wSizeF = g.MeasureString("1", pFont)
        wHeight = CInt(wSizeF.Height * pTWPerPXY * 1)
        wPoint.X = pMargin : wPoint.Y = 500
        For i = myStartRow To myStopRow
            If dgv1.Rows(i - 1).Selected = True Then
                If wPoint.Y > pcFooter Then
                    e.HasMorePages = True
                    myStartRow = i
                    Exit Sub
                End If
                wkNM = Microsoft.VisualBasic.Left(Trim(CType(dgv1.Item(1, i - 1).Value, String)), 30)
                wkFML = Microsoft.VisualBasic.Left(Trim(CType(dgv1.Item(2, i - 1).Value, String)), 30)
                wPoint.X = CInt(pMargin + 600)
                wString = Trim(CType(dgv1.Item(0, i - 1).Value, String))
                Sub_DrawString(g, wString, wPoint.X, wPoint.Y)
                wPoint.X = CInt(pMargin + 1680)
                wString = wkNM
                Sub_DrawString(g, wString, wPoint.X, wPoint.Y)
                wPoint.X = CInt(pMargin + 5640)
                wString = wkFML
                Sub_DrawString(g, wString, wPoint.X, wPoint.Y)
                ' Strong 3 Lines Draw
                wPoint.X = CInt(9120)
                ' The strong lines start at a fixed X of 9120 with no pMargin offset, followed by
                ' one space.
                wString = Trim(CType(dgv1.Item(3, i - 1).Value, String)) & " "
                Sub_DrawString(g, wString, wPoint.X, wPoint.Y)
                ' Next String Position
                wSizeF = g.MeasureString(wString, pFont)
                wPoint.X = wPoint.X + CInt(wSizeF.Width * pTWPerPXX)
                '
                wPoint.X = CInt(pMargin + 10800)
                ' SYS starts at a fixed position; QTY and DEL follow it at its measured text
                ' width, each value padded with one space.
                wString = Trim(CType(dgv1.Item(5, i - 1).Value, String)) & Space(1)
                Sub_DrawString(g, wString, wPoint.X, wPoint.Y)
                ' Next String Position
                wSizeF = g.MeasureString(wString, pFont)
                wPoint.X = wPoint.X + CInt(wSizeF.Width * pTWPerPXX)
                '
                wString = Trim(CType(dgv1.Item(6, i - 1).Value, String)) & Space(1)
                Sub_DrawString(g, wString, wPoint.X, wPoint.Y)
                ' 
                wSizeF = g.MeasureString(wString, pFont)
                wPoint.X = wPoint.X + CInt(wSizeF.Width * pTWPerPXX)
                wString = Trim(CType(dgv1.Item(7, i - 1).Value, String))
                Sub_DrawString(g, wString, wPoint.X, wPoint.Y)
                ' Next String Position
                wPoint.Y = wPoint.Y + wHeight
            End If
        Next

        Exit Sub
PrintErr:
    End Sub

    ''' <summary>
    ''' Clicking the value box removes the applied-filter highlight, as the other input handlers do.
    ''' </summary>
    Private Sub txtRsltExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRsltExt.Click
        Dim wColor As System.Drawing.Color

        cmbRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        cmbRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        cmbRsltExt.Refresh()
        txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        txtRsltExt.Refresh()
    End Sub

    ''' <summary>
    ''' Choosing another column removes the applied-filter highlight from both inputs.
    ''' </summary>
    Private Sub cmbRsltExt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRsltExt.SelectedIndexChanged
        Dim wColor As System.Drawing.Color
        cmbRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        cmbRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        cmbRsltExt.Refresh()
        txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
        txtRsltExt.Refresh()
    End Sub

    ''' <summary>
    ''' Double-clicking column 0 opens that entry through ResultToCardProc and hides this form and
    ''' frmOptions; any other column copies the cell into the filter inputs without applying it.
    ''' Columns map to combo items with the bar-graph column skipped: 1 to 3 keep their number, 5 to
    ''' 7 become 4 to 6, and column 4 only clears the selection. Ignored while lblRslt is busy or
    ''' range mode is on.
    ''' </summary>
    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.DoubleClick
        Dim wColor As System.Drawing.Color
        Dim wRow As Integer, wCol As Integer, wOpn As String
        If lblRslt.Text <> "" Then
            Exit Sub
        End If
        If mnuHfgRange.Checked = True Then
            Exit Sub
        End If
        ' セルの行 
        wRow = dgv1.CurrentCell.RowIndex
        ' セルの列
        wCol = dgv1.CurrentCell.ColumnIndex

        If dgv1.CurrentCell.ColumnIndex = 0 Then 'Card
            ' Stored so that cmdRsltLink_Click can read the same row later.
            wCrdRow = wRow
            wOpn = Trim(dgv1(0, wCrdRow).Value)     'PDF No

            ResultToCardProc(wOpn)
            frmOptions.Hide()
            Me.Hide()
        Else
            If dgv1.CurrentCell.ColumnIndex < 4 Then
                cmbRsltExt.SelectedIndex = wCol
            ElseIf dgv1.CurrentCell.ColumnIndex > 4 Then
                cmbRsltExt.SelectedIndex = wCol - 1
            Else
                cmdRsltPrint.Enabled = False : cmdRsltCopy.Enabled = False
                cmdRsltSaveR.Enabled = False : cmdRsltSaveC.Enabled = False : dgv1.ClearSelection()
                Exit Sub
            End If
            cmbRsltExt.Refresh()
            '
            txtRsltExt.Text = Trim(dgv1(wCol, wRow).Value)
            txtRsltExt.Refresh()
            cmbRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            cmbRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            cmbRsltExt.Refresh()
            txtRsltExt.BackColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
            txtRsltExt.ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000012)
            txtRsltExt.Refresh()

        End If
        ' Every path that reaches here ends with no selection and the output buttons disabled.
        cmdRsltPrint.Enabled = False : cmdRsltCopy.Enabled = False
        cmdRsltSaveR.Enabled = False : cmdRsltSaveC.Enabled = False : dgv1.ClearSelection()
    End Sub
    '
End Class
