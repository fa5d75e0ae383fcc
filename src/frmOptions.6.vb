' Runs a chain of stored search conditions from gQList against the WinPDF2.mdb Jet database and
' writes the matching records into the table NewTableDef. Hit record numbers are combined in
' memory as one flag byte per record, using the AND, OR or NOT operator stored on each entry. The
' combined set is written to OldTableDef and joined with PDF2LIST to fill NewTableDef. The hit
' count is then shown, and frmPbarOpt may be opened. Pressing Down arrow or Enter in the up-down
' fields starts a reference or group search.
#Region "Option Statements"
Option Strict Off
Option Explicit On
#End Region

Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Combines entries wkSta through wkEnd of gQList. Response becomes No when nothing matches,
    ''' otherwise it holds the user's Yes/No answer. The error path leaves Response unchanged.
    ''' </summary>
    Private Sub subOptPbar(ByRef wkSta As Short, ByRef wkEnd As Short, ByRef Response As MsgBoxResult)
        Dim wkSQL As String
        Dim i, j, wkVal As Integer
        Dim conn As New OleDb.OleDbConnection
        Dim SqlCmd As New OleDb.OleDbCommand
        Dim SqlRds As OleDb.OleDbDataReader
        Dim wkTrans As OleDb.OleDbTransaction
        Dim wkSum As Integer = 0
        Dim wkNoHit As Integer
        Dim myDispArray() As Byte
        Dim wkDispArray() As Integer
        Dim wkArrayMax As Integer
        Dim wkTime As Stopwatch = New Stopwatch()
        wkTime.Start()
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                   Application.StartupPath & "\WinPDF2.mdb"
        ' The connection opens before On Error is set, so a failure to open raises to the caller
        ' instead of reaching GErr.
        conn.Open()
        SqlCmd.Connection = conn
        On Error GoTo GErr
        ' The main timer is paused during the work, and every exit path below turns it back on.
        frmMain.MainTimer0.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        lblText.Text = "Retrieving from Database ..."
        lblText.TextAlign = ContentAlignment.MiddleLeft
        stStrip.Parent.Refresh()
        'Check Defined Table;
        If isExistsTable("OldTableDef") = True Then
            SqlCmd.CommandText = "DROP TABLE OldTableDef"
            SqlCmd.ExecuteNonQuery()
        End If
        SqlCmd.CommandText = "SELECT RN INTO OldTableDef FROM List_Default"
        SqlCmd.ExecuteNonQuery()
        SqlCmd.CommandText = "DELETE FROM OldTableDef"
        SqlCmd.ExecuteNonQuery()
        ' NewTableDef is rebuilt empty the same way, with RN, PDF and QMK columns. It is the
        ' result table left behind after this routine.
        If isExistsTable("NewTableDef") = True Then
            SqlCmd.CommandText = "DROP TABLE NewTableDef"
            SqlCmd.ExecuteNonQuery()
        End If
        SqlCmd.CommandText = "SELECT RN,PDF,QMK INTO NewTableDef FROM List_Default"
        SqlCmd.ExecuteNonQuery()
        SqlCmd.CommandText = "DELETE FROM NewTableDef"
        SqlCmd.ExecuteNonQuery()


        pbNoData = 0
        pbNoShow = 0
        pbNoRSet = 0
        wkArrayMax = 0
        ReDim wkDispArray(wkArrayMax)
        wkVal = 0
        ' myDispArray has indices 0 to pMaxRecord. A value of 1 at index i means record RN = i is
        ' in the current hit set.
        ReDim myDispArray(pMaxRecord)
        ' With a single condition, its RNs are inserted straight into OldTableDef by SQL. When
        ' QHit equals pMaxRecord, every RN of PDFS01 is taken instead of evaluating QSql.
        If wkSta = wkEnd Then
            gSQL = "(" & New String(gQList(wkSta).QCod) & ") " & Trim(New String(gQList(wkSta).QStr))
            If gQList(wkSta).QHit = pMaxRecord Then
                wkSQL = "SELECT RN FROM PDFS01;"
            Else
                wkSQL = "SELECT DISTINCT " & New String(gQList(wkSta).QTbl) & ".RN" & " FROM " & _
                             New String(gQList(wkSta).QTbl) & " WHERE (" & Trim(New String(gQList(wkSta).QSql)) & ");"
            End If
            SqlCmd.CommandText = "INSERT INTO OldTableDef " & wkSQL
            SqlCmd.ExecuteNonQuery()
        Else
            ' gSQL builds display text, with the previous entry's QBol placed between conditions,
            ' e.g. "(A) x AND(B) y".
            gSQL = "(" & New String(gQList(wkSta).QCod) & ") " & Trim(New String(gQList(wkSta).QStr))
            If gQList(wkSta).QHit = pMaxRecord Then
                SqlCmd.CommandText = "SELECT Count(*) FROM PDFS01;"
                wkSum = SqlCmd.ExecuteScalar
                SqlCmd.CommandText = "SELECT RN FROM PDFS01;"
            Else
                SqlCmd.CommandText = "SELECT DISTINCT Count(*) FROM " & _
                 New String(gQList(wkSta).QTbl) & " WHERE " & Trim(New String(gQList(wkSta).QSql))
                wkSum = SqlCmd.ExecuteScalar

                SqlCmd.CommandText = "SELECT DISTINCT " & New String(gQList(wkSta).QTbl) & ".RN" & " FROM " & _
                                New String(gQList(wkSta).QTbl) & " WHERE " & Trim(New String(gQList(wkSta).QSql))
            End If
            SqlRds = SqlCmd.ExecuteReader
            ' The first condition seeds the flags. A NULL RN maps to index 0, which the final
            ' insert loop skips because it starts at 1. wkVal takes the Count(*) row count rather
            ' than wkNoHit.
            If wkSum > 0 Then
                wkNoHit = 0
                Do While SqlRds.Read
                    wkNoHit += 1
                    myDispArray(CInt(IIf(IsDBNull(SqlRds.Item("RN")), 0, SqlRds.Item("RN")))) = 1
                Loop
                wkVal = wkSum
            End If
            SqlRds.Close()
            wkSum = 0
            ' Each later entry i is combined with the running set using the operator stored on
            ' entry i-1.
            For i = wkSta + 1 To wkEnd
                gSQL = gSQL & " " & New String(gQList(i - 1).QBol) & "(" & New String(gQList(i).QCod) & ") " & Trim(New String(gQList(i).QStr))
                If gQList(i).QHit = pMaxRecord Then
                    SqlCmd.CommandText = "SELECT Count(*) FROM PDFS01;"
                    wkSum = SqlCmd.ExecuteScalar
                    SqlCmd.CommandText = "SELECT RN FROM PDFS01;"
                Else
                    SqlCmd.CommandText = "SELECT DISTINCT Count(*) FROM " & _
                 New String(gQList(i).QTbl) & " WHERE " & Trim(New String(gQList(i).QSql))
                    wkSum = SqlCmd.ExecuteScalar
                    SqlCmd.CommandText = "SELECT DISTINCT " & New String(gQList(i).QTbl) & ".RN" & " FROM " & _
                                New String(gQList(i).QTbl) & " WHERE " & Trim(New String(gQList(i).QSql))
                End If
                SqlRds = SqlCmd.ExecuteReader
                ' AND is processed even when the count is zero, so an empty condition empties the
                ' set. OR and NOT with no rows change nothing.
                If wkSum > 0 Or Trim(New String(gQList(i - 1).QBol)) = "AND" Then
                    Select Case Trim(New String(gQList(i - 1).QBol))
                        ' Keeps only RNs that are already flagged. For example, flags {3,5,8} and
                        ' rows 5,8,9 give wkDispArray(1..2) = 5,8 and wkVal = 2, and the flags are
                        ' then rebuilt as {5,8}. wkDispArray is sized to wkSum, so the filled
                        ' slots start at 1.
                        Case "AND"
                            wkNoHit = wkSum
                            ReDim wkDispArray(wkNoHit)
                            wkNoHit = 0
                            Do While SqlRds.Read
                                If myDispArray(CInt(IIf(IsDBNull(SqlRds.Item("RN")), 0, SqlRds.Item("RN")))) = 1 Then
                                    wkNoHit += 1
                                    wkDispArray(wkNoHit) = CInt(IIf(IsDBNull(SqlRds.Item("RN")), 0, SqlRds.Item("RN")))
                                End If
                            Loop
                            wkVal = wkNoHit
                            myDispArray = New Byte(pMaxRecord) {}
                            wkArrayMax = wkNoHit
                            For j = 1 To wkArrayMax
                                myDispArray(wkDispArray(j)) = 1
                            Next
                        ' Adds RNs not yet flagged and raises wkVal once per newly added record.
                        Case "OR"
                            Do While SqlRds.Read
                                If myDispArray(CInt(IIf(IsDBNull(SqlRds.Item("RN")), 0, SqlRds.Item("RN")))) = 0 Then
                                    wkVal += 1
                                    myDispArray(CInt(IIf(IsDBNull(SqlRds.Item("RN")), 0, SqlRds.Item("RN")))) = 1
                                End If
                            Loop
                        ' Removes flagged RNs that the condition returns, giving a set difference.
                        ' wkVal drops once per removed record.
                        Case "NOT"
                            Do While SqlRds.Read
                                If myDispArray(CInt(IIf(IsDBNull(SqlRds.Item("RN")), 0, SqlRds.Item("RN")))) = 1 Then
                                    wkVal = wkVal - 1
                                    myDispArray(CInt(IIf(IsDBNull(SqlRds.Item("RN")), 0, SqlRds.Item("RN")))) = 0
                                End If
                            Loop
                    End Select
                End If
                SqlRds.Close()
            Next i
            ' Flagged RNs 1 to pMaxRecord are written with one INSERT each inside a single
            ' transaction that commits them together.
            wkTrans = conn.BeginTransaction
            SqlCmd.Transaction = wkTrans
            For i = 1 To pMaxRecord
                If myDispArray(i) = 1 Then
                    SqlCmd.CommandText = "INSERT INTO OldTableDef (RN) values (" & CStr(i) & ");"

                    SqlCmd.ExecuteNonQuery()
                End If
            Next i
            wkTrans.Commit()
        End If
        ' The RIGHT JOIN keeps every RN from OldTableDef. Where PDF2LIST has no matching row, PDF
        ' and QMK come out NULL.
        SqlCmd.CommandText = "INSERT INTO NewTableDef SELECT PDF2LIST.RN,PDF2LIST.PDF,PDF2LIST.QMK FROM PDF2LIST RIGHT JOIN OldTableDef ON PDF2LIST.RN = OldTableDef.RN"
        SqlCmd.ExecuteNonQuery()

        SqlCmd.CommandText = "DROP TABLE OldTableDef"
        SqlCmd.ExecuteNonQuery()
        ' pbNoData is taken from the final row count of NewTableDef, not from wkVal.
        SqlCmd.CommandText = "SELECT Count(*) FROM NewTableDef"
        wkSum = SqlCmd.ExecuteScalar
        pbNoData = wkSum
        ' With no hits, the user is told, Response is set to No, wSubCnt is reset and Sub_Clear
        ' runs before returning.
        If wkSum = 0 Then
            Cursor.Current = Cursors.Default
            frmMain.MainTimer0.Enabled = True
            MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
            conn.Close()
            Response = MsgBoxResult.No
            lblText.Text = ""
            wSubCnt = 0
            Call Sub_Clear()
            Exit Sub
        Else
            Cursor.Current = Cursors.Default
            frmMain.MainTimer0.Enabled = True
            lblText.Text = ""
            ' The form is hidden before the question. On Yes, Response returns Yes to the caller.
            ' On No, frmPbarOpt opens with the count filled in and txtPbar1 cleared and editable.
            Me.Hide()
            wkTime.Stop()

            Response = MsgBox("Total counts of hit results = " & CStr(pbNoData) & ". Continue to process?", _
                                       MsgBoxStyle.YesNo, Me.Text)
            If Response = MsgBoxResult.No Then
                frmPbarOpt.txtPbar1.Visible = True
                frmPbarOpt.cmdPbarStop.Visible = False
                frmPbarOpt.cmdPbarOK.Visible = True
                frmPbarOpt.cmdPbarCancel.Visible = True
                frmPbarOpt.txtPbar0.Text = CStr(pbNoData)
                frmPbarOpt.txtPbar0.Refresh()
                frmPbarOpt.lblPbar1.Visible = True
                frmPbarOpt.txtPbar1.Top = CInt(765 / pTWPerPXY)
                frmPbarOpt.txtPbar1.ReadOnly = False
                frmPbarOpt.txtPbar1.Text = ""
                frmPbarOpt.Show()

            End If
            conn.Close()
            Exit Sub

        End If
' Reached by any runtime error after On Error is set. It restores the cursor and timer, shows
' Err.Number and Err.Description, and closes the connection. OldTableDef can remain in the
' database if the failure happens before it is dropped.
GErr:
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
        conn.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Key code 40 is Down arrow and 13 is Enter. Either one runs SearchRef.
    ''' </summary>
    Private Sub udnFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udnFrom.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = 40 Or KeyCode = 13 Then SearchRef()
    End Sub

    ''' <summary>
    ''' The same keys run SearchSGroup for the group field.
    ''' </summary>
    Private Sub udnSG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udnSG.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = 40 Or KeyCode = 13 Then SearchSGroup()
    End Sub

    ''' <summary>
    ''' udnTo shares SearchRef with udnFrom, so either end of the range triggers the same search.
    ''' </summary>
    Private Sub udnTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udnTo.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = 40 Or KeyCode = 13 Then SearchRef()
    End Sub
End Class
