' Shared module that holds Win32, GDI and ODBC import declarations, process-wide public state, and
' helpers used across the program's forms. The FindWindow, FindWindowEx and GetWindowText wrappers
' forward to the ANSI imports, and pfnc_ExcelCaption chains FindWindow and GetWindowText to build
' a warning text. Other helpers filter key presses, round and divide numbers, convert measurement
' units via DPI factors, and convert between angle and spacing values as fixed-format strings.
' CnvPicode rewrites a text through the PICODE table on pCn and appends span records to PIcd, so
' pCn must be open before it runs.
Imports System.Runtime.InteropServices

Partial Module Module1
	''' <summary>
	''' Index values passed as nIndex to GetDeviceCaps.
	''' </summary>
	Public Const HORZSIZE As Short = 4
	Public Const VERTSIZE As Short = 6
	Public Const HORZRES As Short = 8
	Public Const VERTRES As Short = 10
	Public Const BITSPIXEL As Short = 12
	Public Const PLANES As Short = 14

	''' <summary>
	''' These have no declared type, so they are Object and accept any value.
	''' </summary>
	Public p_HORZSIZE
	Public p_VERTSIZE
	Public p_HORZRES
	Public p_VERTRES

	Public Declare Function GetDeviceCaps Lib "gdi32" (ByVal hDc As Integer, ByVal nIndex As Integer) As Integer
	Public Declare Function GetDC Lib "USER32" (ByVal hWnd As Integer) As Integer
	Public Declare Function ReleaseDC Lib "USER32" (ByVal hWnd As Integer, ByVal hDc As Integer) As Integer

	Public Declare Function StretchBlt Lib "gdi32" (ByVal hDc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal nSrcWidth As Integer, ByVal nSrcHeight As Integer, ByVal dwRop As Integer) As Integer



	Public Declare Function GetVersionExA Lib "kernel32" (ByRef verinfo As OSVERSIONINFO) As Integer
	Public Declare Function GetVersionExW Lib "kernel32" (ByRef verinfo As OSVERSIONINFO) As Integer

	Public pPen As New Pen(Color.Black, 1)
	Public pFont As New Font("Microsoft Sans Serif", 9)
	Public pBrush As New SolidBrush(Color.Black)

    ' Mono can't pass Nothing as a Declare's ByVal String; as LPStr it can.
    Public Declare Function FindWindowA Lib "USER32" (<MarshalAs(UnmanagedType.LPStr)> ByVal cnm As String, <MarshalAs(UnmanagedType.LPStr)> ByVal cap As String) As Integer
    Public Declare Function FindWindowW Lib "USER32" (ByVal cnm As String, ByVal cap As String) As Integer
    Public Declare Function FindWindowExA Lib "USER32" (ByVal hpar As Integer, ByVal hchi As Integer, ByVal cnm As String, ByVal cap As String) As Integer
    Public Declare Function FindWindowExW Lib "USER32" (ByVal hpar As Integer, ByVal hchi As Integer, ByVal cnm As String, ByVal cap As String) As Integer

	''' <summary>
	''' Each wrapper only forwards its arguments ByVal to the ANSI import, so the ByRef parameters
	''' here are never changed.
	''' </summary>
	Public Function FindWindow(ByRef cnm As String, ByRef cap As String) As Integer
        FindWindow = FindWindowA(cnm, cap)
    End Function
	Public Function FindWindowEx(ByRef hpar As Integer, ByRef hchi As Integer, ByRef cnm As String, ByRef cap As String) As Integer
        FindWindowEx = FindWindowExA(hpar, hchi, cnm, cap)
    End Function
	''' <summary>
	''' The caller must pre-size buf and pass its length in BLN; pfnc_ExcelCaption uses 200 spaces.
	''' </summary>
	Public Function GetWindowText(ByRef hwd As Integer, ByRef buf As String, ByRef BLN As Integer) As Integer
        GetWindowText = GetWindowTextA(hwd, buf, BLN)
    End Function

	Public Declare Function GetWindowTextA Lib "USER32" (ByVal hwd As Integer, ByVal buf As String, ByVal BLN As Integer) As Integer
	Public Declare Function GetWindowTextW Lib "USER32" (ByVal hwd As Integer, ByVal buf As String, ByVal BLN As Integer) As Integer

    Public Declare Function SetForegroundWindow Lib "USER32" (ByVal hWnd As Integer) As Integer
    Public Declare Function FlashWindow Lib "User32.dll" (ByVal hWnd As Integer, ByVal bInvert As Integer) As Integer
    Public Declare Function SetActiveWindow Lib "USER32" (ByVal hWnd As Integer) As Integer
    Public Declare Function SetFocus Lib "USER32" (ByVal hWnd As Integer) As Integer
    Public Declare Function GetWindowThreadProcessId Lib "USER32" (ByVal hWnd As Integer, ByRef lpdwProcessId As Integer) As Integer
    Public Declare Function GetForegroundWindow Lib "USER32" () As Integer
    Public Declare Function AttachThreadInput Lib "USER32" (ByVal idAttach As Integer, ByVal idAttachTo As Integer, ByVal fAttach As Integer) As Integer
    Public Declare Function BringWindowToTop Lib "User32.dll" (ByVal hWnd As Integer) As Integer

    Public Declare Function ShowWindow Lib "USER32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Const SW_SHOWMINIMIZED As Integer = 2
    Public Const SW_SHOWMAXIMIZED As Integer = 3
	''' <summary>
	''' Passed as hWndInsertAfter to SetWindowPos to place the window above non-topmost windows.
	''' </summary>
	Public Const HWND_TOPMOST As Short = -1

	Public Declare Function SetWindowPos Lib "USER32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
	''' <summary>
	''' SWP_ flags are bit values meant to be combined with Or in the wFlags argument of
	''' SetWindowPos.
	''' </summary>
	Public Const SWP_NOSIZE As Integer = 1
	Public Const SWP_NOMOVE As Integer = 2
    Public Const HWND_TOP As Short = 0
    Public Const SWP_NOZORDER As Integer = &H4
    Public Const SWP_NOOWNERZORDER As Integer = &H200

    Public Declare Function ExtFloodFill Lib "gdi32" (ByVal hDc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal crColor As Integer, ByVal wFillType As Integer) As Integer

	Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd_ As Integer) As Integer

    Public Declare Function SQLConfigDataSource Lib "ODBCCP32.DLL" (ByVal hwndParent As Integer, ByVal fRequest As Integer, ByVal lpszDriver As String, ByVal lpszAttributes As String) As Integer

    ''' <summary>
    ''' Values for the fRequest argument of SQLConfigDataSource.
    ''' </summary>
    Public Const ODBC_ADD_DSN As Short = 1
    Public Const ODBC_CONFIG_DSN As Short = 2
    Public Const ODBC_REMOVE_DSN As Short = 3

    Public aCn As Odbc.OdbcConnection
    Public dCon As Odbc.OdbcConnection

    Public pCn As OleDb.OleDbConnection
    Public pDSN As String = ""
    Public pUid As String = ""
    Public pPwd As String = ""

    Public uCn As OleDb.OleDbConnection
    Public pFlgUserLib As Short

    'FOR EXCEL

    Public pFilDirA As String
    Public pFilDirU As String = ""

    Public Const pcFilDirULib As String = "UserLib" '正本
    Public Const pcFilDirIdxP As String = "Index\"
    Public Const pcFilDirIdxU As String = "UserLib\Index"

    Public Const pcFilNamIdxP As String = "XSearch\Index\pdf2"
    Public Const pcFilNamIdxU As String = "UserLib\Index\User"
    Public Const pcFilExtIdx As String = ".dat"

    Public Const pcFilExtULib As String = ".smc"
    Public Const pcFilNamULib As String = "\UserLibrary.lib"
    Public Const pcFilNmULTmp As String = "\Unknown"
    Public Const pcFilNoULLft As String = "11"
    Public Const pcFilNumULib As Short = 450

    Public Const pcFooter As Short = 16400

    Public pSTCode As String
    Public pDBCode As String
    Public pPIDNum As String
    Public pCSCode As String

    Public pCommand As String
    Public pCommand1 As String

    Public pMaxRecord As Integer
    Public pMargin As Single
    Public pCFormula As String

    Public pAtomWork As Byte
    Public txtAtomWork(5) As String

    Public pLblDsp As String

    Public pWlength As Single
    Public pLicense As String
    Public pSetNo As Short

    Public gMinDsp As Single
    Public gMaxDsp As Single
    Public gMin2th As Short
    Public gMax2th As Short

    Public myELVal(,) As String
    ''' <summary>
    ''' Six names, one per field of a reflection entry, in the order da, theta, intensity, h, k, l.
    ''' </summary>
    Public myELNam() As String = {"da", "theta", "intensity", "h", "k", "l"}

    Public mySrchBool As Short

    Public pImage As Image

    Public pTWPerPXX As Integer
    Public pTWPerPXY As Integer
    Public pMRGLeft As Integer
    Public pMRGTop As Integer
    Public pWDPerDT As Single
    Public pRatio As Single

    Public p_Product_Name As String
    Public p_Product_Year As String
    Public p_Product_SetN As String

    ''' <summary>
    ''' Raster-operation code for StretchBlt that copies source pixels unchanged.
    ''' </summary>
    Public Const SRCCOPY As Integer = &HCC0020
    Public pPageCNT As Byte

    Public pCurrentRow As Integer
    Public Const FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000
    Public Const FORMAT_MESSAGE_IGNORE_INSERTS As Integer = &H200

    Public Function pfnc_ExcelCaption() As String
        Dim pResult_Var As String
        Dim pResult_Int As Integer
        Dim p_Hwnd As Integer

        ' A null caption matches any title, so the first window of class XLMAIN is returned, or 0
        ' if there is none.
        p_Hwnd = FindWindow("XLMAIN", vbNullString)
        If p_Hwnd Then
            pResult_Var = Space(200)
            pResult_Int = GetWindowText(p_Hwnd, pResult_Var, Len(pResult_Var))
            If pResult_Int > 0 Then
                ' GetWindowText null-terminates the text, so only the part before the first Chr(0)
                ' is kept.
                pResult_Var = Trim(Left(pResult_Var, InStr(pResult_Var, Chr(0)) - 1))
            End If
            ' Any non-empty result means such a window exists; callers can treat "" as the
            ' all-clear.
            pResult_Var = "Excel application already opend. (book:" & pResult_Var & ")" & Chr(13) & "Close Excel application."
        Else
            pResult_Var = ""
        End If

        pfnc_ExcelCaption = pResult_Var
    End Function

    Public Sub psubKeyLimit(ByRef rintKeyAscii As Short, ByRef rintLimitFlag As Short)
        Dim pBoolMatch As Boolean
        ' Backspace (8) and code 46 are let through before the flag check, so they are accepted
        ' under every flag.
        If rintKeyAscii <> 8 Then
            If rintKeyAscii <> 46 Then
                ' A flag outside 0 to 4 leaves pBoolMatch False, so every other key is rejected.
                Select Case rintLimitFlag
                    Case 0 : pBoolMatch = Chr(rintKeyAscii) Like "[0-9.]" 'int
                    Case 1 : pBoolMatch = Chr(rintKeyAscii) Like "[0-9-.]" 'int/minus
                    Case 2 : pBoolMatch = Chr(rintKeyAscii) Like "[0-9/.]" 'int/bias
                    Case 3 : pBoolMatch = Chr(rintKeyAscii) Like "[0-9-]" 'int/bias
                    Case 4 : pBoolMatch = Chr(rintKeyAscii) Like "[0-9A-Za-z]" 'alphanumeric
                End Select
                If pBoolMatch = False Then
                    ' Writing 0 back through the ByRef argument hands the caller a zeroed key
                    ' code.
                    rintKeyAscii = 0
                End If
            End If
        End If
    End Sub

    Public Function pfncRound(ByRef Comp1 As Double, ByRef Comp2 As Double, ByRef Pos As Short, ByRef RoundTYpe As Boolean) As Double
        ' Scales by 10^Pos; with RoundTYpe it rounds up when any fraction survives rounding to two
        ' places. For example, 1.234 × 1 at Pos 2 gives 123.4 and returns 1.24 (1.23 without
        ' RoundTYpe). But 123.004 rounds to 123.00, so it truncates to 1.23 either way. Int
        ' floors, so negative products move toward negative infinity.
        If RoundTYpe And Int(Comp1 * Comp2 * (10 ^ Pos)) < Math.Round(Comp1 * Comp2 * (10 ^ Pos), 2) Then
            pfncRound = Int(Comp1 * Comp2 * (10 ^ Pos) + 1) / (10 ^ Pos)
        Else
            pfncRound = Int(Comp1 * Comp2 * (10 ^ Pos)) / (10 ^ Pos)
        End If
    End Function
    Public Function pfncDivide(ByRef Comp1 As Double, ByRef Comp2 As Double) As Double
        ' A zero divisor yields 0 instead of Infinity or NaN.
        If Comp2 = 0.0 Then
            pfncDivide = 0
        Else
            pfncDivide = Comp1 / Comp2
        End If
    End Function

    ''' <summary>
    ''' Returns a Short, so a match gives True converted to -1 and no match gives 0.
    ''' </summary>
    Public Function AnyFormsLeft(ByRef CapStr As String, ByRef LenStr As Short) As Short
        Dim X As Short

        For X = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
            ' Only the first LenStr characters of each open form's caption are compared, so LenStr
            ' should equal Len(CapStr) for a prefix match.
            If Microsoft.VisualBasic.Left(System.Windows.Forms.Application.OpenForms.Item(X).Text, LenStr) = CapStr Then
                AnyFormsLeft = True
                Exit Function
            End If
        Next X
        AnyFormsLeft = False
    End Function

    Public Sub cnvScaleMode(ByVal cnvFlag As Byte, ByVal cnvSource As String, ByVal FrX As Single, ByVal FrY As Single, ByRef ToX As Single, ByRef ToY As Single)
        'DEFAULT SCALE is TWIP (standard)
        ToX = 0
        ToY = 0
        ' The first letter selects the source unit, and the value is converted to inches. "M"
        ' divides by 25.4 and "T" divides by 1440. "C" counts 120 units across and 240 down before
        ' dividing by 1440, so 720 T gives 0.5. Any other letter leaves both results at 0.
        If UCase(Left(cnvSource, 1)) = "M" Then
            ToX = FrX / 25.4
            ToY = FrY / 25.4
        ElseIf UCase(Left(cnvSource, 1)) = "T" Then
            ToX = FrX / 1440
            ToY = FrY / 1440
        ElseIf UCase(Left(cnvSource, 1)) = "C" Then
            ToX = FrX * 120 / 1440
            ToY = FrY * 240 / 1440
        End If

        ' Flag 1 multiplies by p_cnvDPISX/Y and flag 2 by p_cnvDPIPX/Y; any other flag leaves the
        ' result in inches.
        If cnvFlag = 1 Then
            'DPI
            ToX = ToX * p_cnvDPISX
            ToY = ToY * p_cnvDPISY
        ElseIf cnvFlag = 2 Then
            'PIX
            ToX = ToX * p_cnvDPIPX
            ToY = ToY * p_cnvDPIPY
        End If

    End Sub
    Public Sub Card2thCnv(ByRef wstr As String, ByVal dsp As Single, ByVal param As Single)
        Dim pahtok As Double
        ' Degrees per radian (180/π).
        pahtok = 57.295779
        Dim x As Single
        Dim wtheta As Single
        Dim cv2th As Single

        ' The ratio must be within −1..1 to be a sine; outside that range the result string is
        ' "00.00000".
        x = param / dsp
        If Math.Abs(x) > 1 Then
            cv2th = 0
        Else
            ' Arcsine written as Atan(x/√(1−x²)). For example, param 1 and dsp 2 give x 0.5, a 30°
            ' angle, and "60.00000" after doubling.
            wtheta = Math.Atan(x / Math.Sqrt(-x * x + 1)) 'ラジアン
            cv2th = pahtok * wtheta
            cv2th = 2 * cv2th
        End If
        wstr = Format(cv2th, "00.00000")
    End Sub
    Public Sub CarddspCnv(ByRef wstr As String, ByVal tth As Single, ByVal param As Single)
        Dim pahtok As Double
        pahtok = 57.295779
        ' Halves both inputs, then spacing = (param/2)/sin(tth/2). For example, tth 60 and param 2
        ' give 1/0.5 = 2. Str formats this as " 2", with the leading space it adds to non-negative
        ' numbers.
        param = param / 2
        tth = tth / 2
        Dim pDSP As Single
        Dim pRAD As Single

        pRAD = tth / pahtok

        pDSP = Math.Sin(pRAD)
        pDSP = param / pDSP

        wstr = Str(pDSP)
    End Sub
    Public Sub CardSCnv(ByRef wstr As String, ByRef stheta As Single)
        Dim wpi As Double = 3.1415926
        Dim wrad As Double
        Dim x As Double
        Dim wsth As Single

        ' Returns sin²θ for θ in degrees. For example, 30 gives 0.25, formatted "00.25000".
        wrad = stheta * wpi / 180
        x = Math.Sin(wrad) : x = x * Math.Sin(wrad)
        wsth = x
        wstr = Format(wsth, "00.00000")
    End Sub
    Public Sub CardQCnv(ByRef wstr As String, ByRef dsp As Single)
        Dim wpi As Double = 3.1415926

        Dim wTmp As Single
        ' A zero spacing returns 0 instead of dividing. Otherwise the value is 2π/dsp, so dsp
        ' 3.1415926 gives "02.00000".
        If dsp = 0 Then
            wTmp = 0
        Else
            wTmp = 2 * wpi / dsp
        End If
        wstr = Format(wTmp, "00.00000")
    End Sub
    Public Sub CnvPicode(ByRef wNum As Short, ByRef wCnt As Short, ByRef wstr As String)
        'LENGTH 2 TO 1/WNUM=0...MARK,1...COMMENT,other...STR AS PIcode 
        Dim wstrOut As String
        Dim I As Short
        Dim pLWork As String
        Dim pCodeWork As String
        Dim pOleSQLCmd As OleDb.OleDbCommand
        Dim pOleAdp As OleDb.OleDbDataAdapter
        Dim pRow As DataRow
        Dim pDS As DataSet
        Dim pTBL As DataTable
        Dim ID
        Dim Keys(0) As DataColumn

        pOleSQLCmd = New OleDb.OleDbCommand

        pOleSQLCmd.Connection = pCn
        wstrOut = ""
        'PICODE INITIALIZE
        If wCnt < 1 Then
            ReDim PIcd(0)
            PIcdNo = -1
        End If

        I = 1
        pLWork = Mid(wstr, I, 1)
        ' First pass: where Chr(139) follows Chr(129), the pair is replaced by the three-character
        ' token "$DE". This lets the second pass look it up like any other $ code.
        For I = 2 To Len(wstr)
            'CHECK TWO LENGTH CODE
            If Mid(wstr, I - 1, 1) = Chr(129) And Mid(wstr, I, 1) = Chr(139) Then
                pLWork = Left(pLWork, Len(pLWork) - 1) & "$DE"
            Else
                pLWork = pLWork & Mid(wstr, I, 1)
            End If
        Next I

        wstr = pLWork
        For I = 1 To Len(wstr)
            pCodeWork = Mid(wstr, I, 1)
            If pCodeWork = "$" Then
                pOleSQLCmd = New OleDb.OleDbCommand
                pOleSQLCmd.Connection = pCn
                ' The whole PICODE table is reloaded for each "$" and keyed on PICODE, so the
                ' three characters starting at "$" can be found with Rows.Find.
                pOleSQLCmd.CommandText = "SELECT * FROM PICODE"
                pOleAdp = New OleDb.OleDbDataAdapter
                pOleAdp.SelectCommand = pOleSQLCmd
                pDS = New DataSet
                pOleAdp.Fill(pDS, "PIC")
                pTBL = New DataTable
                pTBL = pDS.Tables("PIC")
                Keys(0) = pTBL.Columns("PICODE")
                pTBL.PrimaryKey = Keys
                ID = Mid(wstr, I, 3)
                pRow = pTBL.Rows.Find(ID)
                If pRow Is Nothing Then
                    ' When the code is unknown, only the "$" is copied, and the following
                    ' characters are handled one by one on later iterations.
                    wstrOut = wstrOut & pCodeWork
                Else
                    Select Case wNum
                        Case (0)
                            'MARK ONLY
                            wstrOut = wstrOut & pRow("pimrk")
                        Case (1)
                            'COMMENT ONLY
                            wstrOut = wstrOut & pRow("piname")
                        Case Else
                            'PICODE
                            If pRow("piNo") < 1 Then
                                wstrOut = wstrOut & pRow("piname")
                            Else
                                PIcdNo = PIcdNo + 1
                                ReDim Preserve PIcd(PIcdNo)
                                ' Both branches record a two-character span that ends at the
                                ' inserted character. The span is counted 1-based from the wCnt
                                ' offset. When the output is still empty, a space is inserted
                                ' first so that the span has two characters.
                                If Len(wstrOut) = 0 Then
                                    PIcd(PIcdNo).Sstart = wCnt + Len(wstrOut) + 1
                                    PIcd(PIcdNo).Slength = 2
                                    wstrOut = wstrOut & " " & Chr(pRow("piNo"))
                                Else
                                    PIcd(PIcdNo).Sstart = wCnt + Len(wstrOut)
                                    PIcd(PIcdNo).Slength = 2
                                    wstrOut = wstrOut & Chr(pRow("piNo"))
                                End If
                            End If
                    End Select
                    ' Skips the remaining two characters of the matched three-character code.
                    I = I + 2
                End If
                pRow = Nothing
                pOleAdp.Dispose()
                pTBL.Dispose()
                pDS.Dispose()
            ElseIf pCodeWork = Chr(13) Then
                ' A CR LF pair is copied and recorded as a two-character span. A CR that is not
                ' followed by LF is dropped.
                If Mid(wstr, I + 1, 1) = Chr(10) Then
                    PIcdNo = PIcdNo + 1
                    ReDim Preserve PIcd(PIcdNo)
                    PIcd(PIcdNo).Sstart = wCnt + Len(wstrOut) + 1
                    PIcd(PIcdNo).Slength = 2
                    wstrOut = wstrOut & Mid(wstr, I, 2)
                    I = I + 1
                End If
            ElseIf pCodeWork = "!" Then
                ' Both "!" and "･" are emitted as Chr(165) when that code maps to "･" under the
                ' current code page, and as Chr(183) otherwise.
                If Chr(165) = "･" Then
                    wstrOut = wstrOut & Chr(165)
                Else
                    wstrOut = wstrOut & Chr(183)
                End If
            ElseIf pCodeWork = "･" Then
                If Chr(165) = "･" Then
                    wstrOut = wstrOut & Chr(165)
                Else
                    wstrOut = wstrOut & Chr(183)
                End If
            ElseIf pCodeWork = "@" Then
            ElseIf pCodeWork = "#" Then
            ElseIf pCodeWork = "|" Then
            ElseIf pCodeWork = "\" Then
                ' "\IT", "\RG" and "\BF" are removed whole. Any other backslash is dropped alone,
                ' like "@", "#" and "|".
                If Mid(wstr, I, 3) = "\IT" Or Mid(wstr, I, 3) = "\RG" Or Mid(wstr, I, 3) = "\BF" Then
                    I = I + 2
                End If
            Else
                wstrOut = wstrOut & Mid(wstr, I, 1)
            End If
        Next I
        wstr = wstrOut
        ' wCnt becomes the length of this output alone, and that value is the offset later calls
        ' use for their span positions.
        wCnt = Len(wstrOut)
    End Sub
End Module
