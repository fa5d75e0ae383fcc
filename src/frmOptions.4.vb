' Handles the search-builder controls of frmOptions. Typed text filters a formula grid, and option
' buttons reconfigure labels, limits and which input box is enabled. Key handlers move focus
' between fields or start a search, and OK buttons call SearchName, SearchElement, SearchNumeric,
' SearchRef, SearchComment and SearchSGroup. Subfile and crystal searches instead run a
' distinct-record count over the shared OleDb connection pCn and pass the result to fnkQuerySet.
' Subfile choices from the checkboxes and the checked list build up in the shared 1-based array
' wSubIdx with count wSubCnt; cmdSubOK_Click uses them and then empties both.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmOptions
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Reruns the formula filter on each text change, so the grid follows every keystroke rather
    ''' than waiting for a button.
    ''' </summary>
    Private Sub txtCFormula_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        sub_DataGridViewFilter_CFormula()
    End Sub

    ''' <summary>
    ''' Keeps rows whose myVAL column sorts at or after the typed text, joined to any base filter
    ''' held in myFilter. It then shows the grid only when something matches and sets lblCNTF to the
    ''' BindingSource Count, which after filtering is the number of rows passing the filter.
    ''' </summary>
    Private Sub sub_DataGridViewFilter_CFormula()
        Dim varaa As String
        Dim varbb As String
        Dim bs As BindingSource
        Dim sqlFilter As String
        Dim sqlFilter_max As String
        Dim varVal As String

        varaa = ""
        sqlFilter = ""
        varVal = ""

        varbb = ""


        ' From here any runtime error, including a filter expression the BindingSource rejects,
        ' jumps to L0 and the update stops wherever it was.
        On Error GoTo L0

        With dgvCFormula

            ' The grid is loaded on first use, so the BindingSource below is always the one the
            ' grid shows.
            If IsNothing(.DataSource) Then sub_SetDTBLToDGrid_CFormula()

            ' Mono needs the filter set on the grid's own BindingSource: a wrapping one drops it.
            bs = .DataSource

            '-----------------------------------------------
            '  Filter処理
            '-----------------------------------------------
            ' 検索文字列の最少文字数：１



            If txtCFormula.Text = "" Then
                ' With an empty box the extra condition stays empty, so the filter falls back to
                ' myFilter alone and the grid is hidden.
                varaa = ""
                .Visible = False
            Else
                varVal = txtCFormula.Text

                ' The comparison is lexical ordering, not a prefix match: with "Fe" typed, values
                ' such as "Fe2O3" and "Ga" pass while "Al" is dropped, because "Al" sorts before
                ' "Fe".
                sqlFilter = " ( " & myVAL & " >= '" & varVal & "' ) "

                ' AND is added only when a base filter exists, so the expression never starts with
                ' AND. For example, myFilter "X" with "Fe" typed gives "X AND ( <myVAL> >= 'Fe'
                ' )".
                If Not myFilter = "" Then
                    sqlFilter = " AND " & sqlFilter
                End If

            End If


            ' Assigning Filter re-evaluates the rows at once; when both parts are empty the filter
            ' is cleared and every row shows.
            bs.Filter = myFilter & sqlFilter

            '--------------------------------------------------------------------------------------------------
            'グリッド（dgvCFormula)の表示調整
            '--------------------------------------------------------------------------------------------------

            If .RowCount < 1 Or txtCFormula.Text = "" Then
                .Visible = False
            Else
                ' Shown only when there is at least one matching row and the box is not empty.
                .Visible = True
            End If


            '------------------------------------------------------------------------------------------------------------

            .Columns(0).Visible = False
            ' Column 0 stays hidden, and both widths follow the text box, so the one visible
            ' column is exactly as wide as txtCFormula.
            .Columns(0).Width = txtCFormula.Width

            .Columns(1).Visible = True
            .Columns(1).Width = txtCFormula.Width


            '-------------------------------------------------------
            '件数ラベル
            '-------------------------------------------------------

            lblCNTF.Text = .DataSource.Count

        End With
        Exit Sub

L0:
        ' The error path only restores the default cursor and returns without any message, leaving
        ' the grid and the count label as they were last set.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies the double-clicked cell into txtCFormula and then calls sub_SetDTBLToDGrid_Close.
    ''' </summary>
    Private Sub dgvCFormula_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCFormula.CellDoubleClick



        ' An empty cell ends the handler before anything is copied or closed.
        If dgvCFormula.CurrentCell.Value = Nothing Then Exit Sub

        ' Values shorter than myQStrMax are copied whole. Longer ones are cut to their first 40
        ' characters with "*" appended, so a 55-character formula becomes 41 characters.
        If Len(dgvCFormula.CurrentCell.Value) < myQStrMax Then
            txtCFormula.Text = dgvCFormula.CurrentCell.Value
        Else
            txtCFormula.Text = Mid(dgvCFormula.CurrentCell.Value, 1, 40) & "*"
        End If

        ' Reached only after a value was copied; the early exit above skips it.
        sub_SetDTBLToDGrid_Close()

    End Sub

    ''' <summary>
    ''' Adds one search per chosen subfile. wSubIdx is 1-based from 1 to wSubCnt, and slot 0 is
    ''' never read. Each index maps to the code in wSFCode, and that code is what the query filters
    ''' on.
    ''' </summary>
    Private Sub cmdSubOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubOK.Click

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim pCommand As New OleDb.OleDbCommand
        Dim Prs As OleDb.OleDbDataReader
        Dim wSFCode As String
        Dim unUse2 As String
        Dim varQStr As String

        ' pCommand is reused for every chosen subfile in the loop. pCn must already be open, or
        ' ExecuteReader fails.
        pCommand.Connection = pCn

        wSFCode = ""
        unUse2 = ""
        varQStr = ""
        ' Each stored index becomes a code through the Select Case below. Index 0 gives "ALL",
        ' which takes a separate path, and 1 to 64 each give one SF code.
        For i = 1 To wSubCnt
            Select Case wSubIdx(i)
                Case 0
                    wSFCode = "ALL"
                    unUse2 = "ALL"
                Case 1
                    wSFCode = "ICD"
                    unUse2 = "ICDD"
                Case 2
                    wSFCode = "FIZ"
                    unUse2 = "ICSD"
                Case 3
                    wSFCode = "NST"
                    unUse2 = "NIST"
                Case 4
                    wSFCode = "CRD"
                    unUse2 = "Crystal Data"
                Case 5
                    wSFCode = "LPF"
                    unUse2 = "MPDS"
                Case 6 'subindex
                    wSFCode = "I"
                    unUse2 = "Inorganic"
                Case 7 'subindex
                    wSFCode = "O"
                    unUse2 = "Organic"
                Case 8 'subindex
                    wSFCode = "D"
                    unUse2 = "Deleted"
                Case 9 'subindex
                    wSFCode = "M"
                    unUse2 = "Mineral"
                Case 10 'subindex
                    wSFCode = "A"
                    unUse2 = "Metal/Alloy"
                Case 11 'subindex
                    wSFCode = "EXC"
                    unUse2 = "Excipients and Related Materials"
                Case 12 'subindex
                    wSFCode = "BAT"
                    unUse2 = "Battery subfile"
                Case 13 'subindex
                    wSFCode = "CSD"
                    unUse2 = "CSD"
                Case 14 'subindex
                    wSFCode = "CEM"
                    unUse2 = "Cement and Hydration Product"
                Case 15 'subindex
                    wSFCode = "CER"
                    unUse2 = "Ceramic(all)"
                Case 16 'subindex
                    wSFCode = "CHL"
                    unUse2 = "Intercalate"
                Case 17 'subindex
                    wSFCode = "COR"
                    unUse2 = "Corrosion"
                Case 18 'subindex
                    wSFCode = "CP"
                    unUse2 = "Common Phase"
                Case 19 'subindex
                    wSFCode = "EDU"
                    unUse2 = "Educational pattern"
                Case 20 'subindex
                    wSFCode = "EXP"
                    unUse2 = "Explosive"
                Case 21 'subindex
                    wSFCode = "FOR"
                    unUse2 = "Forensic"
                Case 22 'subindex
                    wSFCode = "ION"
                    unUse2 = "Ionic Conductor"
                Case 23 'subindex
                    wSFCode = "NBS"
                    unUse2 = "NBS pattern"
                Case 24 'subindex
                    wSFCode = "PHR"
                    unUse2 = "Pharmaceutical and Related Materials"
                Case 25 'subindex
                    wSFCode = "PIG"
                    unUse2 = "Pigment/Dye"
                Case 26 'subindex
                    wSFCode = "POL"
                    unUse2 = "Polymer"
                Case 27 'subindex
                    wSFCode = "SCM"
                    unUse2 = "Superconducting Material"
                Case 28 'subindex
                    wSFCode = "MMM"
                    unUse2 = "Microporous and Mesoporous Materials"
                Case 29 'subindex
                    wSFCode = "GMR"
                    unUse2 = "Giant Magneto Resistance"
                Case 30 'subindex
                    wSFCode = "MRK"
                    unUse2 = "Compound Present in Merk index"
                Case 31 'subindex
                    wSFCode = "ALK"
                    unUse2 = "Alkaloids"
                Case 32 'subindex
                    wSFCode = "APC"
                    unUse2 = "Amino Acids, Peptides & Complexes"
                Case 33 'subindex
                    wSFCode = "CAR"
                    unUse2 = "Carbohydrate"
                Case 34 'subindex
                    wSFCode = "NUC"
                    unUse2 = "Nucleosides & Nucleotides"
                Case 35 'subindex
                    wSFCode = "PCC"
                    unUse2 = "Porphyrins"
                Case 36 'subindex
                    wSFCode = "STE"
                    unUse2 = "Steroids"
                Case 37 'subindex
                    wSFCode = "TER"
                    unUse2 = "Terpenes"
                Case 38 'subindex
                    wSFCode = "TEM"
                    unUse2 = "Thermoelectric Material"
                Case 39 'subindex
                    wSFCode = "MOD"
                    unUse2 = "Modulated Structure"
                Case 40 'subindex
                    wSFCode = "HSM"
                    unUse2 = "Hydrogen Storage Materials"
                Case 41 'subindex
                    wSFCode = "RXA"
                    unUse2 = "Material with Bioactivity"
                Case 42 'subindex
                    wSFCode = "BIO"
                    unUse2 = "Bioceramic Material"
                Case 43 'subindex
                    wSFCode = "FER"
                    unUse2 = "Ferroelectric Material"
                Case 44 'subindex
                    wSFCode = "MIC"
                    unUse2 = "Microwave Material"
                Case 45 'subindex
                    wSFCode = "PRV"
                    unUse2 = "Perovskite"
                Case 46 'subindex
                    wSFCode = "SEM"
                    unUse2 = "Semiconductor"
                Case 47 'subindex
                    wSFCode = "SCC"
                    unUse2 = "Conventional Superconductor"
                Case 48 'subindex
                    wSFCode = "SCR"
                    unUse2 = "Superconductor Related Material"
                Case 49 'subindex
                    wSFCode = "SCP"
                    unUse2 = "Superconductor Reaction Material"
                Case 50 'subindex
                    wSFCode = "SCT"
                    unUse2 = "High Tc Superconductor"
                Case 51 'subindex
                    wSFCode = "MIN"
                    unUse2 = "Mineral(natural)"
                Case 52 'subindex
                    wSFCode = "GEM"
                    unUse2 = "Gem(Mineral Related)"
                Case 53 'subindex
                    wSFCode = "NAT"
                    unUse2 = "Natural(Mineral Related)"
                Case 54 'subindex
                    wSFCode = "SYN"
                    unUse2 = "Synthetic(Mineral Related)"
                Case 55 'subindex
                    wSFCode = "CLA"
                    unUse2 = "Clathrates"
                Case 56 'subindex
                    wSFCode = "MOF"
                    unUse2 = "Metal-Organic Framework"
                Case 57 'subindex
                    wSFCode = "ZEO"
                    unUse2 = "Zeolite"
                Case 58 'subindex
                    wSFCode = "NAR"
                    unUse2 = "Narcotic"
                Case 59 'subindex
                    wSFCode = "PSY"
                    unUse2 = "Psychotropic"
                Case 60 'subindex
                    wSFCode = "DEP"
                    unUse2 = "Depressant"
                Case 61 'subindex
                    wSFCode = "PES"
                    unUse2 = "Pesticide & Antimicrobial"
                Case 62 'subindex
                    wSFCode = "STM"
                    unUse2 = "Stimulant"
                Case 63 'subindex
                    wSFCode = "CLY"
                    unUse2 = "Clay"
                Case 64 'subindex
                    wSFCode = "ORM"
                    unUse2 = "Metal-Organic Phase"

            End Select

            ' The all-subfiles choice skips the count query: it passes pMaxRecord as the count and
            ' table PDFS01 with an empty condition.
            If wSubIdx(i) = 0 Then

                Call fnkQuerySet(pMaxRecord, "SF", wSFCode, "", "PDFS01", "")

            Else
                ' The inner query returns one row per RN that carries this SF code, and the outer
                ' query counts those rows, so test is the number of distinct RN values. For
                ' example, rows (RN 5), (RN 5) and (RN 8) with the same code give test = 2.
                varQStr = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS02 WHERE SF=? GROUP BY RN)"
                pCommand.CommandText = varQStr
                pCommand.Parameters.Clear()
                ' OleDb parameters are positional, so the name "@SF" only labels the value bound
                ' to the single ? placeholder.
                pCommand.Parameters.AddWithValue("@SF", wSFCode)
                Prs = pCommand.ExecuteReader

                ' COUNT always returns one row, so this branch runs even for a code with no
                ' records, and that subfile is still added with a count of 0.
                If Prs.HasRows Then
                    Prs.Read()
                    Call fnkQuerySet(Prs("test"), "SF", wSFCode, "PDFS02.SF='" & wSFCode & "'", "PDFS02", "")
                End If
                ' The reader must be closed before the next pass, because pCommand runs again on
                ' the same connection and cannot execute while a reader is still open on it.
                Prs.Close()

            End If

        Next i

        ' wSubCnt is reset before the checkboxes are cleared. If those unchecks raise
        ' CheckStateChanged into ChkSubFile_CheckStateChanged, its removal loop over 1 to wSubCnt
        ' then has nothing to scan.
        wSubCnt = 0

        ' Shrinks the array to the single unused slot 0, matching a count of zero.
        ReDim wSubIdx(wSubCnt)

        '---関連する配列のクリアー
        '  Preferenceコントロールのチェックボックス(全てクリア)
        '--------------------------------------------------------------------------------------------------------------------

        For j = 0 To myChkSubFile.Length - 1
            ' Clears every subfile checkbox so the controls agree with the now empty wSubIdx.
            myChkSubFile(j).CheckState = System.Windows.Forms.CheckState.Unchecked
        Next

        '  一覧リストのチェックボックス(全てクリア)
        '--------------------------------------------------------------------------------------------------------------------

        For k = 0 To lstSubFile.Items.Count - 1
            ' SetItemChecked does not raise MouseUp, so clearing the list here does not go through
            ' lstSubFile_MouseUp and leaves wSubIdx untouched.
            lstSubFile.SetItemChecked(k, False)
        Next

        ' Moves the selection in lstSrch to its last item.
        lstSrch.SelectedIndex = lstSrch.Items.Count - 1          ' 最後尾のアイテム


    End Sub

    ''' <summary>
    ''' Keeps wSubIdx in step with one subfile checkbox. The box's position in myChkSubFile is
    ''' stored directly as the index that cmdSubOK_Click maps to a code, so box 0 stands for "ALL".
    ''' Checking appends without looking for a duplicate, while unchecking removes only the first
    ''' matching entry.
    ''' </summary>
    Private Sub ChkSubFile_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim j As Short
        Dim k As Short
        Dim i As Short

        ' sender has to be one of the myChkSubFile boxes; for any other object IndexOf returns -1.
        i = Array.IndexOf(myChkSubFile, sender)

        If myChkSubFile(i).CheckState = System.Windows.Forms.CheckState.Checked Then
            wSubCnt = wSubCnt + 1
            ' ReDim Preserve grows the array by one and keeps the existing entries, and the new
            ' slot wSubCnt receives the box index.
            ReDim Preserve wSubIdx(wSubCnt)
            wSubIdx(wSubCnt) = i
        Else
            For j = 1 To wSubCnt
                If wSubIdx(j) = i Then
                    ' Closes the gap left by the removed entry. For example, with entries 3, 7, 12
                    ' in slots 1 to 3, unchecking box 7 shifts 12 into slot 2 and the count drops
                    ' to 2.
                    For k = j To wSubCnt - 1
                        wSubIdx(k) = wSubIdx(k + 1)
                    Next
                    wSubCnt = wSubCnt - 1
                    ' Dropping the last slot after the shift keeps the upper bound of wSubIdx
                    ' equal to wSubCnt.
                    ReDim Preserve wSubIdx(wSubCnt) 'transmit to global.
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Applies the checked list's state to the same wSubIdx array the checkboxes fill. List rows
    ''' are stored as their row index plus wLstIdx.
    ''' </summary>
    Private Sub lstSubFile_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSubFile.MouseUp

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim Ifound As Short

        ' A mouse-up with no selected row changes nothing.
        If lstSubFile.SelectedIndex = -1 Then Exit Sub

        ' The item's current checked state is taken as the user's choice: checked adds the row,
        ' unchecked removes it.
        If lstSubFile.GetItemChecked(lstSubFile.SelectedIndex) = True Then
            Ifound = 0
            For i = 1 To wSubCnt
                ' The comparison uses the same offset as the stored value. For example, with
                ' wLstIdx at 6, row 3 is stored as 9, which cmdSubOK_Click maps to code "M".
                If wSubIdx(i) = lstSubFile.SelectedIndex + wLstIdx Then
                    Ifound = 1
                    Exit For
                End If
            Next i

            ' Unlike the checkbox path, this path adds an index only if it is not already present,
            ' so clicking a checked row again adds nothing.
            If Ifound = 0 Then
                wSubCnt = wSubCnt + 1
                ReDim Preserve wSubIdx(wSubCnt)
                wSubIdx(wSubCnt) = lstSubFile.SelectedIndex + wLstIdx
            End If
        Else
            For i = 1 To wSubCnt
                If wSubIdx(i) = lstSubFile.SelectedIndex + wLstIdx Then
                    ' Same shift-and-shrink removal as in ChkSubFile_CheckStateChanged, which
                    ' keeps slots 1 to wSubCnt packed.
                    For j = i To wSubCnt - 1
                        wSubIdx(j) = wSubIdx(j + 1)
                    Next j

                    wSubCnt = wSubCnt - 1
                    ReDim Preserve wSubIdx(wSubCnt)
                    Exit For
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Both the button being cleared and the button being set raise CheckedChanged; only the one
    ''' becoming checked reloads the name grid.
    ''' </summary>
    Private Sub OptName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim i As Short

        If CBool(sender.Checked) Then

            i = Array.IndexOf(myOptName, sender)


            '       '-----------------------------------------------
            '       ' フィルター処理              23-6-2007
            '       '-----------------------------------------------

            sub_SetDTBLToDGrid_Cname()

            ' Clears the old search text and puts the cursor back in the name box after the grid
            ' is reloaded.
            txtCName.Text = ""

            txtCName.Focus()

        End If

    End Sub
    Private Sub cmdNameOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNameOK.Click

        Call SearchName()

    End Sub

    ''' <summary>
    ''' Rejects keys by ASCII code. It blocks ! to ), + through @ (which includes digits,
    ''' punctuation and @), [ to _, and anything above z. What gets through is control keys such as
    ''' Backspace, space, '*', letters and the backquote.
    ''' </summary>
    Private Sub txtCName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCName.KeyPress

        If (e.KeyChar >= Chr(33) And e.KeyChar <= Chr(41)) Or (e.KeyChar >= Chr(43) And e.KeyChar <= Chr(64)) Or _
            (e.KeyChar >= Chr(91) And e.KeyChar <= Chr(95)) Or (e.KeyChar > Chr(122)) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtCName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCName.KeyDown

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        ' Blank or whitespace-only text starts no search, whatever key is pressed.
        If Len(Trim(txtCName.Text)) = 0 Then Exit Sub

        ' Down arrow and Enter both submit the name search.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Call SearchName()
        End If

    End Sub

    Private Sub cmdElementsOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdElementsOK.Click

        Call SearchElement()

    End Sub

    ''' <summary>
    ''' Switches the element box between three input kinds. Each kind has its own example label and
    ''' MaxLength, and only kind 2 enables the picker button.
    ''' </summary>
    Private Sub OptElements_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim index As Short

        If CBool(sender.Checked) Then
            index = Array.IndexOf(myOptElements, sender)

            ' The text is cleared before MaxLength changes, so no old entry longer than the new
            ' limit is left behind.
            txtElements.Text = ""
            Select Case index
                Case 0
                    lblElements.Text = " ( ex.) C9"
                    txtElements.MaxLength = 5
                    cmdElementsDlg.Enabled = False
                Case 1
                    lblElements.Text = " ( ex.) 2"
                    txtElements.MaxLength = 2
                    cmdElementsDlg.Enabled = False
                Case 2
                    lblElements.Text = " ( ex.) Si"
                    txtElements.MaxLength = 2
                    cmdElementsDlg.Enabled = True

            End Select
            txtElements.Focus()
        End If

    End Sub

    Private Sub txtElements_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtElements.KeyDown

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        If Len(Trim(txtElements.Text)) = 0 Then Exit Sub

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Call SearchElement()
        End If

    End Sub

    ''' <summary>
    ''' Opens the element picker and runs SearchElement once for each comma-separated entry in
    ''' gElement.
    ''' </summary>
    Private Sub cmdElementsDlg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdElementsDlg.Click

        Dim NowIndex As Short
        Dim BreakIndex As Short

        ' Cleared before the dialog opens, so an empty value afterwards means nothing was picked
        ' and the handler ends.
        gElement = "" 'define module
        ' If none of the three search modes is checked, mySrchBool keeps its earlier value.
        If myOptSrchBool(0).Checked = True Then
            mySrchBool = 0
        ElseIf myOptSrchBool(1).Checked = True Then
            mySrchBool = 1
        ElseIf myOptSrchBool(2).Checked = True Then
            mySrchBool = 2
        End If

        ' ShowDialog blocks until frmElement closes, and only then is gElement read.
        frmElement.ShowDialog()

        If gElement = "" Then Exit Sub

        ' Splits gElement on commas. For "Si, O,Al" the first comma is at position 3, giving "Si".
        ' The next scan starts at 4 and finds a comma at 6, giving " O", which is trimmed to "O".
        ' The last scan from 7 finds no comma and takes "Al". That is three searches.
        NowIndex = 1
        Do
            BreakIndex = InStr(NowIndex, gElement, ",")

            If BreakIndex = 0 Then
                txtElements.Text = Trim(Mid(gElement, NowIndex))
                Call SearchElement()
                Exit Do
            Else
                txtElements.Text = Trim(Mid(gElement, NowIndex, BreakIndex - NowIndex))
                Call SearchElement()
                ' Moves past the one-character separator so the next InStr starts just after it.
                NowIndex = BreakIndex + Len(",")
            End If
        Loop

    End Sub

    Private Sub cmdNumericOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNumericOk.Click

        Call SearchNumeric()

    End Sub

    ''' <summary>
    ''' Down, Enter or Tab (key code 9) moves focus along the numeric fields, from here to
    ''' txtNumericFrom.
    ''' </summary>
    Private Sub cmbSpacing_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbSpacing.KeyUp

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Or KeyCode = 9 Then
            txtNumericFrom.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Passes each typed key to psubKeyLimit with index 0. The code reads KeyAscii back after the
    ''' call: any value replaces the typed character, and 0 makes the key count as handled, so it is
    ''' dropped.
    ''' </summary>
    Private Sub txtNumericFrom_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNumericFrom.KeyPress

        Dim KeyAscii As Short
        Dim index As Short
        KeyAscii = Asc(eventArgs.KeyChar)
        index = 0
        Call psubKeyLimit(KeyAscii, index)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtNumericTo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNumericTo.KeyPress

        Dim KeyAscii As Short
        Dim index As Short
        KeyAscii = Asc(eventArgs.KeyChar)
        index = 0
        Call psubKeyLimit(KeyAscii, index)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Continues the focus chain from txtNumericFrom to txtNumericTo on Down, Enter or Tab.
    ''' </summary>
    Private Sub txtNumericFrom_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNumericFrom.KeyDown

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Or KeyCode = 9 Then
            txtNumericTo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Ends the focus chain on the OK button, so a further Enter there presses it.
    ''' </summary>
    Private Sub txtNumericTo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtNumericTo.KeyDown

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Or KeyCode = 9 Then
            cmdNumericOk.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Acts only for the spacing option becoming checked. It copies that option's caption into
    ''' lblNumeric1.
    ''' </summary>
    Private Sub OptSpacings_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim index As Short

        If CBool(sender.Checked) Then

            index = Array.IndexOf(myOptSpacings, sender)

            ' The spacing combo is enabled only while option 1 is selected.
            cmbSpacing.Enabled = myOptSpacings(1).Checked

            lblNumeric1.Text = myOptSpacings(index).Text

            lblNumeric1.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Numeric options 0, 1 and 5 use the spacing controls; all others disable them. Any change
    ''' resets the example label and both range boxes and focuses txtNumericFrom.
    ''' </summary>
    Private Sub OptNumeric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim index As Short

        If CBool(sender.Checked) Then
            index = Array.IndexOf(myOptNumeric, sender)

            '-----------------------------------------------
            '   Spacingに関するオブジェクトの制御
            '-----------------------------------------------
            If (index = 0 Or index = 1 Or index = 5) Then

                ' Each Enabled value is set only when it differs, so the controls are not changed
                ' when they already have the wanted state.
                If myOptSpacings(0).Enabled = False Then
                    myOptSpacings(0).Enabled = True
                End If
                If myOptSpacings(1).Enabled = False Then
                    myOptSpacings(1).Enabled = True
                End If
                If lblNumeric0.Enabled = False Then
                    lblNumeric0.Enabled = True
                End If

                ' The label follows the spacing option already selected: option 1 gives "2theta"
                ' and enables the combo, and otherwise it shows "d-value" with the combo disabled.
                If myOptSpacings(1).Checked Then
                    lblNumeric1.Text = "2theta"
                    If cmbSpacing.Enabled = False Then cmbSpacing.Enabled = True
                Else
                    lblNumeric1.Text = "d-value"
                    cmbSpacing.Enabled = False
                End If

            Else

                If myOptSpacings(0).Enabled Then myOptSpacings(0).Enabled = False
                If myOptSpacings(1).Enabled Then myOptSpacings(1).Enabled = False
                If cmbSpacing.Enabled Then cmbSpacing.Enabled = False
                If lblNumeric0.Enabled Then lblNumeric0.Enabled = False

                ' With spacing not applicable the unit label is blanked.
                lblNumeric1.Text = ""

            End If
            lblNumeric1.Refresh()
            '---------------------------------------------------

            Select Case index
                ' Each index shows its own example text, and indexes 0 and 1 share the same one.
                Case 0 'subindex
                    lblNumericEx.Text = "(ex.47-1473) 2.35"
                Case 1 'subindex
                    lblNumericEx.Text = "(ex.47-1473) 2.35"
                Case 2 'subindex
                    lblNumericEx.Text = "(ex.47-1473) 3.33"
                Case 3 'subindex
                    lblNumericEx.Text = "(ex.47-1743) 2.71"
                Case 4 'subindex
                    lblNumericEx.Text = "(ex.02-0629) 122"
                Case 5 'subindex
                    lblNumericEx.Text = "(ex.47-1743) 2.84"
            End Select


            ' Both range boxes are cleared so an old range cannot carry into the newly selected
            ' field.
            txtNumericFrom.Text = ""
            txtNumericTo.Text = ""
            txtNumericFrom.Focus()

        End If

    End Sub
    Private Sub cmdRefOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefOK.Click

        Call SearchRef()

    End Sub

    ''' <summary>
    ''' Sets the reference box for the chosen mode. Modes 0 and 1 enable and focus it with an
    ''' example; mode 2 disables it and leaves focus where it was.
    ''' </summary>
    Private Sub OptRef_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim index As Short

        If CBool(sender.Checked) Then
            index = Array.IndexOf(myOptRef, sender)


            txtRef.Text = ""

            Select Case index
                Case 0 'subindex
                    lblRef.Text = "(ex.) Miller,J."
                    txtRef.Enabled = True

                    txtRef.Focus()
                Case 1 'subindex
                    lblRef.Text = "(ex.) ZEOLD387"
                    txtRef.Enabled = True

                    txtRef.Focus()
                ' Mode 2 disables the text box and does not move focus.
                Case 2
                    lblRef.Text = ""
                    txtRef.Enabled = False
            End Select
        End If

    End Sub

    Private Sub txtRef_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        ' Down arrow or Enter submits the reference search. Unlike the name and element boxes,
        ' this one has no check for empty text.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Call SearchRef()
        End If

    End Sub

    Private Sub cmdCommentOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCommentOK.Click

        Call SearchComment()

    End Sub
    ''' <summary>
    ''' Comment mode 0 takes its value from the combo. Modes 1 and 2 use the text box, and each
    ''' switch clears the text and focuses whichever control is active.
    ''' </summary>
    Private Sub OptComment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim index As Short

        If CBool(sender.Checked) Then
            index = Array.IndexOf(myOptComment, sender)

            txtComment.Text = ""

            Select Case index
                Case 0 'subindex
                    lblComment.Text = ""
                    cmbComment.Enabled = True
                    txtComment.Enabled = False

                    cmbComment.Focus()
                Case 1 'subindex
                    lblComment.Text = " (ex.) 50011 or 50-01-1" 'Non space

                    cmbComment.Enabled = False
                    txtComment.Enabled = True

                    txtComment.Focus()
                Case 2 'subindex
                    lblComment.Text = " (ex.) ADAAND"
                    cmbComment.Enabled = False
                    txtComment.Enabled = True

                    txtComment.Focus()
            End Select
        End If

    End Sub

    Private Sub txtComment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment.KeyDown

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        ' Down arrow or Enter in either the text box or the combo submits the same comment search.
        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Call SearchComment()
        End If

    End Sub

    Private Sub cmbComment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbComment.KeyDown

        Dim KeyCode As Short
        Dim Shift As Short
        KeyCode = eventArgs.KeyCode
        Shift = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Enter Then
            Call SearchComment()

        End If

    End Sub
    ''' <summary>
    ''' Builds one crystal search from whichever option is checked and counts distinct RN values in
    ''' PDFS20, using the same nested query as cmdSubOK_Click.
    ''' </summary>
    Private Sub cmdCrystalOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCrystalOK.Click
        Dim varSQL As String

        Dim pCommand1 As New OleDb.OleDbCommand
        Dim Prs1 As OleDb.OleDbDataReader
        Dim varQStr As String


        pCommand1.Connection = Module1.pCn

        Prs1 = Nothing
        varSQL = ""

        Dim varCS As String = ""
        Dim varI As Short = 0

        ' The ElseIf order decides which option wins: the first checked option in myOptCrystal0
        ' beats anything in myOptCrystal1. If nothing is checked, varI stays 0 and no query runs.
        If myOptCrystal0(0).Checked Then
            varCS = "A"

            varI = 1

        ElseIf myOptCrystal0(1).Checked Then
            varCS = "M"
            varI = 1

        ElseIf myOptCrystal0(2).Checked Then
            varCS = "O"
            varI = 1

        ElseIf myOptCrystal0(3).Checked Then
            varCS = "T"
            varI = 1

        ElseIf myOptCrystal0(4).Checked Then
            varCS = "H"
            varI = 1

        ElseIf myOptCrystal0(5).Checked Then
            varCS = "R"
            varI = 1

        ElseIf myOptCrystal0(6).Checked Then
            varCS = "C"
            varI = 1

        ElseIf myOptCrystal1(0).Checked Then
            varCS = "P"
            varI = 2

        ElseIf myOptCrystal1(1).Checked Then
            varCS = "C"
            varI = 2

        ElseIf myOptCrystal1(2).Checked Then
            varCS = "F"
            varI = 2

        ElseIf myOptCrystal1(3).Checked Then
            varCS = "I"
            varI = 2

        ElseIf myOptCrystal1(4).Checked Then
            varCS = "R"
            varI = 2

        End If

        ' varI decides the column: 1 filters CS, and 2 filters LC. The letters "C" and "R" occur
        ' in both groups, so the same letter searches a different column depending on which group
        ' it came from.
        If varI = 1 Then
            varSQL = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS20 WHERE CS=? GROUP BY RN)"
            pCommand1.CommandText = varSQL
            pCommand1.Parameters.Clear()
            pCommand1.Parameters.AddWithValue("@CS", varCS)
            Prs1 = pCommand1.ExecuteReader

            If Prs1.HasRows Then
                Prs1.Read()
                ' The CS value and a matching PDFS20 condition go to fnkQuerySet together with the
                ' distinct-RN count.
                Call fnkQuerySet(Prs1("test"), "CS", varCS, "PDFS20.CS='" & varCS & "'", "PDFS20", "")

            End If

        ElseIf varI = 2 Then

            ' Same distinct-RN count as above, this time over the LC column.
            varSQL = "SELECT COUNT (*) AS test FROM (SELECT COUNT (*) AS test FROM PDFS20 WHERE LC=? GROUP BY RN)"
            pCommand1.CommandText = varSQL
            pCommand1.Parameters.Clear()
            pCommand1.Parameters.AddWithValue("@LC", varCS)
            Prs1 = pCommand1.ExecuteReader

            If Prs1.HasRows Then
                Prs1.Read()
                Call fnkQuerySet(Prs1("test"), "LC", varCS, "PDFS20.LC='" & varCS & "'", "PDFS20", "")

            End If


        End If

        ' The reader exists only if a query ran, so it is closed only when it is not Nothing.
        If Not Prs1 Is Nothing Then Prs1.Close()

        ' Moves the selection in lstSrch to its last item, whether or not a query was added.
        lstSrch.SelectedIndex = lstSrch.Items.Count - 1          ' 最後尾のアイテム

    End Sub

    Private Sub cmdSGroupOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSGroupOK.Click

        Call SearchSGroup()

    End Sub

End Class
