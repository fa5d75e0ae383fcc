' Maintains the shared list wUs of spacing and intensity rows, where wUsNo is the last used index
' and -1 means the list is empty. The list is filled by parsing clipboard text, by copying from
' wTp after a file load, or by typing into the rows of spacing and intensity boxes. Those boxes
' show a window of wUs; wTxtEnd is the wUs index shown in the last box, and each Leave handler
' writes the box text back to its wUs row. The key handlers move focus through the title, spacing
' and intensity boxes, calling subUpClick or subDnClick at the window's edges. The control arrays
' are disposed when the form closes.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Friend Class frmUser
  Inherits System.Windows.Forms.Form

  '------------------------------------------------

  Private Sub frmUser_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    Dim k As Short

    ' The hosted element and every control in the arrays below are disposed by hand, and each one
    ' is checked for Nothing first.
    If wElementHostUser1 IsNot Nothing Then wElementHostUser1.Dispose()

    For k = 0 To 1
      If myOptSpacings(k) IsNot Nothing Then myOptSpacings(k).Dispose()
    Next k

    For k = 0 To 1
      If myOptUlambda(k) IsNot Nothing Then myOptUlambda(k).Dispose()
    Next k

    For k = 0 To myOptU.Length - 1
      If myOptU(k) IsNot Nothing Then myOptU(k).Dispose()
    Next k

    For k = 0 To myOptSave.Length - 1
      If myOptSave(k) IsNot Nothing Then myOptSave(k).Dispose()
    Next k

    For k = 0 To 1
      If myTxtUTitle(k) IsNot Nothing Then myTxtUTitle(k).Dispose()
    Next k

    For k = 0 To myTxtUDsp.Length - 1
      If myTxtUDsp(k) IsNot Nothing Then myTxtUDsp(k).Dispose()
    Next k

    For k = 0 To myTxtUIts.Length - 1
      If myTxtUIts(k) IsNot Nothing Then myTxtUIts(k).Dispose()
    Next k

    ' The bound comes from myOptU because myLblU is indexed in step with myOptU elsewhere (see
    ' cmdLoad_Click), so both arrays are expected to have the same length.
    For k = 0 To myOptU.Length - 1
      If myLblU(k) IsNot Nothing Then myLblU(k).Dispose()
    Next k

    For k = 0 To myTxtUDsp.Length - 1
      If myLblNo(k) IsNot Nothing Then myLblNo(k).Dispose()
    Next k

    Me.Dispose()
  End Sub


  ''' <summary>
  ''' Reads rows of the form "spacing separator intensity CRLF" and appends one wUs entry per row.
  ''' For "2.5,100" followed by CRLF, the comma moves "2.5" into X3 and "100" builds up in wWrd; at
  ''' the CR the row is stored with wUDsp 2.5 and wUIts 100.
  ''' </summary>
  Public Sub sub_ClipboardPaste()
    ' Paste spc. disp in ClipBoard  x.xxxxxxxx[,\t]nnn[\r\n]
    On Error GoTo errHandler

    Dim X1 As Short
    Dim X3 As String

    Dim wStr As String
    Dim wWrd As String
    Dim wPre As String

    wStr = My.Computer.Clipboard.GetText
    wWrd = ""
    wPre = ""

    ' wUs is rebuilt from index 0, so rows that were parsed earlier are overwritten.
    wUsNo = -1
    ' The loop stops one character short of the end and looks ahead for LF, so a last line with no
    ' CRLF is never stored.
    For X1 = 1 To Len(wStr) - 1
      If Mid$(wStr, X1 + 1, 1) = vbLf Then
        If Mid$(wStr, X1, 1) = vbCr Then

          wPre = wWrd
          wWrd = ""

          ' Rows whose first word does not give a positive Val are skipped, such as a header line
          ' or a blank line. The LF left in the next word is ignored by Val.
          If Val(X3) > 0 Then
            wUsNo = wUsNo + 1
            ReDim Preserve wUs(wUsNo)
            wUs(wUsNo).wUDsp = Val(X3)
            wUs(wUsNo).wUIts = Val(wPre)
            X3 = ""
            wPre = ""
            ' Parsing ends once the index reaches wcTpMax, so at most wcTpMax + 1 rows are kept.
            If wUsNo = wcTpMax Then Exit Sub
          End If
          X3 = ""
          wPre = ""
        Else
          wWrd = wWrd & Mid$(wStr, X1, 1)
        End If
      Else
        ' Space, tab or comma end the first word only. Once X3 is set, later separators are
        ' dropped and the following characters run together in wWrd.
        If Mid$(wStr, X1, 1) = Chr(32) Or Mid$(wStr, X1, 1) = vbTab Or Mid$(wStr, X1, 1) = Chr(44) Then
          If Trim$(X3) = "" And Trim(wWrd) <> "" Then
            X3 = wWrd
            wWrd = ""
          End If
        Else
          wWrd = wWrd & Mid$(wStr, X1, 1)
        End If
      End If
    Next

    Exit Sub
errHandler:
    MsgBox(Err.Number & Err.Description(), MsgBoxStyle.Critical, "ClipboardPaste")
  End Sub


  ''' <summary>
  ''' Commits the edited rows first, and opens the preferences form only when at least one row
  ''' exists.
  ''' </summary>
  Private Sub cmdCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalc.Click

    ' Get Display Spacing, Its. and Title

    UserUpdate()
    ' Disp Spacing $ Its. and Title
    If wUsNo >= 0 Then frmPreferences.Show()

  End Sub

  Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
    ' UserClear(-1) is the same reset call that cmdPaste_Click makes before it parses new text.
    UserClear(-1)
    Me.Close()
  End Sub

  Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
    UserClear(-1)
  End Sub

  Private Sub cmdLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoad.Click

    Dim iTpN As Short
    Dim iChk As Boolean

    Dim wFullName As String = String.Empty
    Dim Doc As String = String.Empty


    ' Mode 2 fills wFullName. "Cancel" or a blank name means nothing was loaded.
    Call UserLoad(wFullName, 2)
    If (Trim$(wFullName) = "Cancel" Or Trim$(wFullName) = "") Then Exit Sub

    ' The loaded table in wTp is copied into wUs. wTTth is used when wUdsp2th is 1, and wTDsp
    ' otherwise. wTp is then emptied.
    wUsNo = wTpNo
    ReDim wUs(wUsNo)
    For iTpN = 0 To wUsNo
      If wUdsp2th = 1 Then
        wUs(iTpN).wUDsp = wTp(iTpN).wTTth
      Else
        wUs(iTpN).wUDsp = wTp(iTpN).wTDsp
      End If
      wUs(iTpN).wUIts = wTp(iTpN).wTIts
    Next iTpN
    wTpNo = -1
    ReDim wTp(0)

    txtUtitle0.Text = wUtitle1 : txtUtitle1.Text = wUtitle2
    ' The two spacing option buttons and wOptSpc mirror wUdsp2th: 0 selects the first button and 1
    ' selects the second.
    wOptSpc = IIf(wUdsp2th = 0, True, False)
    myOptSpacings(0).Checked = IIf(wUdsp2th = 0, True, False)
    myOptSpacings(1).Checked = IIf(wUdsp2th = 1, True, False)
    myOptU(3).Checked = True
    myOptUlambda(0).Checked = False
    myOptUlambda(1).Checked = True
    ' Selection U(lam)
    iChk = True
    ' Because iChk is True, each branch tests for exact equality of wUlambda with a preset. Any
    ' other value selects the custom option myOptUlambda(0) and shows the value in txtUlambda.
    If iChk = (wUlambda = 2.2897#) Then
      myOptU(0).Checked = True
    ElseIf iChk = (wUlambda = 1.93604#) Then
      myOptU(1).Checked = True
    ElseIf iChk = (wUlambda = 1.78897#) Then
      myOptU(2).Checked = True
    ElseIf iChk = (wUlambda = 1.54056#) Then
      myOptU(3).Checked = True
    ElseIf iChk = (wUlambda = 1.54184#) Then
      myOptU(4).Checked = True
    ElseIf iChk = (wUlambda = 0.7093#) Then
      myOptU(5).Checked = True
    ElseIf iChk = (wUlambda = 0.55941#) Then
      myOptU(6).Checked = True
    Else
      myOptUlambda(0).Checked = True
      myOptUlambda(1).Checked = False
    End If
    If myOptUlambda(0).Checked = True Then txtUlambda.Text = (wUlambda) Else txtUlambda.Text = ""
    txtUlambda.Enabled = myOptUlambda(0).Checked

    ' Black out the one not selected
    For iTpN = 0 To myOptU.Length - 1
      myOptU(iTpN).Enabled = myOptUlambda(1).Checked
      myLblU(iTpN).Enabled = myOptUlambda(1).Checked
    Next iTpN

    '----------------------------------------------------
    Call UserUpdate()
    ' Commits the rows, then redraws picChart0 using the shared chart bounds.
    Doc = "Unknown"
    Call subChartLPic(picChart0, Doc, wwSngX0, wwSngY0, wwSngX1, wwSngY1)

  End Sub

  ''' <summary>
  ''' Clears the rows, parses the clipboard, and refreshes the boxes with UserClear(wUsNo) only when
  ''' at least one row was read.
  ''' </summary>
  Private Sub cmdPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPaste.Click
    ' Paste panel design spc. and disp from ClipBoard
    ' UnitDisp[\mm][\r\n]
    ' spc[,/t][\r\n]
    Call UserClear(-1)

    Call sub_ClipboardPaste()

    If wUsNo < 0 Then Exit Sub
    Call UserClear(wUsNo)
  End Sub

  Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
    Call UserSave()
  End Sub

  Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click

    Dim g As Graphics = Fnc_AutoRedraw(picChart0)
    Dim Doc As String = String.Empty

    Call UserUpdate()

    Doc = "Unknown"
    Call subChartLPic(picChart0, Doc, wwSngX0, wwSngY0, wwSngX1, wwSngY1)

  End Sub

  ''' <summary>
  ''' Each menu handler forwards to the matching button handler.
  ''' </summary>
  Sub mnuEPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    cmdPaste_Click(cmdPaste, New System.EventArgs())
  End Sub


  Sub mnuFLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    cmdLoad_Click(cmdLoad, New System.EventArgs())
  End Sub

  Sub mnuFSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    cmdSave_Click(cmdSave, New System.EventArgs())
  End Sub

  Sub mnuFClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    cmdClose_Click(cmdClose, New System.EventArgs())
  End Sub

  ''' <summary>
  ''' Left moves to the previous title box and stays on box 0. Return, Tab or Right move forward,
  ''' and from title box 1 focus jumps to the first spacing box.
  ''' </summary>
  Private Sub TxtUTitle_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Dim KeyCode As Short = e.KeyCode
    Dim Shift As Short = e.KeyData \ &H10000
    Dim Index As Short = Array.IndexOf(Me.myTxtUTitle, sender)

    If KeyCode <> Keys.Return And KeyCode <> Keys.Tab And KeyCode <> Keys.Left And KeyCode <> Keys.Right Then Exit Sub
    If KeyCode = Keys.Left Then

      Select Case Index
        Case 0 : myTxtUTitle(Index).Focus()
        Case Else : myTxtUTitle(Index - 1).Focus()
      End Select

    Else

      Select Case Index
        Case 1 : myTxtUDsp(0).Focus()
        Case Else : myTxtUTitle(Index + 1).Focus()
      End Select

    End If

  End Sub


  Private Sub txtUlambda_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtUlambda.KeyDown
    Dim KeyCode As Short = eventArgs.KeyCode
    Dim Shift As Short = eventArgs.KeyData \ &H10000
    ' 13 is the Return key.
    If KeyCode <> 13 And KeyCode <> Keys.Tab Then Exit Sub
    ' A blank entry counts as 0. A negative value is refused and focus stays in the box.
    If Val(IIf(Trim$(txtUlambda.Text) = "", "0", Trim$(txtUlambda.Text))) < 0 Then
      MsgBox("Invalid !")
      txtUlambda.Focus()
      Exit Sub
    End If

    ' The text is rewritten as its numeric value, so " 1.5x" becomes "1.5".
    txtUlambda.Text = Val(IIf(Trim$(txtUlambda.Text) = "", "0", Trim$(txtUlambda.Text)))
    myTxtUDsp(0).Focus()

  End Sub

  Private Sub TxtUDsp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Dim KeyAscii As Short = Asc(e.KeyChar)

    Dim Index As Short = Array.IndexOf(Me.myTxtUDsp, sender)
    Dim psubKeyLimitIndex As Short

    psubKeyLimitIndex = 0
    ' When psubKeyLimit sets KeyAscii to 0, the key is marked handled and never reaches the box.
    Call psubKeyLimit(KeyAscii, psubKeyLimitIndex)
    e.KeyChar = Chr(KeyAscii)
    If KeyAscii = 0 Then
      e.Handled = True
    End If
  End Sub

  Private Sub TxtUDsp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Dim Index As Short = Array.IndexOf(myTxtUDsp, sender)
    Dim KeyCode As Short = e.KeyCode
    Dim Shift As Short = e.KeyData \ &H10000

    Dim l0 As Short

    ' wTxtNow records which row has focus, for use by subUpClick and subDnClick.
    wTxtNow = Index

    If KeyCode <> Keys.Return And KeyCode <> Keys.Tab And KeyCode <> Keys.ShiftKey And KeyCode <> Keys.Left And KeyCode <> Keys.Right Then Exit Sub
    l0 = wTxtEnd - (myTxtUDsp.Length - 1) + Index
    If e.Shift Then

      If e.KeyCode = Keys.Tab Then
        ' When Shift+Tab is pressed in the first row and wTxtEnd equals the last box index, focus
        ' returns to the titles. Otherwise subUpClick is called with wTxtNow 0, and focus goes to
        ' myTxtUIts(2).
        If Index = 0 Then
          If wTxtEnd = myTxtUDsp.Length - 1 Then
            myTxtUTitle(1).Focus()
          Else
            wTxtNow = 0 : Call subUpClick() : myTxtUIts(2).Focus()
          End If
        Else
          myTxtUIts(Index - 1).Focus()
        End If
      End If

    Else

      If KeyCode = Keys.Left Then

        ' Left leaves the box only when the caret is already at the start of the text.
        If myTxtUDsp(Index).SelectionStart = 0 Then

          Select Case Index
            Case 0
              If wTxtEnd = myTxtUDsp.Length - 1 Then
                myTxtUTitle(1).Focus()
              Else
                wTxtNow = 0 : Call subUpClick : myTxtUIts(2).Focus()
              End If
            Case Else : myTxtUIts(Index - 1).Focus()
          End Select

        End If

      Else

        If KeyCode = Keys.Right Then

          ' Right leaves the box only when the caret is at the end, and only after the same check
          ' for a negative value that Return and Tab get.
          If myTxtUDsp(Index).SelectionStart = Len(myTxtUDsp(Index).Text) Then
            If Val(IIf(Trim$(myTxtUDsp(Index).Text) = "", "0", Trim$(myTxtUDsp(Index).Text))) < 0 Then
              MsgBox("Invalid !")
              myTxtUDsp(Index).Focus()
              Exit Sub
            End If
            myTxtUIts(Index).Focus()
          End If

        Else

          If Val(IIf(Trim$(myTxtUDsp(Index).Text) = "", "0", Trim$(myTxtUDsp(Index).Text))) < 0 Then
            MsgBox("Invalid !")
            myTxtUDsp(Index).Focus()
            Exit Sub
          End If
          myTxtUIts(Index).Focus()

        End If

      End If

    End If

  End Sub

  Private Sub TxtUDsp_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
    ' Marks Tab and the arrow keys as input keys, so they reach KeyDown instead of being used by
    ' the form for focus moves.
    e.IsInputKey = True
  End Sub

  Private Sub TxtUDsp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim Index As Short = Array.IndexOf(myTxtUDsp, sender)

  End Sub

  Private Sub TxtUDsp_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim Index As Short = Array.IndexOf(myTxtUDsp, sender)
    Dim l0 As Short

    ' Maps a box to its wUs row. With 10 boxes and wTxtEnd 14, box 0 maps to wUs(5) and box 9 maps
    ' to wUs(14).
    l0 = wTxtEnd - (myTxtUDsp.Length - 1) + Index
    ' Zero or non-numeric text is shown as blank. Other values get five decimals, so "2.5" becomes
    ' "2.50000".
    myTxtUDsp(Index).Text = IIf(Val(myTxtUDsp(Index).Text) = 0, "", String.Format("{0:#0.00000}", Val(Trim$(myTxtUDsp(Index).Text))))
    wUs(l0).wUDsp = Val(IIf(Trim$(myTxtUDsp(Index).Text) = "", "0", Trim$(myTxtUDsp(Index).Text)))
  End Sub

  Private Sub TxtUIts_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Dim KeyAscii As Short = Asc(e.KeyChar)
    Dim Index As Short = Array.IndexOf(Me.myTxtUIts, sender)
    Dim psubKeyLimitIndex As Short

    psubKeyLimitIndex = 0
    Call psubKeyLimit(KeyAscii, psubKeyLimitIndex)
    e.KeyChar = Chr(KeyAscii)
    If KeyAscii = 0 Then
      e.Handled = True
    End If
  End Sub

  Private Sub TxtUIts_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Dim Index As Short = Array.IndexOf(Me.myTxtUIts, sender)
    Dim KeyCode As Short = e.KeyCode
    Dim Shift As Short = e.KeyData \ &H10000

    wTxtNow = Index

    If KeyCode <> Keys.Return And KeyCode <> Keys.Tab And KeyCode <> Keys.ShiftKey And KeyCode <> Keys.Left And KeyCode <> Keys.Right Then Exit Sub

    ' Left at the start of the text goes back to the spacing box in the same row.
    If KeyCode = Keys.Left Then

      If myTxtUIts(Index).SelectionStart = 0 Then myTxtUDsp(Index).Focus()

    Else

      If KeyCode = Keys.Right Then

        If myTxtUIts(Index).SelectionStart = Len(myTxtUIts(Index).Text) Then
          ' From the last row, focus goes to the extra last intensity box, whose Enter handler
          ' deals with moving past the window's end.
          If Index = myTxtUDsp.Length - 1 Then
            myTxtUIts(myTxtUIts.Length - 1).Focus()
          Else
            myTxtUDsp(Index + 1).Focus()
          End If
        End If

      Else

        If Index = Me.myTxtUDsp.Length - 1 Then
          myTxtUIts(myTxtUIts.Length - 1).Focus()
        Else
          myTxtUDsp(Index + 1).Focus()
        End If

      End If

    End If

  End Sub

  Private Sub TxtUIts_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim Index As Short = Array.IndexOf(myTxtUIts, sender)

    ' The last intensity box acts as a sentinel. Entering it calls subDnClick with wTxtNow one
    ' below its index, then sends focus to the third-from-last spacing box.
    If Index = myTxtUIts.Length - 1 Then
      wTxtNow = myTxtUIts.Length - 1 - 1
      Call subDnClick()
      myTxtUDsp(myTxtUDsp.Length - 1 - 2).Focus()
      Exit Sub
    End If

  End Sub

  Private Sub TxtUIts_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim Index As Short = Array.IndexOf(myTxtUIts, sender)
    Dim l0 As Short

    ' The sentinel box has no wUs row, so it is never written back.
    If Index = Me.myTxtUIts.Length - 1 Then
      Exit Sub
    End If

    l0 = wTxtEnd - (myTxtUDsp.Length - 1) + Index
    ' The intensity is shown as a whole number, so 12.6 becomes "13". Zero or non-numeric text is
    ' shown as blank.
    myTxtUIts(Index).Text = IIf(Val(myTxtUIts(Index).Text) = 0, "", String.Format("{0:#0}", Val(Trim$(myTxtUIts(Index).Text))))
    wUs(l0).wUIts = Val(IIf(Trim$(myTxtUIts(Index).Text) = "", "0", Trim$(myTxtUIts(Index).Text)))
    ' A zero or negative intensity clears the whole row, both the spacing and the intensity, in
    ' the boxes and in wUs.
    If Val(IIf(Trim$(myTxtUIts(Index).Text) = "", "0", Trim$(myTxtUIts(Index).Text))) <= 0 Then
      myTxtUDsp(Index).Text = ""
      wUs(l0).wUDsp = 0
      myTxtUIts(Index).Text = ""
      wUs(l0).wUIts = 0
    End If

  End Sub

End Class
