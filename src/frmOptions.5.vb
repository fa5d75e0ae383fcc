' Builds search criteria from the option controls, counts the matching records over pCn, and
' records each successful search in the shared gQList history, which lstSrch shows one line per
' query. Each Search routine builds a WHERE fragment on one PDFS table and counts the distinct RN
' groups it matches. It then passes the count, code, display text, fragment and table to
' fnkQuerySet. fnkQuerySet records the search only when the count is nonzero, and it rewrites the
' previous line to carry the boolean operator that joins it to the new one. PopupMenu_Click
' changes that operator later and redraws every line, relying on list item i showing gQList entry
' i + 1.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column width that the query text is padded to in every lstSrch line, so that hit counts line
    ''' up; fnkQuerySet and PopupMenu_Click both use it.
    ''' </summary>
    Private Const myQStrMax As Integer = 41

    'Search Elements with radio buttons
    Private Sub SearchElement()

        Dim tbl, qc, t2, t3, t4, t0, stxt, wstr, fld, sqlstr As String
        Dim ix, ic As Short

        Dim pRs As OleDb.OleDbDataReader
        Dim pCmd As New OleDb.OleDbCommand
        pCmd.Connection = pCn

        tbl = ""
        t3 = ""
        qc = ""
        wstr = ""
        t2 = ""
        t4 = ""
        t0 = ""
        sqlstr = ""
        fld = ""

        ' The first option reads an element symbol with an optional number, gathering letters and
        ' digits separately, so "fe2" gives t2 "FE" and t4 "2".
        If myOptElements(0).Checked Then
            tbl = "PDFS05"
            qc = "OE"
            wstr = UCase(Trim(txtElements.Text))
            For ix = 1 To Len(wstr)
                t0 = Mid(wstr, ix, 1)

                ' For any other character the IIf yields DBNull.Value, which the & operator adds
                ' as nothing, so only letters reach t2 and only digits reach t4.
                t2 = t2 & IIf(t0 >= "A" And t0 <= "Z", t0, DBNull.Value)
                t4 = t4 & IIf(t0 >= "0" And t0 <= "9", t0, DBNull.Value)
            Next ix
            ' Zero letters or more than two cannot form a symbol, so the search is abandoned and
            ' the form is cleared before any query runs.
            If Len(t2) = 0 Or Len(t2) > 2 Then
                MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
                Sub_Clear()
                Exit Sub
            End If
            ' Two letters become upper then lower ("FE" gives "Fe"), and one letter is padded with
            ' a space ("O" gives "O "), so the symbol is always two characters.
            t0 = IIf(Len(t2) = 2, Strings.Left(t2, 1) & LCase(Strings.Right(t2, 1)), t2 & " ")
            ' A missing or zero number becomes "001", and any other number is zero-padded to three
            ' digits, so "fe2" ends as "Fe002" and "o" as "O 001".
            t0 = t0 & IIf(Val(t4) = 0, "001", String.Format("{0,3:000}", Val(t4)))

        ElseIf myOptElements(1).Checked Then
            tbl = "PDFS06"
            qc = "CE"
            wstr = UCase(Trim(txtElements.Text))
            ' The value must lie from 1 to 99; text without a leading number gives Val 0 and is
            ' rejected.
            If Val(wstr) < 1 Or Val(wstr) > 99 Then
                MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
                Sub_Clear()
                Exit Sub
            End If

            ' Values from 10 to 99 all become "^A", while 1 to 9 give "^" plus the digit, e.g. "5"
            ' gives "^5".
            t0 = IIf(Val(wstr) > 9, "^A", "^" & Val(wstr))

        ElseIf myOptElements(2).Checked Then
            tbl = "PDFS06"
            qc = "CE"
            wstr = Trim(txtElements.Text)
            ' The third option splits the text at its first space: the first word goes to fld, and
            ' the rest replaces the text box contents.
            ic = InStr(1, wstr, " ", CompareMethod.Binary)
            If ic > 0 Then
                fld = UCase(Trim(Mid(wstr, 1, ic - 1)))
                txtElements.Text = Trim(Mid(wstr, ic + 1))
                stxt = Trim(txtElements.Text)
                ' Named groups map to codes G1 to G8, so "AND Halogens" gives fld "AND" and wstr
                ' "G7"; any other remainder is used uppercased.
                Select Case stxt

                    Case "Alkali Metals"
                        wstr = "G1"
                    Case "Alkali Earth"
                        wstr = "G2"
                    Case "Transition"
                        wstr = "G3"
                    Case "Base Metals"
                        wstr = "G4"
                    Case "Metalloid"
                        wstr = "G5"
                    Case "Nonmetals"
                        wstr = "G6"
                    Case "Halogens"
                        wstr = "G7"
                    Case "Rare Gases"
                        wstr = "G8"
                    Case Else
                        wstr = UCase(Trim(txtElements.Text))
                End Select
            End If
            ' Without a space, wstr keeps the trimmed text as typed and fld stays empty, so the
            ' operator comes from the radio buttons.
            If Len(wstr) = 0 Or Len(wstr) > 2 Then
                MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
                Sub_Clear()
                Exit Sub
            End If

            ' The same two-character shaping as the first option applies, so "G7" stays "G7" and
            ' "X" becomes "X ".
            t0 = IIf(Len(wstr) = 2, Strings.Left(wstr, 1) & LCase(Strings.Right(wstr, 1)), wstr & " ")
        End If

        ' Single quotes are doubled to keep the value inside its SQL literal; this fragment is
        ' both counted here and stored as QSql.
        sqlstr = tbl & "." & qc & "='" & Replace(t0, "'", "''") & "'"
        ' The inner query groups matches by RN and the outer query counts the groups, so the hit
        ' count is the number of distinct RN values, not the number of rows.
        t3 = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM " & tbl & " WHERE " & sqlstr & " GROUP BY RN)"
        pCmd.CommandText = t3
        pRs = pCmd.ExecuteReader
        If pRs.HasRows Then
            pRs.Read()
            ' fld goes in as qb0, so a leading word such as "AND" becomes the operator that joins
            ' the previous query to this one, and the display text is what remains in the box.
            Call fnkQuerySet(pRs("test"), qc, txtElements.Text, sqlstr, tbl, fld)
        End If
        pRs.Close()

        ' Selects the newest line; with an empty list, Count - 1 is -1, which clears the
        ' selection.
        lstSrch.SelectedIndex = lstSrch.Items.Count - 1

    End Sub

    'Search References (Journal Code) with radio buttons
    Private Sub SearchRef()

        Dim chit As Integer
        Dim tbl, qc, t3, wstr, sqlstr As String
        Dim wstr1 As String

        Dim jv1, jv2 As Single

        Dim pRs As OleDb.OleDbDataReader
        Dim pCmd As New OleDb.OleDbCommand
        pCmd.Connection = pCn
        tbl = ""
        t3 = ""
        qc = ""
        sqlstr = ""
        wstr1 = ""

        wstr = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If myOptRef(0).Checked Then  'Reference

            qc = "PA"
            tbl = "PDFS13"
            ' The list shows the raw input, while the SQL uses the uppercased form.
            wstr1 = txtRef.Text

            ' With no * or % at either end, the value is matched exactly after uppercasing.
            If Strings.Left(wstr1, 1) <> "*" And Strings.Left(wstr1, 1) <> "%" And Strings.Right(wstr1, 1) <> "*" And Strings.Right(wstr1, 1) <> "%" Then
                sqlstr = "PDFS13.PA = '" & UCase(Replace(wstr1, "'", "''")) & "'"

            Else
                wstr = wstr1
                ' A * or % at either end becomes the SQL % wildcard for LIKE, e.g. "*acta" gives
                ' "%ACTA"; wildcards inside the text stay as typed.
                If Strings.Left(wstr, 1) = "*" Or Strings.Left(wstr, 1) = "%" Then
                    wstr = "%" & UCase(Mid(wstr, 2))
                End If

                If Strings.Right(wstr, 1) = "*" Or Strings.Right(wstr, 1) = "%" Then
                    wstr = UCase(Strings.Left(wstr, Len(wstr) - 1)) & "%"
                End If
                sqlstr = "PDFS13.PA LIKE '" & UCase(Replace(wstr, "'", "''")) & "'"
            End If

            t3 = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS13 WHERE " & sqlstr & " GROUP BY RN)"

        ElseIf myOptRef(1).Checked Then
            qc = "JC"
            tbl = "PDFS15"
            wstr1 = txtRef.Text

            If Strings.Left(wstr1, 1) <> "*" And Strings.Left(wstr1, 1) <> "%" And Strings.Right(wstr1, 1) <> "*" And Strings.Right(wstr1, 1) <> "%" Then
                sqlstr = "PDFS15.JC = '" & UCase(Replace(wstr1, "'", "''")) & "'"

            Else
                wstr = wstr1
                If Strings.Left(wstr, 1) = "*" Or Strings.Left(wstr, 1) = "%" Then
                    wstr = "%" & UCase(Mid(wstr, 2))
                End If

                If Strings.Right(wstr, 1) = "*" Or Strings.Right(wstr, 1) = "%" Then
                    wstr = UCase(Strings.Left(wstr, Len(wstr) - 1)) & "%"
                End If
                sqlstr = "PDFS15.JC LIKE '" & UCase(Replace(wstr, "'", "''")) & "'"
            End If

            t3 = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS15 WHERE " & sqlstr & " GROUP BY RN)"

        ElseIf myOptRef(2).Checked Then
            qc = "JY"
            tbl = "PDFS14"
            jv1 = Val(udnFrom.Value)
            jv2 = Val(udnTo.Value)
            ' The year range is shown as "from-to", e.g. "1990-1995".
            wstr1 = udnFrom.Value & "-" & udnTo.Value

            ' Equal bounds use "=", and otherwise BETWEEN, which includes both ends.
            If jv1 = jv2 Then
                sqlstr = "PDFS14.JY = " & jv1
            Else
                sqlstr = "PDFS14.JY BETWEEN " & jv1 & " AND " & jv2
            End If

            t3 = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS14 WHERE " & sqlstr & " GROUP BY RN)"

        End If
        pCmd.CommandText = t3
        pRs = pCmd.ExecuteReader
        If pRs.HasRows Then
            pRs.Read()
            ' Under Option Strict Off, the count field is converted to Integer implicitly.
            chit = pRs("test")
            Call fnkQuerySet(chit, qc, wstr1, sqlstr, tbl, "")
        End If
        pRs.Close()

        lstSrch.SelectedIndex = lstSrch.Items.Count - 1
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    'Search SG
    Private Sub SearchSGroup()

        Dim chit As Integer
        Dim tbl, qc, t3, sqlstr, wstr1 As String
        Dim jv1 As Integer

        Dim pRs As OleDb.OleDbDataReader
        Dim pCmd As New OleDb.OleDbCommand
        pCmd.Connection = pCn
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        qc = "SG"
        tbl = "PDFS21"

        ' The up-down value goes through Val into an Integer, so the SQL number needs no quoting.
        jv1 = Val(udnSG.Value)
        wstr1 = udnSG.Value
        sqlstr = "PDFS21.SG = " & jv1

        t3 = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS21 WHERE " & sqlstr & " GROUP BY RN)"
        pCmd.CommandText = t3
        pRs = pCmd.ExecuteReader
        If pRs.HasRows Then
            pRs.Read()
            chit = pRs("test")
            Call fnkQuerySet(chit, qc, wstr1, sqlstr, tbl, "")
        End If
        pRs.Close()

        lstSrch.SelectedIndex = lstSrch.Items.Count - 1
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    'Search Formula
    Private Sub SearchFormula()

        Dim chit As Integer
        Dim tbl, qc, t3, sqlstr, wstr1 As String

        Dim pRs As OleDb.OleDbDataReader
        Dim pCmd As New OleDb.OleDbCommand
        pCmd.Connection = pCn
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        qc = "FL"
        tbl = "PDFS23"

        wstr1 = txtCFormula.Text
        ' The formula text is wrapped in % on both sides for a substring match, and unlike the
        ' reference searches it is not uppercased.
        sqlstr = "PDFS23.FL LIKE '%" & Replace(wstr1, "'", "''") & "%'"

        t3 = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS23 WHERE " & sqlstr & " GROUP BY RN)"
        pCmd.CommandText = t3
        pRs = pCmd.ExecuteReader
        If pRs.HasRows Then
            pRs.Read()
            chit = pRs("test")
            Call fnkQuerySet(chit, qc, wstr1, sqlstr, tbl, "")
        End If
        pRs.Close()

        lstSrch.SelectedIndex = lstSrch.Items.Count - 1
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Normalises a name term in place through the ByRef wstr and returns how many ends carried a
    ''' wildcard (0, 1 or 2); qc selects the rule that applies.
    ''' </summary>
    Private Function NameMake(ByRef wstr As String, ByRef qc As String) As Short

        Dim iv1, iv2 As Short
        Dim t2 As String
        Dim ip1, ip2, itr, ix, ic As Short
        Dim arrNM(10) As String

        t2 = ""
        iv1 = 0
        iv2 = 0

        ' The end wildcards are removed before normalising, so they are neither sorted nor
        ' filtered, and they come back as % further down.
        If Strings.Left(wstr, 1) = "*" Or Strings.Left(wstr, 1) = "%" Then
            iv1 = 1
            wstr = Mid(wstr, 2)
        End If

        If Strings.Right(wstr, 1) = "*" Or Strings.Right(wstr, 1) = "%" Then
            iv2 = 1
            wstr = Strings.Left(wstr, Len(wstr) - 1)
        End If

        wstr = UCase(wstr)

        If qc = "IC" Then

            ic = 0
            ip2 = 1

            Do

                ' Words are split at each single space into arrNM, starting at index 1; two spaces
                ' in a row give an empty word, which sorts first and adds nothing.
                ip1 = InStr(ip2, wstr, " ", CompareMethod.Binary)
                If ip1 <> 0 Then
                    ic = ic + 1
                    arrNM(ic) = Mid(wstr, ip2, ip1 - ip2)
                    ip2 = ip1 + 1

                Else
                    ic = ic + 1
                    arrNM(ic) = Mid(wstr, ip2)
                    Exit Do

                End If

            Loop

            ' This exchange sort puts the words in ascending string order, so the order in which
            ' the user typed them does not change the result.
            For ix = 1 To ic
                For itr = ix To ic

                    If arrNM(ix) > arrNM(itr) Then

                        t2 = arrNM(ix)
                        arrNM(ix) = arrNM(itr)
                        arrNM(itr) = t2

                    End If
                Next itr
            Next ix

            t2 = ""
            wstr = ""
            For ix = 1 To ic

                ' HYDRATE is held back and appended last, and the words are joined with no
                ' separator, so "sodium chloride hydrate" gives "CHLORIDESODIUMHYDRATE".
                If arrNM(ix) = "HYDRATE" Then

                    t2 = arrNM(ix)

                Else
                    wstr = wstr & arrNM(ix)

                End If
            Next ix

            wstr = wstr & t2

        ElseIf qc = "MN" Then

            t2 = ""

            For ix = 1 To Len(wstr)
                If Mid(wstr, ix, 1) = " " Then

                Else
                    t2 = t2 & Mid(wstr, ix, 1)
                End If
            Next ix

            ' With spaces removed, the text is cut at the first ",SYN", then at ",HIGH", then at
            ' ",LOW", so "quartz, low" gives "QUARTZ".
            ip1 = InStr(1, t2, ",SYN", CompareMethod.Binary)
            If ip1 <> 0 Then
                t2 = Strings.Left(t2, ip1 - 1)
            End If

            ip1 = InStr(1, t2, ",HIGH", CompareMethod.Binary)
            If ip1 <> 0 Then
                t2 = Strings.Left(t2, ip1 - 1)
            End If

            ip1 = InStr(1, t2, ",LOW", CompareMethod.Binary)
            If ip1 <> 0 Then
                t2 = Strings.Left(t2, ip1 - 1)
            End If

            wstr = t2

        ElseIf qc = "OC" Then

            ' Only A to Z are kept, dropping digits, spaces and punctuation.
            For ix = 1 To Len(wstr)
                If Mid(wstr, ix, 1) >= "A" And Mid(wstr, ix, 1) <= "Z" Then
                    t2 = t2 & Mid(wstr, ix, 1)
                End If
            Next ix

            wstr = t2

        End If

        ' The flags are Shorts used as conditions, so any nonzero value counts as true.
        If iv1 Then
            wstr = "%" & wstr
        End If
        If iv2 Then
            wstr = wstr & "%"
        End If

        NameMake = iv1 + iv2

    End Function
    Private Sub fnkQuerySet(ByVal qh1 As Integer, ByRef qc1 As String, ByRef qs1 As String, ByRef qq1 As String, ByRef qt1 As String, ByVal qb0 As String)

        Dim qlst, qlst0 As String

        ' With zero hits nothing is recorded; the form is cleared unless the code is SF.
        If qh1 = 0 Then
            MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Me.Text)
            If Not qc1 = "SF" Then Call Sub_Clear()

        Else
            ' gQList is 1-based, with index 0 unused, and grows by one entry per search.
            gQno = gQno + 1
            ReDim Preserve gQList(gQno)
            gQList(gQno).QHit = qh1
            gQList(gQno).QCod = qc1
            gQList(gQno).QStr = qs1
            gQList(gQno).QSql = qq1
            gQList(gQno).QTbl = qt1

            ' E.g. code "OE", text "Fe" and 120 hits give "(OE) Fe", 39 spaces, then "   120";
            ' text longer than myQStrMax makes Space reject a negative count with an exception.
            qlst0 = "(" & qc1 & ") " & qs1 & Space(myQStrMax - Len(qs1)) & CStr(qh1).PadLeft(6)

            If gQno > 1 Then
                ' Index gQno - 2 is the previous query's line, the current last item, which is
                ' replaced by a copy carrying the operator.
                lstSrch.Items.RemoveAt(gQno - 2)
                qlst = "(" & gQList(gQno - 1).QCod & ") " & gQList(gQno - 1).QStr & Space(myQStrMax - Len(gQList(gQno - 1).QStr)) & CStr(gQList(gQno - 1).QHit).PadLeft(6)

                ' A blank qb0 means the radio buttons choose the operator, which is stored on
                ' entry gQno - 1 and joins that entry to the new one; if none is checked, no
                ' operator is shown and QBol is unchanged.
                If Trim(qb0) = "" Then
                    If myOptSrchBool(0).Checked Then
                        mySrchBool = 0
                        qlst = qlst & "   AND"
                        gQList(gQno - 1).QBol = "AND"
                    ElseIf myOptSrchBool(1).Checked Then
                        mySrchBool = 1
                        qlst = qlst & "   OR"
                        gQList(gQno - 1).QBol = "OR"
                    ElseIf myOptSrchBool(2).Checked Then
                        mySrchBool = 2
                        qlst = qlst & "   NOT"
                        gQList(gQno - 1).QBol = "NOT"
                    End If
                Else
                    qlst = qlst & "   " & Trim(qb0)
                    gQList(gQno - 1).QBol = Trim(qb0)
                End If
                lstSrch.Items.Add(qlst)
            End If

            ' The new line carries no operator until the next search arrives.
            lstSrch.Items.Add(qlst0)
        End If

    End Sub

    'Change the boolean
    Public Sub PopupMenu_Click(sender As Object, e As EventArgs) Handles ANDToolStripMenuItem1.Click, ORToolStripMenuItem1.Click, NOTToolStripMenuItem1.Click

        Dim ix As Short
        Dim wstr1 As String
        Dim wbtn As Boolean

        ' The menu needs at least two lines and a selected line that is not the last, because the
        ' last line has no following query to join.
        If lstSrch.Items.Count < 2 Then
            Exit Sub
        End If

        If lstSrch.SelectedIndex = -1 Then
            Exit Sub
        End If

        If lstSrch.SelectedIndex = lstSrch.Items.Count - 1 Then
            Exit Sub
        End If

        wbtn = True

        ' Because wbtn is True, each test passes only when sender is that menu item.
        If wbtn = (sender Is ANDToolStripMenuItem1) Then
            ' Adding 1 turns the zero-based list index into the 1-based gQList index.
            If gQList(lstSrch.SelectedIndex + 1).QBol = "AND" Then
                ' An unchanged operator exits without redrawing.
                Exit Sub
            Else
                gQList(lstSrch.SelectedIndex + 1).QBol = "AND"
            End If
        ElseIf wbtn = (sender Is ORToolStripMenuItem1) Then
            If gQList(lstSrch.SelectedIndex + 1).QBol = "OR" Then
                Exit Sub
            Else
                gQList(lstSrch.SelectedIndex + 1).QBol = "OR"
            End If
        ElseIf wbtn = (sender Is NOTToolStripMenuItem1) Then
            If gQList(lstSrch.SelectedIndex + 1).QBol = "NOT" Then
                Exit Sub
            Else
                gQList(lstSrch.SelectedIndex + 1).QBol = "NOT"
            End If
        End If

        ' The list is rebuilt from gQList, so every line shows its stored QBol, and the rebuild
        ' drops the selection.
        lstSrch.Items.Clear()

        For ix = 1 To gQno
            wstr1 = "(" & gQList(ix).QCod & ") " & gQList(ix).QStr & _
                    Space(myQStrMax - Len(gQList(ix).QStr)) & CStr(gQList(ix).QHit).PadLeft(6) & "   " & gQList(ix).QBol
            lstSrch.Items.Add(wstr1)
        Next ix

    End Sub

End Class
