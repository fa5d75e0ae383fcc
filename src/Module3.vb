' Shared state and helpers for a diffraction-card viewer: module-level globals hold the open
' documents, query lists, the user peak list, chart geometry and card format choices that forms
' and other modules read and write. Card text comes from one of three builders, chosen by
' gFInfo(44). Each builder reads Tbl_Cellpar and Tbl_CFORM_Search through aCn, fills work strings
' through Card* helpers, then walks the peak rows that CardPatternMake leaves in DInfo;
' EditCopyProc and CardSave send the result to the clipboard or to a file. Charts flow from
' ChartValuesMakeS or ChartValuesMakeC, which append peaks to gCInfo and update gMax2th, into
' subChartSPic and subChartLPic, which size their axes with sub_ChtMrk. The card builders take
' their choices from gFInfo as GetFormatItems fills it, and the recent-file and save-path routines
' keep their values in the registry through GetSetting and SaveSetting.
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO

Module Module3
    Public pTopDocu As Byte = 0
    ''' <summary>
    ''' Top offset of the first document window; sub_SetFormPosition adds 20 per window to both Top
    ''' and Left, so the window at index 2 opens at Top 160, Left 40.
    ''' </summary>
    Public pcPosDocu As Short = 120

    Public pDate As String = ""       'System Date
    Public pTime As String = ""
    Public pProcess As New Process
    Public PdfDtFlg As Boolean        'True = 表示中

    Public pbNoData As Integer        'Flag for Result Process of PdfSeek
    Public pbNoShow As Integer
    Public pbNoRSet As Integer
    Public pConvSub0 As Byte          'Flag for Result Process
    Public pXSearchFlg As Boolean     ' X-ray Search Mode Flag
    Public pProcessFLG As Boolean

    Public Const maxConfig As Byte = 6
    ''' <summary>
    ''' VB array bounds are upper bounds, so txtConfig has seven slots, indices 0 through maxConfig
    ''' (6).
    ''' </summary>
    Public txtConfig(maxConfig) As String

    Public pFilDirC As String         'Current File Path
    Public pFilDirN As String         'New File Path

    Public p_cnvDPISX As Single
    Public p_cnvDPISY As Single
    Public p_cnvDPIPX As Single
    Public p_cnvDPIPY As Single

    ''' <summary>
    ''' Query lists kept with their counts (gQno, pQno) and current SQL text; gQueryInfo and
    ''' pQueryInfo below describe one entry each.
    ''' </summary>
    Public gQList() As gQueryInfo
    Public gQno As Short
    Public gSQL As String
    Public pQList() As pQueryInfo
    Public pQno As Short
    Public pSQL As String

    ''' <summary>
    ''' Each Char array stands for a fixed-length text field: VBFixedString gives its length to VB
    ''' file I/O and MarshalAs ByValArray gives its inline length when marshalled, here 2, 40, 3, 70
    ''' and 6 characters. Declaring the structure does not allocate the arrays; they stay Nothing
    ''' until assigned.
    ''' </summary>
    Public Structure gQueryInfo
        Public QHit As Integer
        <VBFixedString(2), MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public QCod() As Char
        <VBFixedString(40), MarshalAs(UnmanagedType.ByValArray, SizeConst:=40)> Public QStr() As Char
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public QBol() As Char
        <VBFixedString(70), MarshalAs(UnmanagedType.ByValArray, SizeConst:=70)> Public QSql() As Char
        <VBFixedString(6), MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)> Public QTbl() As Char
    End Structure

    ''' <summary>
    ''' Same fields as gQueryInfo plus one variable-length String, QDtl, placed between QStr and
    ''' QBol, so its record layout differs from gQueryInfo's.
    ''' </summary>
    Public Structure pQueryInfo
        Public QHit As Integer
        <VBFixedString(2), MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public QCod() As Char
        <VBFixedString(40), MarshalAs(UnmanagedType.ByValArray, SizeConst:=40)> Public QStr() As Char
        Public QDtl As String
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public QBol() As Char
        <VBFixedString(70), MarshalAs(UnmanagedType.ByValArray, SizeConst:=70)> Public QSql() As Char
        <VBFixedString(6), MarshalAs(UnmanagedType.ByValArray, SizeConst:=6)> Public QTbl() As Char
    End Structure

    '#--- structure & function for PDF display document
    Public PdfDat() As PdfData
    Public PdfDatNo As Short

    ''' <summary>
    ''' wkPIDNum is the card number the window shows; entries appended by sub_SetFormPosition start
    ''' with an empty wkLblDsp and a wkWlength of 0.
    ''' </summary>
    Public Structure PdfData
        Public wkPIDNum As String
        Public wkLblDsp As String
        Public wkWlength As Single
    End Structure

    ''' <summary>
    ''' Opens its own Jet OLE DB connection to WinPDF2.mdb in the application's startup folder,
    ''' lists the user tables and returns True as soon as one name matches, False otherwise. The
    ''' connection is opened and closed on every call and is separate from the ODBC connections used
    ''' by the rest of the module.
    ''' </summary>
    Public Function isExistsTable(ByRef strTableName As Object) As Boolean
        Dim myCn As New System.Data.OleDb.OleDbConnection
        Dim myTable As System.Data.DataTable
        Dim myRow As Integer
        '
        myCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
        System.Windows.Forms.Application.StartupPath & "\" & "WinPDF2.mdb"
        myCn.Open()
        isExistsTable = False
        ' The four restriction values filter catalog, schema, table name and table type; only the
        ' type is set, so every user table comes back while views and system tables are left out.
        myTable = myCn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, _
                  New Object() {Nothing, Nothing, Nothing, "TABLE"})
        For myRow = 0 To myTable.Rows.Count - 1          ' テーブルの数だけループ 
            If strTableName = myTable.Rows(myRow).Item(2).ToString Then 'TABLE_NAMEの列
                isExistsTable = True
                Exit For
            End If
        Next myRow
        myCn.Close()
        myCn = Nothing
    End Function

    '# Fomular Selected Searching Window open
    '#---------------------------------------------------------------------------
    Public pHanPdf() As hIdx
    Public pHanCnt As Integer
    Public pHanPfNo() As Byte
    Public pHanPfCt As Integer
    Public pHanRTxt As String
    Public pHanFink As Short
    Public pHanTErr As Single
    Public pHanMaxR As Byte
    Public pHanLowG As Short
    Public pHanWDsp As Byte
    Public pPBarFlg As Byte

    ''' <summary>
    ''' VBFixedArray(7) gives hD eight elements (0 to 7) for VB file I/O, but a structure's array
    ''' field is Nothing until allocated, so Initialize has to run on each hIdx before hD is
    ''' indexed.
    ''' </summary>
    Public Structure hIdx
        Public hFlagD As Byte           '1st d score
        Public hFlagI As Byte           '1st d score
        Public hScore As Short
        <VBFixedArray(7)> Public hD() As hDSpacing
        Public Sub Initialize()
            ReDim hD(7)
        End Sub
    End Structure

    Public Structure hDSpacing
        Public hDsp As Single
        Public hSco As Short
    End Structure

    ''' <summary>
    ''' Peak rows for the current card. The card builders read entries 1 through the count
    ''' CardPatternMake returns. Field widths: dth and dsp 9 characters, Its 5, H_1 and K_1 3, L_1
    ''' 4. Flg nonzero marks a row that CardItemImage brackets.
    ''' </summary>
    Public DInfo() As DataInfo
    Public DInfoNo As Short

    Public Structure DataInfo
        <VBFixedString(9), MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> Public dth() As Char
        <VBFixedString(5), MarshalAs(UnmanagedType.ByValArray, SizeConst:=5)> Public Its() As Char
        Public Flg As Byte
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public H_1() As Char
        <VBFixedString(3), MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public K_1() As Char
        <VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public L_1() As Char
        <VBFixedString(9), MarshalAs(UnmanagedType.ByValArray, SizeConst:=9)> Public dsp() As Char
    End Structure

    ''' <summary>
    ''' Position/length pairs; after each CnvPicode call the card builders reset this list to one
    ''' slot with PIcdNo at -1, so every string starts from an empty list.
    ''' </summary>
    Public PIcd() As PIcode
    Public PIcdNo As Short

    Public Structure PIcode
        Public Sstart As Short
        Public Slength As Short
    End Structure

    Public Structure Detail
        Public DBKDd As Double
        Public DBInt As Byte
        Public UKKDd As Double
        Public UKInt As Byte
        Public UKMis As Boolean
        Public ATPer As Double
        Public iErrPer As Double
        Public iErrL As Double
        Public iErrU As Double
        Public iErrW As Double
        Public iErrGL As Double
        Public iErrGU As Double
        Public iErrGM As Double
        Public iErrNL As Double
        Public iErrNU As Double
        Public iErrNM As Double
        Public iErrND As Double
        Public iErrDLT As Double
        Public iErrFX As Double
        Public dErrDLT As Double
        Public dErrFX As Double
        Public ScoreINI As Double
        Public ScoreiErr As Short
        Public ScoredErr As Short
        Public ScoreSUM As Short
    End Structure

    Public Structure Table
        Public SetNo As Byte
        Public PdfNo As Short
        Public DATA() As Detail
        Public CNT As Short
        Public NetScore As Short
        Public TotalScore As Short
    End Structure

    Public pMode As Byte
    Public gUtitle1 As String = ""
    Public gUtitle2 As String = ""
    Public wUtitle1 As String = ""
    Public wUtitle2 As String = ""

    ''' <summary>
    ''' Wavelengths for the user pattern. ChartValuesMakeS falls back to wUlambda, then to 1.54056,
    ''' when it is given none. subChartLPic passes gUlambda ByRef, so that fallback is written back
    ''' into gUlambda.
    ''' </summary>
    Public gUlambda As Single
    Public gUdsp2th As Short
    Public wUlambda As Single
    Public wUdsp2th As Short
    '
    Public wUs() As wUser
    Public wUsNo As Short
    Public Const wcUsMx As Short = 255
    Public Structure wUser
        Public wUDsp As Single
        Public wUIts As Integer
        Public wUDEr As Byte
    End Structure
    '#--- select print #----------------------------------------------------
    Public gSPrint() As gSelectPrint               'Member of select list
    Public gSPCnt As Short                         'Member Count of gSPrint
    Public gSPIdx As Short

    Public Structure gSelectPrint
        Public gSPPdf As String
        Public gSPLbl As String
        Public gSPChk As Byte
    End Structure

    ''' <summary>
    ''' Six slots, 0 to pcRFileMax; VB allows the constant to be declared after the array.
    ''' GetRecentFiles fills the slots from index 0, and p_RecentFilCnt holds the last filled index
    ''' rather than a count, so one stored file gives 0.
    ''' </summary>
    Public p_RecentFile(pcRFileMax) As String
    Public p_RecentFilCnt As Byte
    Public Const pcRFileMax As Short = 5
    Public pColMatFix, pColMatEve, pColMatGri As Integer
    Public pColSubFix, pColSubEve, pColSubGri As Integer
    Public pColRepFix, pColRepEve, pColRepGri As Integer

    Public Const pcFraTabMax As Short = 8
    Public pPbarAPeaksFlg As Byte
    Public p_CmdMenu() As System.Windows.Forms.Button
    Public p_fraTab() As System.Windows.Forms.Panel
    Public p_OptUlambda() As System.Windows.Forms.RadioButton
    Public p_OptU() As System.Windows.Forms.RadioButton

    Public rintLimitFlag As Short
    Public Const pcNum0Flag As Short = 0
    Public Const pcNum1Flag As Short = 1
    Public Const pcDateFlag As Short = 2
    Public Const pcMoneyFlag As Short = 3
    Public Const pcCodeFlag As Short = 4

    Public pUDefWlength As Single = 0
    Public pAuthWlength As Single = 0

    ''' <summary>
    ''' Scans slots 0 to 4 for a matching name. The function is typed Short, so True comes back as
    ''' -1 and False as 0. UpdateFileMenu's Not then works bitwise (Not -1 = 0, Not 0 = -1) and
    ''' still acts as a boolean.
    ''' </summary>
    Public Function OnRecentFilesList(ByRef Filename As String) As Short
        Dim i As Short
        For i = 0 To 4
            If p_RecentFile(i) = Filename Then
                Return True
            End If
        Next i
        Return False
    End Function

    ''' <summary>
    ''' Writes the file to the registry list only when it is not already listed, always rereads the
    ''' registry, then relabels menu items 0 to 5. Items past p_RecentFilCnt are blanked; the others
    ''' show the stored name from its 13th character on, so its first 12 characters never appear in
    ''' the menu.
    ''' </summary>
    Public Sub UpdateFileMenu(ByRef Filename As String)
        Dim i As Short
        ' Update the File Menu by inserting filename at
        ' the latest file position.
        If Not OnRecentFilesList(Filename) Then ' Only update list if not in list
            WriteRecentFiles(Filename)
        End If
        ' Always read most recently used files, in case this one,
        ' or another instance of this program, added new files.
        GetRecentFiles()
        For i = 0 To pcRFileMax
            If i > p_RecentFilCnt Then
                pClsMain1.mnuRecentFil.Items.Item(i).Header = ""
            Else
                pClsMain1.mnuRecentFil.Items.Item(i).Header = Mid(p_RecentFile(i), 13)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Leaves the slots untouched when RecentFile1 is missing or empty, including p_RecentFilCnt.
    ''' Otherwise GetAllSettings returns a rows-by-2 array of name/value pairs, and each value lands
    ''' at the same row index in p_RecentFile. This module writes only RecentFile1 to RecentFile6,
    ''' which fit slots 0 to 5.
    ''' </summary>
    Public Sub GetRecentFiles()
        Dim i As Short
        Dim A(,) As String
        If GetSetting(ThisApp, ThisKey, "RecentFile1", "") = "" Then Exit Sub
        ' Get all recent files from the windows registry.
        A = GetAllSettings(ThisApp, ThisKey)
        For i = 0 To UBound(A)
            p_RecentFilCnt = i
            p_RecentFile(p_RecentFilCnt) = A(i, 1)
        Next i
    End Sub

    ''' <summary>
    ''' Shifts the list down one name before writing the new one at the head. The loop runs from 5
    ''' down to 1, so each value is copied before its own key is overwritten. With RecentFile1 = A
    ''' and RecentFile2 = B, opening C copies B to RecentFile3 and A to RecentFile2, then writes C,
    ''' giving C, A, B. RecentFile6 is overwritten whenever RecentFile5 holds a name.
    ''' </summary>
    Public Sub WriteRecentFiles(ByRef OpenFileName As String)
        Dim i As Short, MRUName As String, MRUValueNow As String
        For i = pcRFileMax To 1 Step -1
            MRUName = "RecentFile" & i
            MRUValueNow = GetSetting(ThisApp, ThisKey, MRUName)
            If Not MRUValueNow = "" Then
                ' & binds looser than +, so this builds "RecentFile" followed by i + 1, e.g.
                ' RecentFile3 when i is 2.
                MRUName = "RecentFile" & i + 1
                SaveSetting(ThisApp, ThisKey, MRUName, MRUValueNow)
            End If
        Next i
        ' Make OpenFileName head of MRU list.
        SaveSetting(ThisApp, ThisKey, "RecentFile1", OpenFileName)
    End Sub

    ''' <summary>
    ''' Spins for one second, pumping the message queue on each pass so the window keeps repainting.
    ''' Any click or timer handled meanwhile runs inside this call, and the loop keeps the CPU busy
    ''' until the second is up.
    ''' </summary>
    Public Sub JustWait()
        Dim WaitTime As New TimeSpan(0, 0, 0, 1)          '// in one second
        Dim StartTime As Date = Now
        Do While (Now < StartTime + WaitTime)
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub

    '# PDFNUMBERの考え方はここで統一する # ---------------------------------------------------------
    Public Sub PdfNoMake(ByRef PdfNo As String)
        Dim lngStaA As Short, lngStaB As Short
        Dim strPdfSA As String
        Dim strPdfSB As String
        Dim strPdfSC As String
        '
        lngStaA = InStr(1, PdfNo, "-")     'PDFナンバーの2桁、3桁の区分け
        lngStaB = InStr(lngStaA + 1, PdfNo, "-")   'PDFナンバーの3桁、4桁の区分け

        If lngStaA <> 0 Then
            If lngStaB = 0 Then lngStaB = Len(PdfNo) + 1
            strPdfSA = Left$(PdfNo, lngStaA - 1)    '前の桁を抜出
            strPdfSB = Mid$(PdfNo, lngStaA + 1, (lngStaB - lngStaA) - 1)  'PDFナンバーの中の桁を抜出
            strPdfSC = Mid$(PdfNo, lngStaB + 1)  '後ろの桁を抜出
            PdfNo = Format(Val(strPdfSA), "00") & Format(Val(strPdfSB), "000") & Format(Val(strPdfSC), "0000")
        End If
        '#  桁数を9桁にする # -------------------------------------------------------------
        If PdfNo < "000010001" Then
            PdfNo = "000010001"
        End If
        If PdfNo > "999999999" Then
            PdfNo = "999999999"
        End If
    End Sub

    ''' <summary>
    ''' Chart frame set by subChartSPic: XL and YT are the left and top margins (600, 400), XR and
    ''' YB the plot width and height (5800, 2690), and X1 and Y1 the drawing units per unit of
    ''' 2-theta and of intensity. They keep their values after the call.
    ''' </summary>
    Public g_SngXL As Single
    Public g_SngYT As Single
    Public g_SngXR As Single
    Public g_SngYB As Single
    Public g_SngX1 As Single
    Public g_SngY1 As Single

    ''' <summary>
    ''' One stick on a chart. cno is the 1-based pattern number, and subChartSPic colours the stick
    ''' by bytCol(cno - 1). dsp is the d-spacing, tth the 2-theta position and Its the intensity
    ''' after any scaling. Entries run from index 1, and the builders grow the array with ReDim
    ''' Preserve.
    ''' </summary>
    Public gCInfo() As ChartInfo
    Public Structure ChartInfo
        Public cno As Short
        Public dsp As Single
        Public tth As Single
        Public Its As Short
    End Structure
    ''' <summary>
    ''' gCStart(n) and gCEnd(n) record the first and last gCInfo index written while pattern n was
    ''' added; a pattern with no usable rows gets an end one below its start.
    ''' </summary>
    Public gCStart() As Short
    Public gCEnd() As Short
    Public gPageNo As Integer
    '
    Public Const gcDiffMax As Short = 5
    ''' <summary>
    ''' gGraphPDF and gGraphPer are read from index 1 to gGraphCnt. Each gGraphPDF entry either
    ''' starts with "Unknown" or holds the card number in characters 1-2, 4-6 and 8-11 and the
    ''' wavelength from character 35. gGraphPer(n) multiplies every intensity of pattern n.
    ''' </summary>
    Public gGraphCnt As Short
    Public gGraphPDF() As String
    Public gGraphPer() As Single
    Public gElement As String


    Public Structure CZoom
        Public Btm As Single
        Public Top As Single
        Public Lft As Single
        Public Rgt As Single
    End Structure

    Public CZm() As CZoom
    Public CZmNo As Short

    ''' <summary>
    ''' Acts only when PdfSeek returns 0. It makes the document ribbon visible and opens one more
    ''' document window for pPIDNum, since a non-blank number takes sub_SetFormPosition's append
    ''' path. Then it rereads the recent-file list.
    ''' </summary>
    Public Sub ResultToCardProc(ByRef PdfNo As String)
        If PdfSeek(PdfNo, 1, 1) = 0 Then
            pClsDocu1.RibbonDocu1.Visibility = System.Windows.Visibility.Visible
            sub_SetFormPosition(pPIDNum, frmMain)
            GetRecentFiles()
        End If
    End Sub

    ''' <summary>
    ''' Strips the separators from a card number in the 2-3-4 layout: "05-123-0045" gives "05" &amp;
    ''' "123" &amp; "0045" = "051230045". gFInfo(44).sel picks the layout (2 boxed image, 1 field
    ''' selection, anything else Format1), and each builder is called with Flg 1.
    ''' </summary>
    Public Sub EditCopyProc(ByRef PdfNo As String, ByRef PdfDsp As String)
        Dim intFldNo As Short
        Dim strCard As String = ""

        ' Resume Next makes every failing step be skipped: card text already built is still
        ' copied. If strCard ends up empty, Clipboard.SetText raises, that is skipped too, and the
        ' clipboard is left cleared.
        On Error Resume Next
        Dim strPdfNo As String = Mid(PdfNo, 1, 2) & Mid(PdfNo, 4, 3) & Mid(PdfNo, 8, 4)
        intFldNo = gcFormatInfoFld + 2
        If gFInfo(intFldNo).sel = 2 Then
            CardItemImage(strPdfNo, PdfDsp, strCard, 1)
        Else
            If gFInfo(intFldNo).sel = 1 Then
                CardItemSelect(strPdfNo, PdfDsp, strCard, 1)
            Else
                CardItemFormat1(strPdfNo, PdfDsp, strCard, 1)
            End If
        End If
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(strCard)
    End Sub

    ''' <summary>
    ''' Same layout choice as EditCopyProc, but the text goes to a file, and a blank file name
    ''' returns before any work. Any error jumps to ErrTrap, which resets the cursor and shows the
    ''' error number and text.
    ''' </summary>
    Public Sub CardSave(ByRef PdfNo As String, ByRef PdfDsp As String, ByRef strSaveFileName As String)
        Dim intFileNo As Integer
        Dim intFldNo As Short
        Dim strCard As String = ""

        On Error GoTo ErrTrap
        If Trim(strSaveFileName) = "" Then Exit Sub

        Dim strPdfNo As String = Mid(PdfNo, 1, 2) & Mid(PdfNo, 4, 3) & Mid(PdfNo, 8, 4)

        intFldNo = gcFormatInfoFld + 2
        If gFInfo(intFldNo).sel = 2 Then
            CardItemImage(strPdfNo, PdfDsp, strCard, 1)
        ElseIf gFInfo(intFldNo).sel = 1 Then
            CardItemSelect(strPdfNo, PdfDsp, strCard, 1)
        Else
            CardItemFormat1(strPdfNo, PdfDsp, strCard, 1)
        End If

        intFileNo = FreeFile()

        'LFCRで保存
        FileOpen(intFileNo, strSaveFileName, OpenMode.Output)
        PrintLine(intFileNo, strCard)
        FileClose(intFileNo)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

ErrTrap:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "Card Save Error")
    End Sub

    '#-------------------------------------------------------------------------------
    Public Const gcFormatInfoAll As Short = 45
    Public gcFormatInfoFld As Short = 42
    Public gFInfo(gcFormatInfoAll) As FormatInfo

    Public Structure FormatInfo
        <VBFixedString(20), MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> Public fld() As Char
        Public sel As Short
    End Structure

    ''' <summary>
    ''' Reads one digit per entry from the registry value "Items", with character n + 1 going to
    ''' gFInfo(n).sel. The default is "1", then 43 zeros, then "10", 46 characters in all. It
    ''' selects only the card number (entry 0), a tab delimiter (43 = 0), the field-selection layout
    ''' (44 = 1) and no Format1 extras (45 = 0). A shorter saved string leaves the missing entries
    ''' at 0, since Val of "" is 0.
    ''' </summary>
    Public Sub GetFormatItems()
        Dim strFmt As String
        Dim fldno As Short

        If GetSetting(ThisApp, ThisFmt, "Items", "") = "" Then
            fldno = gcFormatInfoFld + 1
            strFmt = "1" & New String("0", fldno) & "10"
        Else
            strFmt = GetSetting(ThisApp, ThisFmt, "Items", "")
        End If

        ' Field titles; each index matches the gFInfo(n).sel test that CardItemSelect makes before
        ' writing that field.
        gFInfo(0).fld = "PDF Number"
        gFInfo(1).fld = "Quality Mark"
        gFInfo(2).fld = "Primary Formula"
        gFInfo(3).fld = "Second Formula"

        gFInfo(4).fld = "Chemical Name"
        gFInfo(5).fld = "Mineral Name"
        gFInfo(6).fld = "Rad"
        gFInfo(7).fld = "Lambda"

        gFInfo(8).fld = "Filter"
        gFInfo(9).fld = "d-sp"
        gFInfo(10).fld = "Cut off"
        gFInfo(11).fld = "Int"

        gFInfo(12).fld = "I/Icor"
        gFInfo(13).fld = "Powder Reference"
        gFInfo(14).fld = "Sys"
        gFInfo(15).fld = "S.G."

        gFInfo(16).fld = "a"
        gFInfo(17).fld = "b"
        gFInfo(18).fld = "c"
        gFInfo(19).fld = "A"
        gFInfo(20).fld = "C"

        gFInfo(21).fld = "alpha"
        gFInfo(22).fld = "beta"
        gFInfo(23).fld = "gamma"
        gFInfo(24).fld = "Z"
        gFInfo(25).fld = "mp"

        gFInfo(26).fld = "Crystal Reference"
        gFInfo(27).fld = "Dx"
        gFInfo(28).fld = "Dm"
        gFInfo(29).fld = "SS/FOM"

        gFInfo(30).fld = "ea"
        gFInfo(31).fld = "nwB"
        gFInfo(32).fld = "ey"
        gFInfo(33).fld = "Sign"
        gFInfo(34).fld = "2V"

        gFInfo(35).fld = "Optical Reference"
        gFInfo(36).fld = "Color"
        gFInfo(37).fld = "Comments"
        gFInfo(38).fld = "dA/2Theta"

        gFInfo(39).fld = "Intensities"

        gFInfo(40).fld = "h"
        gFInfo(41).fld = "k"
        gFInfo(42).fld = "l"
        '
        For fldno = 0 To gcFormatInfoAll
            gFInfo(fldno).sel = Val(Mid$(strFmt, fldno + 1, 1))
        Next

        ' The save path comes from the registry, or from cSavePath when none is stored;
        ' GetFileName refreshes it the same way.
        If GetSetting(ThisApp, ThisSav, "SavePath", "") = "" Then
            gSavePath = cSavePath
        Else
            gSavePath = GetSetting(ThisApp, ThisSav, "SavePath", "")
        End If

    End Sub

    ''' <summary>
    ''' Builds one delimited string of the fields whose gFInfo sel is nonzero, in index order. str1
    ''' to str4 and strWk are reused as out-arguments of the Card* helpers, and each value is
    ''' appended before the next helper that receives the same variable. A delimiter goes in front
    ''' of a field only when outstr already has text. Empty leading fields therefore leave no
    ''' placeholder, while an empty field after them still adds its delimiter.
    ''' </summary>
    Public Sub CardItemSelect(ByRef PdfNo As String, ByRef CrdDsp As String, ByRef outstr As String, ByRef Flg As Short)
        Dim strSQL As String
        Dim sngWvl As Single
        Dim strDlm As String
        Dim intDsp As Short, i As Short
        Dim intCnt As Short
        Dim strWk As String
        Dim cmd As New OdbcCommand
        cmd.Connection = aCn
        strDlm = ""
        Dim rdr As OdbcDataReader
        Dim str1 As String = ""
        Dim str2 As String
        Dim str3 As String = ""
        str2 = ""
        strWk = ""
        Dim str4 As String = ""

        i = gcFormatInfoFld + 1
        ' 0 tab, 1 semicolon, 2 comma, 3 space, 4 line break; any other digit leaves strDlm empty
        ' and the fields run together.
        Select Case gFInfo(i).sel
            Case 0
                strDlm = vbTab
            Case 1
                strDlm = ";"
            Case 2
                strDlm = ","
            Case 3
                strDlm = " "
            Case 4
                strDlm = vbCrLf
        End Select
        outstr = ""
        ' With a nonzero Flg the card is looked up first; PdfSeek's return value is not tested
        ' here.
        If Flg <> 0 Then
            i = PdfSeek(PdfNo, 0, 1)
        End If
        pPIDNum = PdfNo
        strSQL = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        cmd.CommandText = strSQL
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("ProductID", pPIDNum)
        rdr = cmd.ExecuteReader()
        ' The three codes are cleared before the read, so a card missing from Tbl_Cellpar leaves
        ' them empty rather than holding the previous card's codes.
        pSTCode = ""
        pDBCode = ""
        pCSCode = ""
        If rdr.HasRows Then
            rdr.Read()
            pSTCode = Trim(IIf(IsDBNull(rdr("StatusCode")), "", rdr("StatusCode")))
            pDBCode = Trim(IIf(IsDBNull(rdr("DBCODE")), "", rdr("DBCODE")))
            pCSCode = Trim(IIf(IsDBNull(rdr("XTSLSYS")), "", rdr("XTSLSYS")))
        End If
        rdr.Close()
        If gFInfo(0).sel <> 0 Then outstr = outstr & PdfNo
        If gFInfo(1).sel <> 0 Then
            strSQL = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("ProductID", pPIDNum)
            rdr = cmd.ExecuteReader()
            str1 = ""
            If rdr.HasRows Then
                rdr.Read()
                str1 = Trim(IIf(IsDBNull(rdr("QualFinal")), "", rdr("QualFinal")))
            End If
            rdr.Close()
            Select Case str1
                Case "S"
                    outstr = outstr & IIf(Len(outstr) <> 0, strDlm & "*", "*")
                Case "I"
                    outstr = outstr & IIf(Len(outstr) <> 0, strDlm & "i", "i")
                Case "O"
                    outstr = outstr & IIf(Len(outstr) <> 0, strDlm & "O", "O")
                Case "C"
                    outstr = outstr & IIf(Len(outstr) <> 0, strDlm & "C", "C")
                Case "H"
                    outstr = outstr & IIf(Len(outstr) <> 0, strDlm & "H", "H")
                Case Else
                    outstr = outstr & IIf(Len(outstr) <> 0, strDlm & "", "")
            End Select
        End If
        ' CardFmlaMak's results go to the primary formula (str1), chemical name (str2) and mineral
        ' name (str3). Spaces are then removed from the converted formula one character at a time,
        ' so "Si O2" is written "SiO2".
        CardFmlaMak(str1, str2, str3, str4)
        CnvPicode(0, 0, str1)
        ReDim PIcd(0)
        PIcdNo = -1
        strWk = ""
        For i = 1 To Len(str1)
            If Mid(str1, i, 1) <> " " Then strWk &= Mid(str1, i, 1)
        Next
        str1 = strWk
        If gFInfo(2).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        CnvPicode(1, 0, str2)
        ReDim PIcd(0)
        PIcdNo = -1
        If gFInfo(4).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str2, str2)
        CnvPicode(1, 0, str3)
        ReDim PIcd(0)
        PIcdNo = -1
        If gFInfo(5).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
        ' CardRad returns radiation, wavelength and cutoff in str1, str2 and str3. str3 is not
        ' touched again until field 10, so the cutoff written there still comes from this call.
        CardRad(str1, str2, str3)
        CnvPicode(0, 0, str1)
        If gFInfo(6).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        ' With Flg 1 the wavelength is taken from the active document window's title, from
        ' character 47 on; otherwise CardRad's value is used. A missing, zero or non-numeric
        ' wavelength makes sngWvl 1.54056 for the peak table.
        If Flg = 1 Then str1 = Mid(frmMain.ActiveMdiChild.Text, 47) Else str1 = Trim(str2)
        If gFInfo(7).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        sngWvl = IIf(Val(str1) <= 0, 1.54056, Val(str1))
        CardFilter(str1)
        If gFInfo(8).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        Carddsp(str1, str2)
        If gFInfo(9).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        If gFInfo(10).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
        CardInt(str1)
        If gFInfo(11).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        CardIIcor(str1)
        If gFInfo(12).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        strWk = "  "
        CardRefeMak(strWk, str1)
        If gFInfo(13).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        CardSystem(str1)
        If gFInfo(14).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        ' A space group beginning with "*" is left out of this format, while CardItemImage shows
        ' such a value under Aspect; otherwise its two parts are joined.
        CardSGGet(0, str1, str3)
        If Left(str1, 1) = "*" Then str3 = "" Else str3 = str1 & str3
        If gFInfo(15).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
        CardABCAC(0, strWk, str1, str2, str3, str4)
        If gFInfo(16).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & strWk, strWk)
        If gFInfo(17).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        If gFInfo(18).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str2, str2)
        If gFInfo(19).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
        If gFInfo(20).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str4, str4)
        CardABCZ(0, strWk, str1, str2, str3)
        If gFInfo(21).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & strWk, strWk)
        If gFInfo(22).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        If gFInfo(23).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str2, str2)
        If gFInfo(24).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
        CardVolume(0, strWk, str1)
        If gFInfo(25).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        ' The strings passed in strWk ("  ", "UC", "OP") go to CardRefeMak, and its results fill
        ' the Powder, Crystal and Optical Reference fields; an empty crystal or optical reference
        ' is written as "Ibid.".
        strWk = "UC"
        CardRefeMak(strWk, str1)
        If Len(str1) = 0 Then str1 = "Ibid."
        If gFInfo(26).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        CardDxDm(str1, str3)
        If gFInfo(27).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        If gFInfo(28).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
        str1 = ""
        ' Builds the figure of merit as F, index, "=", value, then two numbers in parentheses:
        ' with "30", "45.2", "0.012" and "55" it reads "F30=45.2(0.012,55)". No value leaves the
        ' field empty.
        CardSSFOMGet(strWk, str2, str3, str4)
        If Len(str2) <> 0 Then
            str1 = "F" & strWk & "=" & str2 & "(" & str3 & "," & str4 & ")"
        End If
        If gFInfo(29).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        CardOpticalGet(strWk, str1, str2, str3, str4)
        ' Fields 30 to 35 are written only when at least one optical value is non-blank; otherwise
        ' they are left out altogether, not even as empty delimited slots.
        If Trim(strWk) <> "" Or Trim(str1) <> "" Or Trim(str2) <> "" Or Trim(str3) <> "" Or Trim(str4) <> "" Then
            CnvPicode(1, 0, strWk)
            ReDim PIcd(0)
            PIcdNo = -1
            If gFInfo(30).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & strWk, strWk)
            CnvPicode(1, 0, str1)
            ReDim PIcd(0)
            PIcdNo = -1
            If gFInfo(31).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
            CnvPicode(1, 0, str2)
            ReDim PIcd(0)
            PIcdNo = -1
            If gFInfo(32).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str2, str2)
            CnvPicode(1, 0, str3)
            ReDim PIcd(0)
            PIcdNo = -1
            If gFInfo(33).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
            CnvPicode(1, 0, str4)
            ReDim PIcd(0)
            PIcdNo = -1
            If gFInfo(34).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str4, str4)
            strWk = "OP"
            CardRefeMak(strWk, str1)
            If Len(str1) = 0 Then str1 = "Ibid."
            If gFInfo(35).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str1, str1)
        End If
        CardComments(str1)
        CnvPicode(1, 0, str1)
        ReDim PIcd(0)
        PIcdNo = -1
        ' The converted comments pass through PrinterPicture mode 2, and its output in str3 is
        ' what gets written.
        PrinterPicture(2, str1, str3)
        If gFInfo(37).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & str3, str3)
        ' The view code picks CardPatternMake's mode: "2q" 1, "SS" 2, "Q" 3, anything else 0;
        ' without Flg 1 the mode is 0.
        If Flg = 1 Then
            Select Case CrdDsp
                Case "2q"
                    intDsp = 1
                Case "SS"
                    intDsp = 2
                Case "Q"
                    intDsp = 3
                Case Else
                    intDsp = 0
            End Select
        Else
            intDsp = 0
        End If
        intCnt = CardPatternMake(intDsp, sngWvl)
        ' Each peak adds up to five values to the same flat list, so a 20-peak card with every
        ' peak field selected adds 100 more fields. Field 38 takes the dth column when Flg is 1
        ' and dsp otherwise.
        For i = 1 To intCnt
            If Flg = 1 Then
                If gFInfo(38).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & DInfo(i).dth, DInfo(i).dth)
            Else
                If gFInfo(38).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & DInfo(i).dsp, DInfo(i).dsp)
            End If
            If gFInfo(39).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & DInfo(i).Its, DInfo(i).Its)
            If gFInfo(40).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & DInfo(i).H_1, DInfo(i).H_1)
            If gFInfo(41).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & DInfo(i).K_1, DInfo(i).K_1)
            If gFInfo(42).sel <> 0 Then outstr = outstr & IIf(Len(outstr) <> 0, strDlm & DInfo(i).L_1, DInfo(i).L_1)
        Next
    End Sub

    ''' <summary>
    ''' Lays the card out as 80-column text: a dashed rule, then lines that enclose 78 characters
    ''' between two "|", with sections split by dashed rows. Each fixed-width line adds up to 78
    ''' inner characters, e.g. "Rad: " 5 + 13, "Lambda: " 8 + 12, "Filter: " 8 + 12, "d-sp: " 6 +
    ''' 14. Space with a negative count raises, so a value longer than a Space-padded column jumps
    ''' to ErrTrap and leaves outstr cut short; columns padded behind an If test only lengthen the
    ''' line.
    ''' </summary>
    Public Sub CardItemImage(ByRef PdfNo As String, ByRef CrdDsp As String, ByRef outstr As String, ByRef Flg As Short)
        Dim strSQL As String
        Dim sngWvl As Single
        Dim i As Short, intRow As Short
        Dim intCnt As Short
        Dim strWk As String
        Dim cmd As New OdbcCommand
        cmd.Connection = aCn
        strSQL = ""
        Dim rdr As OdbcDataReader
        Dim str1 As String = ""
        Dim str2 As String
        Dim str3 As String = ""
        str2 = ""
        strWk = ""
        Dim str4 As String = ""

        On Error GoTo ErrTrap
        outstr = ""
        If Flg <> 0 Then
            i = PdfSeek(PdfNo, 0, 1)
        End If
        pPIDNum = PdfNo
        strSQL = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        cmd.CommandText = strSQL
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("ProductID", pPIDNum)
        rdr = cmd.ExecuteReader()
        pSTCode = ""
        pDBCode = ""
        pCSCode = ""
        If rdr.HasRows Then
            rdr.Read()
            pSTCode = Trim(IIf(IsDBNull(rdr("StatusCode")), "", rdr("StatusCode")))
            pDBCode = Trim(IIf(IsDBNull(rdr("DBCODE")), "", rdr("DBCODE")))
            pCSCode = Trim(IIf(IsDBNull(rdr("XTSLSYS")), "", rdr("XTSLSYS")))
        End If
        rdr.Close()
        outstr = outstr & New String("-"c, 80) & vbCrLf
        ' The number is shown as 2-3-4 digits joined by dashes; 1 + 11 + 63 + 3 characters bring
        ' the line to column 78, so the quality mark and "|" end it at 80.
        outstr = outstr & "|" & Left(PdfNo, 2) & "-" & Mid(PdfNo, 3, 3) & "-" & Mid(PdfNo, 6, 4) & Space(63) & "QM="
        strSQL = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
        cmd.CommandText = strSQL
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("ProductID", pPIDNum)
        rdr = cmd.ExecuteReader()
        str1 = ""
        If rdr.HasRows Then
            rdr.Read()
            str1 = Trim(IIf(IsDBNull(rdr("QualFinal")), "", rdr("QualFinal")))
        End If
        rdr.Close()
        Select Case str1
            Case "S"
                outstr = outstr & "*|" & vbCrLf
            Case "I"
                outstr = outstr & "i|" & vbCrLf
            Case "O"
                outstr = outstr & "O|" & vbCrLf
            Case "C"
                outstr = outstr & "C|" & vbCrLf
            Case "H"
                outstr = outstr & "H|" & vbCrLf
            Case Else
                outstr = outstr & " |" & vbCrLf
        End Select
        CardFmlaMak(str1, str2, str3, str4)
        CnvPicode(0, 0, str1)
        ReDim PIcd(0)
        PIcdNo = -1
        strWk = ""
        For i = 1 To Len(str1)
            If Mid(str1, i, 1) <> " " Then
                strWk &= Mid(str1, i, 1)
            End If
        Next
        str1 = strWk
        ' Long texts are cut into 78-character pieces, each padded and boxed on its own line; an
        ' empty text adds no line.
        For i = 1 To Len(str1) Step 78
            outstr = outstr & "|" & Mid(str1, i, 78) & Space(78 - Len(Mid(str1, i, 78))) & "|" & vbCrLf
        Next
        CnvPicode(1, 0, str2)
        ReDim PIcd(0)
        PIcdNo = -1
        For i = 1 To Len(str2) Step 78
            outstr = outstr & "|" & Mid(str2, i, 78) & Space(78 - Len(Mid(str2, i, 78))) & "|" & vbCrLf
        Next
        CnvPicode(1, 0, str3)
        ReDim PIcd(0)
        PIcdNo = -1
        For i = 1 To Len(str3) Step 78
            outstr = outstr & "|" & Mid(str3, i, 78) & Space(78 - Len(Mid(str3, i, 78))) & "|" & vbCrLf
        Next
        outstr = outstr & "|" & New String("-"c, 78) & "|" & vbCrLf
        CardRad(str1, str2, str3)
        CnvPicode(0, 0, str1)
        outstr = outstr & "|Rad: " & str1 & Space(13 - Len(str1))
        If Flg = 1 Then
            str1 = Trim(Mid(frmMain.ActiveMdiChild.Text, 47))
        Else
            str1 = Trim(str2)
        End If
        outstr = outstr & "Lambda: " & str1 & Space(12 - Len(str1))
        sngWvl = IIf(Val(str1) <= 0, 1.54056, Val(str1))
        CardFilter(str1)
        outstr = outstr & "Filter: " & str1
        If Len(str1) < 12 Then
            outstr = outstr & Space(12 - Len(str1))
        End If
        Carddsp(str1, str2)
        outstr = outstr & "d-sp: " & str1
        If Len(str1) < 14 Then
            outstr = outstr & Space(14 - Len(str1))
        End If
        outstr = outstr & "|" & vbCrLf
        outstr = outstr & "|Cutoff: " & str3 & Space(10 - Len(str3))
        CardInt(str1)
        outstr = outstr & "Int: " & str1
        If Len(str1) < 35 Then
            outstr = outstr & Space(35 - Len(str1))
        End If
        CardIIcor(str1)
        outstr = outstr & "I/Icor: " & str1
        If Len(str1) < 12 Then
            outstr = outstr & Space(12 - Len(str1))
        End If
        outstr = outstr & "|" & vbCrLf
        strWk = "  "
        CardRefeMak(strWk, str1)
        str1 = "Ref. " & str1
        CardRef80(str1, outstr)
        outstr = outstr & "|" & New String("-"c, 78) & "|" & vbCrLf
        CardSystem(str1)
        outstr = outstr & "|Sys: " & str1
        If Len(str1) < 27 Then
            outstr = outstr & Space(27 - Len(str1))
        End If
        CardSGGet(0, str1, str3)
        ' A space group starting with "*" is printed without the star under Aspect, and the S.G.
        ' column is left blank; otherwise it goes under S.G. and Aspect is blank. Both columns are
        ' 16 wide, so the line closes at 80 either way.
        If Left(str1, 1) = "*" Then
            str1 = Mid(str1, 2, Len(str1))
            outstr = outstr & "S.G.: " & Space(16)
            outstr = outstr & "Aspect: " & str1 & str3
            If Len(str1 & str3) < 16 Then
                outstr = outstr & Space(16 - Len(str1 & str3))
            End If
            outstr = outstr & "|" & vbCrLf
        Else
            outstr = outstr & "S.G.: " & str1 & str3
            If Len(str1 & str3) < 16 Then
                outstr = outstr & Space(16 - Len(str1 & str3))
            End If
            outstr = outstr & "Aspect: " & Space(16)
            outstr = outstr & "|" & vbCrLf
        End If
        CardABCAC(0, strWk, str1, str2, str3, str4)
        outstr = outstr & "|a: " & strWk & Space(13 - Len(strWk))
        outstr = outstr & "b: " & str1 & Space(13 - Len(str1))
        outstr = outstr & "c: " & str2 & Space(13 - Len(str2))
        outstr = outstr & "A: " & str3
        If Len(str3) < 12 Then
            outstr = outstr & Space(12 - Len(str3))
        End If
        outstr = outstr & "C: " & str4
        If Len(str4) < 12 Then
            outstr = outstr & Space(12 - Len(str4))
        End If
        outstr = outstr & "|" & vbCrLf
        CardABCZ(0, strWk, str1, str2, str3)
        outstr = outstr & "|A: " & strWk & Space(13 - Len(strWk))
        outstr = outstr & "B: " & str1 & Space(13 - Len(str1))
        outstr = outstr & "C: " & str2 & Space(13 - Len(str2))
        outstr = outstr & "Z: " & str3
        If Len(str3) < 27 Then
            outstr = outstr & Space(27 - Len(str3))
        End If
        outstr = outstr & "|" & vbCrLf
        CardVolume(0, strWk, str1)
        CnvPicode(1, 0, str1)
        outstr = outstr & "|mp: " & str1
        If Len(str1) < 74 Then
            outstr = outstr & Space(74 - Len(str1))
        End If
        outstr = outstr & "|" & vbCrLf
        strWk = "UC"
        CardRefeMak(strWk, str1)
        ' An empty crystal reference prints as "Ref." alone when pCSCode is "X", and as "Ref.
        ' Ibid." otherwise.
        If Len(str1) <> 0 Then
            str1 = "Ref. " & str1
        ElseIf pCSCode = "X" Then
            str1 = "Ref."
        Else
            str1 = "Ref. Ibid."
        End If
        CardRef80(str1, outstr)
        CardDxDm(str1, str3)
        outstr = outstr & "|Dx: " & str1
        If Len(str1) < 12 Then
            outstr = outstr & Space(12 - Len(str1))
        End If
        outstr = outstr & "Dm: " & str3
        If Len(str3) < 12 Then
            outstr = outstr & Space(12 - Len(str3))
        End If
        str1 = ""
        CardSSFOMGet(strWk, str2, str3, str4)
        If Len(str2) <> 0 Then
            str1 = "F" & strWk & "=" & str2 & "(" & str3 & "," & str4 & ")"
        End If
        outstr = outstr & "SS/FOM: " & IIf(Len(str1) < 38, str1 & Space(38 - Len(str1)), str1) & "|" & vbCrLf
        outstr = outstr & "|" & New String("-"c, 78) & "|" & vbCrLf
        CardOpticalGet(strWk, str1, str2, str3, str4)
        If Trim(strWk) <> "" Or Trim(str1) <> "" Or Trim(str2) <> "" Or Trim(str3) <> "" Or Trim(str4) <> "" Then
            CnvPicode(1, 0, strWk)
            ReDim PIcd(0)
            PIcdNo = -1
            outstr = outstr & "|ea: " & strWk & Space(12 - Len(strWk))
            CnvPicode(1, 0, str1)
            ReDim PIcd(0)
            PIcdNo = -1
            outstr = outstr & "nwB: " & str1 & Space(11 - Len(str1))
            CnvPicode(1, 0, str2)
            ReDim PIcd(0)
            PIcdNo = -1
            outstr = outstr & "ey: " & str2 & Space(12 - Len(str2))
            CnvPicode(1, 0, str3)
            ReDim PIcd(0)
            PIcdNo = -1
            outstr = outstr & "Sign: " & str3 & Space(4 - Len(str3))
            CnvPicode(1, 0, str4)
            ReDim PIcd(0)
            PIcdNo = -1
            outstr = outstr & "2V: " & str4 & Space(16 - Len(str4)) & "|" & vbCrLf
            strWk = "OP"
            CardRefeMak(strWk, str1)
            str1 = IIf(str1 = "", "Ref. Ibid.", "Ref. " & str1)
            CardRef80(str1, outstr)
            outstr = outstr & "|" & New String("-"c, 78) & "|" & vbCrLf
        End If
        CardComments(str1)
        CnvPicode(1, 0, str1)
        ReDim PIcd(0)
        PIcdNo = -1
        PrinterPicture(2, str1, str3)
        CardRef80(str3, outstr)
        outstr = outstr & "|" & New String("-"c, 78) & "|" & vbCrLf
        ' The column header and CardPatternMake mode follow the view code as in CardItemSelect;
        ' without Flg 1 the d-spacing header and mode 0 are used.
        If Flg = 1 Then
            Select Case CrdDsp
                Case "2q"
                    outstr = outstr & "|   2th    |  Int  |      h  k  l      ||   2th    |  Int  |      h  k  l      |" & vbCrLf
                    intCnt = CardPatternMake(1, sngWvl)
                Case "SS"
                    outstr = outstr & "|   S S    |  Int  |      h  k  l      ||   S S    |  Int  |      h  k  l      |" & vbCrLf
                    intCnt = CardPatternMake(2, sngWvl)
                Case "Q"
                    outstr = outstr & "|    Q     |  Int  |      h  k  l      ||    Q     |  Int  |      h  k  l      |" & vbCrLf
                    intCnt = CardPatternMake(3, sngWvl)
                Case Else
                    outstr = outstr & "|   d A    |  Int  |      h  k  l      ||   d A    |  Int  |      h  k  l      |" & vbCrLf
                    intCnt = CardPatternMake(0, sngWvl)
            End Select
        Else
            outstr = outstr & "|   d A    |  Int  |      h  k  l      ||   d A    |  Int  |      h  k  l      |" & vbCrLf
            intCnt = CardPatternMake(0, sngWvl)
        End If
        outstr = outstr & "|" & New String("-"c, 78) & "|" & vbCrLf
        ' Rows per column come in blocks of five, enough for ten peaks per block across the two
        ' columns. 23 peaks give Int(22 / 10 + 1) * 5 = 15 rows: the left column holds peaks 1 to
        ' 15, the right holds 16 to 23, and right rows 9 to 15 stay blank. 7 peaks give 5 rows,
        ' with 6 and 7 on the right. Fewer than five peaks all go in the left column, and none
        ' gives no rows.
        intRow = Int((intCnt - 1) / 10 + 1) * 5
        If intCnt < 5 Then
            intRow = intCnt
        End If
        For i = 1 To intRow
            ' Each half-row is 10 + 1 + 7 + 1 + 19 characters wide to match the header, and a
            ' 5-character Its fills the 7-wide column with one space on each side.
            outstr = outstr & "|" & DInfo(i).dth & Space(10 - Len(DInfo(i).dth)) & "| "
            outstr = outstr & DInfo(i).Its & " |" & Space(4)
            ' CardPatternMake keeps h, k and l trimmed; each is right-aligned in 3 columns here, so
            ' the column stays 19 wide. On a flagged line "[" takes the first column and "]" follows.
            strWk = String.Format("{0,3}{1,3}{2,3} ", Trim(DInfo(i).H_1), Trim(DInfo(i).K_1), Trim(DInfo(i).L_1))
            outstr = outstr & IIf(DInfo(i).Flg <> 0, "[" & Mid(strWk, 2), strWk)
            outstr = outstr & IIf(DInfo(i).Flg <> 0, "]", " ") & Space(4) & "||"
            If intRow + i <= intCnt Then
                outstr = outstr & DInfo(intRow + i).dth & Space(10 - Len(DInfo(intRow + i).dth)) & "| "
                outstr = outstr & DInfo(intRow + i).Its & " |" & Space(4)
                strWk = String.Format("{0,3}{1,3}{2,3} ", Trim(DInfo(intRow + i).H_1), Trim(DInfo(intRow + i).K_1), Trim(DInfo(intRow + i).L_1))
                outstr = outstr & IIf(DInfo(intRow + i).Flg <> 0, "[" & Mid(strWk, 2), strWk)
                outstr = outstr & IIf(DInfo(intRow + i).Flg <> 0, "]", " ") & Space(4) & "|" & vbCrLf
            Else
                outstr = outstr & Space(10) & "|" & Space(7) & "|" & Space(19) & "|" & vbCrLf
            End If
            ' A blank separator row follows every fifth row except the last.
            If i Mod 5 = 0 And i <> intRow Then
                outstr = outstr & "|" & Space(10) & "|" & Space(7) & "|" & Space(19) & "||" & Space(10) & "|" & Space(7) & "|" & Space(19) & "|" & vbCrLf
            End If
        Next
        outstr = outstr & New String("-"c, 80) & vbCrLf
        Exit Sub

' A failure anywhere shows the error and returns with outstr holding whatever was built so far.
ErrTrap:
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "CardItemImage")
    End Sub

    Public Sub CardItemFormat1(ByRef PdfNo As String, ByRef CrdDsp As String, ByRef outstr As String, ByRef Flg As Short)
        Dim strSQL As String
        Dim sngWvl As Single
        Dim strDlm As String
        Dim i As Short, intCnt As Short
        Dim strWk As String
        Dim cmd As New OdbcCommand
        cmd.Connection = aCn
        strDlm = ""
        Dim rdr As OdbcDataReader
        Dim intDsp As Short
        Dim str1 As String = ""
        Dim str2 As String
        Dim str3 As String = ""
        str2 = ""
        strWk = ""
        Dim str4 As String = ""

        i = gcFormatInfoFld + 1
        Select Case gFInfo(i).sel
            Case 0
                strDlm = vbTab
            Case 1
                strDlm = ";"
            Case 2
                strDlm = ","
            Case 3
                strDlm = " "
            Case 4
                strDlm = vbCrLf
        End Select
        outstr = ""
        ' When pCommand ends in ".RAW," the mode becomes 2, which means pattern mode 0 and quoted
        ' h:k:l lists. Flg is ByRef, so a caller that passes a variable gets it back as 2.
        If Right(Trim(pCommand), 5) = ".RAW," Then Flg = 2
        If Flg <> 0 Then
            i = PdfSeek(PdfNo, 0, 1)
        End If
        pPIDNum = PdfNo
        strSQL = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        cmd.CommandText = strSQL
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("ProductID", pPIDNum)
        rdr = cmd.ExecuteReader()
        pSTCode = ""
        pDBCode = ""
        pCSCode = ""
        If rdr.HasRows Then
            rdr.Read()
            pSTCode = Trim(IIf(IsDBNull(rdr("StatusCode")), "", rdr("StatusCode")))
            pDBCode = Trim(IIf(IsDBNull(rdr("DBCODE")), "", rdr("DBCODE")))
            pCSCode = Trim(IIf(IsDBNull(rdr("XTSLSYS")), "", rdr("XTSLSYS")))
        End If
        rdr.Close()
        outstr = PdfNo
        ' Radiation data is read before CardFmlaMak reuses str1 to str4. The wavelength comes from
        ' the window title (Flg 1) or from CardRad; a zero, negative or non-numeric value becomes
        ' 1.54056.
        CardRad(str1, str2, str3)
        If Flg = 1 Then str1 = Mid(frmMain.ActiveMdiChild.Text, 47) Else str1 = Trim(str2)
        sngWvl = IIf(Val(str1) <= 0, 1.54056, Val(str1))
        ' Mode 2 asks CardPatternMake for mode 0; every other Flg asks for mode 1.
        If Flg = 2 Then intDsp = 0 Else intDsp = 1
        CardFmlaMak(str1, str2, str3, str4)
        CnvPicode(0, 0, str1)
        ReDim PIcd(0)
        PIcdNo = -1
        strWk = ""
        For i = 1 To Len(str1)
            If Mid(str1, i, 1) <> " " Then strWk &= Mid(str1, i, 1)
        Next
        str1 = strWk
        CnvPicode(1, 0, str3)
        ReDim PIcd(0)
        PIcdNo = -1
        CnvPicode(1, 0, str2)
        ReDim PIcd(0)
        PIcdNo = -1
        strWk = ""
        ' Names are written as mineral name, " / ", chemical name, cut to 75 characters at the
        ' last space, comma or slash. A short text gets one trailing space so the scan always
        ' finds a break at its end: "Quartz / Silicon Oxide" (22) grows to 23, is cut at 23 and
        ' comes back whole. A longer text is cut at its last break at or before 75, dropping a
        ' split word; one with no break keeps all 75.
        If Trim(str3) <> "" Or Trim(str2) <> "" Then
            strWk = Left(IIf(Trim(str3) <> "" And Trim(str2) <> "", Trim(str3) & " / ", Trim(str3)) & Trim(str2), 75)
            If Len(strWk) < 75 Then strWk &= Space(1)
            For i = 75 To 1 Step -1
                If Mid(strWk, i, 1) = Space(1) Or Mid(strWk, i, 1) = "," Or Mid(strWk, i, 1) = "/" Then
                    strWk = Trim(Left(strWk, i - 1))
                    Exit For
                End If
            Next
        End If
        strSQL = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
        cmd.CommandText = strSQL
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("ProductID", pPIDNum)
        rdr = cmd.ExecuteReader()
        str4 = ""
        ' Here an unknown mark becomes a single space, and a missing row leaves str4 empty, so the
        ' quoted mark can be " " or "".
        If rdr.HasRows Then
            rdr.Read()
            str4 = Trim(IIf(IsDBNull(rdr("QualFinal")), "", rdr("QualFinal")))
            Select Case str4
                Case "S"
                    str4 = "*"
                Case "I"
                    str4 = "i"
                Case "O"
                    str4 = "O"
                Case "C"
                    str4 = "C"
                Case "H"
                    str4 = "H"
                Case Else
                    str4 = " "
            End Select
        End If
        rdr.Close()
        ' The second line opens with the quoted names, and extras follow as comma-separated quoted
        ' values: 2 or 3 add the formula, 4 or 5 the mark, 6 or 7 both, in that order.
        outstr = outstr & vbCrLf & """" & strWk & """"
        Select Case gFInfo(45).sel
            Case 2, 3
                outstr = outstr & ",""" & str1 & """"
            Case 4, 5
                outstr = outstr & ",""" & str4 & """"
            Case 6, 7
                outstr = outstr & ",""" & str1 & """,""" & str4 & """"
        End Select
        ' The third line is wavelength, comma, mode, e.g. "1.54056,1".
        outstr = outstr & vbCrLf & IIf(sngWvl = 0, "", sngWvl) & "," & intDsp
        If sngWvl <= 0 Then sngWvl = 1.54056
        intCnt = CardPatternMake(intDsp, sngWvl)
        str1 = ""
        ' With hkl on, a row after the first with a blank dsp carries another index for the
        ' reflection above. It joins the open line instead of starting a new one: in mode 2 as
        ' ",h:k:l" inside the quoted list, otherwise as the delimiter plus h,k,l. Each line is
        ' held in str1 and written only when the next reflection with a d value arrives.
        For i = 1 To intCnt
            Select Case gFInfo(45).sel
                Case 1, 3, 5, 7
                    ' Worked case: rows d 3.34, I 100, 1 0 1 and then a blank d with 0 1 1 build
                    ' 3.34,100,"1:0:1,0:1:1, and the closing quote is added when the line is
                    ' written, giving 3.34,100,"1:0:1,0:1:1".
                    If Flg = 2 Then
                        If i > 1 And Trim(DInfo(i).dsp) = "" Then
                            str1 = str1 & "," & Trim(DInfo(i).H_1) & ":" & Trim(DInfo(i).K_1) & ":" & Trim(DInfo(i).L_1)
                        Else
                            If Trim(str1) <> "" Then outstr = outstr & vbCrLf & str1 & """"
                            str1 = Trim(DInfo(i).dsp) & "," & Trim(DInfo(i).Its) & ",""" & Trim(DInfo(i).H_1) & ":" & Trim(DInfo(i).K_1) & ":" & Trim(DInfo(i).L_1)
                        End If
                    Else
                        If i > 1 And Trim(DInfo(i).dsp) = "" Then
                            str1 = str1 & strDlm & Trim(DInfo(i).H_1) & "," & Trim(DInfo(i).K_1) & "," & Trim(DInfo(i).L_1)
                        Else
                            If Trim(str1) <> "" Then outstr = outstr & vbCrLf & str1
                            str1 = Trim(DInfo(i).dsp) & strDlm & Trim(DInfo(i).dth) & strDlm & Trim(DInfo(i).Its) & strDlm & Trim(DInfo(i).H_1) & "," & Trim(DInfo(i).K_1) & "," & Trim(DInfo(i).L_1)
                        End If
                    End If
                Case Else
                    If Trim(str1) <> "" Then outstr = outstr & vbCrLf & str1
                    If i > 1 And Trim(DInfo(i).dsp) = "" Then
                        str1 = Trim(DInfo(i - 1).dsp) & strDlm & Trim(DInfo(i - 1).dth) & strDlm & Trim(DInfo(i - 1).Its)
                    Else
                        str1 = Trim(DInfo(i).dsp) & strDlm & Trim(DInfo(i).dth) & strDlm & Trim(DInfo(i).Its)
                    End If
            End Select
        Next
        ' The last held line is written after the loop; in mode 2 with hkl it first gets the
        ' closing quote that the loop adds when it writes a line.
        Select Case gFInfo(45).sel
            Case 1, 3, 5, 7
                If Flg = 2 Then
                    If Trim(str1) <> "" Then str1 &= """"
                End If
        End Select
        If Trim(str1) <> "" Then outstr = outstr & vbCrLf & str1
    End Sub

    ''' <summary>
    ''' A blank card number rebuilds every document window. All MDI children are closed and
    ''' disposed. Then one frmDocument is created per PdfDat entry from 0 to PdfDatNo, with pPIDNum,
    ''' pLblDsp and pWlength set from that entry just before its window is created. Any other value
    ''' appends an entry for the current pPIDNum, not for wPDFC, and opens one window. Windows
    ''' cascade 20 units apart, starting at Top pcPosDocu and Left 0.
    ''' </summary>
    Public Sub sub_SetFormPosition(ByVal wPDFC As String, ByVal wfrmP As System.Windows.Forms.Form)
        Dim frmChild() As System.Windows.Forms.Form
        Dim i As Short
        Dim frmDoc As New frmDocument
        Dim intStep As Short = 20
        frmChild = wfrmP.MdiChildren
        Dim frm As System.Windows.Forms.Form
        If Trim(wPDFC) = "" Then
            For Each frm In frmChild
                frm.Close()
                frm.Dispose()
            Next
            For i = 0 To PdfDatNo
                pPIDNum = PdfDat(i).wkPIDNum
                pLblDsp = PdfDat(i).wkLblDsp
                pWlength = PdfDat(i).wkWlength
                frmDoc = New frmDocument
                frmDoc.MdiParent = wfrmP
                frmDoc.StartPosition = FormStartPosition.Manual
                frmDoc.Top = pcPosDocu + i * intStep
                frmDoc.Left = i * intStep
                frmDoc.Show()
            Next
        Else
            PdfDatNo = PdfDatNo + 1
            ReDim Preserve PdfDat(PdfDatNo)
            PdfDat(PdfDatNo).wkPIDNum = pPIDNum
            PdfDat(PdfDatNo).wkLblDsp = ""
            PdfDat(PdfDatNo).wkWlength = 0
            frmDoc = New frmDocument
            frmDoc.MdiParent = wfrmP
            frmDoc.StartPosition = FormStartPosition.Manual
            frmDoc.Top = pcPosDocu + PdfDatNo * intStep
            frmDoc.Left = PdfDatNo * intStep
            frmDoc.Show()
        End If
    End Sub

    ''' <summary>
    ''' Picks a tick pitch of 1, 2 or 5 times a power of ten for the range wkdblMin to wkdblMax,
    ''' aiming for at most wkbytMrk ticks. It stops at the first pitch whose rounded span exceeds
    ''' two pitches and whose range-to-pitch ratio, rounded by CByte, is below wkbytMrk + 1. On
    ''' return the bounds are rounded to that power of ten, wkdblPch holds the pitch and wkbytMrk
    ''' the tick count; wkErr is 1 after any error.
    ''' </summary>
    Public Sub sub_ChtMrk(ByRef wkErr As Byte, ByRef wkdblMin As Double, ByRef wkdblMax As Double, ByRef wkdblPch As Double, ByRef wkbytMrk As Byte)
        Dim dblMn As Double, dblMx As Double, dblPch As Double
        Dim intC As Short
        Dim bytD As Byte, [bytE] As Byte
        Dim intMn As Integer, intMx As Integer
        Dim bytK As Byte
        Dim strL As String, strM As String
        Dim strN As String = ""
        wkErr = 0
        On Error GoTo ErrTrap
        bytD = 0
        bytK = 1
        ' Worked case, range 0 to 70 with 6 ticks. A tenth of the range is 7, so pitches 1, 2 and
        ' 5 give ratios 70, 35 and 14, all too high. At the full-range scale the power is 10:
        ' pitch 10 gives ratio 7, which is not below 7, and pitch 20 gives CByte(3.5) = 4, so the
        ' loop stops. The caller gets pitch 20 and 5 ticks and draws 0, 20, 40, 60.
        Do
            Select Case bytD
                Case 0
                    bytD = 1
                Case 1
                    bytD = 2
                Case 2
                    bytD = 5
                Case 5
                    If bytK Mod 2 = 1 Then
                        bytD = 1
                        bytK = bytK + 1
                    Else
                        Exit Do
                    End If
            End Select
            ' bytK odd divides the range by 10 and bytK even by 1. The Select above walks bytD
            ' through 1, 2 and 5, then once more through 1, 2 and 5 with bytK raised, so at most
            ' six candidates are tried.
            dblPch = (wkdblMax - wkdblMin) / 10 ^ (bytK Mod 2)
            ' For a fraction, bytE counts the zeros between the point and the first nonzero digit:
            ' 0.034 gives bytE 1, candidates 0.01, 0.02 and 0.05, and bounds rounded to multiples
            ' of 0.01.
            If Left(CStr(dblPch), 2) = "0." Then
                [bytE] = 0
                For intC = 3 To 1000
                    If Mid(CStr(dblPch), intC, 1) <> "0" Then
                        [bytE] = intC - 3
                        Exit For
                    End If
                Next
                strM = "0." & Left("000000000000000", [bytE]) & bytD
                If bytD = 1 Then
                    strN = strM
                End If
                dblPch = CDbl(strM)
                dblMn = wkdblMin
                ' A nonzero minimum is first raised by one unit of the current power (strN, set on
                ' the digit 1). Both bounds are then rounded to the nearest multiple with CInt,
                ' which rounds halves to even.
                If wkdblMin <> 0 Then
                    dblMn += CDbl(strN)
                End If
                intMn = CInt(dblMn * 10 ^ ([bytE] + 1))
                dblMn = intMn / 10 ^ ([bytE] + 1)
                dblMx = wkdblMax
                intMx = CInt(dblMx * 10 ^ ([bytE] + 1))
                dblMx = intMx / 10 ^ ([bytE] + 1)
            Else
                ' For values of 1 or more, bytE is the number of integer digits minus one, found
                ' from the position of the point or, with no point, from the text length: 7.4
                ' gives 0 (candidates 1, 2, 5) and 74 gives 1 (candidates 10, 20, 50).
                [bytE] = InStr(1, CStr(dblPch), ".")
                If [bytE] > 0 Then
                    [bytE] = [bytE] - 2
                Else
                    strL = CStr(dblPch)
                    [bytE] = CByte(Len(strL)) - 1
                End If
                strM = bytD & Left("000000000000000", [bytE])
                If bytD = 1 Then
                    strN = strM
                End If
                dblPch = CDbl(strM)
                dblMn = wkdblMin
                If wkdblMin <> 0 Then
                    dblMn += CDbl(strN)
                End If
                intMn = CInt(dblMn / 10 ^ [bytE])
                dblMn = intMn * 10 ^ [bytE]
                dblMx = wkdblMax
                intMx = CInt(dblMx / 10 ^ [bytE])
                dblMx = intMx * 10 ^ [bytE]
            End If
            If dblMx - dblMn > dblPch * 2 And CByte((wkdblMax - wkdblMin) / dblPch) < wkbytMrk + 1 Then
                Exit Do
            End If
        Loop
        ' After the loop the last candidate is tested again; if even that one fails, the whole
        ' rounded span becomes the pitch and the tick count is 2.
        bytD = CByte((wkdblMax - wkdblMin) / dblPch)
        wkdblMin = dblMn
        wkdblMax = dblMx
        If dblMx - dblMn > dblPch * 2 And bytD < wkbytMrk + 1 Then
            wkdblPch = dblPch
            wkbytMrk = bytD + 1
        Else
            wkdblPch = wkdblMax - wkdblMin
            wkbytMrk = 2
        End If
        Exit Sub

ErrTrap:
        wkErr = 1
        If Err.Number <> 0 Then
            MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "ChtMrk / Display")
        End If
    End Sub

    ''' <summary>
    ''' Draws the active card's pattern as vertical sticks in a PictureBox. The intensity axis runs
    ''' from wcSngYB to wcSngYT and the 2-theta axis from wcSngXL to wcSngXR. Data values map into
    ''' the frame kept in g_SngXL to g_SngY1, and y counts down from the baseline at 400 + 2690 =
    ''' 3090. g_SngYB is the frame height, while wcSngYB is the lowest intensity shown. A w_CLin
    ''' above 0 highlights that peak in orange and draws the rest in one colour; 0 colours sticks by
    ''' pattern.
    ''' </summary>
    Public Sub subChartSPic(ByVal wPic As System.Windows.Forms.PictureBox, ByRef CurrentForm As System.Windows.Forms.Form, ByRef wcSngYB As Single, ByRef wcSngYT As Single, ByRef wcSngXL As Single, ByRef wcSngXR As Single, ByRef w_CLin As Short)
        Dim dblPch As Double
        Dim bytErr As Byte
        Dim sngOffX As Single, sngOffY As Single
        Dim pt As Point
        Dim bytCol(7) As Byte
        Dim sngWvl As Single
        Dim i As Short, j As Short, intCnt As Short
        Dim strTitle As String
        Dim grp As Graphics
        Dim bytUnit As Byte, bytMrk As Byte
        Dim dblMin As Double, dblMax As Double
        Dim sngVal As Single, sngX As Single, sngX0 As Single, sngY As Single, sngY0 As Single
        Dim strPDF As String
        Dim strDsp As String = ""
        grp = Fnc_AutoRedraw(wPic)
        On Error GoTo ErrTrap
        bytUnit = 100
        pFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
        g_SngXR = 5800
        g_SngYB = 2690
        g_SngXL = 600
        g_SngYT = 400
        ' The form title from character 13 holds the card number in characters 1-2, 4-6 and 8-11
        ' and the wavelength from character 35. That is character 47 of the full title, the same
        ' spot the card builders read.
        strTitle = Mid(CurrentForm.Text, 13)
        sngWvl = IIf(Val(Mid(strTitle, 35)) <= 0, 1.54056, Val(Mid(strTitle, 35)))
        strPDF = Left(strTitle, 2) & Mid(strTitle, 4, 3) & Mid(strTitle, 8, 4)
        ' A 2-theta range of 0 to 70 gives 5800 / 70 ≈ 82.9 units per degree, and an intensity
        ' range of 0 to 100 gives 26.9 units per unit.
        g_SngX1 = g_SngXR / (wcSngXR - wcSngXL)
        g_SngY1 = g_SngYB / (wcSngYT - wcSngYB)
        sngX0 = g_SngXL
        sngY0 = g_SngYT + g_SngYB
        bytCol(0) = 9
        bytCol(1) = 10
        bytCol(2) = 12
        bytCol(3) = 13
        bytCol(4) = 1
        bytCol(5) = 2
        bytCol(6) = 4
        bytCol(7) = 5
        grp.Clear(wPic.BackColor)
        pt.X = CInt(g_SngXL - bytUnit * 4.5)
        pt.Y = CInt(g_SngYT - bytUnit * 3.5)
        strDsp = "Intensity"
        Sub_DrawString(grp, strDsp, pt.X, pt.Y)
        pt.X = CInt(g_SngXL + g_SngXR * 0.45)
        pt.Y = CInt(g_SngYT + g_SngYB + bytUnit * 4)
        strDsp = "2 Theta"
        Sub_DrawString(grp, strDsp, pt.X, pt.Y)
        bytMrk = 4
        ' A top of exactly 100 gets four steps of 25 without calling sub_ChtMrk.
        If wcSngYT = 100 Then
            dblPch = wcSngYT / bytMrk
        Else
            dblMin = wcSngYB
            dblMax = wcSngYT
            sub_ChtMrk(bytErr, dblMin, dblMax, dblPch, bytMrk)
            If bytErr > 0 Then GoTo ErrTrap
        End If
        For i = 0 To bytMrk
            ' Ticks stop once the next one would pass the axis range, so sub_ChtMrk's tick count
            ' is an upper bound.
            If wcSngYT - wcSngYB < i * dblPch Then Exit For
            sngY = sngY0 - g_SngY1 * i * dblPch
            sngX = sngX0 - bytUnit * 1.5
            pPen.Color = Fnc_QBColor(0)
            Sub_DrawLine(grp, sngX0, sngY, sngX, sngY)
            sngVal = wcSngYB + i * dblPch
            ' Labels move 100 units left per character, plus two more, so longer numbers start
            ' further left and end near the axis.
            pt.X = CInt(sngX0 - bytUnit * (Len(CStr(sngVal)) + 2))
            pt.Y = CInt(sngY - bytUnit)
            strDsp = CStr(sngVal)
            Sub_DrawString(grp, strDsp, pt.X, pt.Y)
        Next
        bytMrk = 6
        dblMin = wcSngXL
        dblMax = wcSngXR
        sub_ChtMrk(bytErr, dblMin, dblMax, dblPch, bytMrk)
        If bytErr > 0 Then GoTo ErrTrap
        For i = 0 To bytMrk
            If wcSngXR - wcSngXL < i * dblPch Then Exit For
            sngX = sngX0 + g_SngX1 * i * dblPch
            sngY = sngY0 + sngOffY + bytUnit * 1.5
            pPen.Color = Fnc_QBColor(0)
            Sub_DrawLine(grp, sngX, sngY0 + sngOffY, sngX, sngY)
            sngVal = wcSngXL + i * dblPch
            pt.X = CInt(sngX - bytUnit * (Len(CStr(sngVal)) - 0.5))
            pt.Y = CInt(sngY)
            strDsp = CStr(sngVal)
            pFont.Dispose()
            pFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            Sub_DrawString(grp, strDsp, pt.X, pt.Y)
        Next
        ' ChartValuesMakeS runs for pattern 1, which resets the global 2-theta and d ranges and
        ' fills gCInfo from index 1. gMax2th is then raised to an even value more than 2 and at
        ' most 4 above itself: 67.3 gives Int(33.65) = 33 and (33 + 2) * 2 = 70. The axes here
        ' come from the arguments, so the new value is not used in this drawing.
        intCnt = 0
        i = 1
        intCnt = ChartValuesMakeS(intCnt, strPDF, i, sngWvl)
        i = Int(gMax2th / 2)
        gMax2th = (i + 2) * 2
        sngVal = 0
        For j = 1 To intCnt
            ' Only sticks inside the x range and at or above the lowest intensity are drawn, and
            ' tall ones are clipped at the top margin.
            If gCInfo(j).tth >= wcSngXL And gCInfo(j).tth <= wcSngXR And gCInfo(j).Its >= wcSngYB Then
                sngY = sngY0 - (gCInfo(j).Its - wcSngYB) * g_SngY1
                sngX = sngX0 + (gCInfo(j).tth - wcSngXL) * g_SngX1
                If sngY < g_SngYT Then
                    sngY = g_SngYT
                End If
                If w_CLin > 0 Then
                    ' sngVal remembers the x of the highlighted stick, so a later peak at exactly
                    ' that position is not drawn over the orange line.
                    If sngVal <> sngX Then
                        If j = w_CLin Then
                            sngVal = sngX
                            pPen.Color = Color.Orange
                            Sub_DrawLine(grp, sngX, sngY0, sngX, sngY)
                        Else
                            pPen.Color = Fnc_QBColor(bytCol(0))
                            Sub_DrawLine(grp, sngX, sngY0, sngX, sngY)
                        End If
                    End If
                Else
                    ' With no highlight, pattern n uses colour bytCol(n - 1), so cno has to be 1
                    ' to 8.
                    pPen.Color = Fnc_QBColor(bytCol(gCInfo(j).cno - 1))
                    Sub_DrawLine(grp, sngX, sngY0, sngX, sngY)
                End If
            End If
        Next
        pPen.Width = 1
        pPen.Color = Fnc_QBColor(0)
        Sub_DrawLine(grp, g_SngXL, g_SngYT + g_SngYB + sngOffY, g_SngXL, g_SngYT - bytUnit * 1.5)
        Sub_DrawLine(grp, g_SngXL, g_SngYT + g_SngYB + sngOffY, g_SngXL + g_SngXR + sngOffX, g_SngYT + g_SngYB + sngOffY)
        pFont.Dispose()
        wPic.Refresh()
        Exit Sub

ErrTrap:
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "ChartSPic / Display")
    End Sub

    ''' <summary>
    ''' Draws one or more patterns on a fixed 0 to 100 intensity axis. With gGraphCnt below 1 it
    ''' draws the card wPDF alone. Otherwise ChartValuesMakeC merges every gGraphPDF pattern into
    ''' one list sorted by 2-theta, which is rescaled so the strongest merged intensity reads 100. Y
    ''' ticks fall at 0, 50 and 100; X ticks come from sub_ChtMrk, with every other one labelled.
    ''' bytNo stays 0, so all sticks use colour bytCol(0) and sngTop is 45.
    ''' </summary>
    Public Sub subChartLPic(ByRef wPic As System.Windows.Forms.PictureBox, ByRef wPDF As String, ByRef wcSngX0 As Single, ByRef wcSngY0 As Single, ByRef wcSngX1 As Single, ByRef wcSngY1 As Single)
        Dim dblPch As Double
        Dim bytErr As Byte
        Dim sngX As Single
        Dim pt As Point
        Dim bytCol(7) As Byte
        On Error GoTo ErrTrap
        Dim sngWvl As Single
        Dim i As Short, intCnt As Short
        Dim sngHalf As Single
        Dim grp As Graphics
        Dim intMax As Short
        Dim bytUnit As Byte = 100
        Dim bytMrk As Byte
        Dim dblMin As Double, dblMax As Double
        Dim sngVal As Single, sngYMin As Single, sngXMin As Single, sngXMax As Single, sngYMax As Single
        Dim bytNo As Byte, bytW As Byte
        Dim sngScX As Single
        Dim sngW As Single = wcSngX1
        bytW = 1
        bytNo = 0
        wPic.Image = Nothing
        grp = Fnc_AutoRedraw(wPic)
        grp.Clear(wPic.BackColor)
        Dim sngX0 As Single, sngScY As Single
        Dim sngH As Single = 1680
        Dim sngY As Single, sngBase As Single
        Dim sngTop As Single = 45 + 2650 * bytNo
        pFont = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        pPen.Color = Fnc_QBColor(0)
        pPen.Width = 1
        bytCol(0) = 9
        bytCol(1) = 10
        bytCol(2) = 12
        bytCol(3) = 13
        bytCol(4) = 1
        intCnt = 0
        i = 1
        intMax = 0
        Dim intMaxT As Short
        Dim strDsp As String
        ' wPDF is ByRef and is overwritten with each known pattern's card number, so the caller's
        ' variable ends up naming the last non-Unknown entry.
        If gGraphCnt < 1 Then
            intCnt = ChartValuesMakeS(intCnt, wPDF, i, gUlambda)
        Else
            For i = 1 To gGraphCnt
                If Left(gGraphPDF(i), 7) = "Unknown" Then
                    intCnt = ChartValuesMakeC(intCnt, "Unknown", i, gUlambda, intMax)
                Else
                    ' Each known pattern's wavelength comes from its entry at character 35, with
                    ' 1.54056 as fallback; Unknown patterns use gUlambda as it stands.
                    sngWvl = IIf(Val(Mid(gGraphPDF(i), 35)) <= 0, 1.54056, Val(Mid(gGraphPDF(i), 35)))
                    wPDF = Left(gGraphPDF(i), 2) & Mid(gGraphPDF(i), 4, 3) & Mid(gGraphPDF(i), 8, 4)
                    intCnt = ChartValuesMakeC(intCnt, wPDF, i, sngWvl, intMax)
                End If
            Next
            ' Its is a Short, so the rescaled value is rounded: with a merged maximum of 160, an
            ' 80 becomes 50.
            If intMax <> 100 Then
                For i = 1 To intCnt
                    gCInfo(i).Its = gCInfo(i).Its / intMax * 100
                Next
            End If
        End If
        ' gMax2th is raised to an even value more than 6 and at most 8 above itself, so 67.3 gives
        ' (33 + 4) * 2 = 74, and the x axis runs from 0 to that value.
        i = Int(gMax2th / 2)
        gMax2th = (i + 4) * 2
        intMaxT = gMax2th
        sngHalf = intMaxT / 2
        sngYMin = 0
        sngYMax = 100
        sngXMin = 0
        sngXMax = intMaxT
        sngX0 = wcSngX0
        sngBase = sngTop + wcSngY0 + sngH
        sngScX = sngW / (sngXMax - sngXMin)
        sngScY = sngH / (sngYMax - sngYMin)
        pFont.Dispose()
        pFont = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
        pt.X = CInt(sngX0 + sngW - bytUnit * 9.5)
        pt.Y = CInt(sngBase + bytUnit * 3.3)
        pFont.Dispose()
        pFont = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        pt.X = 90
        pt.Y = CInt(sngTop + 45)
        strDsp = "Intensity"
        Sub_DrawString(grp, strDsp, pt.X, pt.Y)
        pt.X = 3150
        pt.Y = CInt(sngBase + bytUnit * 3.3)
        strDsp = "2 Theta"
        Sub_DrawString(grp, strDsp, pt.X, pt.Y)
        pt.X = CInt(sngX0 - bytUnit * 0.5)
        pt.Y = CInt(sngBase + bytUnit)
        bytMrk = 2
        If sngYMax = 100 Then
            dblPch = sngYMax / bytMrk
        Else
            dblMin = sngYMin
            dblMax = sngYMax
            sub_ChtMrk(bytErr, dblMin, dblMax, dblPch, bytMrk)
            If bytErr > 0 Then GoTo ErrTrap
        End If
        ' Even ticks get a long mark and a label, odd ones a shorter mark without a label; with a
        ' step of 50 that labels 0 and 100 and puts a short mark at 50.
        For i = 0 To bytMrk
            If sngYMax - sngYMin < i * dblPch Then Exit For
            sngY = sngBase - sngScY * i * dblPch
            If i Mod 2 = 0 Then
                pPen.Color = Fnc_QBColor(0)
                sngX = sngX0 - bytUnit * 1.5
                Sub_DrawLine(grp, sngX0, sngY, sngX, sngY)
                sngVal = sngYMin + i * dblPch
                pt.X = CInt(sngX0 - bytUnit * (Len(CStr(sngVal)) + 2))
                pt.Y = CInt(sngY - bytUnit)
                strDsp = CStr(sngVal)
                Sub_DrawString(grp, strDsp, pt.X, pt.Y)
            Else
                sngX = sngX0 - bytUnit
                Sub_DrawLine(grp, sngX0, sngY, sngX, sngY)
            End If
        Next
        bytMrk = 6
        dblMin = sngXMin
        dblMax = sngXMax
        sub_ChtMrk(bytErr, dblMin, dblMax, dblPch, bytMrk)
        If bytErr > 0 Then GoTo ErrTrap
        ' Worked case: for intMaxT 74, sub_ChtMrk returns pitch 20 and 5 ticks, and the loop stops
        ' at 80. It draws 0, 20, 40 and 60 and labels 0 and 40.
        For i = 0 To bytMrk
            If sngXMax - sngXMin < i * dblPch Then Exit For
            sngX = sngX0 + sngScX * i * dblPch
            If i Mod 2 = 0 Then
                pPen.Color = Fnc_QBColor(0)
                sngY = sngBase + bytUnit * 1.5
                Sub_DrawLine(grp, sngX, sngBase, sngX, sngY)
                sngVal = sngXMin + i * dblPch
                pt.X = CInt(sngX - bytUnit * (Len(CStr(sngVal)) - 0.5))
                pt.Y = CInt(sngY)
                strDsp = CStr(sngVal)
                Sub_DrawString(grp, strDsp, pt.X, pt.Y)
            Else
                sngY = sngBase + bytUnit
                Sub_DrawLine(grp, sngX, sngBase, sngX, sngY)
            End If
        Next
        ' With exactly one graph, half the x range is also printed near the last drawn tick, at
        ' height wcSngY1.
        If bytNo = gGraphCnt - 1 Then
            pPen.Color = Fnc_QBColor(0)
            pt.X = CInt(sngX - Len(CStr(sngHalf)) * 50)
            pt.Y = CInt(wcSngY1 + bytUnit * 0.5)
            strDsp = CStr(sngHalf)
            Sub_DrawString(grp, strDsp, pt.X, pt.Y)
        End If
        If bytW Mod 2 = 0 Then
            pPen.Width = 2
        End If
        For i = 1 To intCnt
            If gCInfo(i).tth >= sngXMin And gCInfo(i).tth <= sngXMax And gCInfo(i).Its >= sngYMin Then
                pPen.Color = Fnc_QBColor(bytCol(bytNo))
                sngY = sngBase - (gCInfo(i).Its - sngYMin) * sngScY
                sngX = sngX0 + (gCInfo(i).tth - sngXMin) * sngScX
                ' Sticks whose top would rise above wcSngY0 are clipped there.
                If sngY < wcSngY0 Then
                    sngY = wcSngY0
                End If
                Sub_DrawLine(grp, sngX, sngBase, sngX, sngY)
            End If
        Next
        pPen.Width = 1
        pPen.Color = Fnc_QBColor(0)
        Sub_DrawLine(grp, sngX0, sngBase, sngX0, sngTop + wcSngY0 - bytUnit)
        Sub_DrawLine(grp, sngX0, sngBase, sngX0 + sngW + bytUnit, sngBase)
        pFont.Dispose()
        wPic.Refresh()
        Exit Sub

ErrTrap:
        MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "ChartLPic / Display")
    End Sub

    ''' <summary>
    ''' Appends one pattern's sticks to gCInfo after index Patns, records the new range in
    ''' gCStart(c_no) and gCEnd(c_no), and returns the new count, which is also left in Patns. A
    ''' c_no of 1 or lower resets the running 2-theta and d minimum and maximum. cwvl is ByRef and
    ''' receives any fallback wavelength.
    ''' </summary>
    Public Function ChartValuesMakeS(ByRef Patns As Short, ByRef wPDF As String, ByRef c_no As Short, ByRef cwvl As Single) As Short
        Dim intMaxI As Short
        Dim cmd As OdbcCommand
        Dim rdr As OdbcDataReader
        Dim sngDsp As Single
        Dim intEnd As Short, i As Short, intIts As Short, intStart As Short
        Dim dblWvl As Double
        Dim strWk As String = ""
        cmd = New OdbcCommand
        rdr = Nothing
        cmd.Connection = dCon
        If c_no <= 1 Then
            gMin2th = 10000
            gMax2th = 0
            gMinDsp = 10000
            gMaxDsp = 0
        End If
        ReDim Preserve gCStart(c_no)
        ReDim Preserve gCEnd(c_no)
        gCStart(c_no) = Patns + 1
        If Left(wPDF, 7) = "Unknown" Then
            If cwvl <= 0 Then
                If wUlambda <= 0 Then cwvl = 1.54056 Else cwvl = wUlambda
            End If
            ' The user list is taken in stored order. In d-spacing mode the first value at or
            ' below half the wavelength ends the whole list, so later values are dropped even if
            ' larger. In 2-theta mode every positive value is kept and its d-spacing derived. User
            ' intensities are used as given, without rescaling.
            For i = 0 To wUsNo
                If wUs(i).wUDsp > 0 Then
                    If wUdsp2th = 1 Then
                        Patns = Patns + 1
                        ReDim Preserve gCInfo(Patns)
                        gCInfo(Patns).cno = c_no
                        gCInfo(Patns).tth = wUs(i).wUDsp
                        CarddspCnv(strWk, wUs(i).wUDsp, cwvl)
                        gCInfo(Patns).dsp = Val(strWk)
                    Else
                        sngDsp = wUs(i).wUDsp
                        If cwvl / 2 >= sngDsp Then Exit For
                        Patns = Patns + 1
                        ReDim Preserve gCInfo(Patns)
                        gCInfo(Patns).cno = c_no
                        gCInfo(Patns).dsp = sngDsp
                        Card2thCnv(strWk, sngDsp, cwvl / 2)
                        gCInfo(Patns).tth = Val(strWk)
                    End If
                    gMin2th = IIf(gMin2th > gCInfo(Patns).tth, gCInfo(Patns).tth, gMin2th)
                    gMax2th = IIf(gMax2th < gCInfo(Patns).tth, gCInfo(Patns).tth, gMax2th)
                    gMinDsp = IIf(gMinDsp > gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMinDsp)
                    gMaxDsp = IIf(gMaxDsp < gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMaxDsp)
                    gCInfo(Patns).Its = wUs(i).wUIts
                End If
            Next
        Else
            ' With a wavelength supplied, the card is found through PdfSeek, and the spacing query
            ' reads pPIDNum, which this branch does not set. With none supplied, pPIDNum is set to
            ' wPDF and LAMBDA is read from Tbl_Measpar.
            If cwvl > 0 Then
                i = PdfSeek(wPDF, 0, 1)
            Else
                pPIDNum = wPDF
                cmd.CommandText = "SELECT LAMBDA FROM Tbl_Measpar WHERE ProductID = ?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("ProductID", pPIDNum)
                rdr = cmd.ExecuteReader()
                If rdr.HasRows Then
                    rdr.Read()
                    dblWvl = IIf(IsDBNull(rdr("LAMBDA")), 0, rdr("LAMBDA"))
                    ' The stored wavelength is rounded to five decimals by adding 0.000005 and
                    ' truncating: 1.540562 gives 1.54056 and 1.540596 gives 1.54060. A null or
                    ' zero LAMBDA leaves cwvl at 0, and the default 1.54056 follows.
                    If dblWvl = 0 Then cwvl = "0" Else cwvl = Format(Int((dblWvl + 0.000005) * 100000) / 100000, "#0.00000")
                End If
                rdr.Close()
                If cwvl <= 0 Then cwvl = 1.54056
            End If
            intStart = Patns + 1
            ' Rows come largest d first, so the loop stops at the first d at or below half the
            ' wavelength, and every row after it is smaller still. A card with no rows adds
            ' nothing and records an end one below its start.
            cmd.CommandText = "SELECT * FROM Tbl_Spacings WHERE ProductID = ? ORDER BY D DESC"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("ProductID", pPIDNum)
            rdr = cmd.ExecuteReader()
            If Not rdr.HasRows Then
                rdr.Close()
                gCEnd(c_no) = Patns
                Return Patns
            End If
            Do While rdr.Read()
                sngDsp = Trim(IIf(IsDBNull(rdr("D")), "", rdr("D")))
                intIts = Trim(IIf(IsDBNull(rdr("i")), "", rdr("i")))
                If cwvl / 2 >= sngDsp Then Exit Do
                Patns = Patns + 1
                ReDim Preserve gCInfo(Patns)
                gCInfo(Patns).cno = c_no
                gCInfo(Patns).dsp = sngDsp
                Card2thCnv(strWk, sngDsp, cwvl / 2)
                gCInfo(Patns).tth = Val(strWk)
                gMin2th = IIf(gMin2th > gCInfo(Patns).tth, gCInfo(Patns).tth, gMin2th)
                gMax2th = IIf(gMax2th < gCInfo(Patns).tth, gCInfo(Patns).tth, gMax2th)
                gMinDsp = IIf(gMinDsp > gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMinDsp)
                gMaxDsp = IIf(gMaxDsp < gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMaxDsp)
                gCInfo(Patns).Its = intIts
                intMaxI = IIf(intMaxI < intIts, intIts, intMaxI)
            Loop
            rdr.Close()
            intEnd = Patns
            ' Only this pattern's intensities, from intStart on, are rescaled so its strongest
            ' reads 100: with a maximum of 850, a 425 becomes 50.
            If intMaxI <> 100 Then
                For i = intStart To intEnd
                    gCInfo(i).Its = gCInfo(i).Its / intMaxI * 100
                Next
            End If
        End If
        gCEnd(c_no) = Patns
        Return Patns
    End Function

    ''' <summary>
    ''' Like ChartValuesMakeS, but for combined charts. Every new stick is scaled by gGraphPer and
    ''' inserted so gCInfo stays sorted by rising 2-theta. A stick at the same 2-theta as an
    ''' existing one adds its intensity there instead of taking a new slot. Imax carries the largest
    ''' intensity, merged sums included, across calls so the caller can rescale at the end. Only
    ''' gMax2th is reset for pattern 1.
    ''' </summary>
    Public Function ChartValuesMakeC(ByRef Patns As Short, ByRef wPDF As String, ByRef c_no As Short, ByRef cwvl As Single, ByRef Imax As Short) As Short
        Dim cmd As OdbcCommand
        Dim rdr As OdbcDataReader
        Dim sngDsp As Single
        Dim j As Short, i As Short, intIts As Short, k As Short
        Dim sngTth As Single
        Dim strWk As String = ""
        cmd = New OdbcCommand
        rdr = Nothing
        cmd.Connection = dCon
        If c_no <= 1 Then gMax2th = 0
        ReDim Preserve gCStart(c_no)
        ReDim Preserve gCEnd(c_no)
        gCStart(c_no) = Patns + 1
        If Left(wPDF, 7) = "Unknown" Then
            For i = 0 To wUsNo
                If wUs(i).wUDsp > 0 Then
                    If wUdsp2th = 1 Then
                        Patns = Patns + 1
                        ReDim Preserve gCInfo(Patns)
                        gCInfo(Patns).cno = c_no
                        gCInfo(Patns).tth = wUs(i).wUDsp
                        CarddspCnv(strWk, wUs(i).wUDsp, cwvl)
                        gCInfo(Patns).dsp = Val(strWk)
                    Else
                        sngDsp = wUs(i).wUDsp
                        If cwvl / 2 >= sngDsp Then Exit For
                        Patns = Patns + 1
                        ReDim Preserve gCInfo(Patns)
                        gCInfo(Patns).cno = c_no
                        gCInfo(Patns).dsp = sngDsp
                        Card2thCnv(strWk, sngDsp, cwvl / 2)
                        gCInfo(Patns).tth = Val(strWk)
                    End If
                    gMax2th = IIf(gMax2th < gCInfo(Patns).tth, gCInfo(Patns).tth, gMax2th)
                    ' Pattern numbers above gGraphCnt use the factor at c_no - gGraphCnt, so
                    ' number gGraphCnt + 1 takes the first factor.
                    If c_no > gGraphCnt Then
                        gCInfo(Patns).Its = wUs(i).wUIts * gGraphPer(c_no - gGraphCnt)
                    Else
                        gCInfo(Patns).Its = wUs(i).wUIts * gGraphPer(c_no)
                    End If
                    Imax = IIf(Imax < gCInfo(Patns).Its, gCInfo(Patns).Its, Imax)
                    ' The new stick sits at the end (Patns), and the scan finds the first earlier
                    ' stick at the same or a higher 2-theta. On equal 2-theta the intensity is
                    ' added there and the end slot dropped. On higher, entries j to Patns - 1 move
                    ' up one and the new stick takes slot j. With 10, 20, 30 stored, 25 moves 30
                    ' to slot 4 and lands at 3. A second 20 with intensity 40 onto one of 60
                    ' leaves 100 at slot 2 and the count unchanged.
                    If Patns > 1 Then
                        For j = 1 To Patns - 1
                            If gCInfo(j).tth = gCInfo(Patns).tth Then
                                If c_no > gGraphCnt Then
                                    gCInfo(j).Its = gCInfo(j).Its + wUs(i).wUIts * gGraphPer(c_no - gGraphCnt)
                                Else
                                    gCInfo(j).Its = gCInfo(j).Its + wUs(i).wUIts * gGraphPer(c_no)
                                End If
                                Imax = IIf(Imax < gCInfo(j).Its, gCInfo(j).Its, Imax)
                                Patns = Patns - 1
                                ReDim Preserve gCInfo(Patns)
                                Exit For
                            End If
                            If gCInfo(j).tth > gCInfo(Patns).tth Then
                                sngDsp = gCInfo(Patns).dsp
                                sngTth = gCInfo(Patns).tth
                                For k = Patns - 1 To j Step -1
                                    gCInfo(k + 1).cno = gCInfo(k).cno
                                    gCInfo(k + 1).dsp = gCInfo(k).dsp
                                    gCInfo(k + 1).tth = gCInfo(k).tth
                                    gCInfo(k + 1).Its = gCInfo(k).Its
                                Next
                                gCInfo(j).cno = c_no
                                gCInfo(j).dsp = sngDsp
                                gCInfo(j).tth = sngTth
                                If c_no > gGraphCnt Then
                                    gCInfo(j).Its = wUs(i).wUIts * gGraphPer(c_no - gGraphCnt)
                                Else
                                    gCInfo(j).Its = wUs(i).wUIts * gGraphPer(c_no)
                                End If
                                Exit For
                            End If
                        Next
                    End If
                End If
            Next
        Else
            ' Known cards are always looked up through PdfSeek here, and the query reads pPIDNum,
            ' which this routine does not set; the wavelength is used as given, with no fallback.
            i = PdfSeek(wPDF, 0, 1)
            cmd.CommandText = "SELECT * FROM Tbl_Spacings WHERE ProductID = ? ORDER BY D DESC"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("ProductID", pPIDNum)
            rdr = cmd.ExecuteReader()
            If Not rdr.HasRows Then
                rdr.Close()
                gCEnd(c_no) = Patns
                Return Patns
            End If
            Do While rdr.Read()
                sngDsp = Trim(IIf(IsDBNull(rdr("D")), "", rdr("D")))
                intIts = Trim(IIf(IsDBNull(rdr("i")), "", rdr("i")))
                If cwvl / 2 >= sngDsp Then Exit Do
                Patns = Patns + 1
                ReDim Preserve gCInfo(Patns)
                gCInfo(Patns).cno = c_no
                gCInfo(Patns).dsp = sngDsp
                Card2thCnv(strWk, sngDsp, cwvl / 2)
                gCInfo(Patns).tth = Val(strWk)
                gMax2th = IIf(gMax2th < gCInfo(Patns).tth, gCInfo(Patns).tth, gMax2th)
                If c_no > gGraphCnt Then
                    ' The factor is applied to the Short intIts, so the scaled value is rounded
                    ' before it is stored or merged.
                    intIts = intIts * gGraphPer(c_no - gGraphCnt)
                Else
                    intIts = intIts * gGraphPer(c_no)
                End If
                gCInfo(Patns).Its = intIts
                Imax = IIf(Imax < gCInfo(Patns).Its, gCInfo(Patns).Its, Imax)
                If Patns > 1 Then
                    For j = 1 To Patns - 1
                        ' A merged stick keeps the cno of the pattern that placed it first.
                        If gCInfo(j).tth = gCInfo(Patns).tth Then
                            gCInfo(j).Its = gCInfo(j).Its + intIts
                            Imax = IIf(Imax < gCInfo(j).Its, gCInfo(j).Its, Imax)
                            Patns = Patns - 1
                            ReDim Preserve gCInfo(Patns)
                            Exit For
                        End If
                        If gCInfo(j).tth > gCInfo(Patns).tth Then
                            sngDsp = gCInfo(Patns).dsp
                            sngTth = gCInfo(Patns).tth
                            For k = Patns - 1 To j Step -1
                                gCInfo(k + 1).cno = gCInfo(k).cno
                                gCInfo(k + 1).dsp = gCInfo(k).dsp
                                gCInfo(k + 1).tth = gCInfo(k).tth
                                gCInfo(k + 1).Its = gCInfo(k).Its
                            Next
                            gCInfo(j).cno = c_no
                            gCInfo(j).dsp = sngDsp
                            gCInfo(j).tth = sngTth
                            gCInfo(j).Its = intIts
                            Exit For
                        End If
                    Next
                End If
            Loop
            rdr.Close()
        End If
        gCEnd(c_no) = Patns
        Return Patns
    End Function

    ''' <summary>
    ''' Shows the save dialog (wkNo 1) or a load dialog (2 and 3) for user data. It returns the
    ''' chosen path, "Cancel" when nothing is chosen or wkNo is any other value, or "" after an
    ''' error, which is also shown in a message box. A chosen path is stored as SavePath; the next
    ''' call starts from its folder and, when no name is given, offers its file name.
    ''' </summary>
    Public Function GetFileName(ByRef wkFileName As Object, ByRef wkNo As Byte) As Object
        Dim intPos As Short, intPos2 As Short
        Dim ofd As New OpenFileDialog
        Dim sfd As New SaveFileDialog
        Dim strDir As String = String.Empty
        Dim strFile As String = String.Empty
        Try
            If GetSetting(ThisApp, ThisSav, "SavePath", "") = "" Then
                gSavePath = cSavePath
            Else
                gSavePath = GetSetting(ThisApp, ThisSav, "SavePath", "")
            End If
            ' A name with a folder is split: "Data\peaks.txt" gives strDir "Data\" and, through
            ' the ByRef argument, leaves the caller's variable holding "peaks.txt". Without a
            ' folder, the last saved path supplies the folder and, for a blank name, the name.
            intPos = InStrRev(wkFileName, "\")
            If intPos > 0 Then
                strDir = Mid(wkFileName, 1, intPos)
                wkFileName = Mid(wkFileName, intPos + 1)
            Else
                intPos2 = InStrRev(gSavePath, "\")
                If intPos2 > 0 Then strDir = Mid(gSavePath, 1, intPos2)
                If Trim(wkFileName) = "" Then wkFileName = Mid(gSavePath, intPos2 + 1)
            End If
            Select Case wkNo
                Case 1
                    ' The dialogs belong to the forms, so settings made here carry over to the
                    ' next time the same dialog is shown.
                    sfd = frmUser.sfd1
                    If Trim(strDir) <> "" Then sfd.InitialDirectory = strDir
                    If Trim(wkFileName) <> "" Then sfd.FileName = wkFileName
                    sfd.Title = "Save Unknown Data"
                    sfd.OverwritePrompt = True
                    sfd.Filter = "Text File (*.TXT)|*.TXT|All Files (*.*)|*.*"
                    sfd.FilterIndex = 1
                    If sfd.ShowDialog() = DialogResult.OK Then strFile = sfd.FileName
                Case 2
                    ofd = frmUser.ofd1
                    If Trim(strDir) <> "" Then ofd.InitialDirectory = strDir
                    If Trim(wkFileName) <> "" Then ofd.FileName = wkFileName
                    ofd.Title = "Load Unknown Data"
                    ofd.Filter = "Text File (*.TXT)|*.TXT|All Files (*.*)|*.*"
                    ofd.FilterIndex = 1
                    If ofd.ShowDialog() = DialogResult.OK Then strFile = ofd.FileName
                Case 3
                    ofd = frmAnyPeaks.ofd1
                    If Trim(strDir) <> "" Then ofd.InitialDirectory = strDir
                    If Trim(wkFileName) <> "" Then ofd.FileName = wkFileName
                    ofd.Title = "Load Unknown Data"
                    ofd.Filter = "Text File (*.TXT)|*.TXT|All Files (*.*)|*.*"
                    ofd.FilterIndex = 1
                    If ofd.ShowDialog() = DialogResult.OK Then strFile = ofd.FileName
            End Select
        Catch ex As Exception
            strFile = "Error"
            If Trim(ex.Message) <> "" Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "GetFileName")
        Finally
            If Trim(strFile) = "" Then
                GetFileName = "Cancel"
            ElseIf strFile = "Error" Then
                GetFileName = ""
            Else
                GetFileName = strFile
                SaveSetting(ThisApp, ThisSav, "SavePath", strFile)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Application and section names for GetSetting and SaveSetting; recent files, format digits
    ''' and the save path each keep their own section.
    ''' </summary>
    Public Const ThisApp As String = "PDF2plus"
    Public Const ThisKey As String = "Recent Files"

    Public Const ThisDrv As String = "Drive Path"
    Public Const ThisFmt As String = "Format"
    Public Const ThisSav As String = "Save Path"
    ''' <summary>
    ''' gSavePath is the last saved file path, refreshed from the registry by GetFormatItems and
    ''' GetFileName; cSavePath is the fallback when none is stored.
    ''' </summary>
    Public gDrvPath As String
    Public gSavePath As String
    Public cSavePath As String

End Module
