' Menu, grid and ribbon handlers for one open card window. They print, save and copy the card and
' its chart, open cross-referenced and recent cards, close cards, and convert the pattern between
' 2θ, sin θ and Q or to another wavelength. Open cards are tracked in the shared PdfDat array,
' indexed 0 to PdfDatNo. Closing a card drops its entry unless PdfDtFlg marks a close-all. The
' card number is read back from the window title, "PDF Number: " followed by the dashed number, so
' any title rebuilt here must keep the number starting at character 13. The conversion handlers
' share pWlength, pAuthWlength and pLblDsp, and on their normal path they call sub_Wavelength
' after redrawing.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing


Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a quoted search argument from the card formula and passes it to Explorer. The page
    ''' opens maximized and the window titled "Search" is minimized. On success the menu check moves
    ''' from Elements to Formula and pAtomWork becomes 2.
    ''' </summary>
    Private Sub mnuOptAWFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        On Error GoTo err_mnuOptAWFormula_Click

        Dim wCFormula As Short
        Dim wFormula  As String
        Dim wWork     As String
        Dim swCnt     As Integer
        Dim swTolCnt  As Short

        wFormula = ""
        swCnt = 1
        swTolCnt = Len(pCFormula)
        ' Copies pCFormula up to the first "!" (Chr(33)) and skips spaces. For example, "Fe2 O3
        ' !x" gives "Fe2O3".
        For wCFormula = swCnt To swTolCnt
            If Not Mid(pCFormula, wCFormula, 1) = " " Then
                If Mid(pCFormula, wCFormula, 1) = Chr(33) Then Exit For
                wFormula = wFormula & Mid(pCFormula, wCFormula, 1)
            End If
        Next wCFormula
        ' txtAtomWork(4) and txtAtomWork(5) wrap the formula. Any double quotes (Chr(34)) are then
        ' removed from the whole string before it is quoted once, so the argument reaches
        ' ShellExecute as a single quoted token.
        wFormula = txtAtomWork(4) & wFormula & txtAtomWork(5)
        wWork = ""
        swCnt = 1
        swTolCnt = Len(wFormula)
        For wCFormula = swCnt To swTolCnt
            If Not Mid(wFormula, wCFormula, 1) = Chr(34) Then
                wWork = wWork & Mid(wFormula, wCFormula, 1)
            End If
        Next wCFormula
        wWork = Chr(34) & wWork & Chr(34)
        '       Web検索エンジン
        Dim ClassFound As Object = FindWindow(vbNullString, "Search")
        ' The window titled "Search" is minimized, and the result page below is maximized.
        ShowWindow(CInt(ClassFound), SW_SHOWMINIMIZED)

        Dim Result As Integer

        ' txtAtomWork(0) is passed as the working directory. The return value is kept but not
        ' tested, so a failed launch shows no message here.
        Result = ShellExecute(0, "open", "Explorer.exe", wWork, txtAtomWork(0), SW_SHOWMAXIMIZED)

        ' The result window is found by its exact title text, so a different title finds no window
        ' and it is not maximized.
        ClassFound = FindWindow(vbNullString, "List of substances | Search materials | Inorganic Material Database - Windows Internet Explorer")
        ShowWindow(CInt(ClassFound), SW_SHOWMAXIMIZED)

        pClsDocu1.mnuOptAWElements.IsChecked = False
        pAtomWork = 2
        pClsDocu1.mnuOptAWFormula.IsChecked = True

        Exit Sub

err_mnuOptAWFormula_Click:

        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "AtomWork Elements")
        Exit Sub

    End Sub

    Private Sub mnuCardXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim wdpic As System.Drawing.Graphics
        Dim wPath As String

        '/////////////////////////////////////////////////////
        'XMLデータ作成Sub
        '
        'JPEGファイル保存

        If Not pFilDirU = "" Then
            wPath = pFilDirU
        Else
            ' Falls back to the program folder and adds a trailing backslash only when one is
            ' missing, so the file name can be appended directly.
            wPath = CStr(IIf(Strings.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath, My.Application.Info.DirectoryPath & "\"))
        End If
        wPath &= pPIDNum & ".jpg"

        picChartXML.Image = Nothing

        ' Draws onto a fresh YellowGreen canvas, with the chart image placed at 150,150. That
        ' composite is saved as <pPIDNum>.jpg before the XML export runs.
        wdpic = Fnc_AutoRedraw(picChartXML)
        wdpic.Clear(System.Drawing.Color.YellowGreen)

        Sub_DrawImage(wdpic, picChart.Image, 150, 150)

        picChartXML.Image.Save(wPath, System.Drawing.Imaging.ImageFormat.Jpeg)

        '//////////////////////////////////////////////////////////////
        'XMLファイル作成

        ExportXMLFile()

    End Sub

    Private Sub mnuCPCurrent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim wRet    As System.Windows.Forms.DialogResult

        'Wavelength
        '回折線強度の印刷に影響のあるプリンタ解像度に対応するRate値
        '2400dpi ==> 1000.0 / (2400 * 6) = 0.069444

        On Error GoTo err_mnuCPCurrent_Click

        ' The title is "PDF Number: " (12 characters) plus the number, so Mid from 13 yields the
        ' dashed number and any suffix.
        Dim wEyeCatch As String = Trim(Mid(Me.Text, 13))
        Dim wChartNam As String

        wChartNam = Trim(lblDsp.Text)

        'Rate値算出
        pdg1.Document = pdc1
        wRet = pdg1.ShowDialog()
        If wRet <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' The print rate is 1000 / (6 × horizontal dpi). At 600 dpi this gives 1000 / 3600 ≈
        ' 0.278. Below 167 dpi the formula would exceed 1 (166 dpi gives about 1.004), so the rate
        ' is held at 1.0.
        pWDPerDT = CSng(1000 / (6 * pdc1.DefaultPageSettings.PrinterResolution.X))
        'Wavelength
        If pdc1.DefaultPageSettings.PrinterResolution.X < 167 Then pWDPerDT = 1.0!

        '印刷情報（名称）退避(単票用)
        gSPCnt = 1
        ' A one-card print job fills only slot 1 of gSPrint (bounds 0 to 1), with gSPIdx pointing
        ' at it for the print handler.
        ReDim gSPrint(gSPCnt)
        gSPrint(gSPCnt).gSPPdf = wEyeCatch
        gSPrint(gSPCnt).gSPLbl = wChartNam
        gSPIdx = 1
        pPageCNT = 1 'ページ番号ゼロサスペンド
        pCurrentRow = 0 'カレント位置初期化

        '日付印刷

        pdc1.Print()

        '後処理
        gSPCnt = 0
        ' The single-entry print list is cleared after printing, and the error path clears it too,
        ' so no stale entry survives into the next print.
        ReDim gSPrint(gSPCnt)

        Exit Sub

err_mnuCPCurrent_Click:

        gSPCnt = 0
        ReDim gSPrint(gSPCnt)
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "Card / Print")

        Exit Sub

    End Sub

    Private Sub mnuCPSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmSelectPrint.ShowDialog()
    End Sub

    Private Sub mnuCurrentClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub dgvCrossRef_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCrossRef.CellMouseEnter

        'Sender と　e.ColumnIndex、e.RowIndex から該当のセルが逆引きできる
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 And e.RowIndex < dgvCrossRef.RowCount - 1 Then
            Dim mouseOnGrid As DataGridView = CType(sender, DataGridView)
            mouseOnGrid.Item(e.ColumnIndex, e.RowIndex).Style = mouseCellStyle
        End If

    End Sub

    Private Sub dgvCrossRef_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCrossRef.CellMouseLeave

        'Sender と　e.ColumnIndex、e.RowIndex から該当のセルが逆引きできる
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            Dim mouseOnGrid As DataGridView = CType(sender, DataGridView)
            mouseOnGrid.Item(e.ColumnIndex, e.RowIndex).Style = defaultCellStyle
        End If

    End Sub

    Private Sub dgvCrossRef_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvCrossRef.Click
        Dim ColNo As Integer
        Dim RowNo As Integer
        Dim wPdfNo As String
        Dim wStsCode As Short
        Dim wTblCode As Short

        If dgvCrossRef.CurrentCell Is Nothing Then Exit Sub

        wPdfNo = ""
        ColNo = dgvCrossRef.CurrentCell.ColumnIndex
        RowNo = dgvCrossRef.CurrentCell.RowIndex

        'PDFナンバー確定
        wPdfNo = CStr(dgvCrossRef.Item(0, RowNo).Value)
        ' Turns a dashed number such as "01-234-5678" into "012345678" by taking characters 1–2,
        ' 4–6 and 8–11 of the trimmed cell text.
        wPdfNo = (Mid(Trim(wPdfNo), 1, 2)) & (Mid(Trim(wPdfNo), 4, 3)) & (Mid(Trim(wPdfNo), 8, 4))

        '被検索カード名作成
        PdfNoMake(wPdfNo)

        '検索　存在しなければ終了
        wTblCode = 1 : wStsCode = 1
        ' The same PdfSeek call (table 1, status 1) is made here and again after the card-count
        ' check. Only a 0 result from the second call shows the ribbon and positions the new card.
        If PdfSeek(wPdfNo, wTblCode, wStsCode) > 0 Then Exit Sub

        'PDFカード数チェック
        wTblCode = 1 : wStsCode = 0
        If PdfSeek(wPdfNo, wTblCode, wStsCode) = 1 Then
            MsgBox("PDF2plus supports to open up to 10 cards.", MsgBoxStyle.OkOnly, "PDF2plus")
            ' When the count check returns 1, the message is shown and this card window is closed.
            Me.Close()
        Else
            wTblCode = 1 : wStsCode = 1
            'チェックOK ==> PDFカード表示
            If PdfSeek(wPdfNo, wTblCode, wStsCode) = 0 Then
                pClsDocu1.RibbonDocu1.Visibility = Windows.Visibility.Visible
                Call sub_SetFormPosition(pPIDNum, frmMain)
            End If
        End If


    End Sub

    Private Sub mnuAllClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim wCnt    As Short, wChkCnt As Short

        ' Setting PdfDtFlg first makes each FormClosing below skip its own PdfDat removal, because
        ' the list is emptied here in one step (PdfDatNo = -1 means no entries).
        PdfDtFlg = True
        ReDim PdfDat(0)
        PdfDatNo = -1

        wChkCnt = Application.OpenForms.Count - 1
        wCnt = 0
        ' Walks OpenForms from the highest index downward, so closing a form does not shift the
        ' indices still to be visited. Only windows whose title starts with "PDF Number:" are
        ' closed.
        Do Until wCnt >= wChkCnt
            If Strings.Left(Application.OpenForms(wChkCnt - wCnt).Text, 11) = "PDF Number:" Then
                 Application.OpenForms(wChkCnt - wCnt).Close()
            End If
            wCnt = wCnt + 1
        Loop

        PdfDtFlg = False

    End Sub

    ''' <summary>
    ''' Closing one card drops its own PdfDat entry (found by the number in the title), so that
    ''' PdfDat(0..PdfDatNo) keeps one entry per open card for sub_SetFormPosition. While PdfDtFlg is
    ''' set the caller closes every card and keeps or empties PdfDat itself.
    ''' </summary>
    Private Sub frmDocument_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim wCnt, wNxt As Short
        Dim wPIDNum As String

        If PdfDtFlg Then Exit Sub

        ' Rebuilds the undashed number from fixed title positions. For example, "PDF Number:
        ' 01-234-5678" gives "012345678".
        wPIDNum = Mid(Me.Text, 13, 2) & Mid(Me.Text, 16, 3) & Mid(Me.Text, 20, 4)
        For wCnt = 0 To PdfDatNo
            If PdfDat(wCnt).wkPIDNum = wPIDNum Then
                ' Shifts later entries down by one over the removed slot. The old last slot is
                ' then past PdfDatNo and is no longer counted.
                For wNxt = wCnt To PdfDatNo - 1
                    PdfDat(wNxt) = PdfDat(wNxt + 1)
                Next wNxt
                PdfDatNo = PdfDatNo - 1
                Exit For
            End If
        Next wCnt

    End Sub

    Private Sub mnuCardExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' FileClose with no arguments closes every file opened with FileOpen. End then stops the
        ' program at once, without raising the forms' closing events.
        FileClose()
        End

    End Sub

    ''' <summary>
    ''' Opens a card from a recent-file header. Only on a 0 result from PdfSeek does it close the
    ''' number-entry form, show the ribbon, position the card and refresh the recent-file list.
    ''' </summary>
    Public Sub mnuRecentFil_Click(ByVal wHeader As String)

        Dim wStsCode, wTblCode As Short

        Dim wPDFNo As String = Trim(wHeader)

        '被検索カード名作成
        PdfNoMake(wPDFNo)

        '検索　存在したらカード表示
        wTblCode = 1 : wStsCode = 1
        If PdfSeek(wPDFNo, wTblCode, wStsCode) = 0 Then
            frmPdfNo.Close()
            pClsDocu1.RibbonDocu1.Visibility = Windows.Visibility.Visible
            Call sub_SetFormPosition(pPIDNum, frmMain)
            Call GetRecentFiles()
        End If

    End Sub

    Private Sub mnuCSaveGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' GetFilNamBM returns an empty string when no file name is chosen. Mode 1 is used for the
        ' chart image and mode 0 for the card.
        Dim wFilNam As String = Me.GetFilNamBM("", 1)
        If wFilNam = "" Then Exit Sub

        picChart.Image.Save(wFilNam)


    End Sub

    Private Sub mnuCPGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim wRet    As System.Windows.Forms.DialogResult

        'Wavelength
        '回折線強度の印刷に影響のあるプリンタ解像度に対応するRate値
        '2400dpi ==> 1000.0 / (2400 * 6) = 0.069444

        On Error GoTo err_mnuCPCurrent_Click

        'Rate値算出
        pdg1.Document = pdc2
        wRet = pdg1.ShowDialog()
        If wRet <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        pWDPerDT = CSng(1000 / (6 * pdc2.DefaultPageSettings.PrinterResolution.X))
        'Wavelength
        If pdc2.DefaultPageSettings.PrinterResolution.X < 167 Then pWDPerDT = 1.0!

        '日付印刷

        pdc2.Print()
        Exit Sub

err_mnuCPCurrent_Click:

        ' Error 32755 is treated as a cancel and exits without a message.
        If Err.Number = 32755 Then Exit Sub 'Cancel Selected !
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "Chart / Print")

    End Sub

    Private Sub mnuCSaveCard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim wFilNam As String = Me.GetFilNamBM("", 0)
        If wFilNam = "" Then Exit Sub

        Dim wEyeCatch As String = Mid(Me.Text, 13)
        Dim wChartNam As String = Me.lblDsp.Text

        Call CardSave(wEyeCatch, wChartNam, wFilNam)
    End Sub

    Private Sub mnuECopyCard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim wEyeCatch As String = Mid(Me.Text, 13)
        Dim wChartNam As String = Me.lblDsp.Text

        Call EditCopyProc(wEyeCatch, wChartNam)
    End Sub

    Private Sub mnuECopyGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(picChart.Image)

    End Sub

    Private Sub mnuEditGOM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmUser.Show()
    End Sub

    Private Sub mnuBookForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim wStsCode As Short
        ' The parentheses around pPIDNum pass a copy, so PdfSeek cannot change pPIDNum even if its
        ' parameter is ByRef.
        wStsCode = PdfSeek((pPIDNum), 0, 1)
        frmOldDoc.Show()
    End Sub

    Private Sub mnuSearchDlg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' p_CmdMenu(1) is enabled when AnyFormsLeft returns -1 for titles starting with "Results:"
        ' (8 characters) and disabled otherwise. It changes only when it differs from the target
        ' state.
        If AnyFormsLeft("Results:", 8) = -1 Then
            If p_CmdMenu(1).Enabled = False Then
                p_CmdMenu(1).Enabled = True
            End If
        Else
            If p_CmdMenu(1).Enabled = True Then
                p_CmdMenu(1).Enabled = False
            End If
        End If

        Dim wPdfNo As String = "000000000"
        ' A fixed all-zero number is passed with table 1, status 0, the same pair used for the
        ' card-count check in the grid click.
        Call PdfSeek(wPdfNo, 1, 0)

        If frmMenu.WindowState = FormWindowState.Minimized Then frmMenu.WindowState = FormWindowState.Normal

        frmMenu.Show()
    End Sub

    ''' <summary>
    ''' Records the current label and wavelength in every PdfDat entry for this card. It then
    ''' decides from pAuthWlength whether to ask about saving the user default wavelength, and if
    ''' confirmed rewrites ConfigPDF2.txt.
    ''' </summary>
    Private Sub sub_Wavelength()

        On Error GoTo err_sub_Wavelength

        Dim wCnt As Short, wStringConfigDef As String, wConfigStr  As String
        Dim wFileNum As Integer

        'Wavelength データベース内の一致するPIDのWavelenthを更新
        For wCnt = 0 To PdfDatNo
            If PdfDat(wCnt).wkPIDNum = pPIDNum Then
                PdfDat(wCnt).wkLblDsp = pLblDsp
                PdfDat(wCnt).wkWlength = pWlength
            End If
        Next wCnt

        ' 0 prompts only when a user default exists, and 1 prompts only when the chosen wavelength
        ' differs from it. Any other value, such as the 2 set by the 2θ/sin θ/Q handlers, stops
        ' after the PdfDat update.
        Select Case pAuthWlength
            Case 0.0!
                If pUDefWlength = 0.0! Then Exit Sub
            Case 1.0!
                If pUDefWlength = pWlength Then
                    Exit Sub
                End If
            Case Else
                Exit Sub
        End Select

        frmWLength.ShowDialog()
        ' frmWLength can set pAuthWlength to 2, which declines the save.
        If pAuthWlength = 2.0! Then Exit Sub

        'Wavelength 設定ファイルの新規作成
        txtConfig(4) = "#Wlength = " & CStr(pUDefWlength)

        'Wavelength ファイル新規作成
        wStringConfigDef = "ConfigPDFW"
        '
        Do
            ' Finds an unused temporary name by appending W until no file matches: ConfigPDFW.txt,
            ' then ConfigPDFWW.txt, and so on.
            wConfigStr = Dir$(pFilDirA & wStringConfigDef & ".txt", FileAttribute.Normal)
            If UCase(wConfigStr) = UCase(wStringConfigDef & ".txt") Then
            Else
                Exit Do
            End If
            wStringConfigDef = wStringConfigDef & "W"
        Loop

        'shellコマンドに処理停止が無い（動作の確認時には）ために、
        'Shellコマンドを訂正するための代替のシーケンス

        'シーケンシャルファイルをオープンする宣言
        wFileNum = FreeFile()
        FileOpen(wFileNum, pFilDirA & wStringConfigDef & ".txt", OpenMode.Output)

        'オープンしたシーケンシャルファイルに書き込み
        For wCnt = 0 To 6
            PrintLine(wFileNum, txtConfig(wCnt))
        Next wCnt


        'ファイルクローズ
        FileClose(wFileNum)

        Kill(pFilDirA & "ConfigPDF2.txt")
        Rename(pFilDirA & wStringConfigDef & ".txt", pFilDirA & "ConfigPDF2.txt")

        Exit Sub

err_sub_Wavelength:

        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "Wavelength Error")
        Exit Sub

    End Sub


    Private Sub mnuConv2Theta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim sFormCfg As Short
        Dim wdpic As System.Drawing.Graphics

        '2θが選択
        wdpic = Fnc_AutoRedraw(picCard2)

        ' pAuthWlength = 2 makes the closing sub_Wavelength call only refresh PdfDat, with no
        ' prompt or file write.
        pConvSub0 = 0 : pAuthWlength = 2.0!
        ' In the Symbol font the letter q renders as θ, so the label reads 2θ while its text stays
        ' "2q". The other handlers match on that text.
        lblDsp.Font = New System.Drawing.Font("Symbol", 10.0!, System.Drawing.FontStyle.Bold)

        lblDsp.Text = "2q"
        pLblDsp = lblDsp.Text

        '_配列作成
        sFormCfg = CardPatternMake(1, pWlength)
        PatternSet(sFormCfg)
        ''パターン表示
        Call CardPatternSetPic(picCard2, sFormCfg, w_CLine, 0)
        Call sub_Wavelength()
    End Sub

    Private Sub mnuConvSin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim sFormCfg As Short
        Dim wdpic As System.Drawing.Graphics

        'SinΘが選択
        wdpic = Fnc_AutoRedraw(picCard2)

        pConvSub0 = 0 : pAuthWlength = 2.0!

        lblDsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        lblDsp.Text = "SS"

        pLblDsp = lblDsp.Text

        '_配列作成
        sFormCfg = CardPatternMake(2, pWlength)
        PatternSet(sFormCfg)
        ''パターン表示
        Call CardPatternSetPic(picCard2, sFormCfg, w_CLine, 0)
        Call sub_Wavelength()
    End Sub

    Private Sub mnuConvQ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim sFormCfg As Short
        Dim wdpic As System.Drawing.Graphics
        'Q'が選択
        wdpic = Fnc_AutoRedraw(picCard2)

        pConvSub0 = 0 : pAuthWlength = 2.0!

        lblDsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        lblDsp.Text = "Q"

        pLblDsp = lblDsp.Text

        '_配列作成
        sFormCfg = CardPatternMake(3, pWlength)
        PatternSet(sFormCfg)
        ''パターン表示
        Call CardPatternSetPic(picCard2, sFormCfg, w_CLine, 0)
        Call sub_Wavelength()
    End Sub

    Private Sub mnuConvSub0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim sFormCfg As Short
        Dim RibRButn As System.Windows.Controls.Ribbon.RibbonRadioButton
        Dim vWork, vLabel, vDsp As String

        Dim wCnt As Short
        Dim wdpic As System.Drawing.Graphics

        RibRButn = CType(sender, System.Windows.Controls.Ribbon.RibbonRadioButton)

        ' The ribbon button name from character 11 onward gives pConvSub0. Val of the first 7
        ' label characters gives the wavelength, and Val stops at the first non-numeric character,
        ' so "1.54056 Cu" gives 1.54056.
        vWork = Mid(RibRButn.Name, 11)
        vLabel = Mid(RibRButn.Label, 1, 7)

        Dim SCnt As Short
        Dim vPIDNum As String

        vDsp = ""

        wdpic = Fnc_AutoRedraw(picCard2)

        pConvSub0 = Val(vWork)

        ' A label with no positive number exits here, after pConvSub0 has already been set but
        ' before the wavelength or display changes.
        If Val(vLabel) <= 0 Then
            Exit Sub
        End If

        pAuthWlength = 1.0!
        pWlength = CSng(Val(vLabel))

        vDsp = " <Wavelength:" & CStr(pWlength) & ">"

        Select Case lblDsp.Text
            Case "2q"
                wCnt = 1
            Case "SS"
                wCnt = 2
            Case "Q"
                wCnt = 3
            Case Else
                wCnt = 0
        End Select
        pLblDsp = lblDsp.Text

        vPIDNum = pPIDNum
        ' Rebuilds the title with the number at character 13, which keeps FormClosing and the
        ' print/save handlers working. A "D" database code adds " [Deleted]", otherwise ten spaces
        ' are added.
        Text = "PDF Number: " & Strings.Left(vPIDNum, 2) & "-" & Mid(vPIDNum, 3, 3) & "-" & Mid(vPIDNum, 6, 4) & IIf(pDBCode = "D", " [Deleted]", "          ") & vDsp

        '_配列作成
        sFormCfg = CardPatternMake(wCnt, pWlength)
        w_CLine = 0

        PatternSet(sFormCfg)
        ''パターン表示
        Call CardPatternSetPic(picCard2, sFormCfg, w_CLine, 0)

        SCnt = 0
        SCnt = ChartValuesMakeS(SCnt, vPIDNum, 1, pWlength)

        '-------------------------------------------------------
        sFormCfg = Int(gMax2th / 2)
        ' Widens the x-range to the even number at or below gMax2th, plus 4. For example, 87 gives
        ' Int(43.5) = 43, and (43 + 2) × 2 = 90.
        gMax2th = (sFormCfg + 2) * 2
        w_BlnLn = False

        mnuPPopZmOut.Enabled = False
        ' Resets the zoom stack to one level showing 0–100 vertically and 0–gMax2th horizontally.
        ' Zoom-out is disabled because there is no earlier level.
        CZmNo = 0
        ReDim CZm(CZmNo)
        CZm(CZmNo).Btm = 0 : CZm(CZmNo).Top = 100.0 : CZm(CZmNo).Lft = 0 : CZm(CZmNo).Rgt = gMax2th

        'チャート表示
        picChart.Image = Nothing
        Call subChartSPic(picChart, (Me), CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
        ' With pAuthWlength = 1, the user is asked only when the chosen wavelength differs from
        ' the user default.
        Call sub_Wavelength()

    End Sub

    Private Sub mnuConvSub1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim sFormCfg As Short
        Dim wdpic As System.Drawing.Graphics
        Dim wWork, wRad, wLabel As String
        Dim wCnt, wSCnt As Short
        Dim vPIDNum As String
        wLabel = ""
        wWork = "" : wRad = "" : wLabel = ""

        wdpic = Fnc_AutoRedraw(picCard2)

        ' pAuthWlength = 0 means the wavelength comes from the card itself, so sub_Wavelength
        ' later prompts only if a user default is set.
        pAuthWlength = 0.0!

        pConvSub0 = 0


        Call CardRad(wWork, wRad, wLabel)
        ' Val returns 0 for an empty or non-numeric radiation value, so such cards, like
        ' non-positive ones, fall back to 1.54056.
        pWlength = CSng(IIf(Val(wRad) <= 0, 1.54056, Val(wRad)))


        Select Case lblDsp.Text
            Case "2q"
                wCnt = 1
            Case "SS"
                wCnt = 2
            Case "Q"
                wCnt = 3
            Case Else
                wCnt = 0
        End Select

        pLblDsp = lblDsp.Text
        vPIDNum = pPIDNum
        ' This title uses a different wavelength suffix from the ribbon handler, but keeps the
        ' number at character 13 for the title parsers.
        Text = "PDF Number: " & Strings.Left(vPIDNum, 2) & "-" & Mid(vPIDNum, 3, 3) & "-" & Mid(vPIDNum, 6, 4) & IIf(pDBCode = "D", " [Deleted]", "          ") & "  Wavelength:" & pWlength

        '_配列作成
        sFormCfg = CardPatternMake(wCnt, pWlength)
        w_CLine = 0
        PatternSet(sFormCfg)
        Call CardPatternSetPic(picCard2, sFormCfg, w_CLine, 0)

        wSCnt = 0
        wSCnt = ChartValuesMakeS(wSCnt, vPIDNum, 1, pWlength)

        '-------------------------------------------------------
        sFormCfg = CShort(Int(gMax2th / 2))
        gMax2th = (sFormCfg + 2) * 2
        w_BlnLn = False

        mnuPPopZmOut.Enabled = False
        CZmNo = 0
        ReDim CZm(CZmNo)
        CZm(CZmNo).Btm = 0 : CZm(CZmNo).Top = 100.0 : CZm(CZmNo).Lft = 0 : CZm(CZmNo).Rgt = gMax2th

        'チャート表示
        picChart.Image = Nothing
        Call subChartSPic(picChart, (Me), CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, w_CLine)
        Call sub_Wavelength()

    End Sub

End Class
