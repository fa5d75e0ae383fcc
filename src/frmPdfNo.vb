' Collects a range of nine-digit PDF numbers, each made of a two-digit prefix chosen in a combo
' box, a three-digit middle part and a four-digit last part, and passes every number in that range
' to PdfSeek. Load centres the form, puts the From and To text boxes into arrays and hooks shared
' Enter, Leave, KeyPress, KeyDown and KeyUp handlers, which find the sending box by its array
' index. The handlers accept only digits, zero-pad each part on leaving, copy the From prefix and
' middle part into the To boxes, and move focus forward when a box fills or a navigation key is
' pressed. The OK button runs subPdfNo, which checks both ends, puts them in order and walks every
' number between them.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Friend Class frmPdfNo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in the From KeyUp handler when a box auto-advances because it reached MaxLength, and
    ''' cleared by every KeyPress in either group; while it is set, the To Leave handler skips its
    ''' zero-padding.
    ''' </summary>
    Private myMaxLength As Boolean      '' "MaxLength"発生フラグ

    '' ツールバー TEXT
    Private myTxtPdfNoF() As TextBox
    ''' <summary>
    ''' In both arrays, index 0 is the prefix, 1 the three-digit part and 2 the four-digit part.
    ''' </summary>
    Private myTxtPdfNoT() As TextBox

    ''' <summary>
    ''' Disposes each From/To pair stored in Load, tested on the From entry, then disposes the form.
    ''' </summary>
    Private Sub frmPdfno_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim i As Short

        For i = 0 To 2
            If (Not myTxtPdfNoF(i) Is Nothing) Then
                myTxtPdfNoF(i).Dispose()
                myTxtPdfNoT(i).Dispose()
            End If
        Next

        Me.Dispose()

    End Sub

    Private Sub cmdPdfNoCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPdfNoCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdPdfNoOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPdfNoOK.Click
        Call subPdfNo()
        Me.Close()
    End Sub

    Private Sub frmPdfNo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' The pTWPerPXX factor cancels out, so Left is half the width difference: a 1000-pixel
        ' main form and a 400-pixel dialog give 300; Top is worked the same way with heights.
        Me.Left = CInt((pTWPerPXX * frmMain.Width - pTWPerPXX * Me.Width) / 2 / pTWPerPXX)
        Me.Top = CInt((pTWPerPXY * frmMain.Height - pTWPerPXY * Me.Height) / 2 / pTWPerPXY)
        Me.Owner = frmMain

        ReDim myTxtPdfNoF(2)
        ReDim myTxtPdfNoT(2)
        myTxtPdfNoF(0) = txtPdfNoF0
        myTxtPdfNoF(1) = txtPdfNoF1
        myTxtPdfNoF(2) = txtPdfNoF2
        myTxtPdfNoT(0) = txtPdfNoT0
        myTxtPdfNoT(1) = txtPdfNoT1
        myTxtPdfNoT(2) = txtPdfNoT2
        Dim TCnt As Short
        ' Starts at 1 because From index 0 is never edited; the From prefix comes from CmbPdfNoF
        ' instead.
        For TCnt = 1 To 2
            If (Not myTxtPdfNoF(TCnt) Is Nothing) Then
                AddHandler myTxtPdfNoF(TCnt).Enter, New System.EventHandler(AddressOf txtPdfNoF_Enter)
                AddHandler myTxtPdfNoF(TCnt).Leave, New System.EventHandler(AddressOf txtPdfNoF_Leave)
                AddHandler myTxtPdfNoF(TCnt).KeyPress, _
                    New System.Windows.Forms.KeyPressEventHandler(AddressOf txtPdfNoF_KeyPress)
                AddHandler myTxtPdfNoF(TCnt).KeyDown, _
                    New System.Windows.Forms.KeyEventHandler(AddressOf txtPdfNoF_KeyDown)
                AddHandler myTxtPdfNoF(TCnt).KeyUp, _
                    New System.Windows.Forms.KeyEventHandler(AddressOf txtPdfNoF_KeyUp)
            End If
        Next
        For TCnt = 0 To 2
            If (Not myTxtPdfNoT(TCnt) Is Nothing) Then
                AddHandler myTxtPdfNoT(TCnt).Enter, New System.EventHandler(AddressOf txtPdfNoT_Enter)
                AddHandler myTxtPdfNoT(TCnt).Leave, New System.EventHandler(AddressOf txtPdfNoT_Leave)
                AddHandler myTxtPdfNoT(TCnt).KeyPress, _
                    New System.Windows.Forms.KeyPressEventHandler(AddressOf txtPdfNoT_KeyPress)
                AddHandler myTxtPdfNoT(TCnt).KeyDown, _
                    New System.Windows.Forms.KeyEventHandler(AddressOf txtPdfNoT_KeyDown)
                AddHandler myTxtPdfNoT(TCnt).KeyUp, _
                    New System.Windows.Forms.KeyEventHandler(AddressOf txtPdfNoT_KeyUp)
            End If
        Next

        Me.CmbPdfNoF.Items.Add("00")
        Me.CmbPdfNoF.Items.Add("01")
        Me.CmbPdfNoF.Items.Add("03")
        '' ""[変更]08-01-04
        If p_Product_Name = "PLU" Then
            Me.CmbPdfNoF.Items.Add("04")
        End If

        Me.CmbPdfNoF.Items.Add("05")
        ' Selecting index 0 fires cmbPdfNoF_SelectedIndexChanged, so To box 0 already reads 00
        ' before the next line sets the same value.
        Me.CmbPdfNoF.SelectedIndex = 0
        myTxtPdfNoT(0).Text = "00"

        ' Defaults give a From number of prefix, 001, 0001; To box 2 keeps its designer text, and
        ' subPdfNo replaces a zero value there with From box 2.
        myTxtPdfNoF(1).Text = "001"         '' 追加07-12-11
        myTxtPdfNoT(1).Text = "001"
        myTxtPdfNoF(2).Text = "0001"         '' 追加07-12-11

    End Sub

    Private Sub cmbPdfNoF_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbPdfNoF.SelectedIndexChanged
        myTxtPdfNoT(0).Text = CmbPdfNoF.Text
    End Sub

#Region "PDF Number"
    ''' <summary>
    ''' Selecting all the text lets a typed digit replace the whole part.
    ''' </summary>
    Private Sub txtPdfNoF_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        '' From : "Enter"
        Dim Index As Short = Array.IndexOf(myTxtPdfNoF, sender)
        myTxtPdfNoF(Index).SelectionStart = 0
        myTxtPdfNoF(Index).SelectionLength = Len(myTxtPdfNoF(Index).Text)
    End Sub

    Private Sub txtPdfNoF_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        '' From : "Leave" Control ""変換
        Dim Index As Short = Array.IndexOf(myTxtPdfNoF, sender)

        Select Case Index
            Case 1
                ' Val reads the leading number and the format pads it to three digits, so 7
                ' becomes 007 and an empty box becomes 000.
                myTxtPdfNoF(Index).Text = String.Format("{0,3:000}", Val(myTxtPdfNoF(Index).Text))
            Case 2
                myTxtPdfNoF(Index).Text = String.Format("{0,4:0000}", Val(myTxtPdfNoF(Index).Text))
            Case Else

        End Select

        ' Only index 1 reaches this in practice, so the To middle part follows the From middle
        ' part; the four-digit part is not copied.
        If Index < 2 Then
            myTxtPdfNoT(Index).Text = myTxtPdfNoF(Index).Text
        End If

    End Sub

    Private Sub txtPdfNoF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Index As Short = Array.IndexOf(myTxtPdfNoF, sender)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Any key press, accepted or not, clears the auto-advance flag, so the next To Leave pads
        ' again.
        myMaxLength = False
        ' Only digits and BackSpace pass; any other character becomes Chr(0) and is marked
        ' handled, so the box ignores it.
        If Chr(KeyAscii) Like "[0-9]" Then
        ElseIf KeyAscii = 8 Then 'BackSpace
        Else
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtPdfNoF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        '' From : "KeyDown" "Control ""変換
        Dim Index As Short = Array.IndexOf(myTxtPdfNoF, sender)
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000

        ' Down (40), Enter (13) or Tab (9) moves focus forward: from the middle part to the last
        ' part, and from the last part to To box 2.
        If KeyCode = 40 Or KeyCode = 13 Or KeyCode = 9 Then
            '' "↓"  "Enter"  "Tab"
            Select Case Index
                Case 1
                    myTxtPdfNoF(Index + 1).Focus()

                Case 2
                    myTxtPdfNoT(2).Focus()
            End Select
        End If

    End Sub

    Private Sub txtPdfNoF_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        '' From : "KeyUp" 次の"  TEXT"  "Focus"
        Dim Index As Short = Array.IndexOf(myTxtPdfNoF, sender)

        ' Navigation keys already moved focus in KeyDown, and ShiftKey is skipped as well, so
        ' these keys never trigger the length check.
        If e.KeyCode.ToString = "ShiftKey" Or e.KeyCode.ToString = "Tab" Or e.KeyCode.ToString = "Return" Or e.KeyCode.ToString = "Down" Then
            Exit Sub
        End If

        ' Once a part reaches MaxLength, the flag is set and focus jumps ahead, so typing runs
        ' through From box 1, From box 2 and then To box 2.
        If Len(myTxtPdfNoF(Index).Text) = myTxtPdfNoF(Index).MaxLength Then
            myMaxLength = True
            If Index = 2 Then
                myTxtPdfNoT(2).Focus()
            Else
                myTxtPdfNoF(Index + 1).Focus()
            End If
        End If

    End Sub
#End Region

#Region "PDF Number ""上(TO)"
    Private Sub txtPdfNoT_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        '' From : "Enter"  ""上(TO)
        Dim Index As Short = Array.IndexOf(myTxtPdfNoT, sender)
        ' Only the four-digit To part selects all its text on entry; To boxes 0 and 1 usually hold
        ' values copied from the From side.
        If Index = 2 Then
            myTxtPdfNoT(Index).SelectionStart = 0
            myTxtPdfNoT(Index).SelectionLength = Len(myTxtPdfNoT(Index).Text)
        End If
    End Sub

    Private Sub txtPdfNoT_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        '' From : "Leave"  ""類換 Control(上(TO))
        Dim Index As Short = Array.IndexOf(myTxtPdfNoT, sender)

        ' Just after an auto-advance from a full From box, leaving a To box before typing anything
        ' leaves its text unpadded.
        If myMaxLength Then
            Exit Sub
        End If

        ' Pads the same way as the From side: three digits for index 1 and four for index 2, so 42
        ' becomes 0042.
        Select Case Index
            Case 1
                myTxtPdfNoT(Index).Text = String.Format("{0,3:000}", Val(myTxtPdfNoT(Index).Text))
            Case 2
                myTxtPdfNoT(Index).Text = String.Format("{0,4:0000}", Val(myTxtPdfNoT(Index).Text))
            Case Else

        End Select

    End Sub

    Private Sub txtPdfNoT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim Index As Short = Array.IndexOf(myTxtPdfNoT, sender)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        myMaxLength = False

        If Chr(KeyAscii) Like "[0-9]" Then
        ElseIf KeyAscii = 8 Then 'BackSpace
        Else
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True

    End Sub

    Private Sub txtPdfNoT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        '' From : "KeyDown"  ""類換 Control(上(TO))
        Dim Index As Short = Array.IndexOf(myTxtPdfNoT, sender)
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000

        If KeyCode = 40 Or KeyCode = 13 Or KeyCode = 9 Then
            '' "↓"  "Enter"  "Tab"
            Select Case Index
                Case 2
                    ' Pads here because focus goes straight to OK, so 5 becomes 0005.
                    myTxtPdfNoT(Index).Text = String.Format("{0,4:0000}", Val(myTxtPdfNoT(Index).Text))
                    cmdPdfNoOK.Focus()

                Case Else

            End Select
        End If

    End Sub

    Private Sub txtPdfNoT_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        '' From : "KeyUp"  ""類換 Control(上(TO))  次の"  "Focus"
        Dim Index As Short = Array.IndexOf(myTxtPdfNoT, sender)

        If e.KeyCode.ToString = "Tab" Or e.KeyCode.ToString = "Return" Or e.KeyCode.ToString = "Down" Then
            Exit Sub
        End If

        ' Only To box 2 auto-advances once it is full, and it moves to the OK button; unlike the
        ' From side, this does not set the flag.
        If Len(myTxtPdfNoT(Index).Text) = myTxtPdfNoT(Index).MaxLength Then
            Select Case Index
                Case 2
                    cmdPdfNoOK.Focus()

                Case Else

            End Select
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Builds both nine-digit numbers and stops, closing the form, if PdfSeek with arguments 1,1
    ''' returns a positive value for either end; otherwise it swaps the ends if needed and visits
    ''' every number from the lower to the higher.
    ''' </summary>
    Private Sub subPdfNo()
        Dim StrPdfNoF As String
        Dim StrPdfNoT As String
        Dim StrPdfNoW As String

        '  PDF Number From
        StrPdfNoF = Me.CmbPdfNoF.Text & Me.myTxtPdfNoF(1).Text & Me.myTxtPdfNoF(2).Text
        ' Joins the prefix, middle and last parts, so 01, 001 and 0001 give 010010001.
        Call PdfNoMake(StrPdfNoF)
        '' 存在 Chack From
        If PdfSeek(StrPdfNoF, 1, 1) > 0 Then
            Me.Close()
            Exit Sub
        End If

        '  PDF Number To
        If Val(myTxtPdfNoT(2).Text) = 0 Then
            ' A To last part that is 0 or empty falls back to the From last part, so when the
            ' middle parts match only one number is handled.
            myTxtPdfNoT(2).Text = myTxtPdfNoF(2).Text
        End If
        StrPdfNoT = Me.myTxtPdfNoT(0).Text & Me.myTxtPdfNoT(1).Text & Me.myTxtPdfNoT(2).Text
        Call PdfNoMake(StrPdfNoT)

        '' 存在 Chack To
        If PdfSeek(StrPdfNoT, 1, 1) > 0 Then
            Me.Close()
            Exit Sub
        End If

        ' CInt drops the leading zeros (010010001 becomes 10010001), so the comparison is numeric;
        ' a reversed range is swapped, not rejected.
        If CInt(StrPdfNoF) > CInt(StrPdfNoT) Then
            StrPdfNoW = StrPdfNoF
            StrPdfNoF = StrPdfNoT
            StrPdfNoT = StrPdfNoW
        End If

        Dim Cc As Integer
        ' The loop counts through the whole nine-digit value, so a range that crosses a
        ' middle-part boundary, such as 010010001 to 010020001, visits all 10001 numbers in
        ' between.
        For Cc = CInt(StrPdfNoF) To CInt(StrPdfNoT)

            ' Bookmark 数
            If PdfSeek(String.Format("{0,9:000000000}", Cc), 1, 0) = 1 Then
                MsgBox("PDF2plus supports to open up to 10 cards.", MsgBoxStyle.OkOnly, "PDF2plus")
                Me.Close()
                Exit For
            End If

            ' The document ribbon is made visible and sub_SetFormPosition is called with pPIDNum
            ' and frmMain only when PdfSeek with arguments 1,1 returns 0.
            If PdfSeek(String.Format("{0,9:000000000}", Cc), 1, 1) = 0 Then
                With pClsDocu1
                    '' ""[変更]07-07-15   start
                    .RibbonDocu1.Visibility = Windows.Visibility.Visible
                    '' ""[変更]07-07-15   end
                    Call Module3.sub_SetFormPosition(pPIDNum, frmMain)
                End With
            End If

        Next Cc

    End Sub
End Class
