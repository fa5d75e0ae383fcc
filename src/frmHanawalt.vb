Option Explicit On
Imports pu = System.Windows.Controls
Partial Friend Class frmHanawalt
    ''' <summary>
    ''' Hosts the WPF ribbon control wClsHnwt1 inside this Windows Forms window. Load creates it and
    ''' FormClosing disposes it.
    ''' </summary>
    Private wElementHostHnwt1 As System.Windows.Forms.Integration.ElementHost
    ''' <summary>
    ''' WPF user control that supplies the ribbon and its Close and Preferences buttons. Load wires
    ''' their Click events to this form's handlers.
    ''' </summary>
    Private wClsHnwt1 As New UserControlHnwt1          '----- 20131031
    '----
    Const wcRowCnt As Short = 5000
    Const wcColCnt As Short = 23
    Dim wRowPosOld As Integer
    Dim wRowPosNew As Integer
    ''' <summary>
    ''' PDF ID of the record shown in the report grid. Load sets it from column 2 of dgvResult and
    ''' so does a row click; sub_Report reads it for the tab title and the Tbl_Spacings query.
    ''' </summary>
    Dim wPIDNum As String
    ''' <summary>
    ''' One peak of the unknown pattern. wUDFr and wUDTo bound the d-spacing window derived from the
    ''' 2θ tolerance pHanTErr, and wUDel is the mean half-width of that window, which scales the
    ''' match scores.
    ''' </summary>
    Private Structure wUkData
        Dim wUDFr As Single         'd-Spacing from
        Dim wUDTo As Single         'd-Spacing to
        Dim wUDel As Single         'd-Spacing Delta (up to 0.02)
        Dim wUDsp As Single         'd-Spacing value 
        Dim wU2th As Single         '2 Theta
        Dim wUIts As Single         'Intensity value
        ''' <summary>
        ''' Position of the peak in the input list wUs before the intensity sort. sub_Report puts
        ''' each peak on row 2 + wDIdx, so the report keeps input order.
        ''' </summary>
        Dim wDIdx As Byte           '
    End Structure
    ''' <summary>
    ''' Indexed 0 To wUkNum inclusive, so it holds wUkNum + 1 peaks.
    ''' </summary>
    Private wUkDat() As wUkData
    Private wUkNum As Short
    ''' <summary>
    ''' Mouse position in grid content coordinates, that is the client position plus the scroll
    ''' offsets, as computed in dgvResult_MouseMove.
    ''' </summary>
    Dim myMousePosCurX As Integer
    Dim myMousePosCurY As Integer
    Dim myMousePosDgvL() As Integer
    Dim myMousePosDgvR() As Integer
    Dim myMousePosDgvT() As Integer
    Dim myMousePosDgvB() As Integer
    Dim hfgHanSort() As Byte

    ''' <summary>
    ''' Control arrays filled in Load so the designer controls can be addressed by index. They must
    ''' be filled before any code indexes them.
    ''' </summary>
    Private myFraTabS() As System.Windows.Forms.GroupBox
    Private myTxtPrefer() As System.Windows.Forms.TextBox
    Private myOptBoolean() As System.Windows.Forms.RadioButton
    Private myOptSearch() As System.Windows.Forms.RadioButton
    Private myOptUlambda() As System.Windows.Forms.RadioButton
    Private myOptUl() As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Hides this form while the preferences form is shown.
    ''' </summary>
    Public Sub mnuHanEPreferences_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Hide()
        frmPreferences.Show()
    End Sub
    ''' <summary>
    ''' The ribbon Close button goes through cmdClose_Click, so both close paths obey the same
    ''' pPBarFlg check.
    ''' </summary>
    Public Sub mnuHanFClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cmdClose_Click(cmdClose, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' pPBarFlg 0 closes the form, and 2 (set by sub_dgvResult when no record scores) shows frmUser
    ''' instead. Any other value, such as 1, leaves the form open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        If pPBarFlg = 0 Then
            Me.Close()
        End If
        If pPBarFlg = 2 Then
            frmUser.Show()
        End If
    End Sub
    ''' <summary>
    ''' Releases the element host and entries 0 and 1 of each control array, then disposes the form
    ''' itself.
    ''' </summary>
    Private Sub frmHanawalt_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim I As Short
        If Not wElementHostHnwt1 Is Nothing Then
            wElementHostHnwt1.Dispose()
        End If
        For I = 0 To 1
            If Not myFraTabS(I) Is Nothing Then
                myFraTabS(I).Dispose()
            End If
        Next
        For I = 0 To 1
            If Not myTxtPrefer(I) Is Nothing Then
                myTxtPrefer(I).Dispose()
            End If
        Next
        For I = 0 To 1
            If Not myOptBoolean(I) Is Nothing Then
                myOptBoolean(I).Dispose()
            End If
        Next
        For I = 0 To 1
            If Not myOptSearch(I) Is Nothing Then
                myOptSearch(I).Dispose()
            End If
        Next
        For I = 0 To 1
            If Not myOptUlambda(I) Is Nothing Then
                myOptUlambda(I).Dispose()
            End If
        Next
        For I = 0 To 1
            If Not myOptUl(I) Is Nothing Then
                myOptUl(I).Dispose()
            End If
        Next
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the ribbon host, loads the preferences into the controls, runs the search and, on
    ''' success, reveals the results and fills the query list and the report. The ribbon buttons and
    ''' result panels stay disabled or hidden until the search returns without "Err".
    ''' </summary>
    Private Sub frmHanawalt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim wDum As String = ""
        Dim I As Short
        Me.Owner = frmMain
        '.... 20131031
        If Not wElementHostHnwt1 Is Nothing Then wElementHostHnwt1.Dispose()
        wElementHostHnwt1 = New System.Windows.Forms.Integration.ElementHost
        ' The host starts 4 pixels left of and 24 pixels above the client origin, and its height
        ' follows the WPF control's height.
        wElementHostHnwt1.SetBounds(-4, -24, Me.Width, CInt(wClsHnwt1.Height))
        AddHandler wClsHnwt1.mnuHanFClose.Click, AddressOf mnuHanFClose_Click
        AddHandler wClsHnwt1.mnuHanEPreferences.Click, AddressOf mnuHanEPreferences_Click
        wElementHostHnwt1.Child = wClsHnwt1
        Me.Controls.Add(wElementHostHnwt1)
        ' Every ribbon visual state gets the ribbon's own background brush, so hovering, focusing,
        ' pressing or checking shows no highlight.
        Dim tBrush As System.Windows.Media.Brush = wClsHnwt1.RibbonHnwt1.Background
        wClsHnwt1.RibbonHnwt1.MouseOverBackground = tBrush
        wClsHnwt1.RibbonHnwt1.MouseOverBorderBrush = tBrush
        wClsHnwt1.RibbonHnwt1.FocusedBackground = tBrush
        wClsHnwt1.RibbonHnwt1.FocusedBorderBrush = tBrush
        wClsHnwt1.RibbonHnwt1.PressedBackground = tBrush
        wClsHnwt1.RibbonHnwt1.PressedBorderBrush = tBrush
        wClsHnwt1.RibbonHnwt1.CheckedBackground = tBrush
        wClsHnwt1.RibbonHnwt1.CheckedBorderBrush = tBrush
        wClsHnwt1.RibbonHnwt1.ContextMenu.Visibility = System.Windows.Visibility.Collapsed

        wClsHnwt1.mnuHanFClose.Background = tBrush
        wClsHnwt1.mnuHanFClose.BorderBrush = tBrush
        wClsHnwt1.mnuHanFClose.MouseOverBackground = tBrush
        wClsHnwt1.mnuHanFClose.MouseOverBorderBrush = tBrush
        wClsHnwt1.mnuHanFClose.FocusedBackground = tBrush
        wClsHnwt1.mnuHanFClose.FocusedBorderBrush = tBrush
        wClsHnwt1.mnuHanFClose.PressedBackground = tBrush
        wClsHnwt1.mnuHanFClose.PressedBorderBrush = tBrush
        wClsHnwt1.mnuHanFClose.ContextMenu.Visibility = System.Windows.Visibility.Collapsed
        wClsHnwt1.mnuHanFClose.ToolTip = "Close"

        wClsHnwt1.mnuHanEPreferences.Background = tBrush
        wClsHnwt1.mnuHanEPreferences.BorderBrush = tBrush
        wClsHnwt1.mnuHanEPreferences.MouseOverBackground = tBrush
        wClsHnwt1.mnuHanEPreferences.MouseOverBorderBrush = tBrush
        wClsHnwt1.mnuHanEPreferences.FocusedBackground = tBrush
        wClsHnwt1.mnuHanEPreferences.FocusedBorderBrush = tBrush
        wClsHnwt1.mnuHanEPreferences.PressedBackground = tBrush
        wClsHnwt1.mnuHanEPreferences.PressedBorderBrush = tBrush
        '..........
        ReDim myFraTabS(1)
        ReDim myTxtPrefer(1)
        ReDim myOptBoolean(1)
        ReDim myOptSearch(1)
        ReDim myOptUlambda(1)
        ReDim myOptUl(7)

        myFraTabS(0) = fraTabS0
        myFraTabS(1) = fraTabS1

        myTxtPrefer(0) = txtPrefer0
        myTxtPrefer(1) = txtPrefer1

        myOptBoolean(0) = optBoolean0
        myOptBoolean(1) = optBoolean1

        myOptSearch(0) = optSearch0
        myOptSearch(1) = optSearch1

        myOptUlambda(0) = optUlambda0
        myOptUlambda(1) = optUlambda1

        myOptUl(0) = optUl0
        myOptUl(1) = optUl1
        myOptUl(2) = optUl2
        myOptUl(3) = optUl3
        myOptUl(4) = optUl4
        myOptUl(5) = optUl5
        myOptUl(6) = optUl6
        myOptUl(7) = optUl7

        '
        wClsHnwt1.mnuHanFClose.IsEnabled = False
        wClsHnwt1.mnuHanEPreferences.IsEnabled = False

        fraHanResult.Visible = False
        tabSearch.Visible = False
        tabReport.Visible = False

        '
        cmbRotation.Items.Clear()
        ' pHanFink = -1 selects the search mode that offers 3 to 8 strongest peaks; otherwise only
        ' 3 is offered.
        If pHanFink = -1 Then
            myOptSearch(1).Checked = True
            cmbRotation.Items.Add("3")
            cmbRotation.Items.Add("4")
            cmbRotation.Items.Add("5")
            cmbRotation.Items.Add("6")
            cmbRotation.Items.Add("7")
            cmbRotation.Items.Add("8")
        Else
            myOptSearch(0).Checked = True
            cmbRotation.Items.Add("3")
        End If
        ' Items start at "3", so the index is pHanMaxR - 3; for example pHanMaxR 5 selects index
        ' 2. When pHanFink is not -1 only index 0 exists, so pHanMaxR must be 3 there.
        cmbRotation.SelectedIndex = pHanMaxR - 3
        myTxtPrefer(0).Text = CStr(pHanTErr)
        myTxtPrefer(1).Text = CStr(pHanLowG)
        ' (pHanWDsp - 1)^2 maps pHanWDsp 1 to 0 (Unchecked) and 0 or 2 to 1 (Checked). pHanWDsp 1
        ' is also the unweighted scoring branch in sub_dgvResult.
        chkWeightD.CheckState = CType((pHanWDsp - 1) ^ 2, CheckState)
        '-----
        'wUlambda
        '    2.2897                'Cr Ka lambda
        '    1.93604               'Fe Ka lambda
        '    1.78897               'Co Ka lambda
        '    1.54056               'Cu Ka 1 lambda
        '    1.54184               'Cu Ka lambda
        '    0.7093                'Mo Ka 1 lambda
        '    0.55941               'Ag Ka 1 lambda
        '
        myOptUlambda(0).Checked = False
        ' Preset mode is assumed first. A wavelength that equals none of the seven listed values
        ' switches to the custom option and shows the number in txtUlambda. The tests are exact
        ' equality, so a value differing in any digit counts as custom.
        myOptUlambda(1).Checked = True
        If True Then
            If True = (gUlambda = 2.2897) Then
                myOptUl(0).Checked = True
            ElseIf True = (gUlambda = 1.93604) Then
                myOptUl(1).Checked = True
            ElseIf True = (gUlambda = 1.78897) Then
                myOptUl(2).Checked = True
            ElseIf True = (gUlambda = 1.54056) Then
                myOptUl(3).Checked = True
            ElseIf True = (gUlambda = 1.54184) Then
                myOptUl(4).Checked = True
            ElseIf True = (gUlambda = 0.7093) Then
                myOptUl(5).Checked = True
            ElseIf True = (gUlambda = 0.55941) Then
                myOptUl(6).Checked = True
            Else
                myOptUlambda(0).Checked = True
                myOptUlambda(1).Checked = False
            End If
        End If
        If myOptUlambda(0).Checked = True Then
            txtUlambda.Text = CStr(gUlambda)
        Else
            txtUlambda.Text = ""
        End If
        ' wDum comes back "Err" after a database error, a stop through pPBarFlg = 1, or no hits.
        ' In that case the close path in cmdClose_Click runs.
        sub_dgvResult(wDum)
        If Trim(wDum) = "Err" Then
            cmdClose_Click(cmdClose, New System.EventArgs())
        Else
            If wClsHnwt1.mnuHanFClose.IsEnabled = False Then
                wClsHnwt1.mnuHanFClose.IsEnabled = True
            End If
            If wClsHnwt1.mnuHanEPreferences.IsEnabled = False Then
                wClsHnwt1.mnuHanEPreferences.IsEnabled = True
            End If
            If fraHanResult.Visible = False Then
                fraHanResult.Visible = True
            End If
            If tabSearch.Visible = False Then
                tabSearch.Visible = True
            End If
            If tabReport.Visible = False Then
                tabReport.Visible = True
            End If
            '-----
            For I = 1 To pQno
                wDum = "(" & New String(pQList(I).QCod) & ") " & New String(pQList(I).QStr) & Space(41 - Len(New String(pQList(I).QStr))) & CStr(pQList(I).QHit).PadLeft(6) & "   " & New String(pQList(I).QBol)
                lstSrch.Items.Add(wDum)
            Next I
            CtMenuStrip1.Items.Add("")
            ' The first result row, the highest score, seeds the report.
            wPIDNum = CStr(dgvResult.Item(2, 0).Value)
            wDum = ""
            sub_dgvReport(wDum)
        End If
    End Sub
    '-----
    Private Sub sub_dgvResult(ByRef wStatus As String)
        ' Runs the search against the Access database in several stages. It converts the unknown
        ' peaks to both d and 2θ, sorts them by intensity and derives the d windows. It marks
        ' every record with a line inside the window of any of the pHanMaxR strongest peaks, then
        ' scores each marked record line by line. Qualifying records go into wTableDef, which is
        ' joined with PDF2LIST into TmpTableDef and bound to dgvResult by descending score.
        ' wStatus returns "" on success and "Err" otherwise.
        Dim wSQLDesc As String = ""

        Dim wTitle() As String = {"GOM", "RN", "PDF ID", "Chemical Name", "Chemical Formula", "QTY", "D1", "S1", "D2", "S2", "D3", "S3", "D4", "S4", "D5", "S5", "D6", "S6", "D7", "S7", "D8", "S8"}
        Dim wWidth() As Integer = {70, 0, 100, 300, 200, 50, 80, 20, 80, 20, 80, 20, 80, 20, 80, 20, 80, 20, 80, 20, 80, 20}
        Dim wAlign() As Byte = {2, 1, 0, 0, 0, 1, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2, 2}
        '
        '----- Access Function
        Dim iATran As System.Data.OleDb.OleDbDataReader
        Dim iBTran As System.Data.OleDb.OleDbDataReader

        Dim wCd As System.Data.OleDb.OleDbCommand
        Dim wTCd As System.Data.OleDb.OleDbCommand
        Dim wAc As System.Data.OleDb.OleDbConnection
        Dim wFId As Single
        Dim wIv As Double
        Dim wAdp As System.Data.OleDb.OleDbDataAdapter
        Dim wDtSet As System.Data.OleDb.OleDbCommand
        Dim wDTbl As DataTable
        Dim wFrmPBar As frmProgressBar

        Dim wTFLg As Boolean
        Dim wAFLg As Boolean
        Dim wBFLg As Boolean
        Dim wStWch As Stopwatch
        '-----
        Dim wCrK As Integer
        Dim wCrL As Integer
        Dim wCrH As Integer
        Dim wReco As Short

        Dim wOffset As Short
        Dim memo1 As String

        memo1 = ""
        wAc = New System.Data.OleDb.OleDbConnection
        wCd = New System.Data.OleDb.OleDbCommand
        wTCd = New System.Data.OleDb.OleDbCommand
        iATran = Nothing
        iBTran = Nothing

        '-----
        wStWch = New Stopwatch
        wStWch.Start()
        ' WinPDF2.mdb is opened from the application folder. Open runs before On Error is set, so
        ' a failure here raises an exception to the caller instead of reaching Result_Error.
        wAc.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\WinPDF2.mdb"
        wAc.Open()
        wCd.Connection = wAc

        wDtSet = wAc.CreateCommand
        wAdp = New System.Data.OleDb.OleDbDataAdapter(wDtSet)
        wDTbl = New DataTable

        wTCd.Connection = wAc

        On Error GoTo Result_Error
        Cursor.Current = Cursors.WaitCursor
        frmMain.MainTimer0.Enabled = False

        ' pPBarFlg is reset here. The scan loop stops if it becomes 1 while DoEvents runs, and the
        ' no-hit case sets it to 2.
        pPBarFlg = 0
        wStatus = ""
        '-----
        wUkNum = wUsNo
        ReDim wUkDat(wUkNum)
        For wCrK = 0 To wUkNum
            wUkDat(wCrK).wUIts = wUs(wCrK).wUIts
            ' gUdsp2th = 1 means the input values are 2θ angles, which are converted to d;
            ' otherwise they are d-spacings, which are converted to 2θ. A conversion result of 0
            ' or less leaves the field at the zero set by ReDim.
            If gUdsp2th = 1 Then
                wUkDat(wCrK - wOffset).wU2th = wUs(wCrK).wUDsp
                CarddspCnv(wSQLDesc, wUkDat(wCrK - wOffset).wU2th, gUlambda)
                If Val(wSQLDesc) > 0 Then
                    wUkDat(wCrK - wOffset).wUDsp = CSng(Val(wSQLDesc))
                End If
            Else
                wUkDat(wCrK - wOffset).wUDsp = wUs(wCrK).wUDsp
                ' 2θ exists only when d exceeds λ/2, because Bragg's law needs sinθ = λ/(2d) ≤ 1.
                ' A smaller d keeps 2θ at 0, and the peak is dropped below.
                If gUlambda / 2! < wUkDat(wCrK - wOffset).wUDsp Then
                    Card2thCnv(wSQLDesc, wUkDat(wCrK - wOffset).wUDsp, gUlambda / 2!)
                    If Val(wSQLDesc) > 0 Then
                        wUkDat(wCrK - wOffset).wU2th = CSng(Val(wSQLDesc))
                    End If
                End If
            End If
            wUkDat(wCrK).wDIdx = CByte(wCrK)
        Next wCrK
        '-----
        wOffset = 0
        ' Selection sort by descending intensity: each pass finds the strongest remaining entry
        ' and swaps all its fields into slot wCrK - wOffset. A peak without a positive d and 2θ is
        ' zeroed and wOffset grows, so the next pass swaps a valid peak into that same slot. The
        ' final ReDim Preserve trims wOffset entries from the end.
        For wCrK = 0 To wUkNum
            wReco = CShort(wCrK)
            For wCrL = wCrK + 1 To wUkNum
                If wUkDat(wReco).wUIts < wUkDat(wCrL).wUIts Then
                    wReco = CShort(wCrL)
                End If
            Next wCrL
            wFId = wUkDat(wCrK - wOffset).wUIts
            wUkDat(wCrK - wOffset).wUIts = wUkDat(wReco).wUIts
            wUkDat(wReco).wUIts = wFId
            wFId = wUkDat(wCrK - wOffset).wU2th
            wUkDat(wCrK - wOffset).wU2th = wUkDat(wReco).wU2th
            wUkDat(wReco).wU2th = wFId
            wFId = wUkDat(wCrK - wOffset).wUDsp
            wUkDat(wCrK - wOffset).wUDsp = wUkDat(wReco).wUDsp
            wUkDat(wReco).wUDsp = wFId
            wFId = wUkDat(wCrK - wOffset).wDIdx
            wUkDat(wCrK - wOffset).wDIdx = wUkDat(wReco).wDIdx
            wUkDat(wReco).wDIdx = CByte(wFId)
            '----- Calcurate d-Spacing Window
            If wUkDat(wCrK - wOffset).wUDsp > 0! And wUkDat(wCrK - wOffset).wU2th > 0! Then
                wFId = wUkDat(wCrK - wOffset).wU2th + pHanTErr
                CarddspCnv(wSQLDesc, wFId, gUlambda)
                If Val(wSQLDesc) > 0 Then
                    wUkDat(wCrK - wOffset).wUDFr = CSng(Int((Val(wSQLDesc) + 0.000005) * 100000.0) / 100000.0)
                Else
                    wUkDat(wCrK - wOffset).wUDFr = CSng(Int((wUkDat(wCrK - wOffset).wUDsp + 0.000005) * 100000.0) / 100000.0)
                End If
                wFId = wUkDat(wCrK - wOffset).wU2th - pHanTErr
                CarddspCnv(wSQLDesc, wFId, gUlambda)
                If Val(wSQLDesc) > 0 Then
                    wUkDat(wCrK - wOffset).wUDTo = CSng(Int((Val(wSQLDesc) + 0.000005) * 100000.0) / 100000.0)
                Else
                    wUkDat(wCrK - wOffset).wUDTo = CSng(Int((wUkDat(wCrK - wOffset).wUDsp + 0.000005) * 100000.0) / 100000.0)
                End If
                ' wUDel is the mean distance from the peak to the two window edges; edges 0.010
                ' below and 0.012 above give 0.011.
                wUkDat(wCrK - wOffset).wUDel = (Math.Abs(wUkDat(wCrK - wOffset).wUDsp - wUkDat(wCrK - wOffset).wUDFr) + Math.Abs(wUkDat(wCrK - wOffset).wUDsp - wUkDat(wCrK - wOffset).wUDTo)) / 2!
            Else
                wUkDat(wCrK - wOffset).wUDFr = 0!
                wUkDat(wCrK - wOffset).wUDTo = 0!
                wUkDat(wCrK - wOffset).wUDsp = 0!
                wUkDat(wCrK - wOffset).wU2th = 0!
                wUkDat(wCrK - wOffset).wUIts = 0!
                wUkDat(wCrK - wOffset).wDIdx = 0
                wOffset = CShort(wOffset + 1)
            End If

        Next wCrK
        ' wUkNum becomes the last index of the valid peaks that are kept.
        wUkNum = CShort(wUkNum - wOffset)
        ReDim Preserve wUkDat(wUkNum)
        '-----
        '--- TMP
        Dim TmpT As Object
        TmpT = "TmpTableDef"
        If isExistsTable(TmpT) = True Then
            wTCd.CommandText = "DROP TABLE TmpTableDef"
            wTCd.ExecuteNonQuery()
        End If
        wTCd.CommandText = "SELECT * INTO TmpTableDef FROM GOM_Default"
        wTCd.ExecuteNonQuery()
        wTCd.CommandText = "DELETE FROM TmpTableDef"
        wTCd.ExecuteNonQuery()
        TmpT = "wTableDef"
        If isExistsTable(TmpT) = True Then
            wTCd.CommandText = "DROP TABLE wTableDef"
            wTCd.ExecuteNonQuery()
        End If
        wTCd.CommandText = "SELECT * INTO wTableDef FROM TmpTableDef"
        wTCd.ExecuteNonQuery()
        wTCd.CommandText = "DELETE FROM wTableDef"
        wTCd.ExecuteNonQuery()
        ' ReDim clears every record's flags and score from any earlier search. Records are indexed
        ' by RN from 1 to pMaxRecord.
        ReDim pHanPdf(pMaxRecord)
        ' Only the first pHanMaxR peaks, the strongest after sorting, are searched, and the loop
        ' ends early when fewer valid peaks exist. A record is marked hFlagD = 1 if any of its
        ' lines falls in any of those windows. Outside pHanFink = -1, only lines with IS ≤ 3
        ' count. A null RN marks entry 0.
        For wCrK = 0 To pHanMaxR - 1
            If wCrK <= wUkNum Then
                '----- RN by Fn < d-Spacing & is <= 3 )
                If wCrK > 0 Then
                    wAFLg = False
                End If
                '----- is <= 3 )
                If pHanFink = -1 Then
                    wCd.CommandText = "SELECT DISTINCT [RN] FROM PDFS07 WHERE ( PDFS07.[FN] BETWEEN " & CStr(wUkDat(wCrK).wUDFr) & " AND " & CStr(wUkDat(wCrK).wUDTo) & " ) ORDER BY [RN] ASC ;"
                Else
                    wCd.CommandText = "SELECT DISTINCT [RN] FROM PDFS07 WHERE ( PDFS07.[FN] BETWEEN " & CStr(wUkDat(wCrK).wUDFr) & " AND " & CStr(wUkDat(wCrK).wUDTo) & " ) AND ( PDFS07.[IS] <= 3 ) ORDER BY [RN] ASC ;"
                End If
                ' wAFLg tells Result_Error that iATran is open and must be closed.
                iATran = wCd.ExecuteReader()
                wAFLg = True
                If iATran.HasRows = True Then
                    If wCrK = 0 Then
                        While iATran.Read = True
                            pHanPdf(CInt(IIf(IsDBNull(iATran.Item("RN")) = True, 0, iATran.Item("RN")))).hFlagD = 1
                        End While
                    Else
                        While iATran.Read = True
                            If pHanPdf(CInt(IIf(IsDBNull(iATran.Item("RN")) = True, 0, iATran.Item("RN")))).hFlagD = 0 Then
                                pHanPdf(CInt(IIf(IsDBNull(iATran.Item("RN")) = True, 0, iATran.Item("RN")))).hFlagD = 1
                            End If
                        End While
                    End If
                End If
                iATran.Close()
            Else
                Exit For
            End If
        Next wCrK

        wAFLg = False

        ' With Step 15, one step per tenth of pMaxRecord fills the bar's maximum of 100 after
        ' seven steps.
        wFrmPBar = New frmProgressBar
        wFrmPBar.Show()
        wFrmPBar.Pbar1.Maximum = 100
        wFrmPBar.Pbar1.Value = 0
        wFrmPBar.Pbar1.Step = 15

        pHanCnt = 0
        ' Scores each marked record whose pHanPfNo entry is 1. Up to eight of its lines are read
        ' in ascending IS and descending FN order, and hD(0) is the first line read.
        For wCrK = 1 To pMaxRecord
            ' hD is sized for every record, so unread line slots stay at 0 and are skipped when
            ' the INSERT is built.
            ReDim pHanPdf(wCrK).hD(7)
            If pPBarFlg = 1 Then
                GoTo Result_Error
            End If
            ' DoEvents keeps the window and the progress bar responsive and lets other handlers
            ' change pPBarFlg during the scan.
            Application.DoEvents()
            If wCrK Mod Int(pMaxRecord / 10) = 0 Then
                wFrmPBar.Pbar1.PerformStep()
            End If
            '-----
            If (pHanPdf(wCrK).hFlagD = 1 And pHanPfNo(wCrK) = 1) Then
                wCd.CommandText = "SELECT [FN], [IS] FROM PDFS07 WHERE (PDFS07.[RN] = " & CStr(wCrK) & ") ORDER BY [IS] ASC, [FN] DESC ;"
                iBTran = wCd.ExecuteReader()
                wBFLg = True
                If iBTran.HasRows = True Then
                    For wCrL = 0 To 7
                        If iBTran.Read = False Then Exit For
                        For wCrH = 0 To wUkNum
                            ' hFlagI is set when a line with IS = 1 lies in the window of one of
                            ' the first pHanMaxR peaks. Only records with this flag are stored.
                            If wCrH < pHanMaxR And IIf(IsDBNull(iBTran.Item("IS")) = True, 0, iBTran.Item("IS")) = 1 And IIf(IsDBNull(iBTran.Item("FN")) = True, 0, iBTran.Item("FN")) >= wUkDat(wCrH).wUDFr And IIf(IsDBNull(iBTran.Item("FN")) = True, 0, iBTran.Item("FN")) <= wUkDat(wCrH).wUDTo Then
                                pHanPdf(wCrK).hFlagI = 1
                            End If
                            '---- table map
                            wIv = CDbl(IIf(IsDBNull(iBTran.Item("FN")) = True, 0, iBTran.Item("FN")))
                            pHanPdf(wCrK).hD(wCrL).hDsp = CSng(Int((wIv + 0.000005) * 100000.0) / 100000.0)
                            '-----
                            If pHanPdf(wCrK).hD(wCrL).hDsp >= wUkDat(wCrH).wUDFr And pHanPdf(wCrK).hD(wCrL).hDsp <= wUkDat(wCrH).wUDTo Then
                                pHanPdf(wCrK).hD(wCrL).hSco = CShort(Int(((1 - Math.Abs((wUkDat(wCrH).wUDsp - pHanPdf(wCrK).hD(wCrL).hDsp) / wUkDat(wCrH).wUDel)) ^ 2 + 0.0005) * 1000))
                                ' pHanWDsp = 1 adds the plain line scores. Otherwise the first
                                ' three lines read weigh 3, 2 and 1 and the rest 0.4, so a
                                ' 250-point match on line index 1 adds 500.
                                If pHanWDsp = 1 Then
                                    pHanPdf(wCrK).hScore = CShort(pHanPdf(wCrK).hScore + pHanPdf(wCrK).hD(wCrL).hSco)
                                Else
                                    Select Case wCrL
                                        Case 0                          'x3
                                            pHanPdf(wCrK).hScore = CShort(pHanPdf(wCrK).hScore + (pHanPdf(wCrK).hD(wCrL).hSco * 3))
                                        Case 1                          'x2
                                            pHanPdf(wCrK).hScore = CShort(pHanPdf(wCrK).hScore + (pHanPdf(wCrK).hD(wCrL).hSco * 2))
                                        Case 2                          'x1
                                            pHanPdf(wCrK).hScore = CShort(pHanPdf(wCrK).hScore + (pHanPdf(wCrK).hD(wCrL).hSco * 1))
                                        Case Else                       'x0.4
                                            pHanPdf(wCrK).hScore = CShort(pHanPdf(wCrK).hScore + (pHanPdf(wCrK).hD(wCrL).hSco * 0.4))
                                    End Select
                                End If
                            End If
                        Next wCrH
                    Next wCrL
                    '----- To wTableDef
                    If pHanPdf(wCrK).hFlagI = 1 And pHanPdf(wCrK).hScore > pHanLowG Then
                        wSQLDesc = "INSERT INTO wTableDef (Score,RN"
                        memo1 = ") values (" & CStr(pHanPdf(wCrK).hScore) & "," & CStr(wCrK)
                        For wCrL = 0 To 7
                            If pHanPdf(wCrK).hD(wCrL).hDsp > 0! Then
                                wSQLDesc = wSQLDesc & ",D" & CStr(wCrL + 1) & ",S" & CStr(wCrL + 1)
                                memo1 = memo1 & "," & CStr(pHanPdf(wCrK).hD(wCrL).hDsp) & "," & CStr(pHanPdf(wCrK).hD(wCrL).hSco)
                            End If
                        Next wCrL
                        wTCd.CommandText = wSQLDesc & memo1 & ") ;"
                        wTCd.ExecuteNonQuery()
                        pHanCnt = pHanCnt + 1

                    End If
                End If
                iBTran.Close()
                wBFLg = False
            End If
        Next wCrK
        wFrmPBar.Dispose()
        ' The RIGHT JOIN keeps every scored record even without a PDF2LIST row. Its 22 columns are
        ' in the order of wTitle, wWidth and wAlign.
        wTCd.CommandText = "INSERT INTO TmpTableDef " & _
            "SELECT wTableDef.Score,PDF2LIST.RN,PDF2LIST.PDF,PDF2LIST.NAM,PDF2LIST.FML,PDF2LIST.QMK,wTableDef.D1,wTableDef.S1,wTableDef.D2,wTableDef.S2,wTableDef.D3,wTableDef.S3,wTableDef.D4,wTableDef.S4,wTableDef.D5,wTableDef.S5,wTableDef.D6,wTableDef.S6,wTableDef.D7,wTableDef.S7,wTableDef.D8,wTableDef.S8 " & _
            "FROM PDF2LIST RIGHT JOIN wTableDef ON PDF2LIST.RN = wTableDef.RN"
        wTCd.ExecuteNonQuery()
        wTCd.CommandText = "DROP TABLE wTableDef"
        wTCd.ExecuteNonQuery()

        wSQLDesc = "SELECT * FROM TmpTableDef ORDER BY Score DESC, RN ASC"

        wDtSet.CommandText = wSQLDesc
        ' Fill runs the SELECT through wAdp, whose command is wDtSet.
        wAdp.Fill(wDTbl)
        pHanCnt = wDTbl.Rows.Count
        ' pHanCnt is capped at wcRowCnt, while wDTbl still holds every row.
        If pHanCnt > wcRowCnt Then
            pHanCnt = wcRowCnt
        End If
        ' With no hits, pPBarFlg becomes 2 and execution falls through to Result_Error, so wStatus
        ' is "Err" and the Load close path shows frmUser. Err.Number is 0 there, so no second
        ' message appears.
        If wDTbl.Rows.Count = 0 Then
            Cursor.Current = Cursors.Default
            pPBarFlg = 2
            frmProgressBar.Close()
            MsgBox("No hit result, Try again.", MsgBoxStyle.Exclamation, Text)
        Else
            dgvResult.DataSource = wDTbl

            sub_SetdgvResultStyle(dgvResult, wTitle, wWidth, wAlign)

            wTFLg = False
            Cursor.Current = Cursors.Default
            frmMain.MainTimer0.Enabled = True
            wAc.Close()
            wStWch.Stop()
            Exit Sub
        End If
' Reached by a runtime error, by pPBarFlg = 1 during the scan, or by the no-hit case. It restores
' the cursor and the timer, then closes any reader whose flag marks it open, and finally the
' connection.
Result_Error:
        Cursor.Current = Cursors.Default
        frmMain.MainTimer0.Enabled = True
        wStatus = "Err"
        If wTFLg = True Then
            wDTbl.Dispose()
            wAdp.Dispose()
        End If
        If wAFLg = True Then
            iATran.Close()
        End If
        If wBFLg = True Then
            iBTran.Close()
        End If
        wAc.Close()
        If Err.Number <> 0 Then
            MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, Text & " Result_Error")
        End If
    End Sub
    ''' <summary>
    ''' Formats the grid after binding. Each column gets its title, width and alignment from the
    ''' three parallel arrays, which are indexed by column and so need at least as many entries as
    ''' the grid has columns. RN and every S column are hidden, sorting is off, and a line with a
    ''' positive S score shows its D in red.
    ''' </summary>
    Private Sub sub_SetdgvResultStyle(ByVal wDGV As DataGridView, ByVal wColTitle() As String, ByVal wColWidth() As Integer, ByVal wColAlign() As Byte)
        Dim i As Integer
        Dim j As Integer
        Dim wColCnt As Integer = wColTitle.Length
        Dim wFont As System.Drawing.Font
        Dim wCt As Integer
        Dim wPIDNum As String = ""

        wCt = CInt(IIf(50 > wDGV.Rows.Count, wDGV.Rows.Count - 1, 49))
        With wDGV
            .ReadOnly = True
            .RowHeadersVisible = True
            .AllowUserToAddRows = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        End With
        wFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        wDGV.DefaultCellStyle.Font = wFont
        wDGV.ColumnHeadersDefaultCellStyle.Font = wFont
        wDGV.RowHeadersDefaultCellStyle.Font = wFont
        '------
        'Row
        For i = 0 To wDGV.Rows.Count - 1
            wPIDNum = Trim(CStr(i + 1))
            wDGV.Rows(i).HeaderCell.Value = wPIDNum.PadLeft(4)
        Next i
        'Do While space in the banner cell
        wDGV.RowTemplate.HeaderCell = New myDataGridViewRowHeaderCell
        wDGV.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        wDGV.RowHeadersWidth = 55
        wDGV.TopLeftHeaderCell.Value = "No."
        wDGV.TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        '-----
        wDGV.Columns.Item(1).Visible = False
        For j = 0 To wDGV.Columns.Count - 1
            wDGV.Columns(j).HeaderText = wColTitle(j)
            wDGV.Columns(j).Width = wColWidth(j)
            wDGV.Columns(j).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            If wColAlign(j) = 0 Then
                wDGV.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ElseIf wColAlign(j) = 1 Then
                wDGV.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Else
                wDGV.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            If j > 6 And j Mod 2 = 1 Then
                wDGV.Columns(j).Visible = False
            End If
        Next j
        wDGV.ColumnHeadersHeight = 30
        For Each ColX As DataGridViewColumn In wDGV.Columns
            ColX.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        '-----
        For i = 0 To wDGV.Rows.Count - 1
            For j = 7 To wDGV.Columns.Count - 1
                If j Mod 2 = 1 Then
                    If i = 0 Then
                        dgvResult.Columns(j - 1).DefaultCellStyle.Format = "#0.00000"
                    End If
                    If Val(dgvResult(j, i).Value.ToString) > 0 Then
                        dgvResult(j - 1, i).Style.ForeColor = Color.Red
                    Else
                        dgvResult(j, i).Value = 0
                    End If
                End If
            Next j
        Next i
        wDGV = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds the report grid. Row 0 holds the "Unknown"/"PDF" band drawn in CellPainting, row 1
    ''' the column labels, and rows from 2 the unknown peaks beside the reference lines of the
    ''' record in wPIDNum. Freezing is lifted before Clear and set again at the end, so rows 0–1 and
    ''' columns 0–3 stay in view while scrolling.
    ''' </summary>
    Private Sub sub_dgvReport(ByRef wStatus As String)
        Dim i As Integer
        On Error GoTo Result_Error
        If dgvReport.Rows.Count > 2 Then
            dgvReport.Rows(1).Frozen = False
            dgvReport.Columns(3).Frozen = False
            dgvReport.Rows.Clear()
            dgvReport.Rows.Add(1)
        Else
            If dgvReport.Rows.Count < 2 Then
                dgvReport.Rows.Add(1)
            End If
        End If
        '-----
        For i = 0 To dgvReport.ColumnCount - 1
            ' Columns 1 and 5 hold intensities and are narrower.
            If i = 1 Or i = 5 Then
                dgvReport.Columns(i).Width = 40
            Else
                dgvReport.Columns(i).Width = 54
            End If
            dgvReport.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next i
        dgvReport.ReadOnly = True
        wStatus = ""
        ' wkCt 0 makes sub_Report add the unknown-peak rows before merging in the reference lines.
        sub_Report(0, wStatus)
        dgvReport.Rows(1).DefaultCellStyle.BackColor = Me.BackColor
        dgvReport.Rows(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvReport.Item(0, 1).Value = "d"
        dgvReport.Item(1, 1).Value = "i"
        dgvReport.Item(2, 1).Value = "d / from"
        dgvReport.Item(3, 1).Value = "d / to"
        dgvReport.Item(4, 1).Value = "d"
        dgvReport.Item(5, 1).Value = "i"
        ' Columns 0–3, the unknown side, take the form's background color.
        For i = 0 To 3
            dgvReport.Columns(i).DefaultCellStyle.BackColor = Me.BackColor
        Next i
        dgvReport.Rows(1).Frozen = True
        dgvReport.Columns(3).Frozen = True
        Exit Sub
Result_Error:
        wStatus = "Err"
        If Err.Number <> 0 Then
            MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "ReportH")
        End If
    End Sub
    Private Sub sub_Report(ByRef wkCt As Short, ByRef wStatus As String)
        ' Fills dgvReport. With wkCt < 1 it first places each unknown peak on row 2 + wDIdx with
        ' its d, intensity and window, plus a final "dummy" row. It then reads the record's lines
        ' from Tbl_Spacings, largest d first, and places each beside the unknown whose window
        ' holds it or on a row between unknowns.
        Dim wCol(7) As Integer                              'Column array
        Dim wCd As New System.Data.Odbc.OdbcCommand         'Command Object
        Dim wRd As System.Data.Odbc.OdbcDataReader

        Dim wRNon As Integer                                'Row Max Nom
        Dim wRn As Short
        Dim wRn0 As Short
        Dim wRn1 As Short
        Dim wSP As Double
        Dim wSI As Double
        Dim wDSPary() As Single
        Dim wINTary() As Short
        Dim wHitCnt As Short
        Dim wCNo As Short
        Dim wCrK As Short          'Search order
        Dim wCrJ As Short
        ' Uses the ODBC connection aCn, not the OLE DB connection of sub_dgvResult.
        wCd.Connection = aCn
        On Error GoTo Result_Error
        wStatus = ""
        '-----
        With tab11
            ' The tab title splits the ID into the first two, the next three and the last four
            ' characters, so "123456789" becomes "12-345-6789".
            .Text = Microsoft.VisualBasic.Left(Trim(wPIDNum), 2) & "-" & Mid(Trim(wPIDNum), 3, 3) & "-" & Microsoft.VisualBasic.Right(Trim(wPIDNum), 4)
        End With
        With dgvReport
            If wkCt < 1 Then
                .Rows.Add(wUkNum + 2)
                ' The "dummy" text keeps the last row non-empty so the matching scan below stops
                ' there at the latest. Val gives it 0, which lies at or below any positive d.
                .Item(0, .Rows.Count - 1).Value = "dummy"
                .Item(4, .Rows.Count - 1).Value = "dummy"
                For wCrK = 0 To wUkNum
                    wRn = CShort(2 + wUkDat(wCrK).wDIdx)
                    .Item(0, wRn).Value = String.Format("{0:#0.00000}", Val(wUkDat(wCrK).wUDsp))
                    ' A five-decimal string longer than eight characters, which happens for d of
                    ' 100 or more such as "123.45678", drops to four decimals: "123.4568".
                    If Len(String.Format("{0:#0.00000}", Val(wUkDat(wCrK).wUDsp))) > 8 Then
                        .Item(0, wRn).Value = String.Format("{0:#0.0000}", Val(wUkDat(wCrK).wUDsp))
                    End If
                    .Item(1, wRn).Value = wUkDat(wCrK).wUIts
                    .Item(2, wRn).Value = String.Format("{0:#0.00000}", Val(wUkDat(wCrK).wUDFr))
                    If Len(String.Format("{0:#0.00000}", Val(wUkDat(wCrK).wUDFr))) > 8 Then
                        .Item(2, wRn).Value = String.Format("{0:#0.0000}", Val(wUkDat(wCrK).wUDFr))
                    End If
                    .Item(3, wRn).Value = String.Format("{0:#0.00000}", Val(wUkDat(wCrK).wUDTo))
                    If Len(String.Format("{0:#0.00000}", Val(wUkDat(wCrK).wUDTo))) > 8 Then
                        .Item(3, wRn).Value = String.Format("{0:#0.0000}", Val(wUkDat(wCrK).wUDTo))
                    End If
                Next wCrK
            End If
            wCd.CommandText = "SELECT * FROM Tbl_Spacings WHERE ProductID = ? ORDER BY D DESC"
            ' If(wPIDNum, "") sends an empty ID when wPIDNum is Nothing. A record without lines
            ' returns "Err" and leaves only the unknown side filled.
            wCd.Parameters.AddWithValue("ProductID", If(wPIDNum, ""))
            wRd = wCd.ExecuteReader
            If wRd.HasRows = False Then
                wRd.Close()
                wStatus = "Err"
                Exit Sub
            End If
            wHitCnt = 0
            wRNon = -1
            ReDim wDSPary(0)
            ReDim wINTary(0)

            ' The lines are collected into parallel arrays while wHitCnt tracks the largest
            ' intensity, which scales the intensities to 0–100.
            While wRd.Read = True
                wRNon = CShort(wRNon + 1)
                ReDim Preserve wDSPary(wRNon)
                ReDim Preserve wINTary(wRNon)
                wDSPary(wRNon) = CType(IIf(IsDBNull(wRd.Item("D")) = True, "", wRd.Item("D")), Single)
                wINTary(wRNon) = CType(IIf(IsDBNull(wRd.Item("i")) = True, "", wRd.Item("i")), Short)
                If wHitCnt < wINTary(wRNon) Then
                    wHitCnt = wINTary(wRNon)
                End If
            End While
            wRd.Close()
            ' wCNo is the row where the search for the next line starts. It moves to each row
            ' used, so a later, smaller line is never placed above an earlier one.
            wCNo = 2
            For wCrK = 0 To wRNon
                wRn0 = 1                                'Col0 num.1 official
                wRn1 = 1                                'Col0 num.2 temporary
                wSP = 1.0                               'Max Rec is not spaces
                wSI = .Rows.Count - 2                   'Max Rec is not spaces
                ' Takes the first non-empty unknown row at or after wCNo whose window start is at
                ' or below the line's d. If the window end is also below d, the line falls between
                ' this unknown and the previous one. The row above is then reused when it is blank
                ' on both sides; otherwise a row is inserted here and the unknown moves down. If d
                ' lies inside the window, the line shares the unknown's row.
                For wCrJ = wCNo To .Rows.Count - 1
                    If Trim(CStr(.Item(0, wCrJ).Value)) <> "" Then
                        If wSP = 1.0 Then
                            wSP = wCrJ
                        End If
                        wSI = wCrJ
                        If Val(Trim(CStr(.Item(2, wCrJ).Value))) <= CDbl(String.Format("{0:#0.00000}", Val(wDSPary(wCrK)))) Then
                            If Val(Trim(CStr(.Item(3, wCrJ).Value))) < CDbl(String.Format("{0:#0.00000}", Val(wDSPary(wCrK)))) Then
                                wRn0 = CShort(wCrJ - 1)
                                If wRn0 > 1 And Trim(CStr(.Item(0, wRn0).Value)) = "" And Trim(CStr(.Item(4, wRn0).Value)) = "" Then
                                Else
                                    wRn0 = CShort(wCrJ)
                                    .Rows.Insert(wRn0)
                                End If
                            Else
                                wRn0 = CShort(wCrJ)
                            End If
                            wCNo = wRn0
                            .Item(4, wRn0).Value = String.Format("{0:#0.00000}", Val(wDSPary(wCrK)))
                            ' Relative intensity is rounded half-up. i = 3 with a maximum of 999
                            ' gives 0.3 + 0.5, which is 0 and is shown as "<1"; i = 500 gives
                            ' 50.05 + 0.5, which is 50.
                            .Item(5, wRn0).Value = Int(CDbl(wINTary(wCrK)) / CDbl(wHitCnt) * 100.0 + 0.5)
                            If .Item(5, wRn0).Value = "0" Then
                                .Item(5, wRn0).Value = "<1"
                            End If
                            Exit For
                        End If
                    End If
                Next wCrJ
                ' wRn0 still at 1 means no unknown row matched. The line then goes to the first
                ' row after the last unknown seen that is blank on both sides, or else to a row
                ' added near the end by an insert.
                If wRn0 = 1 Then
                    If .Rows.Count - 1 > wSI Then
                        For wCrJ = CShort(wSI + 1) To .Rows.Count - 1
                            If Trim(CStr(.Item(0, wCrJ).Value)) = "" And Trim(CStr(.Item(4, wCrJ).Value)) = "" Then
                                wRn0 = CShort(wCrJ)
                                Exit For
                            End If
                        Next wCrJ
                    End If
                    If wRn0 = 1 Then
                        wRn0 = CShort(.Rows.Count)
                        .Rows.Insert(.Rows.Count - 1)
                    End If
                    wCNo = wRn0
                    .Item(4, wRn0).Value = String.Format("{0:#0.00000}", Val(wDSPary(wCrK)))
                    .Item(5, wRn0).Value = Int(CDbl(wINTary(wCrK)) / CDbl(wHitCnt) * 100.0 + 0.5)
                    If Trim(CStr(.Item(5, wRn0).Value)) = "0" Then
                        .Item(5, wRn0).Value = "<1"
                    End If
                End If
            Next wCrK
            ' The last row takes the cell values of the row above it, and that row is then
            ' removed.
            wRn0 = CShort(.Rows.Count - 1)
            For wCNo = 0 To .Columns.Count - 1
                .Item(wCNo, wRn0).Value = .Item(wCNo, wRn0 - 1).Value
            Next wCNo
            .Rows.RemoveAt(wRn0 - 1)
        End With
        Exit Sub
Result_Error:
        wStatus = "Err"
        If Err.Number <> 0 Then
            MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "ReportS")
        End If
    End Sub
    '----- Disign User Window                                  '20131102
    Private Sub DataGridView1_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvReport.CellPainting
        ' Paints row 0 as a two-group band. Each cell is filled with the header color and
        ' underlined, with borders left of columns 0 and 4 and right of columns 3 and 5. Each
        ' group's title is drawn when its closing cell paints: "Unknown" across columns 0–3 from x
        ' = 1 and "PDF" across columns 4–5. Handled = True stops the default painting of those
        ' cells, while other rows paint normally.
        Dim brush As New SolidBrush(dgvReport.ColumnHeadersDefaultCellStyle.BackColor)
        Dim pen1 As New Pen(dgvReport.GridColor, 1)
        If e.RowIndex = 0 Then
            Dim r1 As Rectangle = e.CellBounds
            Dim dgvX As DataGridViewCell = dgvReport(e.ColumnIndex, e.RowIndex)

            e.Graphics.FillRectangle(brush, r1)

            e.Graphics.DrawLine(pen1, e.CellBounds.Left - 1, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)

            Try
                Select Case e.ColumnIndex
                    Case 0, 4
                        e.Graphics.DrawLine(pen1, e.CellBounds.Left - 1, e.CellBounds.Top, e.CellBounds.Left - 1, e.CellBounds.Bottom - 1)
                    Case 3, 5
                        e.Graphics.DrawLine(pen1, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                        r1 = e.CellBounds
                        Dim str As String
                        If e.ColumnIndex = 3 Then
                            r1.Width = dgvReport.Columns(0).Width + dgvReport.Columns(1).Width + dgvReport.Columns(2).Width + dgvReport.Columns(3).Width
                            str = "Unknown"
                            r1.X = 1
                        Else
                            r1.Width = dgvReport.Columns(4).Width + dgvReport.Columns(5).Width
                            str = "PDF"
                            r1.X = e.CellBounds.X - dgvReport.Columns(4).Width
                        End If
                        r1.Y = 0

                        TextRenderer.DrawText(e.Graphics, str, _
                                            e.CellStyle.Font, r1, _
                                            e.CellStyle.ForeColor, dgvReport.ColumnHeadersDefaultCellStyle.BackColor, _
                                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End Select

                e.Handled = True
            Finally
                brush.Dispose()
                pen1.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' A click on a result row loads that row's PDF ID from column 2 into the report.
    ''' </summary>
    Private Sub dgvResult_Click(sender As Object, e As System.EventArgs) Handles dgvResult.Click

        Dim wIdxa As Integer
        Dim wStatus As String = ""

        wIdxa = dgvResult.CurrentCell.RowIndex
        wPIDNum = CStr(dgvResult.Item(2, wIdxa).Value)
        sub_dgvReport(wStatus)
    End Sub
    Private Sub frmHanawalt_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Sets the row-header width from the digit count of FirstDisplayedScrollingRowIndex + 7, minus
    ''' one. For example, first row 95 gives 102, three digits, so case 2 and width 65.
    ''' </summary>
    Private Sub dgvResult_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvResult.Scroll
        Console.WriteLine(dgvResult.RowHeadersWidth.ToString)
        Select Case Len(Trim((dgvResult.FirstDisplayedScrollingRowIndex + 7).ToString)) - 1
            Case 0
                dgvResult.RowHeadersWidth = 55
            Case 1
                dgvResult.RowHeadersWidth = 60
            Case 2
                dgvResult.RowHeadersWidth = 65
            Case 3
                dgvResult.RowHeadersWidth = 70
            Case 4
                dgvResult.RowHeadersWidth = 75
            Case 5
                dgvResult.RowHeadersWidth = 80
            Case 6
                dgvResult.RowHeadersWidth = 85
        End Select
        dgvResult.Refresh()
    End Sub
    ''' <summary>
    ''' Finds the cell under the mouse from the column widths and row heights. Over a D column, the
    ''' hidden S score to its right is shown as a popup when it is positive.
    ''' </summary>
    Private Sub dgvResult_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvResult.MouseMove
        Dim i As Integer
        Dim wx As Integer
        Dim wy As Integer
        Dim posx As Integer = dgvResult.HorizontalScrollingOffset
        Dim posCr As Integer
        Dim posCb As Integer
        '-----
        wy = dgvResult.RowHeadersWidth
        wx = dgvResult.ColumnHeadersHeight

        myMousePosCurX = e.X + dgvResult.HorizontalScrollingOffset
        myMousePosCurY = e.Y + dgvResult.VerticalScrollingOffset

        posCr = -1
        posCb = -1
        For i = 0 To dgvResult.Columns.Count - 1
            If dgvResult.Columns(i).Visible Then
                wy = wy + dgvResult.Columns(i).Width
            End If
            If wy > myMousePosCurX Then
                posCr = i
                Exit For
            End If
        Next i
        For i = 0 To dgvResult.Rows.Count - 1
            wx = wx + dgvResult.Rows(i).Height
            If wx > myMousePosCurY Then
                posCb = i
                Exit For
            End If
        Next i
        ' posCr ≥ 6 and even selects D1 to D8. posCb stays -1 when the cursor is below the last
        ' row.
        If posCb >= 0 And posCr >= 6 And posCr Mod 2 = 0 Then
            If Val(dgvResult(posCr + 1, posCb).Value) > 0 Then
                System.Windows.Forms.Help.ShowPopup(Me, CStr(dgvResult(posCr + 1, posCb).Value), MousePosition)
            Else
                Me.Activate()
            End If
        Else
            Me.Activate()
        End If
    End Sub
End Class
