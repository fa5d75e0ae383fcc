''' <summary>
''' Lets the user enter up to six card numbers, each with a percentage, and turns them into the
''' shared graph list (gGraphCnt, gGraphPDF, gGraphPer), which is then charted into picChart0 or
''' passed on to frmParameters. Load fills the boxes from that list. Every path into UserUpdate
''' first runs Check_PDF, which blanks incomplete rows, reports bad or repeated numbers, sorts rows
''' by percentage and sums them into wImx. UserUpdate then packs the valid rows to the front,
''' rescales their percentages against wImx and rebuilds the shared list. Leaving a percentage box
''' runs Check_PDF alone, so rows can reorder as soon as focus moves.
''' </summary>
Friend Class frmDiffractgram
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Drawing rectangle corners handed to subChartLPic by cmdUpdate_Click.
	''' </summary>
	Const wwSngX0 As Single = 600
	Const wwSngY0 As Single = 400
	Const wwSngX1 As Single = 5800
	Const wwSngY1 As Single = 7850
	
	''' <summary>
	''' Sum of all row percentages, set by Check_PDF; UserUpdate divides by it, so entries 30 and 20
	''' give wImx 50 and become 60 and 40.
	''' </summary>
	Dim wImx As Single
	
	''' <summary>
	''' Parallel arrays: row i pairs the card number box myTxtPnm(i) with its percentage box
	''' myTxtPer(i), for i 0 to 5.
	''' </summary>
	Private myTxtPnm() As System.Windows.Forms.TextBox
	Private myTxtPer() As System.Windows.Forms.TextBox
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClear.Click
		UserClear(-1)
		myTxtPnm(0).Focus()
	End Sub
	
	Private Sub cmdParam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdParam.Click
		UserUpdate()
		' UserUpdate returns before touching gGraphCnt when Check_PDF reports an error, so this
		' test uses whatever count is current then.
		If gGraphCnt > 0 Then
			Me.Hide()
			frmParameters.Show()
		End If
	End Sub
	
	Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
		Dim objForm As System.Drawing.Graphics
		Dim wSt As String
		objForm = Fnc_AutoRedraw(picChart0)
		wSt = ""
		UserUpdate()
		If gGraphCnt > 0 Then
			Call subChartLPic(picChart0, wSt, wwSngX0, wwSngY0, wwSngX1, wwSngY1)
		End If
	End Sub
	
	Private Sub frmDiffractgram_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim i As Short
		For i = 0 To 5
			If (Not (myTxtPnm(i) Is Nothing)) Then
				myTxtPnm(i).Dispose()
				myTxtPer(i).Dispose()
			End If
		Next 
		Me.Dispose()
	End Sub
	
	Private Sub frmDiffractgram_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, j, k As Short

		' The pTWPerPXX factors cancel, leaving half the width difference: frmMain 1000 wide and
		' this form 400 gives Left 300.
		Me.Left = (pTWPerPXX * frmMain.Width - (pTWPerPXX * Me.Width)) / 2 / pTWPerPXX
		Me.Top = (pTWPerPXY * frmMain.Height - (pTWPerPXY * Me.Height)) / 2 / pTWPerPXY

		ReDim myTxtPnm(5)
		ReDim myTxtPer(5)

		myTxtPnm(0) = txtPnm0
		myTxtPnm(1) = txtPnm1
		myTxtPnm(2) = txtPnm2
		myTxtPnm(3) = txtPnm3
		myTxtPnm(4) = txtPnm4
		myTxtPnm(5) = txtPnm5

		myTxtPer(0) = txtPer0
		myTxtPer(1) = txtPer1
		myTxtPer(2) = txtPer2
		myTxtPer(3) = txtPer3
		myTxtPer(4) = txtPer4
		myTxtPer(5) = txtPer5

		For i = 0 To 5
			If (Not (myTxtPnm(i) Is Nothing)) Then
				AddHandler myTxtPer(i).Leave, New System.EventHandler(AddressOf Me.myTxtPer_Leave)
				AddHandler myTxtPnm(i).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.myTxtPnm_keydown)
				AddHandler myTxtPer(i).KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.myTxtPer_keydown)
				AddHandler myTxtPnm(i).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf Me.myTxtPnm_keypress)
				AddHandler myTxtPer(i).KeyPress, New System.Windows.Forms.KeyPressEventHandler(AddressOf Me.myTxtPer_keypress)
			End If
		Next 

		UserClear(-1)

		For i = 0 To gGraphCnt
			myTxtPnm(i).Text = gGraphPDF(i)
			myTxtPer(i).Text = gGraphPer(i) * 100
		Next 

		' Runs validation and rescaling once, so the loaded rows show in sorted, normalised form.
		Call UserUpdate()

	End Sub
	
	Private Sub myTxtPnm_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		Dim i, j, k As Short
		k = e.KeyCode
		j = e.KeyData \ &H10000
		' Only Enter (13) and Tab move focus; the order runs number, percentage, next number, and
		' Shift steps back, staying put on the first number box.
		If (k <> 13) And (k <> Keys.Tab) Then
			Exit Sub
		End If
		i = System.Array.IndexOf(myTxtPnm, sender)
		If System.Windows.Forms.Control.ModifierKeys = Keys.Shift Then
			Select Case i
				Case 0
					myTxtPnm(i).Focus()
				Case Else
					myTxtPer(i - 1).Focus()
			End Select
		Else
			myTxtPer(i).Focus()
		End If
	End Sub
	
	Private Sub myTxtPnm_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		Dim i, k As Short
		k = Asc(e.KeyChar)
		i = System.Array.IndexOf(myTxtPnm, sender)
		' psubKeyLimit may rewrite k; a result of 0 means the key is dropped.
		Call psubKeyLimit(k, 0)
		e.KeyChar = Chr(k)
		If k = 0 Then
			e.Handled = True
		End If
	End Sub
	
	Private Sub myTxtPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim i As Short
		i = System.Array.IndexOf(myTxtPer, sender)
		' Revalidates and re-sorts all six rows, not just the one left.
		Check_PDF(0)
	End Sub
	
	Private Sub myTxtPer_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		Dim i, j, k As Short
		k = e.KeyCode
		j = e.KeyData \ &H10000
		If (k <> 13) And (k <> Keys.Tab) Then
			Exit Sub
		End If
		i = System.Array.IndexOf(myTxtPer, sender)
		If System.Windows.Forms.Control.ModifierKeys = Keys.Shift Then
			myTxtPnm(i).Focus()
		Else
			' After the last percentage box, focus goes to the Update button.
			Select Case i
				Case 5
					cmdUpdate.Focus()
				Case Else
					myTxtPnm(i + 1).Focus()
			End Select
		End If
	End Sub
	
	Private Sub myTxtPer_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		Dim i, k As Short
		k = Asc(e.KeyChar)
		i = System.Array.IndexOf(myTxtPer, sender)
		Call psubKeyLimit(k, 0)
		e.KeyChar = Chr(k)
		If k = 0 Then
			e.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Clears every row after wkNo; a negative wkNo also clears the chart, so -1 empties everything
	''' and 2 clears rows 3 to 5.
	''' </summary>
	Private Sub UserClear(ByRef wkNo As Short)
		Dim i As Short
		If wkNo < 0 Then
			picChart0.Image = Nothing
		End If
		For i = wkNo + 1 To 5
			myTxtPnm(i).Text = ""
			myTxtPer(i).Text = ""
		Next 
	End Sub
	
	''' <summary>
	''' wkNo is set to 1 if any row fails, after a message box for each failure, and stays 0
	''' otherwise.
	''' </summary>
	Private Sub Check_PDF(ByRef wkNo As Byte)
		Dim i, j, k As Short
		Dim wwPnm, wwPer As String
		wkNo = 0
		wImx = 0
		For i = 0 To 5
			' A row with no number, or a blank, zero or negative percentage, is blanked so it
			' sorts last and UserUpdate skips it.
			If Trim(myTxtPnm(i).Text) = "" Or Val(IIf(Trim(myTxtPer(i).Text) = "", "0", Trim(myTxtPer(i).Text))) <= 0 Then
				myTxtPnm(i).Text = ""
				myTxtPer(i).Text = ""
			Else
				k = PdfSeek(myTxtPnm(i).Text, 0, 0)
				' PdfSeek results 1 and 3 are treated as an invalid number.
				If k = 1 Or k = 3 Then
					MsgBox(myTxtPnm(i).Text & " : Invalid number!", MsgBoxStyle.Exclamation, "PDF Number  Error")
					wkNo = 1
				End If
			End If
			j = i
			For k = i + 1 To 5
				If myTxtPnm(i).Text <> "" And myTxtPnm(i).Text = myTxtPnm(k).Text Then
					MsgBox(myTxtPnm(i).Text & " : Already opened!", MsgBoxStyle.Exclamation, "PDF Number  Error")
					wkNo = 1
				End If
				' j tracks the largest percentage among rows i to 5; swapping it into row i gives
				' a descending selection sort, with rows 40, 70, 10 ending as 70, 40, 10.
				If CSng(Val(IIf(Trim(myTxtPer(j).Text) = "", "0", Trim(myTxtPer(j).Text)))) < CSng(Val(IIf(Trim(myTxtPer(k).Text) = "", "0", Trim(myTxtPer(k).Text)))) Then
					j = k
				End If
			Next 
			wImx = wImx + Val(IIf(Trim(myTxtPer(j).Text) = "", "0", Trim(myTxtPer(j).Text)))

			wwPnm = myTxtPnm(i).Text
			wwPer = myTxtPer(i).Text
			myTxtPnm(i).Text = myTxtPnm(j).Text
			myTxtPer(i).Text = myTxtPer(j).Text
			myTxtPnm(j).Text = wwPnm
			myTxtPer(j).Text = wwPer
		Next 
	End Sub
	
	Private Sub UserUpdate()
		Dim i, j As Short
		Dim k As Byte
		Dim wPnm, wID, wIG, wVal As String
		Dim wIndexE As Single
		wPnm = ""
		wID = ""
		wIG = ""
		Call Check_PDF(k)
		If k > 0 Then
			Exit Sub
		End If
		' Rows are already sorted with blanks last, so packing valid rows to the front keeps their
		' order.
		gGraphCnt = 0
		For i = 0 To 5
			If Trim(myTxtPnm(i).Text) <> "" And Val(IIf(Trim(myTxtPer(i).Text) = "", "0", Trim(myTxtPer(i).Text))) > 0 Then
				wPnm = ""
				wIndexE = 0
				pPIDNum = myTxtPnm(i).Text
				Call CardRad(wPnm, wID, wIG)
				Call CnvPicode(0, 0, wPnm)
				' Named anodes get fixed wavelengths; anything else uses the numeric wID from
				' CardRad, and a value of zero or below falls back to 1.54056.
				Select Case wPnm
					Case "CrKa"
						wIndexE = 2.2897
					Case "FeKa"
						wIndexE = 1.93604
					Case "CoKa"
						wIndexE = 1.78897
					Case "CuKa"
						wIndexE = 1.54184
					Case "MoKa"
						wIndexE = 0.7093
					Case "AgKa"
						wIndexE = 0.55941
					Case Else
						wIndexE = Val(IIf(Trim(wID) = "", "0", Trim(wID)))
				End Select
				If wIndexE <= 0 Then
					wIndexE = 1.54056
				End If
				myTxtPnm(gGraphCnt).Text = myTxtPnm(i).Text
				' Int truncates, so three equal rows each show 33.
				myTxtPer(gGraphCnt).Text = Int(Val(Trim(myTxtPer(i).Text)) / wImx * 100)
				gGraphCnt = gGraphCnt + 1
				' Entries are stored from index 1, at the count just incremented; this loop never
				' writes index 0.
				ReDim Preserve gGraphPDF(gGraphCnt)
				ReDim Preserve gGraphPer(gGraphCnt)
				' The card number is split 2-3-4, e.g. "123456789" gives "12-345-6789", and the
				' wavelength starts at character 35, as in a card window's title.
				gGraphPDF(gGraphCnt) = Microsoft.VisualBasic.Left(myTxtPnm(gGraphCnt - 1).Text, 2) & "-" & Mid(myTxtPnm(gGraphCnt - 1).Text, 3, 3) & "-" & Mid(myTxtPnm(gGraphCnt - 1).Text, 6, 4) & Space(12) & "Wavelength:" & wIndexE
				' Stored as a fraction, so 60 in the box becomes 0.6.
				gGraphPer(gGraphCnt) = Val(Trim(myTxtPer(gGraphCnt - 1).Text)) / 100
			End If
		Next 
		If gGraphCnt < 1 Then
			Exit Sub
		End If
		' Blanks the rows left over after packing, leaving the chart as it is.
		Call UserClear(gGraphCnt - 1)
	End Sub
End Class
