' Runs a Windows Forms dialog that holds up to fifteen user rows of spacing and intensity values,
' with a hosted WPF ribbon for the file and paste commands. Load builds the control arrays,
' attaches the shared handlers, clears the grid through UserClear(-1) and then restores the
' spacing mode from gUdsp2th and the wavelength choice from gUlambda. Switching the 2Th/d radio
' pair converts every positive spacing stored in wUs using the chosen wavelength, then calls
' UserUpdate. UserSave calls UserUpdate and writes the titles, a wavelength/mode header and every
' row to a text file. The arrays wUs, the count wUsNo and the flag wOptSpc are shared among these
' routines.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Media
Imports System.Windows.Forms
Imports System.Windows.Forms.Integration

Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both radio buttons share this handler, and the button's position in myOptSpacings identifies
    ''' it.
    ''' </summary>
    Private Sub OptSpacings_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        '2Th/d Radio Button
        Dim myUlambda As Single
        Dim mySpc As Short
        Dim myUDsp As String
        Dim myOptU0 As Boolean
        Dim i As Short
        ' CheckedChanged fires for the button being unchecked as well, so work is done only for
        ' the newly checked one, which gives one conversion per switch.
        If sender.Checked Then
            mySpc = Array.IndexOf(myOptSpacings, sender)
            myUDsp = ""
            ' wOptSpc holds the mode the rows are already in; if it matches button 0, nothing is
            ' converted, which is how Load can set Checked without converting anything.
            If wOptSpc = myOptSpacings(0).Checked Then Exit Sub
            wOptSpc = myOptSpacings(0).Checked

            If myOptUlambda(0).Checked Then
                ' Val returns 0 for empty or non-numeric text, so blank, zero or negative entries
                ' all fall back to 1.54056.
                myUlambda = IIf(Val(txtUlambda.Text) <= 0, 1.54056, Val(txtUlambda.Text))
            Else
                ' Select Case True style: the first preset whose Checked equals True supplies the
                ' wavelength; if none is checked, myUlambda stays 0.
                myOptU0 = True
                Select Case myOptU0
                    Case myOptU(0).Checked
                        myUlambda = 2.2897
                    Case myOptU(1).Checked
                        myUlambda = 1.93604
                    Case myOptU(2).Checked
                        myUlambda = 1.78897
                    Case myOptU(3).Checked
                        myUlambda = 1.54056
                    Case myOptU(4).Checked
                        myUlambda = 1.54184
                    Case myOptU(5).Checked
                        myUlambda = 0.7093
                    Case myOptU(6).Checked
                        myUlambda = 0.55941
                End Select
            End If

            ' With button 0 now checked, each value goes through CarddspCnv with the full
            ' wavelength; otherwise it goes through Card2thCnv with half the wavelength, so for
            ' 1.54056 it receives 0.77028.
            If myOptSpacings(0).Checked Then 'd Changed
                For i = 0 To wUsNo
                    ' Blank text is turned into "0" before Val, so empty and zero rows are skipped
                    ' and stay blank.
                    If Val(IIf(Trim(wUs(i).wUDsp) = "", "0", Trim(wUs(i).wUDsp))) > 0 Then
                        Call CarddspCnv(myUDsp, wUs(i).wUDsp, myUlambda)
                        ' An empty result from the converter is stored as 0, which UserClear later
                        ' shows as a blank row.
                        wUs(i).wUDsp = Val(IIf(Trim(myUDsp) = "", "0", Trim(myUDsp)))
                    End If
                Next
            Else '2Th Changed
                For i = 0 To wUsNo
                    If Val(IIf(Trim(wUs(i).wUDsp) = "", "0", Trim(wUs(i).wUDsp))) > 0 Then
                        Call Card2thCnv(myUDsp, wUs(i).wUDsp, myUlambda / 2)
                        wUs(i).wUDsp = Val(IIf(Trim(myUDsp) = "", "0", Trim(myUDsp)))
                    End If
                Next
            End If
            ' The display and globals are refreshed once, after all rows have been converted.
            Call UserUpdate()
        End If
    End Sub
    Private Sub frmUser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim wChartDC As Graphics = Fnc_AutoRedraw(picChart0)
        Dim StrSpace As String = String.Empty
        Dim idx As Short
        Dim wRibbonBrush As Windows.Media.Brush

        ' The pTWPerPXX factors cancel out, so Left becomes half the width difference; for
        ' example, 800 and 400 give 200. Top is worked out the same way from the heights.
        Me.Left = CInt((pTWPerPXX * frmMain.Width - pTWPerPXX * Me.Width) / 2 / pTWPerPXX)
        Me.Top = CInt((pTWPerPXY * frmMain.Height - pTWPerPXY * Me.Height) / 2 / pTWPerPXY)

        Me.Owner = frmMain

        ' Any host from an earlier load is disposed before a new one takes wClsUser1 as its child.
        If Not wElementHostUser1 Is Nothing Then wElementHostUser1.Dispose()
        wElementHostUser1 = New System.Windows.Forms.Integration.ElementHost
        ' The negative offsets shift the hosted ribbon up and to the left inside the form.
        wElementHostUser1.SetBounds(-4, -24, Me.Width, CInt(wClsUser1.Height))
        AddHandler wClsUser1.mnuFClose.Click, AddressOf mnuFClose_Click
        AddHandler wClsUser1.mnuFLoad.Click, AddressOf mnuFLoad_Click
        AddHandler wClsUser1.mnuFSave.Click, AddressOf mnuFSave_Click
        AddHandler wClsUser1.mnuEPaste.Click, AddressOf mnuEPaste_Click
        wElementHostUser1.Child = wClsUser1
        Me.Controls.Add(wElementHostUser1)
        ' The ribbon's own background is copied into every mouse-over, focus, press and checked
        ' brush, so these controls look the same in every state.
        wRibbonBrush = wClsUser1.RibbonUser1.Background
        wClsUser1.RibbonUser1.MouseOverBackground = wRibbonBrush
        wClsUser1.RibbonUser1.MouseOverBorderBrush = wRibbonBrush
        wClsUser1.RibbonUser1.FocusedBackground = wRibbonBrush
        wClsUser1.RibbonUser1.FocusedBorderBrush = wRibbonBrush
        wClsUser1.RibbonUser1.PressedBackground = wRibbonBrush
        wClsUser1.RibbonUser1.PressedBorderBrush = wRibbonBrush
        wClsUser1.RibbonUser1.CheckedBackground = wRibbonBrush
        wClsUser1.RibbonUser1.CheckedBorderBrush = wRibbonBrush
        wClsUser1.RibbonUser1.ContextMenu.Visibility = Windows.Visibility.Collapsed
        wClsUser1.btn1.Background = wRibbonBrush
        wClsUser1.btn1.BorderBrush = wRibbonBrush
        wClsUser1.btn1.MouseOverBackground = wRibbonBrush
        wClsUser1.btn1.MouseOverBorderBrush = wRibbonBrush
        wClsUser1.btn1.FocusedBackground = wRibbonBrush
        wClsUser1.btn1.FocusedBorderBrush = wRibbonBrush
        wClsUser1.btn1.PressedBackground = wRibbonBrush
        wClsUser1.btn1.PressedBorderBrush = wRibbonBrush
        wClsUser1.btn1.ContextMenu.Visibility = Windows.Visibility.Collapsed
        wClsUser1.btn1.ToolTip = "Load / Save ..."
        wClsUser1.mnuEPaste.Background = wRibbonBrush
        wClsUser1.mnuEPaste.BorderBrush = wRibbonBrush
        wClsUser1.mnuEPaste.MouseOverBackground = wRibbonBrush
        wClsUser1.mnuEPaste.MouseOverBorderBrush = wRibbonBrush
        wClsUser1.mnuEPaste.FocusedBackground = wRibbonBrush
        wClsUser1.mnuEPaste.FocusedBorderBrush = wRibbonBrush
        wClsUser1.mnuEPaste.PressedBackground = wRibbonBrush
        wClsUser1.mnuEPaste.PressedBorderBrush = wRibbonBrush

        ' Each array is sized to match its designer controls, so an index equals the number in the
        ' control's name.
        ReDim myOptSpacings(1)
        ReDim myOptUlambda(1)
        ReDim myOptU(6)
        ReDim myOptSave(2)
        ReDim myTxtUTitle(1)
        ReDim myTxtUDsp(14)
        ReDim myTxtUIts(15)
        ReDim myLblU(6)
        ReDim myLblNo(14)

        myOptSpacings(0) = optSpacings0
        myOptSpacings(1) = optSpacings1
        myOptUlambda(0) = optUlambda0
        myOptUlambda(1) = optUlambda1
        myOptU(0) = optU0
        myOptU(1) = optU1
        myOptU(2) = optU2
        myOptU(3) = optU3
        myOptU(4) = optU4
        myOptU(5) = optU5
        myOptU(6) = optU6
        myOptSave(0) = optSave0
        myOptSave(1) = optSave1
        myOptSave(2) = optSave2
        myTxtUTitle(0) = txtUtitle0
        myTxtUTitle(1) = txtUtitle1
        myTxtUDsp(0) = txtUdsp00
        myTxtUDsp(1) = txtUdsp01
        myTxtUDsp(2) = txtUdsp02
        myTxtUDsp(3) = txtUdsp03
        myTxtUDsp(4) = txtUdsp04
        myTxtUDsp(5) = txtUdsp05
        myTxtUDsp(6) = txtUdsp06
        myTxtUDsp(7) = txtUdsp07
        myTxtUDsp(8) = txtUdsp08
        myTxtUDsp(9) = txtUdsp09
        myTxtUDsp(10) = txtUdsp10
        myTxtUDsp(11) = txtUdsp11
        myTxtUDsp(12) = txtUdsp12
        myTxtUDsp(13) = txtUdsp13
        myTxtUDsp(14) = txtUdsp14
        myTxtUIts(0) = txtUIts00
        myTxtUIts(1) = txtUIts01
        myTxtUIts(2) = txtUIts02
        myTxtUIts(3) = txtUIts03
        myTxtUIts(4) = txtUIts04
        myTxtUIts(5) = txtUIts05
        myTxtUIts(6) = txtUIts06
        myTxtUIts(7) = txtUIts07
        myTxtUIts(8) = txtUIts08
        myTxtUIts(9) = txtUIts09
        myTxtUIts(10) = txtUIts10
        myTxtUIts(11) = txtUIts11
        myTxtUIts(12) = txtUIts12
        myTxtUIts(13) = txtUIts13
        myTxtUIts(14) = txtUIts14
        myTxtUIts(15) = txtUIts15
        myLblU(0) = lblU0
        myLblU(1) = lblU1
        myLblU(2) = lblU2
        myLblU(3) = lblU3
        myLblU(4) = lblU4
        myLblU(5) = lblU5
        myLblU(6) = lblU6
        myLblNo(0) = lblNo00
        myLblNo(1) = lblNo01
        myLblNo(2) = lblNo02
        myLblNo(3) = lblNo03
        myLblNo(4) = lblNo04
        myLblNo(5) = lblNo05
        myLblNo(6) = lblNo06
        myLblNo(7) = lblNo07
        myLblNo(8) = lblNo08
        myLblNo(9) = lblNo09
        myLblNo(10) = lblNo10
        myLblNo(11) = lblNo11
        myLblNo(12) = lblNo12
        myLblNo(13) = lblNo13
        myLblNo(14) = lblNo14

        ' The handlers are attached here rather than through Handles because each shared handler
        ' finds the sender's index with Array.IndexOf on these arrays.
        For idx = 0 To 1
            If Not myOptSpacings(idx) Is Nothing Then AddHandler myOptSpacings(idx).CheckedChanged, AddressOf OptSpacings_CheckedChanged
        Next idx
        For idx = 0 To 1
            If Not myOptUlambda(idx) Is Nothing Then AddHandler myOptUlambda(idx).CheckedChanged, AddressOf OptUlambda_CheckedChanged
        Next idx
        For idx = 0 To 1
            If Not myTxtUTitle(idx) Is Nothing Then AddHandler myTxtUTitle(idx).KeyDown, AddressOf TxtUTitle_KeyDown
        Next idx
        For idx = 0 To myTxtUDsp.Length - 1
            If Not myTxtUDsp(idx) Is Nothing Then
                AddHandler myTxtUDsp(idx).Enter, AddressOf TxtUDsp_Enter
                AddHandler myTxtUDsp(idx).KeyDown, AddressOf TxtUDsp_KeyDown
                AddHandler myTxtUDsp(idx).PreviewKeyDown, AddressOf TxtUDsp_PreviewKeyDown
                AddHandler myTxtUDsp(idx).KeyPress, AddressOf TxtUDsp_KeyPress
                AddHandler myTxtUDsp(idx).Leave, AddressOf TxtUDsp_Leave
            End If
        Next idx
        For idx = 0 To myTxtUIts.Length - 1
            If Not myTxtUIts(idx) Is Nothing Then
                AddHandler myTxtUIts(idx).Enter, AddressOf TxtUIts_Enter
                AddHandler myTxtUIts(idx).KeyDown, AddressOf TxtUIts_KeyDown
                AddHandler myTxtUIts(idx).KeyPress, AddressOf TxtUIts_KeyPress
                AddHandler myTxtUIts(idx).Leave, AddressOf TxtUIts_Leave
            End If
        Next idx
        ' -1 means no rows, so wUs is rebuilt empty and the titles and chart are cleared before
        ' the mode is restored.
        UserClear(-1)
        ' wOptSpc is set before the radio buttons so that OptSpacings_CheckedChanged stops at its
        ' guard and does not convert or call UserUpdate during load.
        wOptSpc = IIf(gUdsp2th = 0, True, False)
        myOptSpacings(0).Checked = IIf(gUdsp2th = 0, True, False)
        myOptSpacings(1).Checked = IIf(gUdsp2th = 1, True, False)
        cmdPaste.Text = IIf(gUdsp2th = 1, "Paste / 2th", "Paste / d")
        'optUlambda
        myOptUlambda(0).Checked = True
        myOptUlambda(1).Checked = False
        myOptU(3).Checked = True
        ' A nonzero gUlambda that exactly equals a preset selects it; any other value, such as
        ' 1.5, falls to Case Else and is shown in txtUlambda in free-entry mode.
        If gUlambda <> 0 Then 'copy previous (whatever it was)
            myOptUlambda(0).Checked = False
            myOptUlambda(1).Checked = True
            Select Case True
                Case gUlambda = 2.2897
                    myOptU(0).Checked = True
                Case gUlambda = 1.93604
                    myOptU(1).Checked = True
                Case gUlambda = 1.78897
                    myOptU(2).Checked = True
                Case gUlambda = 1.54056
                    myOptU(3).Checked = True
                Case gUlambda = 1.54184
                    myOptU(4).Checked = True
                Case gUlambda = 0.7093
                    myOptU(5).Checked = True
                Case gUlambda = 0.55941
                    myOptU(6).Checked = True
                Case Else
                    myOptUlambda(0).Checked = True
                    myOptUlambda(1).Checked = False
            End Select
            If myOptUlambda(0).Checked Then txtUlambda.Text = gUlambda
        Else 'no Copied
            ' With no stored wavelength, the preset list is used, and preset 3 is already checked.
            myOptUlambda(0).Checked = False
            myOptUlambda(1).Checked = True
        End If
        ' The text box is usable only in free-entry mode and the presets only in preset mode; the
        ' loop depends on myOptU and myLblU both having seven entries.
        txtUlambda.Enabled = myOptUlambda(0).Checked
        For idx = 0 To myOptU.Length - 1
            myOptU(idx).Enabled = myOptUlambda(1).Checked
            myLblU(idx).Enabled = myOptUlambda(1).Checked
        Next idx
    End Sub
    ''' <summary>
    ''' Sets both buttons from the sender's index, so exactly one is checked, then enables the text
    ''' box or the preset list to match, in the same way as at the end of Load.
    ''' </summary>
    Private Sub OptUlambda_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myOptUlambda0 As Short
        If sender.Checked Then
            myOptUlambda0 = Array.IndexOf(myOptUlambda, sender)
            myOptUlambda(0).Checked = IIf(myOptUlambda0 = 0, True, False)
            myOptUlambda(1).Checked = IIf(myOptUlambda0 = 1, True, False)
            txtUlambda.Enabled = myOptUlambda(0).Checked
            ' After the index has been used, the same variable is reused as the loop counter.
            For myOptUlambda0 = 0 To myOptU.Length - 1
                myOptU(myOptUlambda0).Enabled = myOptUlambda(1).Checked
                myLblU(myOptUlambda0).Enabled = myOptUlambda(1).Checked
            Next myOptUlambda0
        End If
    End Sub
    ''' <summary>
    ''' wkUsNo is the index of the last filled row, and -1 means none. Rows after it are zeroed and
    ''' blanked, and rows up to it are shown from wUs.
    ''' </summary>
    Private Sub UserClear(ByRef wkUsNo As Short)
        Dim I, wMax As Short
        wUsNo = wkUsNo
        ' wTxtEnd is 14, the last text box index, so wUs always ends with fifteen rows.
        wTxtEnd = myTxtUDsp.Length - 1
        ' -1 allocates a fresh wUs, 0 to 13 extends the existing rows with ReDim Preserve, and 14
        ' or more leaves wUs as it is.
        If wUsNo < wTxtEnd Then 'Update from Form
            If wUsNo < 0 Then 'define wUs() from Form
                myTxtUTitle(0).Text = ""
                myTxtUTitle(1).Text = ""
                ReDim wUs(wTxtEnd)
                picChart0.Image = Nothing
            Else 'Add Blank rows to wUs()
                ReDim Preserve wUs(wTxtEnd)
            End If
        End If
        wMax = wTxtEnd
        For I = 0 To wMax
            ' For example, wkUsNo = 3 shows rows 0 to 3 and zeroes rows 4 to 14.
            If I > wUsNo Then 'Blank
                wUs(I).wUDsp = 0
                wUs(I).wUIts = 0
                myTxtUDsp(I).Text = ""
                myTxtUIts(I).Text = ""
            Else
                ' The spacing is shown with five decimals and the intensity as a whole number; a
                ' spacing of zero or less blanks both boxes, whatever the intensity.
                myTxtUDsp(I).Text = IIf(wUs(I).wUDsp <= 0, "", String.Format("{0:#0.00000}", Val(wUs(I).wUDsp)))
                myTxtUIts(I).Text = IIf(wUs(I).wUDsp <= 0, "", String.Format("{0:#0}", Val(wUs(I).wUIts)))
            End If
        Next I
        ' wUsNo is raised to 14 so that later loops, including those in UserSave and the
        ' conversion handler, cover all fifteen rows.
        If wUsNo < wTxtEnd Then wUsNo = wTxtEnd
        UpDown1.LargeChange = 5
        UpDown1.Maximum = 84
        ' The scroll position is reset to the top and recorded in wUpDnPos.
        UpDown1.Value = 0
        wUpDnPos = UpDown1.Value
    End Sub
    Private Sub UserSave()
        'Standard wUs(I).wUDsp Spacings File
        On Error GoTo UserSaveErr
        Dim fn As Integer, I As Short
        Dim wFilNam0, wFilNam As String
        ' The first 20 characters of the first title are offered to GetFileName as the suggested
        ' name.
        wFilNam0 = VB.Left(myTxtUTitle(0).Text, 20)
        wFilNam = GetFileName(wFilNam0, 1)
        ' An empty name or "Cancel" means nothing is written.
        If wFilNam = "" Or wFilNam = "Cancel" Then Exit Sub
        fn = FreeFile()
        FileOpen(fn, wFilNam, OpenMode.Output)
        ' UserUpdate runs before anything is written, so gUtitle1, gUtitle2, gUlambda, gUdsp2th
        ' and wUs reflect the form.
        UserUpdate()
        PrintLine(fn, gUtitle1)
        PrintLine(fn, gUtitle2)
        ' The save option sets the delimiter: a tab, a comma and space, or two spaces. If none is
        ' checked, only the two title lines are written.
        Select Case True
            Case myOptSave(0).Checked
                PrintLine(fn, gUlambda & vbTab & gUdsp2th)
                ' Every row up to wUsNo is written, including zero rows, after a header line with
                ' the wavelength and the mode flag.
                For I = 0 To wUsNo
                    PrintLine(fn, wUs(I).wUDsp & vbTab & wUs(I).wUIts)
                Next I
            Case myOptSave(1).Checked
                PrintLine(fn, gUlambda & ", " & gUdsp2th)
                For I = 0 To wUsNo
                    PrintLine(fn, wUs(I).wUDsp & ", " & wUs(I).wUIts)
                Next I
            Case myOptSave(2).Checked
                PrintLine(fn, gUlambda & "  " & gUdsp2th)
                For I = 0 To wUsNo
                    PrintLine(fn, wUs(I).wUDsp & "  " & wUs(I).wUIts)
                Next I
        End Select
        FileClose(fn)
        Exit Sub
' Any error in writing is reported in a message box, and the file number is closed.
UserSaveErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        FileClose(fn)
    End Sub
End Class
