''' <summary>
''' Loads a measured peak list (d, 2θ and intensity) from a text file, compares it with reference
''' patterns read from fixed-size records of two index files, scores each comparison and draws stick
''' patterns into pictures and grid cells. UserLoad fills the shared peak array wTp. UserSort then
''' drops empty positions, orders and merges the peaks, rescales intensities to percent and sets the
''' global d, 2θ and intensity limits that sub_Score reads. AnyPeaksScore walks the IDs in the
''' result grid, calls sub_Score for each and writes the resulting gDSimIdx into the score column
''' before sorting. sub_DrawHfgRslt and sub_ChartBG turn patterns into bar charts through
''' ChartValuesMakeT, which fills the shared gCInfo array, while the index files are shared through
''' pFS5 and pFS6. Several routines raise an exception with an empty message to leave quietly,
''' because their handlers only show non-empty messages.
''' </summary>
Module mdlSearch1
    ''' <summary>
    ''' Measured lines that fall inside the d window, as sub_Score fills them. The arrays are
    ''' 1-based up to UKCNT with index 0 unused. UKKDd holds 1000/d truncated to one decimal. UKHit
    ''' counts measured lines with a reference match, and UKMis counts reference lines reported as
    ''' missing.
    ''' </summary>
    Public Structure UK
        Dim UKDsp() As Double
        Dim UKKDd() As Double
        Dim UKIts() As Byte
        Dim UKCNT As Short
        Dim UKHit As Short
        Dim UKMis As Short
    End Structure
    ''' <summary>
    ''' Reference lines inside the d window, filled 1-based up to DBCNT in the same way as UK. DBFlg
    ''' turns True once a line has been claimed by a measured line, so each reference line joins at
    ''' most one row of the table.
    ''' </summary>
    Public Structure DB
        Dim DBDsp() As Double
        Dim DBKDd() As Double
        Dim DBIts() As Byte
        Dim DBFlg() As Boolean
        Dim DBCNT As Short
    End Structure
    ''' <summary>
    ''' Set numbers, pattern numbers and scores of the result grid rows. D1Index is the number of
    ''' filled entries, which start at index 1.
    ''' </summary>
    Public Structure Data1
        Dim D1SetNo() As Byte
        Dim D1PDFNo() As Short
        Dim D1Score() As Double
        Dim D1Index As Integer
    End Structure
    ''' <summary>
    ''' One row of the comparison table: the reference side, the measured side, the intermediate
    ''' intensity and position error values, and the score parts derived from them.
    ''' </summary>
    Public Structure Detail
        Dim DBDsp As Double
        Dim DBKDd As Double
        ''' <summary>
        ''' Total intensity of every reference line claimed by this row, held at 100 at most by
        ''' sub_Score.
        ''' </summary>
        Dim DBItsSum As Byte

        ''' <summary>
        ''' Intensity of the claimed reference line whose d and 1000/d are shown in DBDsp and DBKDd;
        ''' a stronger claimed line replaces it.
        ''' </summary>
        Dim DBItsCur As Byte
        Dim UKDsp As Double
        Dim UKKDd As Double
        Dim UKIts As Byte


        ''' <summary>
        ''' True for a row built from a reference line that no measured line claimed but that is at
        ''' least as strong as the background threshold. Such a row scores minus half of its
        ''' ScoreINI.
        ''' </summary>
        Dim UKMis As Boolean
        ''' <summary>
        ''' Reference intensity sum scaled by pAT, which is then compared with the measured
        ''' intensity on a log scale.
        ''' </summary>
        Dim ATPer As Double

        ''' <summary>
        ''' Allowed intensity deviation in percent, linear in the measured intensity between
        ''' intensity 10 and intensity 100.
        ''' </summary>
        Dim IerrPer As Double
        Dim IerrL As Double
        Dim IerrU As Double
        Dim IerrW As Double
        Dim IerrGL As Double
        Dim IerrGU As Double
        Dim IerrGM As Double
        Dim IerrNL As Double
        Dim IerrNU As Double
        Dim IerrNM As Double
        Dim IerrND As Double
        Dim IerrDLT As Double
        Dim IerrFX As Double
        Dim DerrDLT As Double
        Dim DerrFX As Double
        ''' <summary>
        ''' Start value of the row score before penalties, from a sigmoid of DBItsSum.
        ''' </summary>
        Dim ScoreINI As Double
        Dim ScoreIerr As Short
        Dim ScoreDerr As Short
        Dim ScoreSUM As Short
    End Structure
    ''' <summary>
    ''' Result of one sub_Score call. Rows 1 to UKCNT of DATA stand one for each measured line, and
    ''' further rows up to CNT stand for unmatched reference lines. NetScore sums ScoreSUM and
    ''' TotalScore sums ScoreINI.
    ''' </summary>
    Public Structure Table
        Dim SetNo As Byte
        Dim PdfNo As Short
        Dim DATA() As Detail
        Dim CNT As Short
        Dim NetScore As Double
        Dim TotalScore As Double
    End Structure
    ''' <summary>
    ''' One measured peak with d in wTDsp, 2θ in wTTth and intensity in wTIts. The intensity is raw
    ''' after UserLoad and a percent of the strongest peak after UserSort.
    ''' </summary>
    Public Structure wTemp
        Dim wTDBu As Single
        Dim wTDsp As Single
        Dim wTTth As Single
        Dim wTIts As Short
        Dim wTDEr As Byte
    End Structure

    ''' <summary>
    ''' Set and pattern numbers and scores collected by AnyPeaksScore.
    ''' </summary>
    Public wData1 As Data1
    ''' <summary>
    ''' Working arrays of the last sub_Score call; pTB holds its comparison table, which stays
    ''' readable after the call.
    ''' </summary>
    Public wDB As DB
    Public wUK As UK
    Public pTB As Table

    Public pAT As Double '総Peak IttsのNORM値(Sum)

    'Score
    Public Const iPenalty As Short = 20 '最大 20 Points 減点
    Public Const dPenalty As Short = 10 '最大 10 Points 減点
    Public Const SigmoidP1 As Double = 0.04 '計算値Max:30(0.04)/25(0.036)
    Public Const IniScore As Short = 30 '初期値Max
    '定数Max= 20 + 10 + 30 = 60
    '乱数Max= 10
    '平均Max= 70

    Public pBuffer1() As Byte
    Public pBuffer2() As Byte
    Public pBuffer4() As Byte
    ''' <summary>
    ''' Receives the 4-byte address entry read from SMAdr.DAT just before clsGetData.fnc_GetData5 is
    ''' called, and is set to Nothing right after.
    ''' </summary>
    Public pBuffer5() As Byte
    ''' <summary>
    ''' Receives each 160-byte record read from SMDat.DAT just before fnc_GetData6 or fnc_GetData61
    ''' is called.
    ''' </summary>
    Public pBuffer6() As Byte
    Public pBuffer7() As Byte
    Public pBuffer8() As Byte
    Public pBuffer9() As Byte
    Public pBuffer10() As Byte
    Public pBuffer11() As Byte
    Public pBuffer12() As Byte
    ''' <summary>
    ''' Streams on SMAdr.DAT and SMDat.DAT of the library in use. The routine that opens them closes
    ''' them in its Finally block, and ChartValuesMakeT reads reference patterns through them while
    ''' they are open.
    ''' </summary>
    Public pFS5 As System.IO.FileStream
    Public pFS6 As System.IO.FileStream

    ''' <summary>
    ''' Name, formula and wQMK text of the last header read by sub_Score, decoded with code page
    ''' 932.
    ''' </summary>
    Public pNAM As String
    Public pQMK As String
    Public pFML As String
    Public pDat As String

    ''' <summary>
    ''' Results of the last sub_Score call: the total and net score sums, and the net score rounded
    ''' to three decimals, which is -1 when the call ended through its exception handler.
    ''' </summary>
    Public gDNetScr As Double
    Public gDTtlScr As Double
    Public gDSimIdx As Double
    Public gDSimStr As String

    ''' <summary>
    ''' 2θ range of the sorted peaks, written by UserSort.
    ''' </summary>
    Public gU2thMin As Single
    Public gU2thMax As Single
    ''' <summary>
    ''' d window derived by UserSort from the smallest and largest peak, widened by the position
    ''' tolerances.
    ''' </summary>
    Public gUDspMin As Single
    Public gUDspMax As Single
    ''' <summary>
    ''' d limits that a measured or reference line must lie between to take part in matching.
    ''' </summary>
    Public gUInpMin As Single
    Public gUInpMax As Single
    ''' <summary>
    ''' Weakest peak as a percent of the strongest, set by UserSort. gUIBkGrd gets the same value
    ''' and serves as the background intensity in sub_Score.
    ''' </summary>
    Public gUItsMin As Byte
    Public gUIRat20 As Byte
    Public gUIRatio As Byte
    Public gUIBkGrd As Byte
    ''' <summary>
    ''' Intensity error percentages: sub_Score allows gUItsErU percent at measured intensity 10 and
    ''' gUItsErL percent at 100, on a straight line in between.
    ''' </summary>
    Public gUItsErL As Short
    Public gUItsErU As Short
    ''' <summary>
    ''' Position tolerances in 1000/d units, below and above a measured line.
    ''' </summary>
    Public gUDspErL As Single
    Public gUDspErR As Single
    Public gUFlNmRw As String
    Public gUFlNmPk As String
    Public gUFlName As String

    ''' <summary>
    ''' Measured peaks at indices 0 to wTpNo. wTpNo is -1 when no peak is loaded, and wTp then keeps
    ''' one empty element.
    ''' </summary>
    Public wTp() As wTemp
    Public wTpNo As Short
    ''' <summary>
    ''' Set to 1 after UserLoad succeeds and to 0 on failure; the chart routines draw the measured
    ''' pattern only when it is 1.
    ''' </summary>
    Public wTpFlag As Byte

    ''' <summary>
    ''' Lines per 160-byte detail record of SMDat.DAT. A pattern with wCnt lines spans wCnt / 25
    ''' records, rounded up.
    ''' </summary>
    Public Const pcPdfDatCnt As Short = 25

    ''' <summary>
    ''' Text of the three strongest lines, built by sub_Score from a reference pattern or by
    ''' sub_DrawHfgRslt from the measured peaks.
    ''' </summary>
    Public pStrongD As String
    ''' <summary>
    ''' Number of grid rows that fit below the header, computed by sub_DrawHfgRslt.
    ''' </summary>
    Public phfgCntR As Short
    ''' <summary>
    ''' Picture width that sub_ChartBG uses when column 9 of the grid is narrower than one pixel.
    ''' </summary>
    Public phfgColB As Single
    ''' <summary>
    ''' 100 divided by the largest intensity read by UserLoad, or 0 when none was above 0. sub_Score
    ''' uses it to bring an intensity ratio passed in wAT onto the percent scale.
    ''' </summary>
    Public pItsCef As Double
    Public Const pcColCnt As Short = 10

    ''' <summary>
    ''' UserLoad stops once its line counter reaches this value plus 3, which limits the file to
    ''' wcTpMax data lines.
    ''' </summary>
    Public wcTpMax As Short = 255

    Public Sub UserLoad(ByRef wkFileName As String, ByRef wkNo As Byte)
        Dim wkFNo As Integer
        Dim wkPos As Short
        Dim wkCnt As Short
        Dim wkRec As Short
        Dim wkC As Short
        Dim wkIts As Short
        Dim wkBuf, wkText As String
        Dim wkBuf2 As String

        wkText = ""
        wkBuf = ""
        wkBuf2 = ""

        wkText = ""

        Try
            ' wkText starts empty and receives the chosen path. "Cancel" or an empty result leaves
            ' through Exit Sub, which still runs Finally and reports "Cancel".
            wkText = Module3.GetFileName(wkText, wkNo)
            If Trim(wkText) = "Cancel" Or Trim(wkText) = "" Then Exit Sub

            wkFNo = FreeFile()
            FileOpen(wkFNo, wkText, OpenMode.Input)

            wkCnt = 0
            wkRec = 0
            wkIts = 0
            ' The shared state is reset first, so a file that yields no peaks leaves wTpNo at -1
            ' and pItsCef at 0.
            pItsCef = 0

            wUdsp2th = 0
            wUlambda = 0
            wTpFlag = 0
            wTpNo = -1
            ReDim wTp(0)

            Do While EOF(wkFNo) = False

                wkBuf = LineInput(wkFNo)

                ' wkCnt counts the lines read; cases 0 to 2 are the header lines.
                Select Case wkCnt
                    Case 0
                        wUtitle1 = Trim(wkBuf)
                    Case 1
                        wUtitle2 = Trim(wkBuf)
                    Case 2
                        ' Separators are tried in the order tab, comma, space. When none is found,
                        ' a line that starts with a digit or a point is taken whole as the
                        ' wavelength, and the mode stays 0.
                        wkPos = InStr(Trim(wkBuf), Chr(9))
                        If wkPos = 0 Then
                            wkPos = InStr(Trim(wkBuf), ",")
                            If wkPos = 0 Then
                                wkPos = InStr(Trim(wkBuf), Chr(32))
                                If wkPos = 0 Then
                                    If Left(Trim(wkBuf), 1) = "." Or
                                       (Left(Trim(wkBuf), 1) >= "0" And Left(Trim(wkBuf), 1) <= "9") Then
                                        wUlambda = Val(Trim(wkBuf))
                                    End If
                                End If
                            End If
                        End If
                        If wkPos > 0 Then
                            If Left(Trim(wkBuf), 1) = "." Or
                               (Left(Trim(wkBuf), 1) >= "0" And Left(Trim(wkBuf), 1) <= "9") Then
                                ' Example: "1.54056,1" sets the wavelength and 2θ mode. A flag
                                ' outside 0 to 1 means this line is not a header: wkCnt is stepped
                                ' so that the same line is parsed below as the first peak, and the
                                ' default wavelength and d mode are restored.
                                wUlambda = Val(Left(Trim(wkBuf), wkPos - 1))
                                wUdsp2th = Val(Mid(Trim(wkBuf), wkPos + 1))
                                If wUdsp2th < 0 Or wUdsp2th > 1 Then
                                    wkCnt += 1
                                    wUlambda = 1.54056
                                    wUdsp2th = 0
                                End If
                            End If
                        End If

                    ' Ends the loop after wcTpMax data lines.
                    Case wcTpMax + 3
                        Exit Do

                End Select

                'Peaks Data
                If wkCnt > 2 Then
                    ' The separator of the first accepted data line (0 tab, 1 comma, 2 space) is
                    ' kept in wkRec for every later line. Until a line has been accepted, each
                    ' line is tested afresh.
                    If wTpNo < 0 Then
                        'Data の個数（１行）
                        wkRec = 0
                        wkPos = InStr(Trim(wkBuf), Chr(9))
                        If wkPos = 0 Then
                            wkRec = 1
                            wkPos = InStr(Trim(wkBuf), ",")
                            If wkPos = 0 Then
                                wkRec = 2
                                wkPos = InStr(Trim(wkBuf), Chr(32))
                            End If
                        End If
                    Else
                        Select Case wkRec
                            Case 0
                                wkPos = InStr(Trim(wkBuf), Chr(9))
                            Case 1
                                wkPos = InStr(Trim(wkBuf), ",")
                            Case 2
                                wkPos = InStr(Trim(wkBuf), Chr(32))
                        End Select
                    End If
                    ' A line is taken only when it contains the separator and starts with a digit
                    ' or a point, so column headings and blank lines are skipped.
                    If wkPos > 0 Then
                        If Left(Trim(wkBuf), 1) = "." Or
                           (Left(Trim(wkBuf), 1) >= "0" And Left(Trim(wkBuf), 1) <= "9") Then
                            wTpNo += 1
                            ReDim Preserve wTp(wTpNo)
                            ' In 2θ mode the first column is 2θ and d is derived with CarddspCnv
                            ' from the wavelength. Otherwise the first column is d and 2θ is
                            ' derived with Card2thCnv from half the wavelength. An empty
                            ' conversion result gives 0, and UserSort later drops such peaks.
                            If wUdsp2th = 1 Then
                                wTp(wTpNo).wTTth = Val(Left(Trim(wkBuf), wkPos - 1))
                                CarddspCnv(wkBuf2, wTp(wTpNo).wTTth, wUlambda)
                                wTp(wTpNo).wTDsp = Val(IIf(Trim(wkBuf2) = "", "0", Trim(wkBuf2)))
                            Else
                                wTp(wTpNo).wTDsp = Val(Left(Trim(wkBuf), wkPos - 1))
                                Card2thCnv(wkBuf2, wTp(wTpNo).wTDsp, wUlambda / 2)
                                wTp(wTpNo).wTTth = Val(IIf(Trim(wkBuf2) = "", "0", Trim(wkBuf2)))
                            End If
                            ' Val takes the leading number of the text after the separator as the
                            ' intensity.
                            wTp(wTpNo).wTIts = Val(Mid(Trim(wkBuf), wkPos + 1))

                            ' Tracks the largest intensity for pItsCef.
                            wkIts = IIf(wkIts < wTp(wTpNo).wTIts, wTp(wTpNo).wTIts, wkIts)

                        End If
                    End If
                End If

                wkCnt += 1
            Loop
            ' A missing or non-positive wavelength falls back to the fixed default.
            If wUlambda <= 0 Then wUlambda = 1.54056

            If wkIts > 0 Then
                ' Example: a strongest intensity of 250 gives pItsCef 0.4.
                pItsCef = 100 / wkIts
            End If

        Catch ex As Exception
            ' Marks the failure so that Finally returns an empty file name, and clears the peaks.
            wkText = "Error"
            If Not Trim(ex.Message) = "" Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "UserLoad")
            End If
            wTpFlag = 0
            wTpNo = -1
            ReDim wTp(0)
        Finally
            ' Runs after a normal end, after Exit Sub and after errors alike.
            FileClose(wkFNo)
            If Trim(wkText) = "" Then
                wkFileName = "Cancel"
            ElseIf Trim(wkText) = "Cancel" Then
                wkFileName = "Cancel"
            ElseIf wkText = "Error" Then
                wkFileName = ""
            Else
                ' On success the path is returned and stored in the application's settings, and
                ' wTpFlag = 1 enables the measured-pattern branches of the chart routines.
                wkFileName = wkText
                SaveSetting("PDF2plus", "Save Path", "SavePath", wkText)

                wTpFlag = 1
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Cleans and orders wTp in place and derives the shared limits from it. wFlg = 1 puts the
    ''' smallest d first, and any other value puts the largest d first. Peaks with d of 0 or less
    ''' are dropped, intensities become a percent of the strongest, and equal d values merge into
    ''' the stronger one. With no peak left it ends silently with wTpNo = -1.
    ''' </summary>
    Public Sub UserSort(ByRef wFlg As Short)
        Dim wkC As Integer
        Dim wkC2 As Integer
        Dim wkMin As Integer
        Dim wkMax As Integer
        Dim wkNo As Short
        Dim wkNo1 As Short
        Dim wTpMin As Short
        Dim wTpMax As Short
        Dim wkTot As Integer
        Dim wkSng As Single
        Dim wkBuf As String = String.Empty

        Try
            wkMin = 1000000
            wkMax = 0
            wkNo1 = -1
            wkTot = 0

            If wTpFlag = 1 Then
                'User

            Else
                'Debug

            End If

            ' Compaction: peaks with d above 0 move down in their order and the others are
            ' overwritten. wkMin and wkMax collect the smallest and largest intensity of the kept
            ' peaks. Only d, intensity and wTDEr move with a peak.
            For wkC = 0 To wTpNo
                If wTp(wkC).wTDsp <= 0 Then
                    wTp(wkC).wTDsp = 0
                    wTp(wkC).wTIts = 0
                    wTp(wkC).wTDEr = 0
                Else
                    wkNo1 += 1
                    wTp(wkNo1).wTDsp = wTp(wkC).wTDsp
                    wTp(wkNo1).wTIts = wTp(wkC).wTIts
                    wTp(wkNo1).wTDEr = wTp(wkC).wTDEr

                    wkMin = IIf(wkMin > wTp(wkNo1).wTIts, wTp(wkNo1).wTIts, wkMin)
                    wkMax = IIf(wkMax < wTp(wkNo1).wTIts, wTp(wkNo1).wTIts, wkMax)
                End If
            Next wkC

            ' wTpNo becomes the last kept index, or -1 when nothing was kept.
            wTpNo = wkNo1

            For wkC = 0 To wTpNo
                If wTp(wkC).wTDsp <= 0 Then
                    If wFlg = 1 Then
                        '降順
                        wTpNo = wTpNo - 1
                        wTp(wkC).wTDsp = 1000
                        wTp(wkC).wTIts = 0
                        wTp(wkC).wTDEr = 0
                    Else
                        '昇順
                        wTpNo = wTpNo - 1
                        wTp(wkC).wTDsp = 0
                        wTp(wkC).wTIts = 0    'Fixed 2007.5.2
                        wTp(wkC).wTDEr = 0    'Fixed 2007.5.2
                    End If
                End If

                ' wkNo starts at the current slot and ends at the peak with the extreme d in the
                ' rest of the range, which is swapped into slot wkC.
                wkNo = wkC

                ' Selection sort over the compacted range.
                For wkC2 = wkC + 1 To wkNo1
                    If wFlg = 1 Then
                        'For Descending Sort
                        If wTp(wkNo).wTDsp > wTp(wkC2).wTDsp Then wkNo = wkC2
                    Else
                        'For Ascending Sort
                        If wTp(wkNo).wTDsp < wTp(wkC2).wTDsp Then wkNo = wkC2
                    End If
                Next wkC2

                ' Moves d, intensity and wTDEr of the chosen peak into slot wkC and the old
                ' contents into the chosen slot.
                If wTp(wkNo).wTDsp > 0 And wTp(wkNo).wTDsp < 1000 Then

                    wkSng = wTp(wkC).wTDsp
                    wTp(wkC).wTDsp = wTp(wkNo).wTDsp '1000 = max interval 
                    wTp(wkNo).wTDsp = wkSng

                    wkTot = wTp(wkC).wTIts

                    wTp(wkC).wTIts = wTp(wkNo).wTIts
                    wTp(wkNo).wTIts = wkTot

                    '総数（％）
                    If wkMax > 0 Then
                        ' Each peak is scaled exactly once, when it lands in its final slot.
                        ' Example: with wkMax 250, 125 becomes 50 and 1 becomes 0.4, which is
                        ' raised to 1 so that a weak peak does not vanish.
                        wkSng = wTp(wkC).wTIts / wkMax * 100
                        If wkSng > 0 And wkSng < 1 Then wkSng = 1
                        wTp(wkC).wTIts = wkSng
                    End If

                    wkTot = wTp(wkC).wTDEr
                    wTp(wkC).wTDEr = wTp(wkNo).wTDEr
                    wTp(wkNo).wTDEr = wkTot
                End If

            Next wkC

            ' Equal positions are now adjacent: one of them is kept, with the larger intensity.
            wkNo1 = 0
            ' Example: d 2.50 with intensity 40 followed by d 2.50 with intensity 70 leaves one
            ' 2.50 entry with 70.
            For wkC = 1 To wTpNo
                If wTp(wkC).wTDsp = wTp(wkNo1).wTDsp Then
                    If wTp(wkNo1).wTIts < wTp(wkC).wTIts Then wTp(wkNo1) = wTp(wkC)
                Else
                    wkNo1 += 1
                    wTp(wkNo1) = wTp(wkC)
                End If
            Next wkC
            ' With a single peak wkNo1 is already 0; with none, wTpNo stays -1.
            If wTpNo > 0 Then wTpNo = wkNo1

            If wTpNo < 0 Then
                wTpNo = -1
                ReDim wTp(0)  '2007.6.26
                ' The empty message means the handler shows nothing, so the call simply ends.
                Throw New Exception("")
            Else
                ReDim Preserve wTp(wTpNo)
            End If

            ' Whatever the direction, wTpMin indexes the smallest d and wTpMax the largest.
            If wFlg = 1 Then
                '降順
                wTpMin = 0
                wTpMax = wTpNo
            Else
                '昇順
                wTpMin = wTpNo
                wTpMax = 0
            End If

            '追加 2click 2007.6.18
            If wUdsp2th = 1 Then
                ' In 2θ mode the stored values are already d, so the window and the 2θ limits
                ' are derived from them as for d input.
                wkSng = wTp(wTpMin).wTDsp
                ' Lower d limit: 1000/d of the smallest peak is widened by gUDspErR, rounded up to
                ' one decimal and turned back into d truncated to four decimals. Example: d 1.5
                ' gives 666.667 + 2 = 668.667, rounded up to 668.7, which gives 1.4954.
                wkSng = 1000 / wkSng + gUDspErR
                wkSng = Int((wkSng + 0.09) * 10) / 10
                wkSng = Int(1000 / wkSng * 10000) / 10000
                If gUDspMin <> wkSng Then
                    gUDspMin = wkSng
                    gUInpMin = gUDspMin
                End If

                wkSng = wTp(wTpMax).wTDsp
                ' The upper limit comes from the largest d, narrowed in 1000/d by gUDspErL and
                ' truncated. Example: d 10 gives 100 - 2 = 98.0, and 1000/98 gives 10.2041.
                wkSng = 1000 / wkSng - gUDspErL
                wkSng = Int(wkSng * 10) / 10
                wkSng = Int((1000 / wkSng + 0.00009) * 10000) / 10000
                If gUDspMax <> wkSng Then
                    gUDspMax = wkSng
                    gUInpMax = gUDspMax
                End If

                ' The largest d gives the lower 2θ bound and the smallest d the upper one.
                Card2thCnv(wkBuf, wTp(wTpMax).wTDsp, wUlambda / 2)
                gU2thMin = Val(IIf(Trim(wkBuf) = "", "0", Trim(wkBuf)))
                Card2thCnv(wkBuf, wTp(wTpMin).wTDsp, wUlambda / 2)
                gU2thMax = Val(IIf(Trim(wkBuf) = "", "0", Trim(wkBuf)))
            Else
                ' Same window derivation as in the branch above, with the same worked numbers.
                wkSng = wTp(wTpMin).wTDsp
                wkSng = 1000 / wkSng + gUDspErR
                wkSng = Int((wkSng + 0.09) * 10) / 10
                wkSng = Int(1000 / wkSng * 10000) / 10000
                If gUDspMin <> wkSng Then
                    gUDspMin = wkSng
                    gUInpMin = gUDspMin
                End If

                wkSng = wTp(wTpMax).wTDsp
                wkSng = 1000 / wkSng - gUDspErL
                wkSng = Int(wkSng * 10) / 10
                wkSng = Int((1000 / wkSng + 0.00009) * 10000) / 10000
                If gUDspMax <> wkSng Then
                    gUDspMax = wkSng
                    gUInpMax = gUDspMax
                End If

                Card2thCnv(wkBuf, wTp(wTpMax).wTDsp, wUlambda / 2)
                gU2thMin = Val(IIf(Trim(wkBuf) = "", "0", Trim(wkBuf)))
                Card2thCnv(wkBuf, wTp(wTpMin).wTDsp, wUlambda / 2)
                gU2thMax = Val(IIf(Trim(wkBuf) = "", "0", Trim(wkBuf)))
            End If

            ' gUItsMin is the weakest kept intensity as a percent of the strongest, or the raw
            ' value when every intensity was 0. It also becomes the background level gUIBkGrd.
            ' Example: 25 of 250 gives 10.
            If wkMax = 0 Then
                If Not gUItsMin = wkMin Then
                    gUItsMin = wkMin
                    gUIBkGrd = gUItsMin
                End If
            Else
                If Not gUItsMin = wkMin * 100 / wkMax Then
                    gUItsMin = wkMin * 100 / wkMax
                    gUIBkGrd = gUItsMin
                End If
            End If
            gUIRat20 = 20

        Catch ex As Exception
            If Not Trim(ex.Message) = "" Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Sort")
            End If
        Finally
            If wTpFlag = 1 Then
                'UserLib
            Else
                'Debug
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Compares the measured peaks with one reference pattern and sets gDSimIdx to its net score.
    ''' wPDFNo is the 9-character ID, with prefix 11 for the user library. wIdx below 0 stops after
    ''' the header and strong lines are read, and a non-zero wAT replaces the computed intensity
    ''' ratio. It needs the limits set by UserSort and leaves pNAM, pFML, pQMK and pStrongD for
    ''' display.
    ''' </summary>
    Public Sub sub_Score(ByRef wIdx As Short, ByRef wPDFNo As String, ByRef wAT As Double)
        Dim wLib As String = String.Empty
        Dim wkBuf As Long
        Dim wkLib As Double
        Dim wHead0 As New clsGetData.wHead0
        Dim wDetail0 As New clsGetData.wDetail0
        Dim wKey0 As New clsGetData.wKey0
        Dim wClsGetData As New clsGetData

        Dim wi2th As Integer
        Dim wStrongDsp(3) As Single

        Dim wIts As Short
        Dim wkcntrs As Short
        Dim wPatno As Short
        Dim wCount As Short
        Dim wPposs As Short
        Dim wPos As Short
        Dim i As Short

        Dim wMinIts As Byte
        Dim wIts1 As Double
        Dim wIts2 As Double
        Dim wItsSumDB As Integer
        Dim wItsSumUK As Integer

        Dim wIerrL As Single
        Dim wIerrU As Single

        Dim wDerrL As Short
        Dim wDerrU As Short

        Try

            ' User library IDs are mapped into the index numbering with set + 250 in the upper
            ' digits. Example: "110031234" gives 253 * 10000 + 1234 = 2531234. Other IDs are used
            ' as their numeric value, such as 120045 for "000120045".
            If Left(wPDFNo, 2) = "11" Then
                wi2th = (Val(Mid(wPDFNo, 3, 3)) + 250) * 10000 + Val(Mid(wPDFNo, 6, 4))
                ' wLib starts empty on every call, so both index files are opened afresh here and
                ' closed again in Finally.
                If wLib <> pFilDirA & "UserLib\Index\User" Then
                    If Not pFS5 Is Nothing Then
                        pFS5.Close()
                        pFS5 = Nothing
                        pBuffer5 = Nothing
                    End If
                    If Not pFS6 Is Nothing Then
                        pFS6.Close()
                        pFS6 = Nothing
                        pBuffer6 = Nothing
                    End If
                    wLib = pFilDirA & "UserLib\Index\User"
                    pFS5 = New System.IO.FileStream(wLib & "SMAdr.DAT", IO.FileMode.Open, IO.FileAccess.Read)
                    pFS6 = New System.IO.FileStream(wLib & "SMDat.DAT", IO.FileMode.Open, IO.FileAccess.Read)
                End If
            Else
                wi2th = Val(wPDFNo)
                If wLib <> pFilDirA & "XSearch\Index\pdf2" Then
                    If Not pFS5 Is Nothing Then
                        pFS5.Close()
                        pFS5 = Nothing
                        pBuffer5 = Nothing
                    End If
                    If Not pFS6 Is Nothing Then
                        pFS6.Close()
                        pFS6 = Nothing
                        pBuffer6 = Nothing
                    End If
                    wLib = pFilDirA & "XSearch\Index\pdf2"
                    pFS5 = New System.IO.FileStream(wLib & "SMAdr.DAT", IO.FileMode.Open, IO.FileAccess.Read)
                    pFS6 = New System.IO.FileStream(wLib & "SMDat.DAT", IO.FileMode.Open, IO.FileAccess.Read)
                End If
            End If

            ' Local copies of the tolerances: wIerrL and wIerrU are position tolerances in 1000/d
            ' units, while wDerrL and wDerrU are the intensity error percentages.
            wIerrL = gUDspErL
            wIerrU = gUDspErR
            wDerrL = gUItsErL
            wDerrU = gUItsErU

            ' Background threshold for unmatched reference lines. wMinIts is still 0 at this point
            ' and is set from the measured peaks further down.
            wIts = gUIBkGrd    'バックグラウンドのイッテン数
            If wIts <= 0 Then wIts = wMinIts

            ' The d window expressed in 1000/d: wIts1 is the upper bound (from gUInpMin) and wIts2
            ' the lower bound (from gUInpMax).
            wIts1 = 1000 / gUInpMin '（2Th→Dsp)変更
            wIts2 = 1000 / gUInpMax  '（2Th→Dsp)変更

            wDB.DBIts = Nothing
            wDB.DBKDd = Nothing
            wDB.DBDsp = Nothing
            wDB.DBFlg = Nothing

            ' SMAdr.DAT holds one 4-byte entry per index number, and the entry for wi2th starts at
            ' byte (wi2th - 1) * 4.
            wkBuf = ((wi2th - 1) * 4)
            pFS5.Seek(wkBuf, IO.SeekOrigin.Begin)
            ReDim pBuffer5(3)
            pFS5.Read(pBuffer5, 0, pBuffer5.Length - 1)
            wKey0 = wClsGetData.fnc_GetData5(1)
            pBuffer5 = Nothing

            ' wAdr is the 1-based record number of the pattern header in SMDat.DAT, whose records
            ' are 160 bytes long; the detail records follow the header.
            wkBuf = (wKey0.wAdr - 1) * 160
            pFS6.Seek(wkBuf, IO.SeekOrigin.Begin)
            ReDim pBuffer6(159)
            pFS6.Read(pBuffer6, 0, pBuffer6.Length - 1)
            wHead0 = wClsGetData.fnc_GetData6(1)
            pBuffer6 = Nothing

            pNAM = System.Text.Encoding.GetEncoding(932).GetString(wHead0.wNAM)
            pFML = System.Text.Encoding.GetEncoding(932).GetString(wHead0.wFML)
            pQMK = System.Text.Encoding.GetEncoding(932).GetString(wHead0.wQMK)

            ' Records needed for wCnt lines at 25 lines per record, rounded up; 60 lines need 3
            ' records.
            wPposs = Int(wHead0.wCnt / pcPdfDatCnt)
            If (wHead0.wCnt Mod pcPdfDatCnt) <> 0 Then wPposs += 1

            pStrongD = ""
            ' Three passes pick the strongest line first, then the strongest line whose d differs
            ' from those already picked, and so on. Ties keep the first line found, and
            ' wStrongDsp(0) is unused.
            For wkcntrs = 1 To 3
                wStrongDsp(wkcntrs) = 0
                wPatno = 0
                For wPos = 1 To wPposs
                    wkBuf = ((wKey0.wAdr + wPos - 1) * 160)
                    pFS6.Seek(wkBuf, IO.SeekOrigin.Begin)
                    ReDim pBuffer6(159)
                    pFS6.Read(pBuffer6, 0, pBuffer6.Length - 1)
                    wDetail0 = wClsGetData.fnc_GetData61(1)
                    pBuffer6 = Nothing

                    For i = 0 To 24
                        If wPatno < wDetail0.wDat(i).wIts Then
                            If wStrongDsp(1) <> wDetail0.wDat(i).wDsp And wStrongDsp(2) <> wDetail0.wDat(i).wDsp And wStrongDsp(3) <> wDetail0.wDat(i).wDsp Then
                                wPatno = wDetail0.wDat(i).wIts
                                wStrongDsp(wkcntrs) = wDetail0.wDat(i).wDsp
                            End If
                        End If
                    Next
                Next

                '3st, 2nd, Strong Line追加
                If wStrongDsp(wkcntrs) < 10 Then
                    pStrongD = pStrongD & Format(wStrongDsp(wkcntrs), "#0.00")
                Else
                    pStrongD = pStrongD & Format(wStrongDsp(wkcntrs), "#0.0")
                End If
                pStrongD = pStrongD & Space(1)
            Next

            '追加 2008.2.5
            pStrongD = Left(pStrongD, 14)

            ' pStrongD keeps 14 characters, which holds three 4-character values with spaces
            ' between them, such as "3.34 4.26 1.82". With wIdx below 0 the routine ends here
            ' silently, and the handler sets gDSimIdx to -1.
            If wIdx < 0 Then Throw New Exception("")

            ' Collects the reference lines inside the d window from gUInpMin to gUInpMax into the
            ' 1-based wDB arrays.
            wCount = 0
            For i = 1 To wPposs
                wkBuf = ((wKey0.wAdr + i - 1) * 160)
                pFS6.Seek(wkBuf, IO.SeekOrigin.Begin)
                ReDim pBuffer6(159)
                pFS6.Read(pBuffer6, 0, pBuffer6.Length - 1)
                wDetail0 = wClsGetData.fnc_GetData61(1)
                pBuffer6 = Nothing

                For wPos = 0 To 24
                    If wDetail0.wDat(wPos).wDsp >= gUInpMin And wDetail0.wDat(wPos).wDsp <= gUInpMax Then
                        wCount += 1
                        ReDim Preserve wDB.DBDsp(wCount), wDB.DBKDd(wCount), wDB.DBIts(wCount), wDB.DBFlg(wCount)

                        ' Going through CStr keeps the decimal value as the Single prints it, so
                        ' 3.3 stays 3.3 as a Double.
                        wDB.DBDsp(wCount) = CDbl(CStr(wDetail0.wDat(wPos).wDsp))

                        ' 1000/d truncated to one decimal: d 3.3 gives 303.0 and d 2.5 gives
                        ' 400.0.
                        wDB.DBKDd(wCount) = Int(1000 / wDetail0.wDat(wPos).wDsp * 10) / 10
                        wDB.DBIts(wCount) = wDetail0.wDat(wPos).wIts
                        wDB.DBFlg(wCount) = False
                    End If
                Next
            Next
            wDB.DBCNT = wCount

            wUK.UKIts = Nothing
            wUK.UKKDd = Nothing
            wUK.UKDsp = Nothing
            wUK.UKHit = 0
            wUK.UKMis = 0

            ' wMinIts starts at 100 and ends as the weakest measured intensity inside the window.
            wMinIts = 100
            wCount = 0
            For wPos = 1 To wTpNo + 1
                If wTp(wPos - 1).wTDsp >= gUInpMin And wTp(wPos - 1).wTDsp <= gUInpMax Then
                    wCount += 1
                    ReDim Preserve wUK.UKIts(wCount), wUK.UKKDd(wCount), wUK.UKDsp(wCount)
                    wUK.UKDsp(wCount) = wTp(wPos - 1).wTDsp
                    wUK.UKKDd(wCount) = Int(1000 / wTp(wPos - 1).wTDsp * 10) / 10

                    'fix 2010.4.7
                    If wUK.UKKDd(wCount) < wIerrL Then wUK.UKKDd(wCount) = wIerrL

                    wUK.UKIts(wCount) = Val(CStr(wTp(wPos - 1).wTIts))

                    'MinItsの取得 fix 2010.4.6
                    If wMinIts > wUK.UKIts(wCount) Then wMinIts = wUK.UKIts(wCount)
                End If
            Next
            wUK.UKCNT = wCount
            ' The background falls back to the weakest measured intensity when gUIBkGrd is 0.
            If wIts <= 0 Then wIts = wMinIts

            pTB.DATA = Nothing
            pTB.SetNo = 0
            pTB.PdfNo = 0
            pTB.CNT = 0
            pTB.NetScore = 0
            pTB.TotalScore = 0

            ' One row per measured line, 1-based; rows for unmatched reference lines are appended
            ' later.
            ReDim pTB.DATA(wUK.UKCNT)
            ' The 9-digit form of wi2th splits into a 2-digit library prefix, a 3-digit set and a
            ' 4-digit pattern number. Prefixes 3, 4, 5 and 1 shift the set by 26, 100, 150 and
            ' 100, and a set above 250 is a user-library entry whose ID is rebuilt with prefix 11.
            ' Example: 2531234 gives SetNo 253, wi2th 110031234 and PdfNo 1234.
            wkLib = Val(Left(Format((wi2th), "000000000"), 2))

            If wkLib = 3 Then
                pTB.SetNo = Val(Mid(Format((wi2th), "000000000"), 3, 3)) + 26
            ElseIf wkLib = 4 Then
                pTB.SetNo = Val(Mid(Format((wi2th), "000000000"), 3, 3)) + 100
            ElseIf wkLib = 5 Then
                pTB.SetNo = Val(Mid(Format((wi2th), "000000000"), 3, 3)) + 150
            ElseIf wkLib = 1 Then
                pTB.SetNo = Val(Mid(Format((wi2th), "000000000"), 3, 3)) + 100
            ElseIf Val(Mid(Format((wi2th), "000000000"), 3, 3)) > 250 Then 'fix 2007.6.20
                pTB.SetNo = Val(Mid(Format((wi2th), "000000000"), 3, 3))
                wi2th = "11" & Format((wi2th - 2500000), "0000000") 'fix 2007.6.20
            Else
                pTB.SetNo = Val(Mid(Format((wi2th), "000000000"), 3, 3))
            End If
            pTB.PdfNo = Val(Mid(Format((wi2th), "000000000"), 6, 4))
            pTB.CNT = wUK.UKCNT

            ' Each measured line claims the unused reference lines that lie within its tolerance
            ' and inside the window. A line that also fits the next measured line and lies closer
            ' to it in d is left for that line. Example: with measured 1000/d values of 400.0 and
            ' 401.5 and tolerance 2, a reference at 401.0 (d 2.4938) is nearer d 2.4907 than d
            ' 2.5, so it goes to the second line.
            For wPos = 1 To wUK.UKCNT
                For wCount = 1 To wDB.DBCNT
                    If (wDB.DBKDd(wCount) >= wUK.UKKDd(wPos) - wIerrL And
                        wDB.DBKDd(wCount) <= wUK.UKKDd(wPos) + wIerrU) And
                        wDB.DBFlg(wCount) = False And
                        (wDB.DBKDd(wCount) >= wIts2 And
                         wDB.DBKDd(wCount) <= wIts1) Then
                        wPatno = wPos + 1
                        If wPos = wUK.UKCNT Then wPatno = wPos

                        If (wDB.DBKDd(wCount) >= wUK.UKKDd(wPatno) - wIerrL And
                            wDB.DBKDd(wCount) <= wUK.UKKDd(wPatno) + wIerrU) And
                            Math.Abs(wDB.DBDsp(wCount) - wUK.UKDsp(wPatno)) < Math.Abs(wDB.DBDsp(wCount) - wUK.UKDsp(wPos)) Then

                        Else
                            ' The claimed line is flagged so that no later measured line can take
                            ' it. Its intensity adds to DBItsSum, and the row shows the strongest
                            ' claimed line; a DBKDd of 0 means nothing has been claimed yet.
                            wDB.DBFlg(wCount) = True
                            pTB.DATA(wPos).DBItsSum += wDB.DBIts(wCount) '# 2008.2.26
                            If pTB.DATA(wPos).DBItsSum > 100 Then pTB.DATA(wPos).DBItsSum = 100
                            If pTB.DATA(wPos).DBKDd > 0 Then
                                If pTB.DATA(wPos).DBItsCur < wDB.DBIts(wCount) Then
                                    pTB.DATA(wPos).DBItsCur = wDB.DBIts(wCount)
                                    pTB.DATA(wPos).DBDsp = wDB.DBDsp(wCount)
                                    pTB.DATA(wPos).DBKDd = wDB.DBKDd(wCount)
                                End If
                            Else
                                pTB.DATA(wPos).DBItsCur = wDB.DBIts(wCount)
                                pTB.DATA(wPos).DBDsp = wDB.DBDsp(wCount)
                                pTB.DATA(wPos).DBKDd = wDB.DBKDd(wCount)
                            End If
                        End If
                    End If
                Next wCount
                pTB.DATA(wPos).UKDsp = wUK.UKDsp(wPos)
                pTB.DATA(wPos).UKKDd = wUK.UKKDd(wPos)
                pTB.DATA(wPos).UKIts = wUK.UKIts(wPos)

                ' Intensity sums over the rows where both sides have an intensity feed the ratio
                ' pAT below.
                If pTB.DATA(wPos).DBItsSum > 0 And pTB.DATA(wPos).UKIts > 0 Then
                    wItsSumDB += pTB.DATA(wPos).DBItsSum
                    wItsSumUK += pTB.DATA(wPos).UKIts
                End If

                ' UKHit counts measured lines with at least one reference match.
                If (pTB.DATA(wPos).DBDsp > 0) And (pTB.DATA(wPos).UKDsp > 0) Then wUK.UKHit += 1
            Next wPos

            ' Reference lines left unclaimed inside the window get extra rows. Lines at least as
            ' strong as the background wIts are scored as missing lines (UKMis, with the measured
            ' intensity set to wIts). Weaker lines get a row with no measured values, which scores
            ' nothing.
            For wCount = 1 To wDB.DBCNT
                If wDB.DBFlg(wCount) = False And
                   (wDB.DBKDd(wCount) >= wIts2 And
                    wDB.DBKDd(wCount) <= wIts1) Then

                    pTB.CNT += 1
                    ReDim Preserve pTB.DATA(pTB.CNT)
                    If wDB.DBIts(wCount) >= wIts Then
                        pTB.DATA(pTB.CNT).UKDsp = wDB.DBDsp(wCount)
                        pTB.DATA(pTB.CNT).UKKDd = wDB.DBKDd(wCount)
                        pTB.DATA(pTB.CNT).UKIts = wIts
                        pTB.DATA(pTB.CNT).DBDsp = wDB.DBDsp(wCount)
                        pTB.DATA(pTB.CNT).DBKDd = wDB.DBKDd(wCount)
                        pTB.DATA(pTB.CNT).DBItsSum = wDB.DBIts(wCount)
                        pTB.DATA(pTB.CNT).UKMis = True 'fix 2007.6.15

                        wUK.UKMis += 1
                    Else
                        pTB.DATA(pTB.CNT).UKDsp = 0
                        pTB.DATA(pTB.CNT).UKKDd = 0
                        pTB.DATA(pTB.CNT).UKIts = 0
                        pTB.DATA(pTB.CNT).DBDsp = wDB.DBDsp(wCount)
                        pTB.DATA(pTB.CNT).DBKDd = wDB.DBKDd(wCount)
                        pTB.DATA(pTB.CNT).DBItsSum = wDB.DBIts(wCount)
                    End If
                End If
            Next wCount

            ' pAT scales reference intensity onto measured intensity. Example: a matched measured
            ' sum of 150 against a reference sum of 200 gives 0.75, and no match at all gives 1. A
            ' given wAT is brought onto the percent scale by pItsCef.
            pAT = 0
            If wItsSumDB > 0 Then pAT = wItsSumUK / wItsSumDB
            If pAT = 0 Then pAT = 1
            If wAT <> 0 Then pAT = wAT * pItsCef

            Dim wIerrM As Double
            Dim wIerrB As Double

            'Intensity Err ★→UKIts
            wIerrM = (wDerrL - wDerrU) / 90
            ' wIerrM and wIerrB define a line through (10, wDerrU) and (100, wDerrL), so the
            ' allowed error falls from wDerrU percent at intensity 10 to wDerrL percent at 100.
            ' With 50 and 150 the slope is -1.111 and the intercept 161.1, so intensity 10 gets
            ' 150 and intensity 100 gets 50.
            wIerrB = (10 * wDerrU - wDerrL) / 9

            'Tabel Err基準
            Const cpTabErr As Double = -0.67449

            gDSimStr = "Unmatching"
            For wPos = 1 To pTB.CNT
                With pTB.DATA(wPos)
                    .ATPer = .DBItsSum * pAT
                    If .DBItsSum > 0 And .UKIts > 0 Then
                        'Intensity Err
                        .IerrPer = wIerrM * .UKIts + wIerrB
                        ' IerrL and IerrU span the measured intensity by IerrPer percent on each
                        ' side, and IerrW is the width between them.
                        .IerrL = .UKIts * (1 - .IerrPer / 100)
                        .IerrU = .UKIts * (1 + .IerrPer / 100)
                        .IerrW = .IerrU - .IerrL
                        ' GL is the positive root of x^2 + W x - UKIts^2 = 0, so GL and GU = GL +
                        ' W lie W apart with UKIts as their geometric mean, and the log bounds sit
                        ' symmetrically around ln(UKIts). Example: UKIts 100 and IerrPer 50 give W
                        ' 100, GL 61.80 and GU 161.80.
                        .IerrGL = (-.IerrW _
                                    + Math.Sqrt(.IerrW ^ 2 - (-4) * (.UKIts ^ 2))) / 2
                        .IerrGM = .UKIts
                        .IerrGU = .IerrGL + .IerrW

                        .IerrNL = Math.Log(.IerrGL)
                        .IerrNU = Math.Log(.IerrGU)
                        .IerrNM = Math.Log(.IerrGM)

                        ' IerrND is the log half-width (0.4812 in the example). IerrDLT is the log
                        ' distance of the scaled reference intensity from the measured one in
                        ' those units. IerrFX maps it to a value up to 1: exactly 1 for a match
                        ' and 0.5 when the size of IerrDLT equals the size of cpTabErr.
                        .IerrND = .IerrNU - .IerrNM
                        .IerrDLT = (Math.Log(.ATPer) - .IerrNM) / .IerrND
                        .IerrFX = 1 / ((.IerrDLT / cpTabErr) ^ 2 + 1)

                        'KDd Err
                        If .UKKDd < .DBKDd Then
                            .DerrDLT = (.UKKDd - .DBKDd) / (wIerrU / 3)
                        Else
                            .DerrDLT = (.UKKDd - .DBKDd) / (wIerrL / 3)
                        End If
                        .DerrFX = 1 / ((.DerrDLT / cpTabErr) ^ 2 + 1)

                        'Score
                        '１．初期値
                        .ScoreINI = CShort(1 / (1 + Math.Exp(-.DBItsSum * SigmoidP1)) * IniScore + 5)
                        '２．減点
                        If .UKMis Then
                            ' ScoreINI above is a sigmoid of the reference intensity sum, scaled
                            ' to IniScore, plus 5: a sum of 100 gives 34 and a sum of 10 gives 23.
                            ' A missing line counts minus half of it, such as -17 for 34.
                            .ScoreSUM = (-1) * (.ScoreINI / 2)
                        Else
                            'Intentisty
                            If .DBItsSum > .UKIts Then
                                ' The intensity penalty applies only when the reference is
                                ' stronger than the measured line, and it grows to iPenalty points
                                ' as IerrFX falls to 0.
                                .ScoreIerr = iPenalty * (1 - .IerrFX)
                            Else
                                .ScoreIerr = 0
                            End If
                            'KDd
                            .ScoreDerr = dPenalty * (1 - .DerrFX)
                            ' Net row score: ScoreINI less up to 20 intensity points and up to 10
                            ' position points, held at 0 or above.
                            .ScoreSUM = .ScoreINI - (.ScoreIerr + .ScoreDerr)
                            'Minus
                            If .ScoreSUM < 0 Then .ScoreSUM = 0
                            If .ScoreSUM < 0 Then gDSimStr = "< 0" '計算上はあり得ない
                        End If
                    End If
                End With
            Next

            ' TotalScore sums the row start values, and NetScore sums the row results, including
            ' the negative rows for missing lines.
            For wPos = 1 To pTB.CNT
                pTB.TotalScore = pTB.TotalScore + pTB.DATA(wPos).ScoreINI
                pTB.NetScore = pTB.NetScore + pTB.DATA(wPos).ScoreSUM
            Next

            gDTtlScr = pTB.TotalScore
            gDNetScr = pTB.NetScore
            ' gDSimIdx is NetScore rounded to three decimals; AnyPeaksScore stores it as the
            ' pattern's score.
            gDSimIdx = Int(pTB.NetScore * 1000 + 0.5) / 1000

            ' pAT is restored to the given wAT, or to the computed ratio divided by pItsCef.
            If wAT <> 0 Then
                pAT = wAT
            Else
                pAT = pAT / pItsCef
            End If

        Catch ex As Exception
            ' -1 marks a failed call or a header-only call.
            gDSimIdx = -1
            If Not Trim(ex.Message) = "" Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Match / Similarity")
            End If
        Finally
            ' Closes the index files on every exit, including the wIdx < 0 exit.
            If Not pFS5 Is Nothing Then
                pFS5.Close()
                pFS5 = Nothing
                pBuffer5 = Nothing
            End If
            If Not pFS6 Is Nothing Then
                pFS6.Close()
                pFS6 = Nothing
                pBuffer6 = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Draws stick charts for the result grids. wkNo 1 builds pStrongD from the three strongest
    ''' measured peaks and draws the measured pattern. wkNo 2 and 3 draw each row's reference
    ''' pattern from grid wObjDgvA or wObjDgvS into an image column. wObjPic0 is the drawing surface
    ''' whose image is copied into each cell.
    ''' </summary>
    Public Sub sub_DrawHfgRslt(ByRef wObjDgvA As DataGridView, ByRef wObjDgvS As DataGridView, ByRef wObjPic0 As PictureBox, ByRef wObjPic1 As PictureBox, ByRef wkNo As Byte)
        Dim wGdD(2) As Single

        Dim wStrorD1 As Single
        Dim wStrorD2 As Single
        Dim wStrorD3 As Single

        Dim wbufInt As Integer
        Dim wPListi As String = ""
        Dim wCBuf As New DataGridViewImageCell
        Dim wbuf As Integer
        Dim wbuf2 As Integer

        Dim wNwCol2 As New DataGridViewImageColumn
        Dim wLastLib As String = String.Empty

        Dim wbuf3 As Short
        Dim wPDF As String = String.Empty
        Dim wPat As Integer

        Dim wDGV As DataGridView = New DataGridView

        Dim wStrorD(3) As Single
        Dim wPpatno As Integer

        Dim wRow As Short
        Dim wPJ As Integer
        Dim wY As Integer


        Try
            Select Case wkNo
                Case 1
                    pStrongD = ""
                    wStrorD1 = 0
                    wStrorD2 = 0
                    wStrorD3 = 0
                    ' Three passes pick the strongest measured peaks with distinct d values; ties
                    ' keep the earliest peak, and wStrorD(0) is not used.
                    For wPpatno = 1 To 3
                        wStrorD(wPpatno) = 0
                        wPat = 0

                        If wTpFlag = 1 Then
                            'User Data

                            wPDF = "Unknown"
                            For wY = 0 To wTpNo
                                If wPat < wTp(wY).wTIts Then
                                    'fix 2007.6.14
                                    If wStrorD(1) <> wTp(wY).wTDsp And wStrorD(2) <> wTp(wY).wTDsp And wStrorD(3) <> wTp(wY).wTDsp Then
                                        wPat = wTp(wY).wTIts
                                        wStrorD(wPpatno) = wTp(wY).wTDsp
                                    End If
                                End If
                            Next wY

                        Else

                        End If

                        ' Each entry is d with two decimals (one decimal at 10 and above), then "
                        ' / " or " /", the intensity and a space. That makes 10 characters for
                        ' two- or three-digit intensities, matching the 10-character pieces that
                        ' sub_ChartBG cuts from pStrongD.
                        If wStrorD(wPpatno) < 10 Then
                            pStrongD = pStrongD & Format(wStrorD(wPpatno), "#0.00")
                        Else
                            pStrongD = pStrongD & Format(wStrorD(wPpatno), "#0.0")
                        End If
                        If wPat < 100 Then
                            pStrongD = pStrongD & " / " & wPat
                        Else
                            pStrongD = pStrongD & " /" & wPat
                        End If

                        pStrongD = pStrongD & Space(1)
                    Next wPpatno

                    ' pPIDNum is cleared here. In ChartValuesMakeT a non-empty pPIDNum is what
                    ' lets reference lines widen the axis ranges.
                    pPIDNum = ""  'fix 2010.3.5
                    sub_ChartBG(wObjDgvA, wObjDgvS, wObjPic0, wObjPic1, wkNo, wPDF, wStrorD(1), wStrorD(2), wStrorD(3))

                    ' The empty message skips to Finally without a message box.
                    Throw New Exception("")

                Case 2, 3
                    Cursor.Current = Cursors.WaitCursor

                    If wkNo = 2 Then wDGV = wObjDgvA
                    If wkNo = 3 Then wDGV = wObjDgvS

                    With wDGV
                        ' Column 9, "Pattern (d)", holds the chart images. An existing column is
                        ' cleared; otherwise the column is inserted at index 9.
                        If .Columns.Contains("Pattern (d)") Then
                            For wbuf2 = 0 To .Rows.Count - 1
                                wDGV("Pattern (d)", wbuf2).Value = Nothing
                            Next
                        Else
                            wNwCol2.Name = "Pattern (d)"
                            wNwCol2.ValuesAreIcons = False
                            wNwCol2.ImageLayout = DataGridViewImageCellLayout.Zoom
                            wNwCol2.Description = "イメージ"
                            wNwCol2.Width = 100
                            .Columns.Insert(9, wNwCol2)
                            .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter 'Fixed 2008.2.22
                        End If

                        ' phfgCntR is the number of rows that fit below the header, taking the
                        ' header height as the row height and rounding up.
                        If (.Height - .ColumnHeadersHeight) Mod .ColumnHeadersHeight = 0 Then
                            phfgCntR = Int((.Height - .ColumnHeadersHeight) / .ColumnHeadersHeight)
                        Else
                            phfgCntR = Int((.Height - .ColumnHeadersHeight) / .ColumnHeadersHeight) + 1
                        End If

                        wY = .FirstDisplayedScrollingRowIndex - 1 - phfgCntR
                        If wY < 0 Then wY = 0

                        If .Columns(9).Width < 1 Then
                            wbufInt = .Rows.Count - 1
                        Else
                            wbufInt = .FirstDisplayedScrollingRowIndex - 1 + phfgCntR * 2
                            If wbufInt > .Rows.Count - 1 Then wbufInt = .Rows.Count - 1
                        End If

                        ' Every row is redrawn, and DoEvents keeps the window responsive during
                        ' the long loop.
                        For wbuf = 0 To .Rows.Count - 1

                            Application.DoEvents()

                            wbuf2 = wbuf
                            '--------------------------------------------
                            '行数の表示（行ヘッダーセルへの表示
                            '__________________
                            wRow = wbuf2

                            wPJ = wbuf2 + 1
                            wPListi = Trim(wPJ.ToString)
                            ' Row numbers start at 1 and are right-aligned to 4 characters.
                            .Rows(wbuf2).HeaderCell.Value = wPListi.PadLeft(4)   '右寄せに変更
                            '----

                            wDGV(3, wRow).Value = Val(wDGV(3, wRow).Value)

                            wbuf3 = 8
                            ' Column 8 holds the strong-line text. Its three 4-character d values
                            ' at positions 1, 6 and 11 follow the layout that pStrongD gets in
                            ' sub_Score.
                            wStrorD1 = Val(Mid(wDGV(wbuf3, wRow).Value, 1, 4))
                            wStrorD2 = Val(Mid(wDGV(wbuf3, wRow).Value, 6, 4))
                            wStrorD3 = Val(Mid(wDGV(wbuf3, wRow).Value, 11, 4))

                            ' Column 0 holds the pattern ID. User library IDs are turned into the
                            ' same 9-digit index number as in sub_Score.
                            pPIDNum = Trim(wDGV(0, wRow).Value)

                            If Left(pPIDNum, 2) = "11" Then 'fix 2008.2.14
                                wPDF = Format(((Val(Mid(pPIDNum, 3, 3)) + 250) * 10000 + Val(Mid(pPIDNum, 6, 4))), "000000000")

                                '追加 2007.2.6
                                If wLastLib <> pFilDirA & "UserLib\Index\User" Then

                                    ' wLastLib remembers which library's files are open, so
                                    ' consecutive rows of one library reuse the streams; a change
                                    ' of library closes and reopens both files.
                                    If Not pFS5 Is Nothing Then
                                        pFS5.Close()
                                        pFS5 = Nothing
                                        pBuffer5 = Nothing
                                    End If
                                    If Not pFS6 Is Nothing Then
                                        pFS6.Close()
                                        pFS6 = Nothing
                                        pBuffer6 = Nothing
                                    End If

                                    wLastLib = pFilDirA & "UserLib\Index\User"
                                    pFS5 = New System.IO.FileStream(wLastLib & "SMAdr.DAT", IO.FileMode.Open, IO.FileAccess.Read)
                                    pFS6 = New System.IO.FileStream(wLastLib & "SMDat.DAT", IO.FileMode.Open, IO.FileAccess.Read)
                                End If
                            Else
                                wPDF = Left(pPIDNum, 9)

                                '追加 2007.2.6
                                If wLastLib <> pFilDirA & "XSearch\Index\pdf2" Then

                                    If Not pFS5 Is Nothing Then
                                        pFS5.Close()
                                        pFS5 = Nothing
                                        pBuffer5 = Nothing
                                    End If
                                    If Not pFS6 Is Nothing Then
                                        pFS6.Close()
                                        pFS6 = Nothing
                                        pBuffer6 = Nothing
                                    End If

                                    wLastLib = pFilDirA & "XSearch\Index\pdf2"
                                    pFS5 = New System.IO.FileStream(wLastLib & "SMAdr.DAT", IO.FileMode.Open, IO.FileAccess.Read)
                                    pFS6 = New System.IO.FileStream(wLastLib & "SMDat.DAT", IO.FileMode.Open, IO.FileAccess.Read)

                                End If

                            End If

                            ' sub_ChartBG reads the reference lines through pFS5 and pFS6 as
                            ' opened above.
                            wObjPic0.Image = Nothing
                            sub_ChartBG(wObjDgvA, wObjDgvS, wObjPic0, wObjPic1, wkNo, wPDF, wStrorD1, wStrorD2, wStrorD3)

                            If Val(Mid(wPDF, 3, 3)) > 250 Then
                                wPDF = "11" & Format((Val(wPDF) - 2500000), "0000000")
                            End If

                            wbuf3 = 9
                            ' A new Bitmap copies the image, so the next row's drawing into
                            ' wObjPic0 does not change this cell.
                            wDGV(wbuf3, wRow).Value = New Bitmap(wObjPic0.Image)

                        Next wbuf

                        .Refresh()

                        .RowTemplate.HeaderCell = New myDataGridViewRowHeaderCell 'セル結合は、テンプレート設定
                        .TopLeftHeaderCell.Value = "No."
                        .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter '上下、左右中央


                    End With
            End Select

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Errors with Err.Number 480 are not reported.
            If Not Err.Number = 480 Then
                If Not Trim(ex.Message) = "" Then
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Bar Graph")
                End If
            End If
        Finally
            ' Closes whichever index files the loop left open.
            If Not pFS5 Is Nothing Then
                pFS5.Close()
                pFS5 = Nothing
                pBuffer5 = Nothing
            End If
            If Not pFS6 Is Nothing Then
                pFS6.Close()
                pFS6 = Nothing
                pBuffer6 = Nothing
            End If
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Draws one stick pattern into wObjPic0 and, for wkNo 1, a caption with the ID and pStrongD
    ''' into wObjPic1. The lines come from ChartValuesMakeT through gCInfo when wTpFlag is 1. The x
    ''' axis runs in 2θ from 0 to gMax2th and the y axis in intensity from 0 to 100, and lines that
    ''' match the three given strong d values take the caption colours.
    ''' </summary>
    Public Sub sub_ChartBG(ByRef wObjDgvA As DataGridView, ByRef wObjDgvS As DataGridView, ByRef wObjPic0 As PictureBox, ByRef wObjPic1 As PictureBox, ByRef wkNo As Byte, ByRef wkPDF As String, ByRef wk3SDsp1 As Single, ByRef wk3SDsp2 As Single, ByRef wk3SDsp3 As Single)
        Dim g1 As Graphics = Nothing
        Dim g2 As Graphics = Nothing
        Dim wS As Single
        Dim wP As Short
        Dim wBC(7) As Integer
        Dim wBCi As Short
        Dim wbufInt As Byte

        Dim pk As Short
        Dim wPpac As Byte


        '座標系
        '---------------------------------------
        Dim wOrignPB1Y As Single
        Dim wOrignPB1X As Single
        Dim wMaxPB1PY As Single
        Dim wMaxPB1PX As Single
        Dim wMinPB1VY As Single
        Dim wMinPB1VX As Single
        Dim wPV As Short

        Dim P1X As Single
        Dim P2Y As Single
        Dim P1Y As Single

        Dim wPointP1 As Point

        Dim wMaxITT As Single
        Dim wDs As Single
        Dim wMaxDgv As Single
        Dim wDpZ As Single
        Dim wDpX As Single

        Dim wP1y As Single
        Dim wP2y As Single

        Dim wStr As String
        Dim wbuf As String


        Dim wDGV As DataGridView = New DataGridView
        Dim wPic0 As PictureBox = New PictureBox
        Dim wPic1 As PictureBox = New PictureBox


        '追加 2009.3.16
        '--------------------------------------------------------------------
        g1 = Nothing
        g2 = Nothing
        Try
            wPpac = 0

            Select Case wkNo
                Case 1
                    'USER

                    If wTpFlag = 1 Then
                        'UserData

                        'User Lib Check
                        If Not wObjPic0.Visible Then
                            wObjPic0.Visible = True
                        End If
                        If Not wObjPic1.Visible Then
                            wObjPic1.Visible = True
                        End If
                        wPic0 = wObjPic0
                        wPic1 = wObjPic1
                    Else

                    End If

                    wPic0.Image = Nothing
                    g1 = Fnc_AutoRedraw(wPic0)
                    ' g1 and g2 come from Fnc_AutoRedraw, and both are disposed in Finally.
                    g1.Clear(wObjPic1.BackColor)

                    P1X = 0         'Chart X Start Point
                    P2Y = 0         'Line Y End Point
                    P1Y = 0         'Chart Y Start Point

                    ' Drawing height and width: the picture size times pTWPerPXY and pTWPerPXX.
                    wMaxPB1PY = wPic0.Height * pTWPerPXY    '表示可能なピクセルサイズ
                    wMaxPB1PX = wPic0.Width * pTWPerPXX     '表示可能なピクセルサイズ

                    wPic1.Image = Nothing
                    g2 = Fnc_AutoRedraw(wPic1)
                    g2.Clear(wPic1.BackColor)

                    pFont = New Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)

                    ' The caption colours of the three pStrongD pieces (12, 9 and 5) are the same
                    ' as the pen colours of the matching lines below. Each piece starts where the
                    ' previous text ended.
                    pBrush.Color = Fnc_QBColor(2)
                    wPointP1.X = 120
                    wPointP1.Y = 0
                    wStr = wkPDF & Space(3)
                    Sub_DrawString(g2, wStr, wPointP1.X, wPointP1.Y)
                    wPointP1.X = wPointP1.X + g2.MeasureString(wStr, pFont).Width * pTWPerPXX

                    'fix 2010.3.9 character
                    pBrush.Color = Fnc_QBColor(12)
                    wStr = Mid(Trim(pStrongD), 1, 10) & Space(2)
                    Sub_DrawString(g2, wStr, wPointP1.X, wPointP1.Y)
                    wPointP1.X = wPointP1.X + g2.MeasureString(wStr, pFont).Width * pTWPerPXX

                    'fix 2010.3.9 character
                    pBrush.Color = Fnc_QBColor(9)
                    wStr = Mid(Trim(pStrongD), 11, 10) & Space(2)
                    Sub_DrawString(g2, wStr, wPointP1.X, wPointP1.Y)
                    wPointP1.X = wPointP1.X + g2.MeasureString(wStr, pFont).Width * pTWPerPXX

                    'fix 2010.3.9 character
                    pBrush.Color = Fnc_QBColor(5)
                    wStr = Mid(Trim(pStrongD), 21, 10)
                    Sub_DrawString(g2, wStr, wPointP1.X, wPointP1.Y)

                Case 2
                    wDGV = wObjDgvA
                    wPic0 = wObjPic0

                    ' The picture takes the row height and the width of column 9, or phfgColB when
                    ' that column is collapsed.
                    wPic0.Height = wDGV.Rows(0).Height   'fix 2010.3.9

                    If wDGV.Columns(9).Width < 1 Then
                        wPic0.Width = phfgColB
                    Else
                        wPic0.Width = wDGV.Columns(9).Width
                    End If
                    wPic0.Image = Nothing
                    g1 = Fnc_AutoRedraw(wPic0)
                    g1.Clear(wObjPic1.BackColor)

                    P1X = 0         'Chart X Start Point
                    P2Y = 0         'Line Y End Point
                    P1Y = 0         'Chart Y Start Point

                    wMaxPB1PY = wPic0.Height * pTWPerPXY    '表示可能なピクセルサイズ
                    wMaxPB1PX = wPic0.Width * pTWPerPXX     '表示可能なピクセルサイズ

                Case 3
                    wDGV = wObjDgvS
                    wPic0 = wObjPic0

                    wPic0.Image = Nothing
                    g1 = Fnc_AutoRedraw(wPic0)
                    g1.Clear(wObjPic1.BackColor)
                    P1X = 0         'Chart X Start Point
                    P2Y = 0         'Line Y End Point
                    P1Y = 0         'Chart Y Start Point

                    wMaxPB1PY = wPic0.Height * pTWPerPXY    '表示可能なピクセルサイズ
                    wMaxPB1PX = wPic0.Width * pTWPerPXX     '表示可能なピクセルサイズ
            End Select
            ' Replaces the caption font with the smaller chart font.
            If Not pFont Is Nothing Then pFont.Dispose()
            pFont = New Drawing.Font("Microsoft Sans Serif", 9, FontStyle.Regular)

            pBrush.Color = Fnc_QBColor(0) '黒　初期化

            wBC(0) = QBColor(9)
            wBC(1) = QBColor(12)
            wBC(2) = QBColor(13)
            wBC(3) = QBColor(4)
            wBC(4) = QBColor(6)
            wBC(5) = QBColor(2)

            wBCi = 0
            pk = 0
            wS = 0

            ' gCInfo is filled from index 1, and wBCi receives the number of lines.
            If wTpFlag = 1 Then
                'UserData
                wBCi = ChartValuesMakeT(wBCi, wkPDF, 1, wS)
            Else

            End If

            ' The axis end is raised past gMax2th to the next multiple of 20 plus one more step:
            ' 67.3 gives (3 + 2) * 20 = 100.
            wP = Int(gMax2th / 20)
            gMax2th = (wP + 1 + 1) * 20
            wPV = gMax2th
            '-----------------------------------------------------------------
            '基準値（整数) 中央2θ  
            wDs = wPV / 2
            wMinPB1VY = 0
            wMaxITT = 100
            wMinPB1VX = 0           '統一
            wMaxDgv = wPV
            ' wOrignPB1Y is never set and stays 0, so the origin is 0 and wP1y is the baseline at
            ' the bottom of the drawing area.
            wOrignPB1X = wOrignPB1Y

            wP1y = wP2y + wOrignPB1X + wMaxPB1PY

            ' Pixels per degree and per intensity percent. Example: an axis end of 100 on width W
            ' places a line at 2θ 50 at W / 2.
            wDpX = wMaxPB1PX / (wMaxDgv - wMinPB1VX)
            wDpZ = wMaxPB1PY / (wMaxITT - wMinPB1VY)

            wPic0.ForeColor = Fnc_QBColor(0)
            wbufInt = 0
            For wP = 1 To wBCi
                If gCInfo(wP).tth >= wMinPB1VX And gCInfo(wP).tth <= wMaxDgv Then

                    If gCInfo(wP).Its >= wMinPB1VY Then
                        pPen.Width = 1    '2009.10.12

                        wbuf = Format((gCInfo(wP).dsp), "#0.00")

                        ' Lines are matched to the strong lines by d formatted with two decimals.
                        ' The first strong line is drawn 1.5 wide and the other two 1 wide, while
                        ' all remaining lines are drawn 0.5 wide in colour 8.
                        If wbuf = Format((wk3SDsp1), "#0.00") Then
                            pPen.Color = Fnc_QBColor(12)
                            pPen.Width = 1.5
                        ElseIf wbuf = Format((wk3SDsp2), "#0.00") Then
                            pPen.Color = Fnc_QBColor(9)
                            pPen.Width = 1
                        ElseIf wbuf = Format((wk3SDsp3), "#0.00") Then
                            pPen.Color = Fnc_QBColor(5)
                            pPen.Width = 1
                        Else
                            pPen.Color = Fnc_QBColor(8)
                            pPen.Width = 0.5
                        End If


                        ' Line height grows upward from the baseline with intensity, and anything
                        ' above the top edge is held at 0.
                        P2Y = wP1y - ((gCInfo(wP).Its - wMinPB1VY) * wDpZ)

                        P1X = wOrignPB1X + ((gCInfo(wP).tth - wMinPB1VX) * wDpX)

                        If P2Y < wMinPB1VY Then
                            P2Y = wMinPB1VY
                        End If
                        Sub_DrawLine(g1, P1X, wP1y, P1X, P2Y)

                    End If
                End If
            Next

            pPen.Width = 1

        Catch ex As Exception
            If Not Trim(ex.Message) = "" Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Chart / Display")
            End If
        Finally
            If Not g1 Is Nothing Then g1.Dispose()
            If Not g2 Is Nothing Then g2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Appends the lines of one pattern to gCInfo after index Patns and returns the new last index,
    ''' which also reaches the caller through ByRef Patns; gCStart(c_no) and gCEnd(c_no) mark the
    ''' pattern's range. wPDF "Unknown" takes the measured peaks in wTp, and any other value is a
    ''' 9-digit index number read through the open pFS5 and pFS6. A cwvl of 0 or less is replaced by
    ''' a wavelength and returned through ByRef.
    ''' </summary>
    Public Function ChartValuesMakeT(ByRef Patns As Short, ByRef wPDF As String, ByRef c_no As Short, ByRef cwvl As Single) As Short
        Dim wkMax As Short
        Dim wIts As Short
        Dim wDs As Single
        Dim wCi As Short
        Dim wP0 As Short
        Dim wDetail As New clsGetData.wDetail0
        Dim wHead0 As New clsGetData.wHead0
        Dim wKey0 As New clsGetData.wKey0
        Dim wClsGetData As New clsGetData
        Dim wkBuf As String = String.Empty
        Dim wkBuf1 As Long
        Dim wmax As Short
        Dim i As Integer
        Dim wP As Integer

        Try
            ' c_no 1 or less starts a new chart and resets the d and 2θ ranges, which the appended
            ' lines then widen.
            If c_no <= 1 Then
                gMin2th = 10000
                gMax2th = 0
                gMinDsp = 10000
                gMaxDsp = 0
            End If
            ReDim Preserve gCStart(c_no), gCEnd(c_no)

            gCStart(c_no) = Patns + 1

            If Left(wPDF, 7) = "Unknown" Then

                If cwvl <= 0 Then
                    If wUlambda <= 0 Then
                        cwvl = 1.54056
                    Else
                        cwvl = wUlambda
                    End If
                End If

                For wP = 0 To wTpNo

                    ' In 2θ mode every peak with d above 0 is taken. In d mode the loop ends at
                    ' the first peak whose d is at or below half the wavelength.
                    If wTp(wP).wTDsp > 0 Then
                        If wUdsp2th = 1 Then
                            Patns += 1
                            ReDim Preserve gCInfo(Patns)

                            gCInfo(Patns).cno = c_no

                            gCInfo(Patns).dsp = wTp(wP).wTDsp

                            Card2thCnv(wkBuf, gCInfo(Patns).dsp, cwvl / 2)

                            gCInfo(Patns).tth = Val(wkBuf)
                        Else
                            wDs = wTp(wP).wTDsp
                            If cwvl / 2 >= wDs Then Exit For
                            Patns += 1
                            ReDim Preserve gCInfo(Patns)

                            gCInfo(Patns).cno = c_no

                            gCInfo(Patns).dsp = wDs

                            Card2thCnv(wkBuf, gCInfo(Patns).dsp, cwvl / 2)
                            gCInfo(Patns).tth = Val(wkBuf)
                        End If
                        ' Every measured peak widens the ranges.
                        gMinDsp = IIf(gMinDsp > gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMinDsp)
                        gMaxDsp = IIf(gMaxDsp < gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMaxDsp)
                        gMin2th = IIf(gMin2th > gCInfo(Patns).tth, gCInfo(Patns).tth, gMin2th)
                        gMax2th = IIf(gMax2th < gCInfo(Patns).tth, gCInfo(Patns).tth, gMax2th)
                        ' Measured intensities are copied as they are; after UserSort they are
                        ' already a percent of the strongest peak.
                        gCInfo(Patns).Its = wTp(wP).wTIts

                    End If
                Next wP
            Else
                'User DataBase
                wP0 = Patns + 1
                wCi = Patns + 1
                ' Same address and header lookup as in sub_Score. The wavelength comes from the
                ' header when none was given, with the default for a non-positive header value.
                wkBuf1 = ((CLng(wPDF) - 1) * 4)

                pFS5.Seek(wkBuf1, IO.SeekOrigin.Begin)
                ReDim pBuffer5(3)
                pFS5.Read(pBuffer5, 0, pBuffer5.Length - 1)
                wKey0 = wClsGetData.fnc_GetData5(1)
                pBuffer5 = Nothing

                wkBuf1 = (wKey0.wAdr - 1) * 160
                pFS6.Seek(wkBuf1, IO.SeekOrigin.Begin)
                ReDim pBuffer6(159)
                pFS6.Read(pBuffer6, 0, pBuffer6.Length - 1)
                wHead0 = wClsGetData.fnc_GetData6(1)
                pBuffer6 = Nothing

                If cwvl <= 0 Then cwvl = IIf(wHead0.wLam <= 0, 1.54056, wHead0.wLam)

                wmax = Int(wHead0.wCnt / pcPdfDatCnt)
                If (wHead0.wCnt Mod pcPdfDatCnt) <> 0 Then wmax += 1
                For wP = 1 To wmax
                    wkBuf1 = ((wKey0.wAdr + wP - 1) * 160)
                    pFS6.Seek(wkBuf1, IO.SeekOrigin.Begin)
                    ReDim pBuffer6(159)
                    pFS6.Read(pBuffer6, 0, pBuffer6.Length - 1)
                    wDetail = wClsGetData.fnc_GetData61(1)
                    pBuffer6 = Nothing

                    For i = 0 To 24
                        If wDetail.wDat(i).wDsp > 0 Then
                            wDs = wDetail.wDat(i).wDsp
                            wIts = wDetail.wDat(i).wIts
                            ' For library sets up to 250, a line at or below half the wavelength
                            ' ends the current 25-line record, but later records are still read.
                            ' User-library sets above 250 keep such lines.
                            If (cwvl / 2) >= wDs Then
                                If Val((Mid(wPDF, 3, 3))) <= 250 Then Exit For
                            End If
                            Patns += 1
                            ReDim Preserve gCInfo(Patns)

                            gCInfo(Patns).cno = c_no

                            gCInfo(Patns).dsp = wDs
                            Card2thCnv(wkBuf, wDs, cwvl / 2)
                            gCInfo(Patns).tth = Val(wkBuf)

                            ' Reference lines widen the axis ranges only when pPIDNum is set, as
                            ' it is while sub_DrawHfgRslt draws grid rows.
                            If pPIDNum <> "" Then
                                gMinDsp = IIf(gMinDsp > gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMinDsp)
                                gMaxDsp = IIf(gMaxDsp < gCInfo(Patns).dsp, gCInfo(Patns).dsp, gMaxDsp)
                                gMin2th = IIf(gMin2th > gCInfo(Patns).tth, gCInfo(Patns).tth, gMin2th)
                                gMax2th = IIf(gMax2th < gCInfo(Patns).tth, gCInfo(Patns).tth, gMax2th)
                            End If
                            gCInfo(Patns).Its = wIts
                            wkMax = IIf(wkMax < wIts, wIts, wkMax)
                        End If
                    Next
                Next

                wCi = Patns
                ' Intensities of the appended lines become a percent of the pattern's strongest
                ' line: 125 of 250 gives 50.
                If wkMax > 0 Then
                    For wP = wP0 To wCi
                        gCInfo(wP).Its = gCInfo(wP).Its / wkMax * 100
                    Next
                End If
            End If

        Catch ex As Exception
            ' On failure the range arrays shrink back and 0 is returned, so callers draw nothing.
            If c_no > 0 Then
                ReDim Preserve gCStart(c_no - 1), gCEnd(c_no - 1)
            End If
            Patns = 0
            If Not Trim(ex.Message) = "" Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ChartValues")
            End If
        Finally
            If Patns > 0 Then
                gCEnd(c_no) = Patns
            End If
            ChartValuesMakeT = Patns
        End Try
    End Function

    ''' <summary>
    ''' Numbers the row headers from 1 to N and widens the header column from 60 to 70 once there
    ''' are 10000 rows or more.
    ''' </summary>
    Public Sub sub_DrawDgvRowNo(ByVal wDGV As DataGridView)
        Dim wbuf As Integer
        Dim wNwCol As New DataGridViewImageColumn
        Dim wPDF As String = ""
        For wbuf = 0 To wDGV.RowCount - 1
            '追加 2009.9.30
            wPDF = Trim((wbuf + 1).ToString)
            wDGV.Rows(wbuf).HeaderCell.Value = wPDF
        Next
        wDGV.RowTemplate.HeaderCell = New myDataGridViewRowHeaderCell 'セル結合は、テンプレート設定

        If wDGV.Rows.Count < 10000 Then
            wDGV.RowHeadersWidth = 60
        Else
            wDGV.RowHeadersWidth = 70
        End If
    End Sub

    ''' <summary>
    ''' Styles the result grid of frmAnyPeaks: read-only, fixed header height, titled columns with
    ''' set widths and alignment, a frozen ID column and numbered rows. The Score column (index 1)
    ''' stays hidden until AnyPeaksScore shows it.
    ''' </summary>
    Public Sub sub_SetGridStyleAP()
        Dim i As Integer
        Dim L As Integer
        Dim Collen() As Byte
        Dim Coltnm() As String
        Dim Colwdh() As Integer
        Dim misFnt As System.Drawing.Font
        Dim objDgv As DataGridView

        Coltnm = {"PDF ID", "Score", "Chemical Name", "Chemical Formula", "Strong Lines(d)", "SYS", "QTY", "DEL"}

        Colwdh = {70, 40, 200, 140, 100, 30, 30, 30}

        ' Alignment code per column: 0 is left, 1 is centred, and any other value is right.
        Collen = {1, 1, 0, 0, 1, 1, 1, 1}

        L = Coltnm.Length

        objDgv = frmAnyPeaks.dgvResult

        With objDgv
            .ReadOnly = True  ' 読み取り専用
            .RowHeadersVisible = True 'デフォルトは、True

            'ユーザーによる行の追加
            .AllowUserToAddRows = False

            'カラムヘッダーのサイズ調整は禁止
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            misFnt = New Drawing.Font("Microsoft Sans Serif", 8)
            .DefaultCellStyle.Font = misFnt   'Cell
            .ColumnHeadersDefaultCellStyle.Font = misFnt   'Header（項目名）フォント
            .RowHeadersDefaultCellStyle.Font = misFnt   '行ヘッダーフォント

            'Header 上下・左右中央 
            .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '上下、左右中央

            sub_DrawDgvRowNo(frmAnyPeaks.dgvResult)
            .TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter '上下、左右中央
            .TopLeftHeaderCell.Value = "No."

            ' Titles, widths and alignments are taken from the arrays by column index, so the grid
            ' must not have more columns than the arrays hold.
            For i = 0 To .Columns.Count - 1

                .Columns(i).HeaderText = Coltnm(i)

                .Columns(i).Width = Colwdh(i)

                'ヘッダ部に表示される文字列の配置
                .Columns(i).HeaderCell.Style.Alignment = _
                              DataGridViewContentAlignment.MiddleCenter


                If Collen(i) = 0 Then   '文字（左寄せ）
                    .Columns(i).DefaultCellStyle.Alignment = _
                              DataGridViewContentAlignment.MiddleLeft
                ElseIf Collen(i) = 1 Then   '文字（上下左右中央）
                    .Columns(i).DefaultCellStyle.Alignment = _
                              DataGridViewContentAlignment.MiddleCenter
                Else    '文字（右寄せ）
                    .Columns(i).DefaultCellStyle.Alignment = _
                              DataGridViewContentAlignment.MiddleRight
                End If

                ' Column 0 is frozen, and the header height is set on the first pass.
                If i = 0 Then
                    .ColumnHeadersHeight = 30
                    .Columns(i).Frozen = True
                End If
            Next i

            .Columns(1).Visible = False
            .Columns(1).Frozen = False

        End With
    End Sub

    ''' <summary>
    ''' Scores every pattern listed in the result grid against the measured peaks and sorts the grid
    ''' by score. Fixed tolerances are set first: 50 and 150 percent for intensity, 2 and 2 in
    ''' 1000/d for position. Each ID is then split into set and pattern numbers in wData1, sub_Score
    ''' runs for each, and its gDSimIdx goes into column 1.
    ''' </summary>
    Public Sub AnyPeaksScore()
        Dim i As Integer
        Dim wkCnt As Integer
        Dim wSrchLib As String
        Dim objDgv = New DataGridView

        Dim wkBuf As String = ""
        Dim wi As Integer
        Dim wj As Integer
        Dim wn As Integer
        Dim wSetNo As Byte
        Dim wPDFNm As Short
        Dim wSrl As Double

        Try
            pFlgUserLib = 0

            gUItsErL = 50
            gUItsErU = 150

            gUDspErL = 2
            gUDspErR = 2

            ' wData1 restarts with index 0 unused.
            wData1.D1Index = 0
            ReDim wData1.D1SetNo(wData1.D1Index), wData1.D1PDFNo(wData1.D1Index), wData1.D1Score(wData1.D1Index)

            objDgv = frmAnyPeaks.dgvResult
            frmProgressBar.Show()
            frmProgressBar.Text = "Progress Bar ... Data"
            frmProgressBar.Pbar1.Maximum = objDgv.RowCount
            frmProgressBar.Pbar1.Value = 0
            With objDgv
                For i = 0 To objDgv.RowCount - 1

                    ' ID layout: 2-digit prefix, 3-digit set and 4-digit pattern number. The
                    ' prefix shifts the set into its own range: 3 by 26, 4 and 1 by 100, 5 by 150
                    ' and 11 by 250. Example: "040120045" gives set 112 and pattern 45.
                    wSetNo = Val(Mid(Trim(objDgv(0, i).Value), 3, 3))
                    wPDFNm = Val(Mid(Trim(objDgv(0, i).Value), 6, 4))
                    wSrl = Val(Mid(Trim(objDgv(0, i).Value), 1, 2))
                    If wSrl = 3 Then
                        wSetNo = wSetNo + 26
                    ElseIf wSrl = 4 Then
                        wSetNo = wSetNo + 100
                    ElseIf wSrl = 5 Then
                        wSetNo = wSetNo + 150
                    ElseIf wSrl = 1 Then
                        wSetNo = wSetNo + 100
                    ElseIf wSrl = 11 Then
                        wSetNo = wSetNo + 250
                    Else
                        wSetNo = wSetNo
                    End If
                    wData1.D1Index = wData1.D1Index + 1
                    ReDim Preserve wData1.D1SetNo(wData1.D1Index), wData1.D1PDFNo(wData1.D1Index), wData1.D1Score(wData1.D1Index)
                    wData1.D1SetNo(wData1.D1Index) = wSetNo
                    wData1.D1PDFNo(wData1.D1Index) = wPDFNm

                    frmProgressBar.Pbar1.Value = i
                Next

                frmProgressBar.Text = ""
                'プログレスバー　Max = 100
                frmProgressBar.Pbar1.Maximum = 100
                frmProgressBar.Pbar1.Value = 0

                frmProgressBar.Close()
            End With

            'ピークなしのメッセージ

            If wData1.D1Index < 1 Then
                pPBarFlg = 1
                MsgBox(vbCrLf & Space(22) & "No  Matching  !" & Space(22) & vbCrLf)
            End If
            ' A pPBarFlg of 1, whether set just above or left from an earlier call, ends the
            ' routine silently.
            If pPBarFlg = 1 Then
                Throw New Exception("")
            End If

            With objDgv
                .Columns(1).Visible = True
                .Columns(1).Frozen = True

                frmProgressBar.Show()
                frmProgressBar.Text = "Progress Bar ... Score"

                frmProgressBar.Pbar1.Maximum = wData1.D1Index
                frmProgressBar.Pbar1.Value = 0

                'Score
                wn = 0
                For i = 1 To wData1.D1Index

                    Application.DoEvents()

                    wSetNo = wData1.D1SetNo(i)
                    ' The ID is rebuilt from the shifted set: 251 and above gets prefix 11, 170
                    ' and above 01, 150 to 169 05, 100 to 149 04, 91 to 99 03, and below 91 00.
                    ' Example: set 112 with pattern 45 gives "040120045".
                    If wSetNo >= 251 Then
                        wSrchLib = "11" & Format(wData1.D1SetNo(i) - 250, "000") & Format(wData1.D1PDFNo(i), "0000")
                    ElseIf wSetNo >= 170 Then
                        wSrchLib = "01" & Format(wData1.D1SetNo(i) - 100, "000") & Format(wData1.D1PDFNo(i), "0000")
                    ElseIf wSetNo >= 150 Then
                        wSrchLib = "05" & Format(wData1.D1SetNo(i) - 150, "000") & Format(wData1.D1PDFNo(i), "0000")
                    ElseIf wSetNo >= 100 Then
                        wSrchLib = "04" & Format(wData1.D1SetNo(i) - 100, "000") & Format(wData1.D1PDFNo(i), "0000")
                    ElseIf wSetNo >= 91 Then
                        wSrchLib = "03" & Format(wData1.D1SetNo(i) - 26, "000") & Format(wData1.D1PDFNo(i), "0000")
                    Else
                        wSrchLib = "00" & Format(wData1.D1SetNo(i), "000") & Format(wData1.D1PDFNo(i), "0000")
                    End If

                    ' wIdx 0 asks for full scoring, and wAT 0 lets sub_Score compute the intensity
                    ' ratio.
                    sub_Score(0, wSrchLib, 0)
                    wData1.D1Score(i) = gDSimIdx

                    wn = i - 1
                    ' Entry i belongs to grid row i - 1. The score is written only when that row's
                    ' ID equals the rebuilt one, and a score of 0 or below is shown as 0.
                    If Trim(objDgv(0, wn).Value) = wSrchLib Then
                        objDgv(1, wn).Value =
                        IIf(Val(wData1.D1Score(i)) > 0, Val(wData1.D1Score(i)), 0)
                    End If

                    frmProgressBar.Pbar1.Value = i
                Next

                frmProgressBar.Text = ""
                'プログレスバー　Max = 100
                frmProgressBar.Pbar1.Maximum = 100
                frmProgressBar.Pbar1.Value = 0

                frmProgressBar.Close()

                ' wn ends as the last row index, so a single scored row also reports no matching
                ' and skips sorting.
                If wn < 1 Then
                    pPBarFlg = 1
                    MsgBox(vbCrLf & Space(22) & "No  Matching  !" & Space(22) & vbCrLf)
                Else
                    ' Mono's binding holds the first row in an edit: end it so the sort sees its score.
                    .BindingContext(.DataSource).EndCurrentEdit()
                    ' Highest score first.
                    .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Descending)

                    ' With more than D1Index + 1 rows, rows from the second-last one backward are
                    ' removed until D1Index rows remain; the last row is kept.
                    If .Rows.Count > wData1.D1Index + 1 Then
                        For i = .Rows.Count To wData1.D1Index + 1 Step -1
                            .Rows.RemoveAt(i - 2)
                        Next
                    End If

                    '重複カット（2008.6.6)
                    For wi = 0 To .Rows.Count - 1
                        ' Only the first row with a blank ID is removed. If that row is the last
                        ' one, the row above is copied into it and the row above is removed
                        ' instead.
                        If Trim(objDgv(0, wi).Value) = "" Or Trim(objDgv(0, wi).Value) = Nothing Then
                            If wi = .Rows.Count - 1 Then
                                For wj = 0 To .Columns.Count - 1
                                    objDgv(wj, wi).Value = objDgv(wj, wi - 1).Value
                                Next
                                wkCnt = wi - 1
                            Else
                                wkCnt = wi
                            End If
                            .Rows.RemoveAt(wkCnt)
                            Exit For
                        End If
                    Next wi
                End If

                .Refresh()
                Cursor.Current = Cursors.Default
            End With


        Catch ex As Exception
            If Not (Trim(ex.Message) = "") Then
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Match / Score")
            End If
        Finally

        End Try
    End Sub
End Module
