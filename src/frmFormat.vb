' Lets the user pick which fields are selected, a separator, one of three format modes, up to
' three flags and a save folder. Load reads these from the shared gFInfo array and the settings
' store. The move buttons shift fields between the two lists, and OK writes the choices back into
' gFInfo, saves them as one digit string and stores the folder. Control arrays built in Load let
' one handler serve each group of controls, and Array.IndexOf on the sender gives the control's
' index.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmFormat

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Collected from the designer controls in Load, with each index matching the digit in the
    ''' control's name; the shared handlers and the OK routine read controls by these indexes.
    ''' </summary>
    Private myOptFormat() As System.Windows.Forms.RadioButton
    Private myChkDefault() As System.Windows.Forms.CheckBox
    Private myChkSelect() As System.Windows.Forms.CheckBox
    Private myCmdFormatMove() As System.Windows.Forms.Button

    ''' <summary>
    ''' Releases every control held in the arrays and then the form, so the arrays must already have
    ''' been filled by Load.
    ''' </summary>
    Private Sub frmFormat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Short
        For i = 0 To myOptFormat.Length - 1
            If Not myOptFormat(i) Is Nothing Then myOptFormat(i).Dispose()
        Next i
        For i = 0 To myChkDefault.Length - 1
            If Not myChkDefault(i) Is Nothing Then myChkDefault(i).Dispose()
        Next i
        For i = 0 To myChkSelect.Length - 1
            If Not myChkSelect(i) Is Nothing Then myChkSelect(i).Dispose()
        Next i
        For i = 0 To myCmdFormatMove.Length - 1
            If Not myCmdFormatMove(i) Is Nothing Then myCmdFormatMove(i).Dispose()
        Next i
        Me.Dispose()
    End Sub

    Private Sub frmFormat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        ' The pixel scale factors multiply and then divide out, leaving half the width difference;
        ' for example, widths 800 and 400 give 200.
        Me.Left = (pTWPerPXX * frmMain.Width - pTWPerPXX * Me.Width) / 2 / pTWPerPXX
        Me.Top = (pTWPerPXY * frmMain.Height - pTWPerPXY * Me.Height) / 2 / pTWPerPXY

        ' Upper bounds, not counts: three option buttons, three checkboxes of each kind and four
        ' move buttons.
        ReDim myOptFormat(2)
        ReDim myChkDefault(2)
        ReDim myChkSelect(2)
        ReDim myCmdFormatMove(3)

        myOptFormat(0) = OptFormat0
        myOptFormat(1) = OptFormat1
        myOptFormat(2) = OptFormat2

        myChkDefault(0) = ChkDefault0
        myChkDefault(1) = ChkDefault1
        myChkDefault(2) = ChkDefault2

        myChkSelect(0) = ChkSelect0
        myChkSelect(1) = ChkSelect1
        myChkSelect(2) = ChkSelect2

        myCmdFormatMove(0) = CmdFormatMove0
        myCmdFormatMove(1) = CmdFormatMove1
        myCmdFormatMove(2) = CmdFormatMove2
        myCmdFormatMove(3) = CmdFormatMove3

        For i = 0 To myOptFormat.Length - 1
            ' Handlers are attached before the Select Case below, so its Checked assignments also
            ' run optFormat_CheckedChanged.
            If Not myOptFormat(i) Is Nothing Then AddHandler myOptFormat(i).CheckedChanged, New System.EventHandler(AddressOf optFormat_CheckedChanged)
        Next i

        For i = 0 To myChkDefault.Length - 1
            ' With AutoCheck off, clicks do not toggle these boxes; only code can change their
            ' state.
            myChkDefault(i).AutoCheck = False
        Next i

        For i = 0 To myCmdFormatMove.Length - 1
            If Not myCmdFormatMove(i) Is Nothing Then AddHandler myCmdFormatMove(i).Click, New System.EventHandler(AddressOf cmdFormatMove_Click)
        Next i

        '******************************

        lstFormat1.Items.Clear()
        lstFormat2.Items.Clear()

        ' Covers gcFormatInfoFld + 1 fields, inclusive. Any nonzero sel puts a field in lstFormat2
        ' and zero puts it in lstFormat1, so both lists start in index order.
        For i = 0 To gcFormatInfoFld
            '表示をすべて
            If gFInfo(i).sel Then
                ' Each item carries the field index, read back as Data, and the field text built
                ' from fld, read back as Value.
                lstFormat2.Items.Add(New ListItem(CStr(i), New String(gFInfo(i).fld)))

            Else
                lstFormat1.Items.Add(New ListItem(CStr(i), New String(gFInfo(i).fld)))

            End If
        Next


        ' The slot just past the fields holds the format mode: 0 enables FraFormat0, 1 enables
        ' FraFormat1, 2 disables both, and any other value acts like 0.
        i = gcFormatInfoFld + 2
        Select Case gFInfo(i).sel
            Case 2
                myOptFormat(0).Checked = False
                myOptFormat(1).Checked = False
                myOptFormat(2).Checked = True
                FraFormat0.Enabled = False
                FraFormat1.Enabled = False
            Case 1
                myOptFormat(0).Checked = False
                myOptFormat(1).Checked = True
                myOptFormat(2).Checked = False
                FraFormat0.Enabled = False
                FraFormat1.Enabled = True
            Case Else
                myOptFormat(0).Checked = True
                myOptFormat(1).Checked = False
                myOptFormat(2).Checked = False
                FraFormat0.Enabled = True
                FraFormat1.Enabled = False
        End Select

        ' Entry 45 is a bit mask: 1 for ChkSelect0, 2 for ChkSelect1 and 4 for ChkSelect2. For
        ' example, 5 checks boxes 0 and 2, and values outside 1 to 7 clear all three.
        Select Case gFInfo(45).sel
            Case 1
                myChkSelect(0).CheckState = CheckState.Checked
            Case 2
                myChkSelect(1).CheckState = CheckState.Checked
            Case 3
                myChkSelect(0).CheckState = CheckState.Checked
                myChkSelect(1).CheckState = CheckState.Checked
            Case 4
                myChkSelect(2).CheckState = CheckState.Checked
            Case 5
                myChkSelect(0).CheckState = CheckState.Checked
                myChkSelect(2).CheckState = CheckState.Checked
            Case 6
                myChkSelect(1).CheckState = CheckState.Checked
                myChkSelect(2).CheckState = CheckState.Checked
            Case 7
                myChkSelect(0).CheckState = CheckState.Checked
                myChkSelect(1).CheckState = CheckState.Checked
                myChkSelect(2).CheckState = CheckState.Checked
            Case Else
                myChkSelect(0).CheckState = CheckState.Unchecked
                myChkSelect(1).CheckState = CheckState.Unchecked
                myChkSelect(2).CheckState = CheckState.Unchecked
        End Select

        cmbFormat.Items.Clear()
        cmbFormat.Items.Add("tab")
        cmbFormat.Items.Add("semicolon")
        cmbFormat.Items.Add("comma")
        cmbFormat.Items.Add("space")
        cmbFormat.Items.Add("CR+LF")

        i = gcFormatInfoFld + 1
        ' The second slot past the fields holds the separator as a position in the list just
        ' filled (0 tab through 4 CR+LF), so it must lie between -1 and 4.
        cmbFormat.SelectedIndex = gFInfo(i).sel

        ' The move handlers act on the selected item, so the first item is preselected; an empty
        ' list disables the two buttons that take items from it.
        If lstFormat1.Items.Count <> 0 Then
            lstFormat1.SetSelected(0, True)
        Else
            myCmdFormatMove(0).Enabled = False
            myCmdFormatMove(1).Enabled = False
        End If

        If lstFormat2.Items.Count <> 0 Then
            lstFormat2.SetSelected(0, True)
        Else
            myCmdFormatMove(2).Enabled = False
            myCmdFormatMove(3).Enabled = False
        End If

        '****************************************
        If GetSetting("PDF2plus", "Save Path", "SavePath", "") = "" Then
            gSavePath = cSavePath
        Else
            gSavePath = GetSetting("PDF2plus", "Save Path", "SavePath", "")
        End If

        ' A path containing a dot is taken as a file path and cut at the last separator. For
        ' example, C:\out\cards.txt shows as C:\out.
        If InStr(1, gSavePath, ".") > 0 Then
            RtxtFormat.Text = Mid(gSavePath, 1, Math.Max(InStrRev(gSavePath, "\"), InStrRev(gSavePath, "/")) - 1)
        Else
            RtxtFormat.Text = gSavePath
        End If

        ' Opens the folder dialog at the folder currently shown.
        FolderBrowserDialog.SelectedPath = RtxtFormat.Text

    End Sub

    Private Sub cmdFormatCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFormatCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdFormatMove_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A sender missing from the array gives -1, which matches no case, so nothing happens.
        Dim cIndex As Short = Array.IndexOf(myCmdFormatMove, sender)

        Dim i, indx As Short
        Dim indx1 As Short
        Dim Result As String
        Dim FiFldnam As Short

        Select Case cIndex
            Case 0   '移動の場合
                ' Move one: the selected item is appended to the end of lstFormat2, so lstFormat2
                ' keeps the order in which fields were moved.
                i = lstFormat1.SelectedIndex
                Dim ltitem1 As ListItem = CType(lstFormat1.SelectedItem, ListItem)
                Result = ltitem1.Value
                FiFldnam = ltitem1.Data

                lstFormat1.Items.RemoveAt(i)
                lstFormat1.Refresh()

                indx = lstFormat2.Items.Add(New ListItem(CStr(FiFldnam), Result))
                lstFormat2.SelectedIndex = indx

                myCmdFormatMove(2).Enabled = True
                myCmdFormatMove(3).Enabled = True

                ' Keeps the selection at the same position, or one up when the last item was
                ' removed; for example, removing index 2 of 3 leaves a count of 2 and selects
                ' index 1.
                If lstFormat1.Items.Count <> 0 Then
                    If lstFormat1.Items.Count = i Then
                        lstFormat1.SetSelected(i - 1, True)
                    Else
                        lstFormat1.SetSelected(i, True)
                    End If
                Else
                    myCmdFormatMove(0).Enabled = False
                    myCmdFormatMove(1).Enabled = False
                End If


            Case 1   '一括移動の場合
                ' Move all: lstFormat2 is rebuilt from gFInfo in index order rather than by moving
                ' items, so any earlier order in lstFormat2 is lost.
                lstFormat2.Items.Clear()
                For i = 0 To gcFormatInfoFld
                    lstFormat2.Items.Add(New ListItem(CStr(i), New String(gFInfo(i).fld)))
                Next

                lstFormat2.SetSelected(0, True)
                lstFormat1.Items.Clear()
                myCmdFormatMove(2).Enabled = True
                myCmdFormatMove(3).Enabled = True
                myCmdFormatMove(0).Enabled = False
                myCmdFormatMove(1).Enabled = False

            Case 2   '移動の場合
                i = lstFormat2.SelectedIndex
                Dim ltitem2 As ListItem = CType(lstFormat2.SelectedItem, ListItem)
                Result = ltitem2.Value
                FiFldnam = ltitem2.Data

                lstFormat2.Items.RemoveAt(i)
                lstFormat2.Refresh()

                If lstFormat1.Items.Count <> 0 Then

                    ' Inserts the item before the first item with a larger index, which keeps
                    ' lstFormat1 sorted; for example, with 1, 4 and 7 listed, moving 5 back puts
                    ' it at position 2.
                    For indx1 = 0 To lstFormat1.Items.Count - 1
                        Dim litem As ListItem = CType(lstFormat1.Items(indx1), ListItem)
                        If litem.Data > FiFldnam Then
                            lstFormat1.Items.Insert(indx1, New ListItem(CStr(FiFldnam), Result))
                            indx = indx1
                            Exit For
                        End If
                    Next

                    ' When the loop ends without inserting, indx1 equals the old count, which is
                    ' beyond the last position, so the item is appended; after an insert, the
                    ' count has grown and this test fails.
                    If indx1 > lstFormat1.Items.Count - 1 Then
                        indx = lstFormat1.Items.Add(New ListItem(CStr(FiFldnam), Result))
                    End If

                Else
                    indx = lstFormat1.Items.Add(New ListItem(CStr(FiFldnam), Result))
                End If

                ' indx holds the new item's position from whichever branch placed it.
                lstFormat1.SetSelected(indx, True)
                myCmdFormatMove(0).Enabled = True
                myCmdFormatMove(1).Enabled = True

                If lstFormat2.Items.Count <> 0 Then
                    If lstFormat2.Items.Count = i Then
                        lstFormat2.SetSelected(i - 1, True)
                    Else
                        lstFormat2.SetSelected(i, True)
                    End If
                Else
                    myCmdFormatMove(2).Enabled = False
                    myCmdFormatMove(3).Enabled = False
                End If


            Case 3   '一括移動の場合
                ' Returning all fields rebuilds lstFormat1 from gFInfo in index order, like Load.
                lstFormat1.Items.Clear()
                For i = 0 To gcFormatInfoFld
                    lstFormat1.Items.Add(New ListItem(CStr(i), New String(gFInfo(i).fld)))
                Next

                lstFormat1.SetSelected(0, True)
                lstFormat2.Items.Clear()
                myCmdFormatMove(0).Enabled = True
                myCmdFormatMove(1).Enabled = True
                myCmdFormatMove(2).Enabled = False
                myCmdFormatMove(3).Enabled = False

        End Select
    End Sub

    Private Sub cmdFormatOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFormatOK.Click

        On Error GoTo errHandle

        Dim i, Result, indx As Short

        ' Only list membership is saved: fields in lstFormat1 get sel 0 and fields in lstFormat2
        ' get 1; their order in lstFormat2 is not stored.
        If lstFormat1.Items.Count <> 0 Then
            For i = 0 To lstFormat1.Items.Count - 1
                Dim ltitem As ListItem = CType(lstFormat1.Items(i), ListItem)
                Result = ltitem.Data
                gFInfo(Result).sel = 0
            Next
        End If

        If lstFormat2.Items.Count <> 0 Then
            For i = 0 To lstFormat2.Items.Count - 1
                Dim ltitem As ListItem = CType(lstFormat2.Items(i), ListItem)
                Result = ltitem.Data
                gFInfo(Result).sel = 1
            Next
        End If

        ' Builds one digit per field, then the separator, mode and mask. Trim strips the leading
        ' space that Str puts before positive numbers; for example, fields 1,0,1 with comma, mode
        ' 1 and mask 5 give 101215.
        Dim TESTWK As String = ""
        For i = 0 To gcFormatInfoFld
            TESTWK = TESTWK & VB.Trim(Str(gFInfo(i).sel))
        Next i
        '*****************************
        indx = gcFormatInfoFld + 1
        ' Written back so gFInfo matches the saved string without reloading.
        gFInfo(indx).sel = cmbFormat.SelectedIndex
        TESTWK = TESTWK & VB.Trim(Str(cmbFormat.SelectedIndex))

        indx = gcFormatInfoFld + 2
        If myOptFormat(2).Checked Then
            gFInfo(indx).sel = 2
        ElseIf myOptFormat(1).Checked Then
            gFInfo(indx).sel = 1
        Else
            gFInfo(indx).sel = 0
        End If

        TESTWK = TESTWK & VB.Trim(Str(gFInfo(indx).sel))

        ' Rebuilds the mask from the three boxes, the reverse of the mapping in Load; if no box is
        ' checked, the empty branch leaves it at 0.
        gFInfo(45).sel = 0
        If myChkSelect(0).CheckState = CheckState.Checked Then
            If myChkSelect(1).CheckState = CheckState.Checked Then
                If myChkSelect(2).CheckState = CheckState.Checked Then
                    gFInfo(45).sel = 7
                Else
                    gFInfo(45).sel = 3
                End If
            Else
                If myChkSelect(2).CheckState = CheckState.Checked Then
                    gFInfo(45).sel = 5
                Else
                    gFInfo(45).sel = 1
                End If
            End If
        Else
            If myChkSelect(1).CheckState = CheckState.Checked Then
                If myChkSelect(2).CheckState = CheckState.Checked Then
                    gFInfo(45).sel = 6
                Else
                    gFInfo(45).sel = 2
                End If
            Else
                If myChkSelect(2).CheckState = CheckState.Checked Then
                    gFInfo(45).sel = 4
                Else
                End If
            End If
        End If

        TESTWK = TESTWK & VB.Trim(Str(gFInfo(45).sel))

        ' gFInfo and the format string are saved before the folder test, so they persist even when
        ' the folder is rejected.
        SaveSetting("PDF2plus", "Format", "Items", TESTWK)
        ' Only an existing folder is stored and closes the form; otherwise the form stays open so
        ' the path can be corrected.
        If My.Computer.FileSystem.DirectoryExists(RtxtFormat.Text) Then
            gSavePath = RtxtFormat.Text
            SaveSetting("PDF2plus", "Save Path", "SavePath", gSavePath)
            Me.Close()
        Else
            MsgBox("Invalid Error : " & RtxtFormat.Text, MsgBoxStyle.Exclamation, "Folder  Error")
        End If

        Exit Sub

errHandle:
        ' Any runtime error in OK shows its number and text and leaves the form open.
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Folder  Error")
    End Sub

    Private Sub optFormat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cIndex As Short = Array.IndexOf(myOptFormat, sender)
        Select Case cIndex
            ' Uses the same mode-to-frame mapping as the Select Case in Load.
            Case 2
                FraFormat0.Enabled = False
                FraFormat1.Enabled = False
            Case 1
                'detailの場合、詳細を設定できるFrameを有効
                FraFormat0.Enabled = False
                FraFormat1.Enabled = True
            Case Else
                FraFormat0.Enabled = True
                FraFormat1.Enabled = False
        End Select
    End Sub

    Private Sub cmdFormatBrowser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFormatBrowser.Click
        ' A cancelled dialog leaves the path text unchanged.
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then
            RtxtFormat.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub
End Class
