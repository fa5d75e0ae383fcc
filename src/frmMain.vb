' Main MDI window of the application. On load it asks a licensing DLL, through ordinal imports,
' for the license state and for the ODBC data source name, user ID and password of the selected
' product. It then opens two ODBC connections with those values and two Jet OLE DB connections to
' the index and user databases. Each DLL wrapper fills a pre-sized space buffer and builds a label
' string, and frmMain_Load reads the value back from that label's last comma-separated field.
' After the databases open, the form builds a WPF ribbon in an ElementHost and wires its items to
' the public handlers here. It checks the index file's set number and, when the config enables it,
' writes session end times to USERPDF once a minute and on close. sub_Startup must run before the
' wrappers, because all of them except sub_Find_Products index sz_Products with lng_selection.
Option Strict Off
Option Explicit On

Imports System.Diagnostics
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.Ports
Friend Class frmMain
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index into sz_Products of the product that the license queries use. It stays 0 when
    ''' sub_Startup finds no entry equal to p_Product_Name &amp; p_Product_Year.
    ''' </summary>
    Private lng_selection As Integer
    Private sz_selection As String
    Private Declare Function OSWinHelp Lib "USER32" Alias "WinHelpA" (ByVal hWnd As Integer, ByVal HelpFile As String, ByVal wCommand As Short, ByRef dwData As Object) As Short

    '-- Declare those functions needed to check/get license info
    Private Declare Function Check_License Lib "OEMStartup.dll" Alias "#1" (ByVal Hwind As Integer, ByVal prod_name As Integer) As Integer
    ''' <summary>
    ''' Each Alias "#n" imports an export by its ordinal number rather than by name. String
    ''' arguments are passed ByVal as buffers that callers fill with spaces beforehand, and callers
    ''' treat the Integer return as the number of characters to keep from that buffer.
    ''' </summary>
    Private Declare Function Check_License_Ex Lib "OEMStartup.dll" Alias "#2" (ByVal Hwind As Integer, ByVal lpString As String) As Integer
    Private Declare Function Find_All_Installed_Products Lib "OEMStartup.dll" Alias "#3" (ByVal Hwind As Integer, ByVal lpString As String, ByRef BuffLen As Short) As Integer
    Private Declare Function Get_MDE_File Lib "OEMStartup.dll" Alias "#4" (ByVal Hwind As Integer, ByVal lpProductString As String, ByVal lpPasswordString As String, ByVal BuffLen As Short) As Integer
    Private Declare Function Get_MDW_File Lib "OEMStartup.dll" Alias "#5" (ByVal Hwind As Integer, ByVal lpString As String, ByVal lpUserIDString As String, ByVal BuffLen As Short) As Integer
    Private Declare Function Get_Password Lib "OEMStartup.dll" Alias "#6" (ByVal Hwind As Integer, ByVal lpProductString As String, ByVal lpPasswordString As String, ByVal BuffLen As Short) As Integer
    Private Declare Function Get_Product_Name Lib "OEMStartup.dll" Alias "#7" (ByVal Hwind As Integer, ByVal lpString As String, ByVal lpProductName As String, ByVal BuffLen As Short) As Integer
    Private Declare Function Get_UserID Lib "OEMStartup.dll" Alias "#8" (ByVal Hwind As Integer, ByVal lpString As String, ByVal lpUserIDString As String, ByVal BuffLen As Short) As Integer
    Private Declare Function Get_DSN_Name Lib "OEMStartup.dll" Alias "#9" (ByVal Hwind As Integer, ByVal lpString As String, ByVal lpDSNNameString As String) As Integer
    Private Declare Function Get_Sequence_Number Lib "OEMStartup.dll" Alias "#10" (ByVal Hwind As Integer, ByVal lpString As String) As Integer
    Private Declare Function Get_Version_Number Lib "OEMStartup.dll" Alias "#11" (ByVal Hwind As Integer, ByVal lpString As String, ByVal lpVersionNumberString As String) As Integer
    ''' <summary>
    ''' frmMain_FormClosed uses this to post WM_QUIT to the XSearch window, which ends that window's
    ''' message loop.
    ''' </summary>
    Private Declare Function PostMessage Lib "USER32" Alias "PostMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Const WM_QUIT = &H12
    ''' <summary>
    ''' Product codes split from the list that sub_Startup gets. It stays Nothing when the list is
    ''' empty, and the wrappers that index it then raise an error.
    ''' </summary>
    Private sz_Products() As String
    Private lng_Product As Integer
    Private b_at_least_1_prod_installed As Boolean
    ''' <summary>
    ''' Buffers shared by the wrappers. sub_Get_MDE_File, sub_Get_MDW_File and sub_Get_Password
    ''' declare locals with the same len_ names, which hide these fields, so of the length fields
    ''' only len_UserID_String and len_Product_Name_String are written.
    ''' </summary>
    Private my_Password_String As String
    Private len_Password_String As Short
    Private my_UserID_String As String
    Private len_UserID_String As Short
    Private my_MDE_String As String
    Private len_MDE_String As Short
    Private my_MDW_String As String
    Private len_MDW_String As Short
    Private my_Product_Name_String As String
    Private len_Product_Name_String As Short
    Private my_DSN_String As String
    Private len_DSN_String As Short
    Private my_VersionNumber_String As String

    ''' <summary>
    ''' Fills a 15-character buffer with the data source name of the selected product; no buffer
    ''' length goes to the DLL. The text is cut to the returned count x and becomes the last field
    ''' of the label, for example "1234, code, name", which frmMain_Load splits at the last comma.
    ''' </summary>
    Private Sub sub_Get_DSN_Name(ByRef x As Integer, ByRef my_label_string As String)
        Dim my_string As String
        my_DSN_String = Space(15)
        x = Get_DSN_Name(Me.Handle.ToInt32, sz_Products(lng_selection), my_DSN_String)
        ' If x is 0 the result is an empty string. If x is negative, Left raises an error, which
        ' reaches the On Error handler active in the caller.
        my_string = Microsoft.VisualBasic.Left(my_DSN_String, x)
        my_label_string = Me.Handle.ToInt32 & ", " & sz_Products(lng_selection) & ", " & my_string
    End Sub

    ''' <summary>
    ''' Same pattern as the DSN wrapper, but with a 252-character buffer whose length is passed to
    ''' the DLL. The label's third field is Len of the buffer read after the call, not x.
    ''' </summary>
    Private Sub sub_Get_MDE_File(ByRef x As Integer, ByRef my_label_string As String)
        Dim len_MDE_String As Short
        Dim my_string As String
        Dim my_winhelp_integer As Short
        my_winhelp_integer = 0
        my_MDE_String = Space(252)
        len_MDE_String = Len(my_MDE_String)
        x = Get_MDE_File(Me.Handle.ToInt32, sz_Products(lng_selection), my_MDE_String, len_MDE_String)
        my_string = Microsoft.VisualBasic.Left(my_MDE_String, x)
        len_MDE_String = Len(my_MDE_String)
        my_label_string = Me.Handle.ToInt32 & ", " & sz_Products(lng_selection) & ", " & len_MDE_String & ", " & my_string
    End Sub

    ''' <summary>
    ''' Same as sub_Get_MDE_File, using a 128-character buffer.
    ''' </summary>
    Private Sub sub_Get_MDW_File(ByRef x As Integer, ByRef my_label_string As String)
        Dim len_MDW_String As Short
        Dim my_string As String
        Dim my_winhelp_integer As Short
        my_winhelp_integer = 0
        my_MDW_String = Space(128)
        len_MDW_String = Len(my_MDW_String)
        x = Get_MDW_File(Me.Handle.ToInt32, sz_Products(lng_selection), my_MDW_String, len_MDW_String)
        my_string = Microsoft.VisualBasic.Left(my_MDW_String, x)
        len_MDW_String = Len(my_MDW_String)
        my_label_string = Me.Handle.ToInt32 & ", " & sz_Products(lng_selection) & ", " & len_MDW_String & ", " & my_string
    End Sub

    ''' <summary>
    ''' Uses a 16-character buffer. frmMain_Load keeps only the text after the last comma of the
    ''' label, so if the password itself contains a comma, only the part after that comma is kept.
    ''' </summary>
    Private Sub sub_Get_Password(ByRef x As Integer, ByRef my_label_string As String)
        Dim len_Password_String As Short
        Dim my_string As String
        Dim my_winhelp_integer As Short
        my_winhelp_integer = 0
        my_Password_String = Space(16)
        len_Password_String = Len(my_Password_String)
        x = Get_Password(Me.Handle.ToInt32, sz_Products(lng_selection), my_Password_String, len_Password_String)
        my_string = Microsoft.VisualBasic.Left(my_Password_String, x)
        len_Password_String = Len(my_Password_String)
        my_label_string = Me.Handle.ToInt32 & ", " & sz_Products(lng_selection) & ", " & len_Password_String & ", " & my_string
    End Sub

    ''' <summary>
    ''' Uses an 80-character buffer and the class field len_Product_Name_String. The local
    ''' len_ProductString is never used.
    ''' </summary>
    Private Sub sub_Get_Prod_Name(ByRef x As Integer, ByRef my_label_string2 As String)
        Dim len_ProductString As Short
        Dim my_winhelp_integer As Short
        Dim my_string3 As String
        my_winhelp_integer = 0
        my_Product_Name_String = Space(80)
        len_Product_Name_String = Len(my_Product_Name_String)
        x = Get_Product_Name(Me.Handle.ToInt32, sz_Products(lng_selection), my_Product_Name_String, len_Product_Name_String)
        my_string3 = Microsoft.VisualBasic.Left(my_Product_Name_String, x)
        my_winhelp_integer = 0
        my_label_string2 = Me.Handle.ToInt32 & ", " & sz_Products(lng_selection) & ", " & len_Product_Name_String & ", " & my_string3
    End Sub

    ''' <summary>
    ''' Only x carries a result, so the label holds just the handle and the product code, with no
    ''' value field.
    ''' </summary>
    Private Sub sub_Get_Sequence_Number(ByRef x As Integer, ByRef my_label_string2 As String)
        '---------------------------------------
        '-&-just get the number, no other info!
        '---------------------------------------
        x = Get_Sequence_Number(Me.Handle.ToInt32, sz_Products(lng_selection))
        my_label_string2 = Me.Handle.ToInt32 & ", " & sz_Products(lng_selection)
    End Sub

    ''' <summary>
    ''' Uses a 15-character buffer and, unlike the MDE and password wrappers, writes the class field
    ''' len_UserID_String.
    ''' </summary>
    Private Sub sub_Get_UserID(ByRef x As Integer, ByRef my_label_string2 As String)
        Dim len_ProductString As Short
        Dim my_winhelp_integer As Short
        Dim my_string3 As String
        my_winhelp_integer = 0
        my_UserID_String = Space(15)
        len_UserID_String = Len(my_UserID_String)
        x = Get_UserID(Me.Handle.ToInt32, sz_Products(lng_selection), my_UserID_String, len_UserID_String)
        my_string3 = Microsoft.VisualBasic.Left(my_UserID_String, x)

        my_winhelp_integer = 0
        my_label_string2 = Me.Handle.ToInt32 & ", " & sz_Products(lng_selection) & ", " & len_UserID_String & ", " & my_string3

    End Sub

    ''' <summary>
    ''' This label is wrapped as "Get_Version_Number( h, code, text )". Splitting it at the last
    ''' comma would give "text )", and frmMain_Load does not parse it.
    ''' </summary>
    Private Sub sub_Get_Version_Number(ByRef x As Integer, ByRef my_label_string As String)
        Dim my_string As String

        my_VersionNumber_String = Space(15)
        x = Get_Version_Number(Me.Handle.ToInt32, sz_Products(lng_selection), my_VersionNumber_String)
        my_string = Microsoft.VisualBasic.Left(my_VersionNumber_String, x)
		my_label_string = "Get_Version_Number( " & Me.Handle.ToInt32 & ", " & sz_Products(lng_selection) & ", " & my_string & " )"
    End Sub

    ''' <summary>
    ''' Only element 0 of my_string2 is used. The length goes ByRef, so the DLL can change it, and
    ''' the text is cut to that length after the call, not to x. The label has the form "handle,
    ''' length, text".
    ''' </summary>
    Private Sub sub_Find_Products(ByRef x As Integer, ByRef my_label_string3 As String)
        Dim my_winhelp_integer As Short
        Dim len_ProductString As Short
        Dim my_string As String
        Dim my_string2(10) As String
        Dim i As Short

        my_winhelp_integer = 0
        my_string2(0) = Space(55)
        len_ProductString = Len(my_string2(0))
        x = Find_All_Installed_Products(Me.Handle.ToInt32, my_string2(0), len_ProductString)
        my_string = Microsoft.VisualBasic.Left(my_string2(0), len_ProductString)

        my_label_string3 = Me.Handle.ToInt32 & ", " & len_ProductString & ", " & my_string
        my_winhelp_integer = 0
    End Sub

    ''' <summary>
    ''' Calls the extended export with the product code string. Callers treat x &lt; 1 as failure.
    ''' </summary>
    Private Sub sub_Check_License(ByRef x As Integer)
        x = Check_License_Ex(Me.Handle.ToInt32, sz_Products(lng_selection))

    End Sub
    ''' <summary>
    ''' Reads the installed products into a 128-character buffer, trims it, drops its last two
    ''' characters and splits the rest on "~" into sz_Products. For example, a buffer holding
    ''' "A~B~~" plus padding becomes "A~B" and then the codes A and B. When the DLL returns 0 or
    ''' less, nothing here changes.
    ''' </summary>
    Private Sub sub_Startup()
        Dim sz_String As String
        Dim i As Integer
        Dim x As Integer
        Dim len_Stuff As Short
        Dim my_Item_Name As String
        Dim LoopCtr, UBnd As Short
        Dim sFoundOnes As String
        sFoundOnes = Space(128)
        len_Stuff = Len(sFoundOnes)

        x = Find_All_Installed_Products(Me.Handle.ToInt32, sFoundOnes, len_Stuff)
        If x > 0 Then

            ' Chop the last two tildis, which will leave the last BLANK element
            ' used by the Split() command next.
            sFoundOnes = Trim(sFoundOnes)
            ' The trimmed text needs at least two characters; shorter text gives Left a negative
            ' length, which raises an error.
            sFoundOnes = Microsoft.VisualBasic.Left(sFoundOnes, Len(sFoundOnes) - 2)

            ' Split...
            sz_Products = Split(sFoundOnes, "~")
            my_Item_Name = Space(80) ' clear the string
            ' Get_Product_Name runs for each code, but my_Item_Name is not kept. i holds only the
            ' last return value before the next loop reuses it.
            For LoopCtr = LBound(sz_Products) To UBound(sz_Products)
                my_Item_Name = Space(80) ' clear the string
                i = Get_Product_Name(Me.Handle.ToInt32, sz_Products(LoopCtr), my_Item_Name, Len(my_Item_Name))
            Next LoopCtr

            ' Next, set lng_selection to this product, if installed.
            For i = 0 To (LoopCtr - 1)
                ' After the first loop, LoopCtr equals UBound + 1, so this loop covers indexes 0
                ' to UBound. With three codes, LoopCtr is 3 and i runs from 0 to 2. The first
                ' match wins.
                If sz_Products(i) = p_Product_Name & p_Product_Year Then
                    lng_selection = i
                    Exit For
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Builds the main ribbon in its ElementHost; frmMain_Load calls it after the databases open.
    ''' </summary>
    Private Sub sub_MakeRibbon()
        Dim iColor As System.Windows.Media.Brush

        ' Any earlier host is disposed before a new one is created and given pClsMain1 as its
        ' child.
        If pElementHostMain1 IsNot Nothing Then
            Call pElementHostMain1.Dispose()
        End If
        pElementHostMain1 = New Windows.Forms.Integration.ElementHost
        ' The host sits 4 pixels left of the client edge and 20 down. It is as wide as the form
        ' and as tall as pClsMain1 reports.
        pElementHostMain1.SetBounds(-4, 20, MyBase.Width, CInt(pClsMain1.Height))   '--- ElementHost top
        pElementHostMain1.Child = pClsMain1

        ' There are six recent-file slots. Slots above p_RecentFilCnt are blanked, and the others
        ' show their entry from the 13th character on. With p_RecentFilCnt = 2, slots 0 to 2 are
        ' filled and slots 3 to 5 are cleared.
        For i = 0 To 5
            If i > p_RecentFilCnt Then
                pClsMain1.mnuRecentFil.Items(i).Header = ""
            Else
                pClsMain1.mnuRecentFil.Items(i).Header = Mid(p_RecentFile(i), 13)
            End If
        Next i
        ' The XSearch item follows pXSearchFlg. The toolbar and status strip are forced visible,
        ' and their ribbon checkmarks are set to match.
        pClsMain1.mnuOptXSearch.IsEnabled = pXSearchFlg
        TStrip1.Visible = True
        stStrip.Visible = True
        pClsMain1.mnuOptToolbar.IsChecked = TStrip1.Visible
        pClsMain1.mnuOptStatusbar.IsChecked = stStrip.Visible

        ' The ribbon items are WPF controls inside pClsMain1, so their Click events are wired here
        ' rather than with Handles. pClsMain1 is not recreated, so each call to this method adds
        ' one more handler to the same items.
        AddHandler pClsMain1.mnuEditGOM.Click, AddressOf mnuEditGOM_Click
        AddHandler pClsMain1.mnuSearchDlg.Click, AddressOf mnuSearchDlg_Click
        AddHandler pClsMain1.mnuD2Conv.Click, AddressOf mnuD2Conv_Click
        AddHandler pClsMain1.mnuOptToolbar.Click, AddressOf mnuOptToolbar_Click
        AddHandler pClsMain1.mnuOptStatusbar.Click, AddressOf mnuOptStatusBar_Click
        AddHandler pClsMain1.mnuOptFormat.Click, AddressOf mnuOptFormat_Click
        AddHandler pClsMain1.mnuOptXSearch.Click, AddressOf mnuOptXSearch_Click
        AddHandler pClsMain1.mnuHelpStatistics.Click, AddressOf mnuHelpStatistics_Click
        AddHandler pClsMain1.mnuHelpManual.Click, AddressOf mnuHelpManual_Click
        AddHandler pClsMain1.mnuHelpAbout.Click, AddressOf mnuHelpAbout_Click
        AddHandler pClsMain1.mnuExit.Click, AddressOf mnuFileExit_Click

        Me.Controls.Add(pElementHostMain1)

        '---BackGrounds
        iColor = pClsMain1.RibbonMain1.Background
        ' Every hover, focus, pressed and checked state of the ribbon and the listed buttons gets
        ' the ribbon's own background brush, so these states show no colour change. The context
        ' menus of the ribbon and btn1 are collapsed.
        pClsMain1.RibbonMain1.MouseOverBackground = iColor
        pClsMain1.RibbonMain1.MouseOverBorderBrush = iColor
        pClsMain1.RibbonMain1.FocusedBackground = iColor
        pClsMain1.RibbonMain1.FocusedBorderBrush = iColor
        pClsMain1.RibbonMain1.PressedBackground = iColor
        pClsMain1.RibbonMain1.PressedBorderBrush = iColor
        pClsMain1.RibbonMain1.CheckedBackground = iColor
        pClsMain1.RibbonMain1.CheckedBorderBrush = iColor
        pClsMain1.RibbonMain1.ContextMenu.Visibility = System.Windows.Visibility.Collapsed
        pClsMain1.btn1.Background = iColor
        pClsMain1.btn1.BorderBrush = iColor
        pClsMain1.btn1.MouseOverBackground = iColor
        pClsMain1.btn1.MouseOverBorderBrush = iColor
        pClsMain1.btn1.FocusedBackground = iColor
        pClsMain1.btn1.FocusedBorderBrush = iColor
        pClsMain1.btn1.PressedBackground = iColor
        pClsMain1.btn1.PressedBorderBrush = iColor
        pClsMain1.btn1.ContextMenu.Visibility = System.Windows.Visibility.Collapsed
        pClsMain1.btn1.ToolTip = "Recent Cards"
        pClsMain1.mnuEditGOM.Background = iColor
        pClsMain1.mnuEditGOM.BorderBrush = iColor
        pClsMain1.mnuEditGOM.MouseOverBackground = iColor
        pClsMain1.mnuEditGOM.MouseOverBorderBrush = iColor
        pClsMain1.mnuEditGOM.FocusedBackground = iColor
        pClsMain1.mnuEditGOM.FocusedBorderBrush = iColor
        pClsMain1.mnuEditGOM.PressedBackground = iColor
        pClsMain1.mnuEditGOM.PressedBorderBrush = iColor
        pClsMain1.mnuSearchDlg.Background = iColor
        pClsMain1.mnuSearchDlg.BorderBrush = iColor
        pClsMain1.mnuSearchDlg.MouseOverBackground = iColor
        pClsMain1.mnuSearchDlg.MouseOverBorderBrush = iColor
        pClsMain1.mnuSearchDlg.FocusedBackground = iColor
        pClsMain1.mnuSearchDlg.FocusedBorderBrush = iColor
        pClsMain1.mnuSearchDlg.PressedBackground = iColor
        pClsMain1.mnuSearchDlg.PressedBorderBrush = iColor
        pClsMain1.mnuD2Conv.Background = iColor
        pClsMain1.mnuD2Conv.BorderBrush = iColor
        pClsMain1.mnuD2Conv.MouseOverBackground = iColor
        pClsMain1.mnuD2Conv.MouseOverBorderBrush = iColor
        pClsMain1.mnuD2Conv.FocusedBackground = iColor
        pClsMain1.mnuD2Conv.FocusedBorderBrush = iColor
        pClsMain1.mnuD2Conv.PressedBackground = iColor
        pClsMain1.mnuD2Conv.PressedBorderBrush = iColor
        pClsMain1.btn5.Background = iColor
        pClsMain1.btn5.BorderBrush = iColor
        pClsMain1.btn5.MouseOverBackground = iColor
        pClsMain1.btn5.MouseOverBorderBrush = iColor
        pClsMain1.btn5.FocusedBackground = iColor
        pClsMain1.btn5.FocusedBorderBrush = iColor
        pClsMain1.btn5.PressedBackground = iColor
        pClsMain1.btn5.PressedBorderBrush = iColor
        pClsMain1.btn6.Background = iColor
        pClsMain1.btn6.BorderBrush = iColor
        pClsMain1.btn6.MouseOverBackground = iColor
        pClsMain1.btn6.MouseOverBorderBrush = iColor
        pClsMain1.btn6.FocusedBackground = iColor
        pClsMain1.btn6.FocusedBorderBrush = iColor
        pClsMain1.btn6.PressedBackground = iColor
        pClsMain1.btn6.PressedBorderBrush = iColor
        pClsMain1.mnuExit.Background = iColor
        pClsMain1.mnuExit.BorderBrush = iColor
        pClsMain1.mnuExit.MouseOverBackground = iColor
        pClsMain1.mnuExit.MouseOverBorderBrush = iColor
        pClsMain1.mnuExit.FocusedBackground = iColor
        pClsMain1.mnuExit.FocusedBorderBrush = iColor
        pClsMain1.mnuExit.PressedBackground = iColor
        pClsMain1.mnuExit.PressedBorderBrush = iColor
    End Sub

    ''' <summary>
    ''' Start-up sequence, in which each step depends on the one before: Main, sub_Startup to pick
    ''' the product, the license check, then password, user ID and DSN, the two ODBC connections,
    ''' the Jet index and user databases, the ribbon, the set-number check and the optional login.
    ''' Three On Error labels handle one phase each, and every fatal path stops the program with
    ''' End.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The commands are created before the connections open, so myCmd keeps the aCn that exists
        ' at this point. The OLE DB commands get their Connection set again once pCn and uCn have
        ' been rebuilt.
        Dim myCmd As OdbcCommand = New OdbcCommand
        myCmd.Connection = aCn
        Dim myOleDbCmd As OleDbCommand = New OleDbCommand
        myOleDbCmd.Connection = pCn
        Dim myCmdU As OleDbCommand = New OleDbCommand
        myCmdU.Connection = uCn
        Dim sSql As String = ""
        Dim sTmp As String = ""
        Dim tSpan As TimeSpan = New TimeSpan(0)
        Dim bData As String = ""
        Dim iUsed As String
        Dim sTxt As String = ""
        Dim sPas As String

        Dim i As Integer
        Dim x As Integer
        Dim lRtn As Integer
        Dim lRtnP As Integer
        Dim lRtnU As Integer
        Dim sSrc As String
        Dim cRecord As OleDbDataReader
        Dim DSNName As String
        Dim DB_Driver As String
        Dim DB_Path As String
        Dim pMax As Integer
        Dim uNam As String
        Dim pNam As String
        Dim fldU As OleDb.OleDbDataReader

        Call Main()
        lRtnU = 0 : lRtnP = 0
        '==================================================================
        '---OPEN DATABASE
        '--------------------------------------------------------
        ChDir(My.Application.Info.DirectoryPath)
        ' Errors from here until Main_Load_Continue, including those raised inside the DLL
        ' wrappers, go to Main_Load_Error.
        On Error GoTo Main_Load_Error
        sub_Startup()

        sub_Check_License(x)
        ' A failed check shows a message, waits while calling DoEvents so the window keeps
        ' processing messages, then checks once more. A second failure jumps to Main_Load_Error,
        ' with bData as the message.
        If x < 1 Then
            MsgBox("Please wait as it is without doing anything for two minutes.", MsgBoxStyle.Exclamation, "Main_Load_Error")
            ' TimeSpan ticks are 100 ns, so 1,100,000,000 ticks make a 110-second wait.
            tSpan = New TimeSpan(1100000000)
            Dim StartTime As Date = Now
            Do While Now < StartTime + tSpan
                System.Windows.Forms.Application.DoEvents()
            Loop
            sub_Check_License(x)
            If x < 1 Then
                bData = "Check_License Error"
                GoTo Main_Load_Error
            End If
        End If
        sub_Get_Password(x, bData)
        If x < 1 Then
            MsgBox("Please wait as it is without doing anything for two minutes.", MsgBoxStyle.Exclamation, "Main_Load_Error")
            ' With a zero span the wait loop exits at once, so the retry follows the message
            ' immediately. The user ID and DSN steps below retry the same way.
            tSpan = New TimeSpan(0)
            Dim StartTime As Date = Now
            Do While Now < StartTime + tSpan
                System.Windows.Forms.Application.DoEvents()
            Loop
            sub_Get_Password(x, bData)
            If x < 1 Then
                bData = "Password Error"
                GoTo Main_Load_Error
            End If
        End If

        ' sPas is a String, so the position after the last comma is stored as text and converted
        ' back with CInt. For "1234, P, 16, abc" the last comma is at 12; Mid from 13 gives " abc"
        ' and Trim leaves "abc". Mid takes at most 100 characters.
        sPas = InStrRev(bData, ",") + 1
        sTxt = Trim(Mid(bData, CInt(sPas), 100))
        sub_Get_UserID(x, bData)
        If x < 1 Then
            MsgBox("Please wait as it is without doing anything for two minutes.", MsgBoxStyle.Exclamation, "Main_Load_Error")
            tSpan = New TimeSpan(0)
            Dim StartTime As Date = Now
            Do While Now < StartTime + tSpan
                System.Windows.Forms.Application.DoEvents()
            Loop
            sub_Get_UserID(x, bData)
            If x < 1 Then
                bData = "Password Error"
                GoTo Main_Load_Error
            End If
        End If

        ' The same last-field extraction, applied to the user ID label, gives uNam.
        sPas = InStrRev(bData, ",") + 1
        uNam = Trim(Mid(bData, CInt(sPas), 100))
        sub_Get_DSN_Name(x, bData)
        If x < 1 Then
            MsgBox("Please wait as it is without doing anything for two minutes.", MsgBoxStyle.Exclamation, "Main_Load_Error")
            tSpan = New TimeSpan(0)
            Dim StartTime As Date = Now
            Do While Now < StartTime + tSpan
                System.Windows.Forms.Application.DoEvents()
            Loop
            sub_Get_DSN_Name(x, bData)
            If x < 1 Then
                bData = "Password Error"
                GoTo Main_Load_Error
            End If
        End If

        ' The same extraction, applied to the DSN label, gives the data source name.
        sPas = InStrRev(bData, ",") + 1
        sTmp = Trim(Mid(bData, CInt(sPas), 100))
        ' The remaining queries only report failures, and the sequence number step does not even
        ' do that. None of them stops the load, and each one overwrites bData.
        sub_Find_Products(x, bData)
        If x < 1 Then
            bData = "Find_Products Error"
            MsgBox(bData, MsgBoxStyle.OkOnly, vbNullString)
        End If
        sub_Get_Prod_Name(x, bData)
        If x < 1 Then
            bData = "Product_Name Error"
            MsgBox(bData, MsgBoxStyle.OkOnly, vbNullString)
        End If
        sub_Get_Sequence_Number(x, bData)
        If x < 1 Then
            bData = "Sequence_Number Error"
        End If
        sub_Get_Version_Number(x, bData)
        If x < 1 Then
            bData = "Version_Number Error"
            MsgBox(bData, MsgBoxStyle.OkOnly, vbNullString)
        End If

        ' The three values read above form the connection string, for example
        ' DSN=name;UID=user;PWD=pass. aCn and dCon are separate connections built from the same
        ' string.
        pDSN = sTmp
        pUid = uNam
        pPwd = sTxt
        aCn = New OdbcConnection
        aCn.ConnectionString = "DSN=" & pDSN & ";" & _
                 "UID=" & pUid & ";" & _
                 "PWD=" & pPwd
        aCn.Open()

        dCon = New OdbcConnection
        dCon.ConnectionString = "DSN=" & pDSN & ";" & _
                 "UID=" & pUid & ";" & _
                 "PWD=" & pPwd
        dCon.Open()

' Main_LoadP_Error resumes here to rebuild and reopen pCn. On Error GoTo 0 clears the earlier
' handler before the next one is set.
Main_Load_Continue:
        On Error GoTo 0
        On Error GoTo Main_LoadP_Error
        pCn = New OleDbConnection
        ' Jet OLE DB provider on the index database in the application's start-up folder.
        pCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                               "Data Source=" & Application.StartupPath & "\" & "WinPDF2.mdb"
        pCn.Open()

' Main_LoadU_Error resumes here to rebuild uCn. pFilDirN is joined to the file name without a
' separator, so a folder path must already end with one.
Main_LoadP_Continue:
        On Error GoTo 0
        On Error GoTo Main_LoadU_Error
        uCn = New OleDbConnection
        uCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                               "Data Source=" & pFilDirN & "UserPDF2.mdb"
        uCn.Open()

        Call GetRecentFiles()

        Call GetFormatItems()

        tls1.Enabled = False
        tls2.Enabled = False
        tls3.Enabled = False
        tls4.Enabled = True
        tls5.Enabled = True

        Call sub_MakeRibbon()

        PdfDatNo = -1
        ReDim PdfDat(0)

        '---Mouse Down Trap

        Dim mc As MdiClient = GetMdiClient(Me)
        ' Clicks on the empty MDI background reach mc_Mousedown. GetMdiClient returns Nothing when
        ' the form hosts no MdiClient, and AddHandler would then raise an error.
        AddHandler mc.MouseDown, AddressOf mc_Mousedown

        '---GoTo Next Available PDF
        myOleDbCmd.Connection = pCn
        ' The connection is set again just above because the one assigned at the top of this
        ' method referred to the pCn that existed before it was replaced.
        myOleDbCmd.CommandText = "SELECT COUNT(*) FROM PDFS01"
        pMax = CInt(myOleDbCmd.ExecuteScalar)
        myOleDbCmd.CommandText = "SELECT * FROM PDFS01 ORDER BY RN DESC"
        cRecord = myOleDbCmd.ExecuteReader
        If cRecord.HasRows Then
            ' pMax, the row count, is copied to pMaxRecord only when the table has rows.
            pMaxRecord = CInt(pMax)
            Do While cRecord.Read
                ' The value passed is the trimmed String, so the numeric pattern has no effect and
                ' the text is only right-aligned in a nine-character field. Rows are read from the
                ' highest RN down; the first one whose leading two characters give Val 0 supplies
                ' the set number from characters 4 and 5. For example, PN "1234567" becomes "
                ' 1234567", Val("  ") is 0, and Mid gives "23", so pSetNo is 23.
                If Val(Microsoft.VisualBasic.Left(String.Format("{0,9:000000000}", Trim(cRecord("PN"))), 2)) = 0 Then
                    pSetNo = CShort(Val(Mid(String.Format("{0,9:000000000}", Trim(cRecord("PN"))), 4, 2)))
                    Exit Do
                End If
            Loop
        End If
        cRecord.Close()
        ' The set number must equal characters 3 and 4 of p_Product_SetN. With Option Strict Off
        ' that text is converted to a number for the comparison, so "07" equals 7. If no row
        ' matched above, pSetNo keeps its earlier value. A mismatch ends the program.
        If pSetNo <> Mid(p_Product_SetN, 3, 2) Then
            MsgBox("Index File (WinPDF2.mdb) = Set" & Trim(Str(pSetNo)) & " !", MsgBoxStyle.Exclamation, "WinPDF2.mdb  Error")
            End
        End If
        '=================================================================
        wUsNo = -1
        ReDim wUs(0)
        wTpNo = -1
        ReDim wTp(0)
        gQno = 0
        ' lblDateTime takes 200 pixels and lblText the rest of the width, less 245 in all; a
        ' 1000-pixel form gives lblText 755.
        lblText.Width = MyBase.Width - 45 - 200
        lblDateTime.Width = 200
        lblDateTime.Text = Now.ToShortDateString & " " & Now.ToShortTimeString
        myCmdU.Connection = uCn
        sSql = "SELECT * FROM USERPDF"
        myCmdU.CommandText = sSql
        fldU = myCmdU.ExecuteReader
        ' A column named START marks the old USERPDF layout. Only then is the table rebuilt, with
        ' the reader closed first; otherwise it is closed after the check.
        For i = 0 To fldU.FieldCount - 1
            If UCase(fldU.GetName(i)) = "START" Then
                fldU.Close()
                myCmdU.Dispose()
                Call sub_RenameFields()
                Exit For
            End If
        Next i
        ' Closing a reader that is already closed has no effect, so this line serves both the
        ' migration path and the normal path.
        fldU.Close()
        ' MainTimer0 ticks every 60,000 ms, so the session end time and the clock refresh once a
        ' minute.
        MainTimer0.Interval = 60000
        MainTimer0.Enabled = True

        ' The login runs only when the first configuration line starts with "#USERPDF = YES",
        ' compared in upper case. pDate and pTime are blanked first, and the timer and close
        ' handlers skip their update while either one is blank.
        If UCase(Microsoft.VisualBasic.Left(txtConfig(0), 14)) = "#USERPDF = YES" Then
            pDate = Space(10)
            pTime = Space(8)
            frmLogIn.ShowDialog()
        End If

        frmMenu.Show()

        Exit Sub
' Reached either by an error or by GoTo. After a GoTo, Err.Number is 0, so the text in bData is
' shown instead. End stops the program in both cases.
Main_Load_Error:
        '--------------------------------------------
        If Err.Number Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Main_Load_Error")
        Else
            MsgBox(bData)
        End If
        End
' On error code -2147467259, and only the first time (lRtnP), it registers an ODBC data source for
' the index file through SQLConfigDataSource. The attributes form one string, with vbNullChar
' after each pair, and DBQ adds a separator only when the folder lacks one. A return of -1 resumes
' after the failed statement; any other return resumes at Main_Load_Continue to rebuild pCn. Any
' later or different error shows a message and ends the program.
Main_LoadP_Error:
        If Err.Number = -2147467259 Then
            If lRtnP = 0 Then
                lRtnP = 1
                DSNName = "Microsoft Access Driver (*.mdb)"
                DB_Driver = "DSN=WinPDF2" & vbNullChar
                DB_Driver = DB_Driver & "Uid=" & vbNullChar
                DB_Driver = DB_Driver & "pwd=" & vbNullChar
                DB_Driver = DB_Driver & "DBQ=" & IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath, My.Application.Info.DirectoryPath & "\") & "WinPDF2.mdb" & vbNullChar
                lRtn = SQLConfigDataSource(0, ODBC_ADD_DSN, DSNName, DB_Driver)
                If lRtn = -1 Then
                    Resume Next
                Else
                    Resume Main_Load_Continue
                End If
            End If
        End If
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Main_LoadW_Error")
        End
' The same one-time recovery for the user database, guarded by lRtnU. Any return other than -1
' resumes at Main_LoadP_Continue to rebuild and reopen uCn.
Main_LoadU_Error:

        If Err.Number = -2147467259 Then
            If lRtnU = 0 Then
                lRtnU = 1
                DSNName = "Microsoft Access Driver (*.mdb)"
                DB_Driver = "DSN=UserPDF2" & vbNullChar
                DB_Driver = DB_Driver & "Uid=" & vbNullChar
                DB_Driver = DB_Driver & "pwd=" & vbNullChar
                DB_Driver = DB_Driver & "DBQ=" & pFilDirN & "UserPDF2.mdb" & vbNullChar
                lRtn = SQLConfigDataSource(0, ODBC_ADD_DSN, DSNName, DB_Driver)
                If lRtn = -1 Then
                    Resume Next
                Else
                    Resume Main_LoadP_Continue
                End If
            End If
        End If
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Main_LoadU_Error")
        End
    End Sub

    ''' <summary>
    ''' Returns the first MdiClient among the form's direct controls, or Nothing when there is none.
    ''' Controls nested inside other controls are not searched.
    ''' </summary>
    Public Shared Function GetMdiClient(ByVal f As Form) As MdiClient
        For Each ctl As Control In f.Controls
            If TypeOf ctl Is MdiClient Then Return CType(ctl, MdiClient)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' PdfDtFlg is raised only for the duration of the sub_SetFormPosition call, which receives an
    ''' empty pPIDNum.
    ''' </summary>
    Private Sub mc_Mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PdfDtFlg = True : pPIDNum = ""
        sub_SetFormPosition(pPIDNum, Me)
        PdfDtFlg = False
    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim myOleDbCmd As OleDbCommand = New OleDbCommand
        If Not Me.WindowState = FormWindowState.Minimized Then
            ' Position and size are stored multiplied by pTWPerPXX or pTWPerPXY. A minimized
            ' window is skipped, so its minimized bounds are not stored.
            SaveSetting(My.Application.Info.AssemblyName, "Settings", "MainLeft", CStr(pTWPerPXX * Me.Left))
            SaveSetting(My.Application.Info.AssemblyName, "Settings", "MainTop", CStr(pTWPerPXY * Me.Top))
            SaveSetting(My.Application.Info.AssemblyName, "Settings", "MainWidth", CStr(pTWPerPXX * Me.Width))
            SaveSetting(My.Application.Info.AssemblyName, "Settings", "MainHeight", CStr(pTWPerPXY * Me.Height))
        End If

        ' Looks for a top-level window titled exactly XSearch; a result above 0 means one was
        ' found.
        Dim xX As Integer = FindWindow(Nothing, "XSearch")
        If xX > 0 Then
            PostMessage(xX, WM_QUIT, 0, 0)
        End If

        MainTimer0.Enabled = False
        Dim sSql As String
        ' The timer is stopped first so that no tick runs the same update during close. OLE DB
        ' binds ? placeholders by position, so the AddWithValue calls must keep the order Uend,
        ' Udate, Ustart; the names play no part in matching.
        If UCase(Microsoft.VisualBasic.Left(txtConfig(0), 14)) = "#USERPDF = YES" Then
            If Not (Trim(pDate) = "") And Not (Trim(pTime) = "") Then
                sSql = "UPDATE UserPdf SET Uend = ? WHERE Udate = ? AND Ustart = ?"
                myOleDbCmd.Connection = uCn
                myOleDbCmd.CommandText = sSql
                myOleDbCmd.Parameters.AddWithValue("Uend", TimeOfDay.ToString("HH:mm:ss"))
                myOleDbCmd.Parameters.AddWithValue("Udate", pDate)
                myOleDbCmd.Parameters.AddWithValue("Ustart", pTime)
                myOleDbCmd.ExecuteNonQuery()
            End If
        End If

        ' FileClose with no arguments closes every file opened with FileOpen, and End then stops
        ' the program.
        FileClose()
        End
    End Sub

    ''' <summary>
    ''' Writes the current time, for example "14:05:30", to Uend of the session row. If the close
    ''' handler never runs, the row keeps the time of the last tick. The tick also refreshes the
    ''' clock label.
    ''' </summary>
    Private Sub MainTimer0_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MainTimer0.Tick
        Dim myOleDbCmd As OleDbCommand = New OleDbCommand
        Dim sSql As String
        If UCase(Microsoft.VisualBasic.Left(txtConfig(0), 14)) = "#USERPDF = YES" Then
            If Not (Trim(pDate) = "") And Not (Trim(pTime) = "") Then
                sSql = "UPDATE UserPdf SET Uend = ? WHERE Udate = ? AND Ustart = ?"
                myOleDbCmd.Connection = uCn
                myOleDbCmd.CommandText = sSql
                myOleDbCmd.Parameters.AddWithValue("Uend", TimeOfDay.ToString("HH:mm:ss"))
                myOleDbCmd.Parameters.AddWithValue("Udate", pDate)
                myOleDbCmd.Parameters.AddWithValue("Ustart", pTime)
                myOleDbCmd.ExecuteNonQuery()
            End If
        End If
        lblDateTime.Text = Now.ToShortDateString & " " & Now.ToShortTimeString
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Trims the text and passes it through PdfNoMake. Only when PdfSeek returns 0 does it close
    ''' frmPdfNo, show the document ribbon, position the form and reload the recent list.
    ''' </summary>
    Public Sub mnuRecentFil_Click(ByVal wHeader As String)

        Dim pNo As String
        pNo = Trim(wHeader)
        Call PdfNoMake(pNo)
        If PdfSeek(pNo, 1, 1) = 0 Then
            frmPdfNo.Close()
            pClsDocu1.RibbonDocu1.Visibility = System.Windows.Visibility.Visible
            sub_SetFormPosition(pPIDNum, Me)
            Call GetRecentFiles()
        End If
    End Sub

    Public Sub mnuHelpStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmStat.Show()
    End Sub

    Public Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmManual.Show()
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's text, which ToolStripItem.ToString returns, so changing a
    ''' button's text stops it from matching here.
    ''' </summary>
    Private Sub TStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TStrip1.ItemClicked
        Dim tStr1 As String = e.ClickedItem.ToString
        Dim sFils As String
        Dim wkNo As Byte
        Dim wRes As String
        Select Case tStr1
            Case "Save"
                ' The active child's title from its 13th character on is the PDF number; "PDF
                ' Number: 123456789" gives "123456789". Nothing is saved when the returned file
                ' name is empty.
                sFils = GetFilNamBM("", 0)
                If Not sFils = "" Then
                    CardSave(Mid(ActiveMdiChild.Text, 13), pLblDsp, sFils)
                End If
            Case "Print"
                Call sub_CardPrint()
            Case "Copy"
                EditCopyProc(Mid(ActiveMdiChild.Text, 13), pLblDsp)
            Case "Search"
                mnuSearchDlg_Click(pClsMain1.mnuSearchDlg, New System.EventArgs)
            Case "List"
                ' frmMenu is closed and frmResult shown only when AnyFormsLeft("Results:", 8)
                ' returns True.
                wRes = "Results:"
                If AnyFormsLeft(wRes, 8) = True Then
                    frmMenu.Close()
                    frmResult.Show()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Prints the first open form whose title starts with "PDF Number:", after the user confirms
    ''' the print dialog. The job is a one-entry gSPrint at index 1, holding the number from the
    ''' title and the text of a Label named lblDsp searched at any depth, or "" when there is none.
    ''' Without a matching form it shows a message.
    ''' </summary>
    Private Sub sub_CardPrint()
        Dim frm As Form
        Dim w, x As Short
        Dim fldI As System.Data.OleDb.OleDbDataReader
        Dim i As Integer
        Dim ctrls2() As Control
        For x = 0 To Application.OpenForms.Count - 1
            If Microsoft.VisualBasic.Left(Application.OpenForms.Item(x).Text, 11) = "PDF Number:" Then
                On Error GoTo sub_CardPrint_Error
                pdg1.Document = pdc1
                Dim dr As DialogResult = pdg1.ShowDialog
                If dr = Windows.Forms.DialogResult.OK Then
                    ReDim gSPrint(1)
                    gSPrint(1).gSPPdf = Trim(Mid(Application.OpenForms.Item(x).Text, 13))
                    ctrls2 = Application.OpenForms.Item(x).Controls.Find("lblDsp", True)
                    If ctrls2.Length > 0 Then
                        gSPrint(1).gSPLbl = CType(ctrls2(0), Label).Text
                    Else
                        gSPrint(1).gSPLbl = ""
                    End If
                    gSPIdx = 1
                    ' For example, 600 dpi gives 1000 / 3600, about 0.278. Below 167 dpi the
                    ' quotient would exceed 1, so any lower resolution, including zero or negative
                    ' values, gives 1.
                    pWDPerDT = CSng(1000 / (6 * pdc1.DefaultPageSettings.PrinterResolution.X))
                    If pdc1.DefaultPageSettings.PrinterResolution.X < 167 Then
                        pWDPerDT = 1
                    End If
                    pPageCNT = 1
                    pCurrentRow = 0
                    Call pdc1.Print()
                End If
                Exit Sub
            End If
        Next x

        MsgBox("No cards retrieved.", MsgBoxStyle.Exclamation, "Card  Error")
        Exit Sub
sub_CardPrint_Error:
        ' Any error resets gSPrint to a single empty element. Error 32755 is passed over silently.
        gSPCnt = 0
        ReDim gSPrint(gSPCnt)
        If Not Err.Number = 32755 Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Card / Print")
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Rebuilds USERPDF into the four columns Udate, Uname, Ustart and Uend. It copies the old
    ''' Date, Start and End columns into the new ones, moves the four columns through the temporary
    ''' table USERPDFTRN, and recreates USERPDF without the old columns. No transaction wraps these
    ''' statements, so a failure partway leaves the steps already run in place.
    ''' </summary>
    Private Sub sub_RenameFields()
        Dim myOleDbCmd As OleDbCommand = New OleDbCommand
        myOleDbCmd.Connection = uCn
        myOleDbCmd.CommandText = "ALTER TABLE USERPDF ADD COLUMN  Udate VarChar(15), Ustart VarChar(15), Uend VarChar(15)"
        myOleDbCmd.ExecuteNonQuery()
        myOleDbCmd.CommandText = "UPDATE USERPDF SET UDate = Date, Uname = UName, Ustart = Start, Uend = End"
        myOleDbCmd.ExecuteNonQuery()
        ' Dropping and recreating USERPDF is what removes the old columns; the data survives the
        ' drop only through USERPDFTRN.
        myOleDbCmd.CommandText = "CREATE TABLE USERPDFTRN( Udate VarChar(15), Uname VarChar(50), Ustart VarChar(15), Uend VarChar(15))"
        myOleDbCmd.ExecuteNonQuery()
        myOleDbCmd.CommandText = "INSERT INTO USERPDFTRN SELECT Udate,Uname,Ustart,Uend FROM USERPDF"
        myOleDbCmd.ExecuteNonQuery()
        myOleDbCmd.CommandText = "DROP TABLE USERPDF"
        myOleDbCmd.ExecuteNonQuery()
        myOleDbCmd.CommandText = "CREATE TABLE USERPDF( Udate VarChar(15), Uname VarChar(50), Ustart VarChar(15), Uend VarChar(15))"
        myOleDbCmd.ExecuteNonQuery()
        myOleDbCmd.CommandText = "INSERT INTO USERPDF SELECT * FROM USERPDFTRN"
        myOleDbCmd.ExecuteNonQuery()
        myOleDbCmd.CommandText = "DROP TABLE USERPDFTRN"
        myOleDbCmd.ExecuteNonQuery()
    End Sub

    Public Sub mnuEditGOM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmUser.Show()
    End Sub

    ''' <summary>
    ''' p_CmdMenu(1) is enabled only while AnyFormsLeft reports a "Results:" form. Then PdfSeek runs
    ''' and frmMenu is restored if minimized and shown.
    ''' </summary>
    Public Sub mnuSearchDlg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim chk As String = "Results:"
        Dim chkn As Short = 8
        If AnyFormsLeft(chk, chkn) = True Then
            If p_CmdMenu(1).Enabled = False Then
                p_CmdMenu(1).Enabled = True
            End If
        Else
            If p_CmdMenu(1).Enabled = True Then
                p_CmdMenu(1).Enabled = False
            End If
        End If
        chk = "000000000"
        Call PdfSeek(chk, 1, 0)
        If frmMenu.WindowState = FormWindowState.Minimized Then
            frmMenu.WindowState = FormWindowState.Normal
        End If
        frmMenu.Show()

    End Sub

    Public Sub mnuD2Conv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmConv.Show()
    End Sub

    ''' <summary>
    ''' Toggles the toolbar and keeps the ribbon checkmark equal to its visibility;
    ''' mnuOptStatusBar_Click does the same for the status strip.
    ''' </summary>
    Public Sub mnuOptToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        TStrip1.Visible = Not (TStrip1.Visible)
        pClsMain1.mnuOptToolbar.IsChecked = TStrip1.Visible
    End Sub

    Public Sub mnuOptStatusBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        stStrip.Visible = Not (stStrip.Visible)
        pClsMain1.mnuOptStatusbar.IsChecked = stStrip.Visible
    End Sub

    Public Sub mnuOptFormat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        frmFormat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closes frmMenu, then starts XSearch.EXE from the XSearch subfolder of the application
    ''' folder, with the index file's path as its argument. Both paths add a separator only when the
    ''' folder path lacks one. The Process object is kept in pProcess, and pProcessFLG is set.
    ''' </summary>
    Public Sub mnuOptXSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim SN, ST As String
        frmMenu.Close()
        SN = IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath & "XSearch\XSearch.EXE", My.Application.Info.DirectoryPath & "\XSearch\XSearch.EXE")
        ST = IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath & "WinPDF2.mdb", My.Application.Info.DirectoryPath & "\WinPDF2.mdb")

        pProcess = Process.Start(SN, ST)
        pProcessFLG = True
    End Sub

    ''' <summary>
    ''' Prints the entry at gSPIdx, passing the first 11 characters of the stored number, Val of its
    ''' text from the 35th character on, and the label text. When the text is shorter than 35
    ''' characters, Mid gives "" and Val gives 0. Errors are shown in a message box.
    ''' </summary>
    Private Sub pdc1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdc1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim m_childFormNumber As System.Windows.Forms.Form
        m_childFormNumber = ActiveMdiChild
        On Error GoTo pdc1_PrintPage_Error
        Call CardPrint(e, Mid(gSPrint(gSPIdx).gSPPdf, 1, 11), CSng(Val(Mid(gSPrint(gSPIdx).gSPPdf, 35))), gSPrint(gSPIdx).gSPLbl)
        Exit Sub
pdc1_PrintPage_Error:
        MsgBox(Err.Number & Err.Description, MsgBoxStyle.OkOnly, Nothing)

    End Sub

    ''' <summary>
    ''' Returns the chosen save file name, or "" on any error. The start folder comes from the saved
    ''' "SavePath" setting, with cSavePath used when none is stored.
    ''' </summary>
    Private Function GetFilNamBM(ByRef Filename As String, ByRef wkNo As Byte) As String
        On Error GoTo Error_Handler
        If GetSetting("PDF2plus", "Save Path", "SavePath", "") = "" Then
            gSavePath = cSavePath
        Else
            gSavePath = GetSetting("PDF2plus", "Save Path", "SavePath", "")
        End If
        sfd1.FileName = Filename
        sfd1.OverwritePrompt = True
        ' The saved value is the last chosen file name, so when it is not an existing folder its
        ' directory is used; "folder\a.txt" gives "folder".
        sfd1.InitialDirectory = IIf(System.IO.Directory.Exists(gSavePath), gSavePath, System.IO.Path.GetDirectoryName(gSavePath))
        ' Selections 0 and 1 offer text files only, and 2 to 5 also offer CSV. Any other value
        ' leaves the dialog's previous filter.
        Select Case gFInfo(45).sel
            Case 0, 1
                sfd1.Filter = "Text File (*.TXT)|*.TXT|All Files (*.*)|*.*"
            Case 2, 3, 4, 5
                sfd1.Filter = "Text File (*.TXT)|*.TXT|CSV File (*.CSV)|*.CSV|All Files (*.*)|*.*"
        End Select
        sfd1.FilterIndex = 1
        ' The dialog result is not checked. On Cancel, FileName keeps the value set above, which
        ' TStrip1_ItemClicked passes as "", so the caller sees an empty name and nothing is
        ' stored.
        sfd1.ShowDialog()
        GetFilNamBM = sfd1.FileName
        If Trim(sfd1.FileName) <> "" Then
            gSavePath = sfd1.FileName
            SaveSetting("PDF2plus", "Save Path", "SavePath", gSavePath)
        End If
        Exit Function
Error_Handler:
        GetFilNamBM = ""
        Exit Function
    End Function
End Class
