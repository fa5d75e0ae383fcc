' Turns user search criteria into SQL counts against the PDFS tables over the shared connection
' pCn, and lets the user run, delete or clear the saved queries. Each Search routine picks a table
' and field from the checked option button and builds a WHERE clause. It counts the distinct RN
' values that match and passes the count, field, display text, clause and table to fnkQuerySet.
' The saved queries live in the global gQList array, numbered 1 to gQno. Each one is shown as a
' line in lstSrch, so list index i belongs to gQList(i + 1), and the delete handlers keep the two
' in step. The OK and double-click handlers pass a range of entries to subOptPbar, then switch to
' frmResult when pbNoData is 1 or more.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler runs for the button that becomes unchecked as well as the one that becomes
    ''' checked; the Checked test keeps only the newly selected one. The sender must be an element
    ''' of myOptSGroup, because its position indexes the wSGfrom and wSGto range arrays.
    ''' </summary>
    Private Sub OptSGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Index As Short
        ' sender is typed Object, so Checked is resolved by late binding, which Option Strict Off
        ' permits.
        If sender.Checked Then
            Index = Array.IndexOf(Me.myOptSGroup, sender)
            Me.udnSG.Minimum = wSGfrom(Index)
            Me.udnSG.Maximum = wSGto(Index)
            ' Changing Minimum, Maximum or Value may already raise ValueChanged, but not when the
            ' value ends up unchanged.
            Me.udnSG.Value = wSGfrom(Index)
            ' The explicit call refreshes the label even when the spinner already held
            ' wSGfrom(Index). As a result, the lookup can run twice.
            Call udnSG_Change(Me.udnSG, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Reloads the whole PDFS22 table on every spinner change. It finds the row whose SGNUMBER
    ''' equals the spinner value and shows its SGROUP in txtSGlabel, or clears the label when no row
    ''' matches.
    ''' </summary>
    Private Sub udnSG_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles udnSG.ValueChanged

        Dim PDFS22_command As OleDbCommand = New OleDbCommand()
        PDFS22_command.Connection = pCn

        'Add the SELECT statement to the command object
        PDFS22_command.Connection = pCn
        PDFS22_command.CommandText = "SELECT * FROM PDFS22"

        Dim PDFS22_adapter As OleDbDataAdapter = New OleDbDataAdapter()
        PDFS22_adapter.SelectCommand = PDFS22_command

        Dim PDFS22_row As DataRow
        Dim PChld_ds As DataSet = New DataSet
        PDFS22_adapter.Fill(PChld_ds, "WIN")

        Dim PDFS22_ds As New DataTable()
        PDFS22_ds = PChld_ds.Tables("WIN")

        'Create a DataTable to view one record from ambiguous table 
        Dim dtPDFS22 As DataTable = PDFS22_ds
        ' Rows.Find works only on a table with a primary key. Setting the key throws if SGNUMBER
        ' holds duplicate or null values.
        dtPDFS22.PrimaryKey = New DataColumn() {PDFS22_ds.Columns("SGNUMBER")}

        ' The spinner Value is a Decimal, so it is converted to a whole number before it is used
        ' as the key to match.
        Dim findS22 As Integer = Convert.ToInt32(Me.udnSG.Value)
        'Look for the matching record
        PDFS22_row = PDFS22_ds.Rows.Find(findS22)
        If PDFS22_row Is Nothing Then
            Me.txtSGlabel.Text = ""
            GoTo Err3  'Result card not found.
        End If
        Me.txtSGlabel.Text = PDFS22_row("SGROUP")
        GoTo NormEXit
' Err3 falls straight through to NormEXit, so the not-found path and the found path share the same
' cleanup.
Err3:
NormEXit:
        'Release searchresult row
        PDFS22_row = Nothing
        PDFS22_adapter.Dispose()
        PDFS22_ds.Dispose()
        PChld_ds.Dispose()


    End Sub

    ''' <summary>
    ''' Shares SearchFormula with the Enter and Down-arrow handling in txtCFormula.
    ''' </summary>
    Private Sub cmdFormulaOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFormulaOK.Click
        Call SearchFormula()
    End Sub

    ''' <summary>
    ''' Setting Handled drops the character before it reaches the box. Under VB's default binary
    ''' comparison, the ranges block ! " # $ % &amp; ' + / : ; &lt; = &gt; ? @ ^ _ and anything
    ''' after z. Letters, digits, space, ( ) * , - . [ \ ] and ` still pass.
    ''' </summary>
    Private Sub txtCFormula_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCFormula.KeyPress

        Select Case e.KeyChar
            Case "!" To "'", "+", "/", ":" To "@", "^" To "_", Is > "z"
                'Mark the keypress as being handled.
                e.Handled = True
                'Otherwise let it pass thru!.
        End Select
    End Sub

    'Detect the Return key being pressed in the txtFormula textbox.
    Private Sub txtFormula_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCFormula.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Key code 40 is Down arrow and 13 is Enter, so either one runs the formula search.
        If KeyCode = 40 Or KeyCode = 13 Then
            Call SearchFormula()
        End If
    End Sub
    ''' <summary>
    ''' Runs every saved query, 1 to gQno, as one batch.
    ''' </summary>
    Private Sub cmdSrchOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSrchOK.Click
        Dim Ans As MsgBoxResult
        Dim myFormIdx As Short
        If gQno = 0 Then Exit Sub
        On Error GoTo ErrHandler
        ' subOptPbar sets Ans. A No answer stops before the grid is closed or any form changes.
        Call Me.subOptPbar(1, gQno, Ans)
        If Ans = MsgBoxResult.No Then Exit Sub
        Call sub_SetDTBLToDGrid_Close()
        ' A nonzero result closes the open frmResult so that it is shown fresh below.
        myFormIdx = AnyFormsLeft("Results:", 8)
        If myFormIdx <> 0 Then
            frmResult.Close()
        End If
        ' When pbNoData is below 1, this form stays up. Otherwise the menu closes and the results
        ' form opens.
        If pbNoData < 1 Then
            Me.Show()
        Else
            frmMenu.Close()
            frmResult.Show()
        End If
        Exit Sub
' Any error resets the cursor, zeroes wSubCnt and calls Sub_Clear before the message is shown, so
' a failed run leaves no partial state in place.
ErrHandler:
        Cursor.Current = Cursors.Default
        wSubCnt = 0
        Call Sub_Clear()
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
    End Sub

    ''' <summary>
    ''' Runs only the double-clicked query. List index Idx maps to gQList entry Idx + 1, so the
    ''' third line (Idx 2) runs entry 3 alone.
    ''' </summary>
    Private Sub lstSrch_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSrch.DoubleClick
        Dim Idx As Short
        Dim Ans As MsgBoxResult
        Dim myFormIdx As Short
        Idx = lstSrch.SelectedIndex
        If Idx = -1 Then Exit Sub
        On Error GoTo ErrHandler
        Call Me.subOptPbar(Idx + 1, Idx + 1, Ans)
        If Ans = MsgBoxResult.No Then Exit Sub
        Call sub_SetDTBLToDGrid_Close()
        myFormIdx = AnyFormsLeft("Results:", 8)
        If myFormIdx <> 0 Then
            frmResult.Close()
        End If
        If pbNoData < 1 Then
            Me.Show()
        Else
            frmMenu.Close()
            frmResult.Show()
        End If
        Exit Sub
ErrHandler:
        Cursor.Current = Cursors.Default
        wSubCnt = 0
        Call Sub_Clear()
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
    End Sub

    Private Sub lstSrch_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstSrch.MouseDown

        Dim p As Point
        p = MousePosition

        If lstSrch.Items.Count < 2 Then
            'Do NOTHING
        ElseIf lstSrch.SelectedIndex = -1 Then
            'Do NOTHING
            Exit Sub
        ElseIf lstSrch.SelectedIndex = lstSrch.Items.Count - 1 Then
            'Do Nothing
        End If

    End Sub

    ''' <summary>
    ''' Hides rather than closes the form, so gQList and the list lines survive until the form is
    ''' shown again.
    ''' </summary>
    Private Sub cmdSrchCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSrchCancel.Click
        Call sub_SetDTBLToDGrid_Close()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Removes list line Idx and its gQList entry Idx + 1, moving the later entries down by one.
    ''' </summary>
    Private Sub cmdSrchDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSrchDel.Click
        'kill a search
        Dim I, Idx As Short
        Dim z, zz As String
        Idx = lstSrch.SelectedIndex
        If Idx = -1 Then Exit Sub

        'Remove this index from the List.
        lstSrch.Items.RemoveAt(Idx)
        'Get rid of the selected item.
        'compress the remaning QS array.
        For I = Idx + 1 To gQno
            ' Stops before reading past the last entry. With gQno 3 and Idx 0, entry 2 is copied
            ' to 1 and entry 3 to 2, then the loop exits at I = 3.
            If I = gQno Then Exit For
            gQList(I).QBol = gQList(I + 1).QBol
            gQList(I).QHit = gQList(I + 1).QHit
            gQList(I).QCod = gQList(I + 1).QCod
            gQList(I).QStr = gQList(I + 1).QStr
            gQList(I).QSql = gQList(I + 1).QSql
            gQList(I).QTbl = gQList(I + 1).QTbl
        Next I
        'Reduce the query file by 1
        gQno = gQno - 1
        'We may have to reduce the size of the query file here!
        If gQno <> 0 Then
            ' When the count reaches zero, the array keeps its old size instead of being resized.
            ReDim Preserve gQList(gQno)
        End If

        If Idx <> 0 And Idx = gQno Then
            'we deleted the tail end of the list.
            'Idx will point to the removed item.
            lstSrch.Items.RemoveAt(gQno - 1)
            'redisplay it
            gQList(gQno).QBol = CStr("")
            ' Line format: the code in brackets, then QStr padded to myQStrMax, then the hit count
            ' right-aligned in 6 characters. QStr must not be longer than myQStrMax, or Space gets
            ' a negative count.
            z = "(" + New String(gQList(gQno).QCod) + ") "
            zz = z + New String(gQList(gQno).QStr)
            zz = zz + Space(myQStrMax - Len(New String(gQList(gQno).QStr)))
            zz = zz + CStr(gQList(gQno).QHit).PadLeft(6)
            lstSrch.Items.Add(zz)
        End If
    End Sub

    ''' <summary>
    ''' The grid is closed even when there is nothing to clear. The Yes/No prompt defaults to No, so
    ''' pressing Enter keeps the queries.
    ''' </summary>
    Private Sub cmdSrchDelAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSrchDelAll.Click
        Dim z As String
        Dim vbRslt As MsgBoxResult
        Dim Ans As MsgBoxStyle
        Ans = MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2
        z = "Clear all search criteria."
        Call sub_SetDTBLToDGrid_Close()
        If gQno = 0 Then Exit Sub
        vbRslt = MsgBox(z, Ans, Me.Text)
        If vbRslt = vbYes Then
            wSubCnt = 0
            ReDim wSubIdx(wSubCnt)
            ' Resets to the minimal array (elements 0 and 1) instead of an empty one.
            ReDim gQList(1)
            lstSrch.Items.Clear()
            gQno = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds a name search on the table and field chosen by myOptName. If no option is checked,
    ''' the table and field stay empty.
    ''' </summary>
    Private Sub SearchName()
        'function executes a search 
        Dim pcmd As OleDbCommand = New OleDbCommand()
        pcmd.Connection = pCn
        Dim lmysql, lmytable, lmysts2, lmystrName, lmystr19 As String
        Dim Idx19 As OleDbDataReader
        Dim count As Integer
        Dim lmyfield As String
        lmytable = ""
        lmysql = ""
        lmyfield = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If Me.myOptName(0).Checked Then
            lmytable = "PDFS03"
            lmyfield = "IC"
        ElseIf Me.myOptName(1).Checked Then
            lmytable = "PDFS09"
            lmyfield = "OC"
        ElseIf Me.myOptName(2).Checked Then
            lmytable = "PDFS04"
            lmyfield = "MN"
        ElseIf Me.myOptName(3).Checked Then
            lmytable = "PDFS10"
            lmyfield = "IF"
        End If
        lmystrName = Me.txtCName.Text
        ' A NameMake result of 0 gives an exact match; anything else uses LIKE with the text as it
        ' stands after the call.
        If NameMake(lmystrName, lmyfield) = 0 Then
            ' Doubling single quotes keeps a name such as O'Neil inside the SQL string literal.
            lmysts2 = lmytable & "." & lmyfield & "='" & Replace(lmystrName, "'", "''") & "'"
        Else
            lmysts2 = lmytable & "." & lmyfield & " LIKE '" & Replace(lmystrName, "'", "''") & "'"
        End If
        ' The inner query makes one group per matching RN, and the outer query counts the groups.
        ' Matching rows with RN values 5, 5 and 9 give test = 2.
        lmysql = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM " & lmytable & " WHERE " & lmysts2 & " GROUP BY RN)"
        pcmd.CommandText = lmysql
        Idx19 = pcmd.ExecuteReader
        ' An ungrouped COUNT always returns exactly one row, so whenever the query runs, the count
        ' is passed on even if it is zero.
        If Idx19.HasRows = True Then
            Idx19.Read()
            count = CType(Idx19("test"), Integer)
            lmystr19 = Me.txtCName.Text
            Call Me.fnkQuerySet(count, lmyfield, lmystr19, lmysts2, lmytable, "")
        End If
        Idx19.Close()
        ' Selects the last list line, or sets -1 when the list is empty.
        lstSrch.SelectedIndex = lstSrch.Items.Count - 1
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Range search. Options 0, 1 and 5 take positional values, and when myOptSpacings(1) is
    ''' checked they are converted with the selected wavelength. Options 0 and 1 compare to five
    ''' decimals, and the others compare as whole hundredths.
    ''' </summary>
    Private Sub SearchNumeric()
        'function executes a search 
        Dim pcmd As OleDbCommand = New OleDbCommand()
        pcmd.Connection = pCn
        Dim lmysql, lmytable, lmystr1, lmystr19 As String
        Dim Idx19 As OleDbDataReader
        Dim count As Integer
        Dim lmyfield As String
        Dim mylast As Integer
        Dim idx As Short
        Dim slngClc As Single
        Dim lmysngCnv As Single
        Dim val1, val2 As Single
        Dim lmystrTmp1, lmystrTmp3 As String
        lmystr1 = ""
        lmystr19 = ""
        lmysql = ""
        lmytable = ""
        lmyfield = ""
        lmystrTmp3 = ""
        lmystrTmp1 = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        mylast = 0
        lmystr1 = ""
        On Error GoTo ErrHandler
        Me.lblNumeric1.Text = ""
        If Me.myOptNumeric(0).Checked = True Or Me.myOptNumeric(1).Checked = True Or Me.myOptNumeric(5).Checked = True Then
            If Me.myOptSpacings(1).Checked Then
                Select Case Me.cmbSpacing.SelectedIndex
                    ' Each case is the wavelength of the list item at that index. A number typed in
                    ' cmbSpacing (no item chosen) is taken as typed.
                    Case 0
                        slngClc = 1.54056F
                    Case 1
                        slngClc = 1.54184F
                    Case 2
                        slngClc = 2.2897F
                    Case 3
                        slngClc = 1.93604F
                    Case 4
                        slngClc = 1.78897F
                    Case 5
                        slngClc = 0.7093F
                    Case 6
                        slngClc = 0.55941F
                    Case Else
                        slngClc = CSng(Val(Me.cmbSpacing.Text))
                End Select
                If Val(Me.txtNumericFrom.Text) > 0 Then
                    lmystr1 = CStr(Val(Me.txtNumericFrom.Text))
                    'do the cv function
                    Call CarddspCnv(lmystrTmp1, CSng(Val(Trim(Me.txtNumericFrom.Text))), slngClc)
                    lmysngCnv = CSng(Val(CStr(IIf(Trim(lmystrTmp1) = "", "0", Trim(lmystrTmp1)))))
                    'transfer the value
                    Me.txtNumericFrom.Text = CStr((Int((lmysngCnv + 0.000005) * 100000)) / 100000)
                End If
                If Val(Me.txtNumericTo.Text) > 0 Then
                    lmystr19 = CStr(Val(Me.txtNumericTo.Text))
                    'do the cv function
                    Call CarddspCnv(lmystrTmp1, CSng(Val(Trim(Me.txtNumericTo.Text))), slngClc)
                    val2 = CSng(Val(CStr(IIf(Trim(lmystrTmp1) = "", "0", Trim(lmystrTmp1)))))
                    'transfer the value
                    Me.txtNumericTo.Text = CStr((Int((val2 + 0.000005) * 100000)) / 100000)
                End If
            Else  '2-theta value update the from/at/to fields
                Me.txtNumericFrom.Text = CStr((Int((Val(Me.txtNumericFrom.Text) + 0.000005) * 100000)) / 100000)
                Me.txtNumericTo.Text = CStr((Int((Val(Me.txtNumericTo.Text) + 0.000005) * 100000)) / 100000)
            End If
            ' If one bound is missing or zero, it takes the other's value. After this, the bounds
            ' are either both zero or both nonzero, unless a tiny value rounds to zero later.
            If Val(Me.txtNumericFrom.Text) = 0 Then
                Me.txtNumericFrom.Text = Me.txtNumericTo.Text
                lmystr1 = lmystr19
            End If
            If Val(Me.txtNumericTo.Text) = 0 Then
                Me.txtNumericTo.Text = Me.txtNumericFrom.Text
                lmystr19 = lmystr1
            End If
            ' Reversed bounds are swapped, along with the typed values kept for the label. A From
            ' of 30 and a To of 20 become 20 to 30.
            If Val(Me.txtNumericFrom.Text) > Val(Me.txtNumericTo.Text) Then
                lmystrTmp3 = Me.txtNumericFrom.Text
                Me.txtNumericFrom.Text = Me.txtNumericTo.Text
                Me.txtNumericTo.Text = lmystrTmp3
                lmystrTmp3 = lmystr1
                lmystr1 = lmystr19
                lmystr19 = lmystrTmp3
            End If
            ' lmystr1 is non-empty only when a conversion ran. It then adds the values as typed
            ' before conversion to the description.
            If lmystr1 <> "" Then lmystr19 = "(" & "2theta:" & lmystr1 & "-" & lmystr19 & ")"
            ' The fields now hold converted values, so option 0 is selected and its caption shown.
            Me.myOptSpacings(0).Checked = True
            Me.lblNumeric1.Text = Me.myOptSpacings(0).Text
        End If
        Me.lblNumeric1.Refresh()
        'defines the file & field to operate on.
        If Me.myOptNumeric(0).Checked = True Or Me.myOptNumeric(1).Checked = True Then
            If Me.myOptNumeric(0).Checked Then
                lmytable = "PDFS07"
                lmyfield = "IS"
            ElseIf Me.myOptNumeric(1).Checked Then
                lmytable = "PDFS07"
                lmyfield = "FN"
            End If
            val1 = Int((Val(Me.txtNumericFrom.Text) + 0.000005) * 100000) / 100000
            val2 = Int((Val(Me.txtNumericTo.Text) + 0.000005) * 100000) / 100000
        Else
            If Me.myOptNumeric(2).Checked Then
                lmytable = "PDFS12"
                lmyfield = "RU"
            ElseIf Me.myOptNumeric(3).Checked Then
                lmytable = "PDFS17"
                lmyfield = "DN"
            ElseIf Me.myOptNumeric(4).Checked Then
                lmytable = "PDFS18"
                lmyfield = "RC"
            ElseIf Me.myOptNumeric(5).Checked Then
                lmytable = "PDFS19"
                lmyfield = "LL"
            End If
            ' These fields compare as whole hundredths: 1.234 becomes Int(1.239 * 100) = 123.
            val1 = CSng(Int((Val(Me.txtNumericFrom.Text) + 0.005) * 100))
            val2 = CSng(Int((Val(Me.txtNumericTo.Text) + 0.005) * 100))
        End If

        'builds the sql statement to execute for the query.
        If lmyfield = "IS" Then
            If val1 <> 0 And val2 <> 0 Then
                lmystr1 = "(PDFS07.[FN] BETWEEN " & val1 & " AND " & val2 & " ) AND (PDFS07.[IS] <= 3)"
                lmystr19 = Me.txtNumericFrom.Text & "-" & Me.txtNumericTo.Text & lmystr19
            ElseIf val1 <> 0 And val2 = 0 Then
                lmystr1 = "(PDFS07.[FN] = " & val1 & " ) AND (PDFS07.[IS] <= 3)"
                lmystr19 = Me.txtNumericFrom.Text
            ElseIf val1 = 0 And val2 <> 0 Then
                lmystr1 = "(PDFS07.[FN] = " & val2 & " ) AND (PDFS07.[IS] <= 3)"
                lmystr19 = Me.txtNumericTo.Text
            ElseIf val1 = 0 And val2 = 0 Then
                lmystr1 = "(PDFS07.[FN] = " & val2 & " ) AND (PDFS07.[IS] <= 3)"
                lmystr19 = Me.txtNumericTo.Text
            End If
            lmysql = "SELECT DISTINCT [RN] FROM PDFS07" & " WHERE " & lmystr1
        Else
            If val1 <> 0 And val2 <> 0 Then
                lmystr1 = lmytable & ".[" & lmyfield & "]" & " BETWEEN " & val1 & " AND " & val2
                lmystr19 = Me.txtNumericFrom.Text & "-" & Me.txtNumericTo.Text & lmystr19
            ElseIf val1 <> 0 And val2 = 0 Then
                lmystr1 = lmytable & ".[" & lmyfield & "]" & " = " & val1
                lmystr19 = Me.txtNumericFrom.Text
            ElseIf val1 = 0 And val2 <> 0 Then
                lmystr1 = lmytable & ".[" & lmyfield & "]" & " = " & val2
                lmystr19 = Me.txtNumericTo.Text
            ElseIf val1 = 0 And val2 = 0 Then
                lmystr1 = lmytable & ".[" & lmyfield & "]" & " = " & val2
                lmystr19 = Me.txtNumericTo.Text
            End If
            lmysql = "SELECT DISTINCT [RN] FROM " & lmytable & " WHERE " & lmystr1
        End If
        ' The total is counted first by wrapping the DISTINCT query. The reader below is used only
        ' to check for rows.
        pcmd.CommandText = "SELECT COUNT(*) FROM (" & lmysql & ")"
        count = CInt(pcmd.ExecuteScalar)
        pcmd.CommandText = lmysql
        Idx19 = pcmd.ExecuteReader
        ' mylast marks the reader as open, so the error handler closes it only when it exists.
        mylast = 1
        If Idx19.HasRows = False Then
            count = 0
            Call Me.fnkQuerySet(count, lmyfield, lmystr19, lmystr1, lmytable, "")
        Else
            Call Me.fnkQuerySet(count, lmyfield, lmystr19, lmystr1, lmytable, "")
        End If
        Idx19.Close()
        mylast = 0
        lstSrch.SelectedIndex = lstSrch.Items.Count - 1
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub
' Uses the selected tab's index to pick which myOptNumeric button's handler to rerun before the
' error is shown.
ErrHandler:
        System.Windows.Forms.Cursor.Current = Cursors.Default
        If mylast = 1 Then
            Idx19.Close()
        End If
        'determine what was the index being performed @ the time.
        idx = tabSearch.SelectedIndex
        'carryout what error management to perform 
        Call Me.OptNumeric_CheckedChanged(Me.myOptNumeric(idx), New System.EventArgs())
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Me.Text & "  Error")
    End Sub

    ''' <summary>
    ''' Builds a comment search on one of three tables, chosen by myOptComment. Exactly one option
    ''' must be checked, or lmysql stays empty and ExecuteReader throws.
    ''' </summary>
    Private Sub SearchComment()
        Dim lmysql, lmytable, lmysts2, lmysts3, lmystr12, lmystr19 As String
        Dim idx As Short
        Dim count As Integer
        Dim lmyfield As String
        Dim nVal As Double
        Dim Idx19 As OleDbDataReader
        Dim pcmd As OleDbCommand = New OleDbCommand()
        pcmd.Connection = pCn
        lmysql = ""
        lmyfield = ""
        lmystr12 = ""
        lmysts3 = ""
        lmysts2 = ""
        lmystr19 = ""
        lmytable = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        'set the tabletype & field, for search on AS_ENTERED data
        If Me.myOptComment(0).Checked Then
            lmyfield = "CL"
            lmytable = "PDFS16"
            ' If nothing is typed or selected, the first combo item is used, so the combo must not
            ' be empty.
            If Me.cmbComment.SelectedIndex = -1 Then
                If Trim(Me.cmbComment.Text) = "" Then
                    lmysts2 = Me.cmbComment.Items.Item(0).ToString()
                Else
                    lmysts2 = Trim(Me.cmbComment.Text)
                End If
            Else
                lmysts2 = Me.cmbComment.Items.Item(Me.cmbComment.SelectedIndex).ToString()
            End If
            ' Without a leading or trailing * or %, the text is matched anywhere in CL, in upper
            ' case.
            If Strings.Left(lmysts2, 1) <> "*" And Strings.Left(lmysts2, 1) <> "%" And Strings.Right(lmysts2, 1) <> "*" And Strings.Right(lmysts2, 1) <> "%" Then
                lmysts3 = "PDFS16.CL LIKE '%" & Replace(UCase(lmysts2), "'", "''") & "%'"
            Else
                lmystr19 = lmysts2
                ' Only the first and last characters are turned into %. "*iron" becomes "%IRON",
                ' and "ab*" becomes "AB%". A * in the middle stays as a literal character.
                If Strings.Left(lmystr19, 1) = "*" Or Strings.Left(lmystr19, 1) = "%" Then
                    lmystr19 = "%" & UCase(Mid(lmystr19, 2))
                End If
                If Strings.Right(lmystr19, 1) = "*" Or Strings.Right(lmystr19, 1) = "%" Then
                    lmystr19 = UCase(Strings.Left(lmystr19, Len(lmystr19) - 1)) & "%"
                End If
                lmysts3 = "PDFS16.CL LIKE '" & Replace(UCase(lmystr19), "'", "''") & "'"
            End If
            lmysql = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS16 WHERE " & lmysts3 & " GROUP BY RN)"
        ElseIf Me.myOptComment(1).Checked Then
            lmyfield = "CN"
            lmytable = "PDFS08"
            lmysts2 = Me.txtComment.Text
            ' Hyphens are removed before Val, so "12-345" searches for 12345. Val stops at the
            ' first non-numeric character, and empty text gives 0.
            For idx = 1 To Len(lmysts2)
                If Mid(lmysts2, idx, 1) <> "-" Then
                    lmystr12 = lmystr12 & Mid(lmysts2, idx, 1)
                End If
            Next idx
            nVal = Val(lmystr12)
            lmysts3 = "PDFS08.CN = " & nVal
            lmysql = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS08 WHERE " & lmysts3 & " GROUP BY RN)"
        ElseIf Me.myOptComment(2).Checked Then
            lmyfield = "MC"
            lmytable = "PDFS11"
            lmysts2 = Me.txtComment.Text
            ' Unlike option 0, plain text here needs an exact upper-case match instead of a
            ' substring match.
            If Strings.Left(lmysts2, 1) <> "*" And Strings.Left(lmysts2, 1) <> "%" And Strings.Right(lmysts2, 1) <> "*" And Strings.Right(lmysts2, 1) <> "%" Then
                lmysts3 = "PDFS11.MC = '" & Replace(UCase(lmysts2), "'", "''") & "'"
            Else
                lmystr19 = lmysts2
                If Strings.Left(lmystr19, 1) = "*" Or Strings.Left(lmystr19, 1) = "%" Then
                    lmystr19 = "%" & UCase(Mid(lmystr19, 2))
                End If
                If Strings.Right(lmystr19, 1) = "*" Or Strings.Right(lmystr19, 1) = "%" Then
                    lmystr19 = UCase(Strings.Left(lmystr19, Len(lmystr19) - 1)) & "%"
                End If
                lmysts3 = "PDFS11.MC LIKE '" & Replace(UCase(lmystr19), "'", "''") & "'"
            End If
            lmysql = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS11 WHERE " & lmysts3 & " GROUP BY RN)"
        End If
        pcmd.CommandText = lmysql
        Idx19 = pcmd.ExecuteReader
        If Idx19.HasRows = True Then
            Idx19.Read()
            count = CType(Idx19("test"), Integer)
            ' lmysts2 is the text as entered, hyphens included, and is passed on as the
            ' description.
            Call Me.fnkQuerySet(count, lmyfield, lmysts2, lmysts3, lmytable, "")
        End If
        Idx19.Close()
        lstSrch.SelectedIndex = lstSrch.Items.Count - 1
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
End Class
