Option Strict Off
Option Explicit On
Friend Class frmAbout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The "A" aliases make VB pass String arguments as ANSI text. Registry handles are carried as
    ''' 32-bit Integers.
    ''' </summary>
    Private Declare Function RegOpenKeyEx Lib "advapi32" _
        Alias "RegOpenKeyExA" _
        (ByVal hKey As Integer, _
         ByVal lpSubKey As String, _
         ByVal ulOptions As Integer, _
         ByVal samDesired As Integer, _
         ByRef phkResult As Integer) As Integer


    Private Declare Function RegQueryValueEx Lib "advapi32" _
        Alias "RegQueryValueExA" _
        (ByVal hKey As Integer, _
         ByVal lpValueName As String, _
         ByVal lpReserved As Integer, _
         ByRef lpType As Integer, _
         ByVal lpData As String, _
         ByRef lpcbData As Integer) As Integer


    Private Declare Function RegCloseKey _
        Lib "advapi32" _
        (ByVal hKey As Integer) As Integer


    ''' <summary>
    ''' &amp;H20000 Or &amp;H3F = &amp;H2003F.
    ''' </summary>
    Private Const KEY_ALL_ACCESS As Integer = &H20000 Or &H3F
    Private Const KEY_QUERY_VALUE As Integer = &H1


    ''' <summary>
    ''' As an unsuffixed VB hex literal this is an Integer with value -2147483646, the same bit
    ''' pattern the registry API expects for the root handle.
    ''' </summary>
    Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private Const ERROR_SUCCESS As Short = 0
    Private Const REG_SZ As Short = 1 ' Double-byte Null-terminated String
    Private Const REG_DWORD As Short = 4 ' 32-bit Number
    Private Const gREGKEYSYSINFOLOC As String = "SOFTWARE\Microsoft\Shared Tools Location"
    Private Const gREGVALSYSINFOLOC As String = "MSINFO"
    Private Const gREGKEYSYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
    Private Const gREGVALSYSINFO As String = "PATH"

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString()
        lblCopyright.Text = "Copyright (C) 1997-" & p_Product_Year
        lblAbout0.Text = "License To:"

        ' With AutoSize off the licence text gets a fixed 250x40 box, so long text wraps instead
        ' of widening the label.
        lblAbout1.Height = 40
        lblAbout1.Width = 250
        lblAbout1.AutoSize = False
        lblAbout1.Text = pLicense
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prefers the full program path from the PATH value. Failing that, it appends MSINFO32.EXE to
    ''' the folder from the MSINFO value. Every failure ends in the message box at SysInfoErr.
    ''' </summary>
    Private Sub StartSysInfo()
        On Error GoTo SysInfoErr

        Dim rc As Integer
        Dim SysInfoPath As String = ""

        ' Try To Get System Info Program Path\Name From Registry...
        If GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFO, gREGVALSYSINFO, SysInfoPath) Then

            ' Try To Get System Info Program Path Only From Registry...
        ElseIf GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFOLOC, gREGVALSYSINFOLOC, SysInfoPath) Then

            ' Validate Existance Of Known 32 Bit File Version
            If My.Computer.FileSystem.FileExists(SysInfoPath & "\MSINFO32.EXE") Then     ' You Have 32 Bit
                SysInfoPath = SysInfoPath & "\MSINFO32.EXE"

                ' Error - File Can Not Be Found...
            Else
                Err.Raise(53)
            End If

            ' Error - Registry Entry Can Not Be Found...
        Else : Err.Raise(53)
        End If

        ' A launch failure from Shell also lands in SysInfoErr through On Error.
        Call Shell(SysInfoPath, AppWinStyle.NormalFocus)

        Exit Sub
SysInfoErr:
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Text & "  Error")
    End Sub

    ''' <summary>
    ''' Returns True and sets KeyVal for REG_SZ and REG_DWORD values. Other value types still return
    ''' True but leave KeyVal as it came in. On any failure KeyVal becomes "".
    ''' </summary>
    Private Function GetKeyValue(ByRef KeyRoot As Integer, ByRef KeyName As String, ByRef SubKeyRef As String, ByRef KeyVal As String) As Boolean

        Dim i As Integer                                ' Loop Counter
        Dim rc As Integer                               ' Return Code
        Dim hKey As Integer                             ' Handle To An Open Registry Key
        Dim KeyValType As Integer                       ' Data Type Of A Registry Key
        Dim tmpVal As String                            ' Tempory Storage For A Registry Key Value
        Dim KeyValSize As Integer                       ' Size Of Registry Key Variable

        '------------------------------------------------------------
        ' Open RegKey Under KeyRoot {HKEY_LOCAL_MACHINE...}
        '------------------------------------------------------------
        rc = RegOpenKeyEx(KeyRoot, KeyName, 0, KEY_QUERY_VALUE, hKey) ' Open Registry Key

        If rc <> ERROR_SUCCESS Then GoTo GetKeyError     ' Handle Error...

        ' KeyValSize is in bytes, and one ANSI char is one byte here.
        tmpVal = New String(CChar(vbNullChar), 1024)     ' Allocate Variable Space
        KeyValSize = 1024                                ' Mark Variable Size

        '------------------------------------------------------------
        ' Retrieve Registry Key Value...
        '------------------------------------------------------------
        rc = RegQueryValueEx(hKey, SubKeyRef, 0, _
             KeyValType, tmpVal, KeyValSize)             ' Get/Create Key Value

        If rc <> ERROR_SUCCESS Then GoTo GetKeyError     ' Handle Errors

        ' The buffer was prefilled with nulls, so a value shorter than 1024 bytes always leaves a
        ' null to cut at.
        tmpVal = Microsoft.VisualBasic.Left(tmpVal, IIf(KeyValType = REG_DWORD, KeyValSize, _
                InStr(tmpVal, vbNullChar) - 1))          ' Win95 Adds Null Terminated String...

        Select Case KeyValType                           ' Search Data Types...

            Case REG_SZ                                  ' String Registry Key Data Type
                KeyVal = tmpVal                          ' Copy String Value

            Case REG_DWORD                               ' Double Word Registry Key Data Type

                ' Reads the bytes last to first because a DWORD is stored low byte first.
                For i = Len(tmpVal) To 1 Step -1         ' Convert Each Bit
                    KeyVal = KeyVal _
                             + Microsoft.VisualBasic.Right("0" & Hex(Asc(Microsoft.VisualBasic.Mid(tmpVal, i, 1))), 2)    ' Build Value Char. By Char.
                Next
                KeyVal = CStr(CLng("&h" + KeyVal))       ' Convert Char. To Double Word

        End Select

        GetKeyValue = True                               ' Return Success
        rc = RegCloseKey(hKey)                           ' Close Registry Key
        Exit Function                                    ' Exit

GetKeyError:      ' Cleanup After An Error Has Occured...
        KeyVal = ""                                      ' Set Return Val To Empty String
        GetKeyValue = False                              ' Return Failure
        rc = RegCloseKey(hKey)                           ' Close Registry Key
    End Function
End Class
