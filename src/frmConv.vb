' Converts between a d-spacing and a 2Theta diffraction angle for a wavelength chosen from preset
' radio buttons or typed in. The Leave handlers of the two text boxes parse, range-check and round
' each entry into the wtxtConvIn and wtxtConvWL fields. The OK handler computes only from those
' fields, not from the text. Leaving a box, or pressing Enter or Tab in it, therefore runs its
' Leave handler before the OK click reads the values. Clear and errors reset the input box;
' closing disposes the radio buttons and the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmConv
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Conversion direction: 0 means a d-spacing is entered and 2Theta is shown, 1 the reverse;
	''' only OptConv_CheckedChanged sets it.
	''' </summary>
	Dim wOptConv As Short
	
	''' <summary>
	''' Input rounded to five decimals by txtConvIn_Leave; in direction 1 it holds half the typed
	''' 2Theta, which is Theta.
	''' </summary>
	Dim wtxtConvIn As Single
	''' <summary>
	''' Wavelength used by OK, set by a preset button in OptWL_CheckedChanged or by typing, via
	''' txtConvWL_Leave.
	''' </summary>
	Dim wtxtConvWL As Single
	
	''' <summary>
	''' These arrays let the shared CheckedChanged handlers find which button fired with
	''' Array.IndexOf.
	''' </summary>
	Private myOptConv() As System.Windows.Forms.RadioButton
	Private myOptWL() As System.Windows.Forms.RadioButton
	
	
	
	Private Sub cmdConvOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConvOk.Click
		Dim strOutBuffer As String
		Dim pi, konozo, sita, dataOpen As Double
		Dim result As Single
		
		' ---------------- BASIC BLOCK --------------
		On Error GoTo ERR_cmdConvOk_Click
		' -------------------------------------------
		strOutBuffer = ""
		' Tests the text, not the stored Single: an empty box or a literal "0" only refocuses that
		' box and computes nothing.
		If txtConvWL.Text = "" Or txtConvWL.Text = "0" Then
			txtConvWL.Focus()
			Exit Sub
		End If
		If txtConvIn.Text = "" Or txtConvIn.Text = "0" Then
			txtConvIn.Focus()
			Exit Sub
		End If
		txtConvIn.ReadOnly = True
		txtConvOut.ReadOnly = False
		Select Case wOptConv
			Case 0
				' The wavelength is halved before it is passed, and strOutBuffer is displayed
				' afterwards as the result.
				Card2thCnv(strOutBuffer, wtxtConvIn, wtxtConvWL / 2)
			Case 1
				pi = 3.1415926#
				' Worked example: 2Theta 30 was stored as Theta 15, so konozo ≈ 0.2618 rad and
				' sita = 2·sin ≈ 0.5176; with 1.54056 the d-spacing is ≈ 2.97624.
				konozo = wtxtConvIn * pi / 180#
				sita = 2 * Math.Sin(konozo)
				result = wtxtConvWL / sita
				strOutBuffer = String.Format("{0:#0.00000}", Val(result))
		End Select
		txtConvOut.Text = strOutBuffer
		txtConvOut.ReadOnly = True
		cmdConvClear.Focus()
		Exit Sub
		
		' ------------------------- BASIC BLOCK ------------------------
ERR_cmdConvOk_Click: 
		' Any runtime error is shown, then the input box is cleared, unlocked and focused for a
		' new entry.
		MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, Text & "  Error")
		Sub_Form()
		txtConvIn.Focus()
		'----------------------------------------------------------------
	End Sub
	Private Sub cmdConvCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConvCancel.Click
		Me.Hide()
	End Sub
	Private Sub cmdConvClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConvClear.Click
		Sub_Form()
		txtConvIn.Focus()
	End Sub
	Private Sub Sub_Form()
		txtConvIn.ReadOnly = False
		txtConvIn.Text = ""
		txtConvOut.Text = ""
	End Sub
	
	''' <summary>
	''' Releases the button controls listed in both arrays, then the form itself.
	''' </summary>
	Private Sub frmConv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim index As Short
		For index = 0 To 1
			If myOptConv(index) Is Nothing = False Then
				myOptConv(index).Dispose()
			End If
		Next 
		For index = 0 To myOptWL.Length - 1
			If myOptWL(index) Is Nothing = False Then
				myOptWL(index).Dispose()
			End If
		Next index
		
		Me.Dispose()
	End Sub
	
	Private Sub frmConv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim index As Short
		' Two direction buttons and eight wavelength buttons, indices 0 to 7; the handlers' Select
		' Case values match these indices.
		ReDim myOptConv(1)
		ReDim myOptWL(7)
		
		myOptConv(0) = OptConv0
		myOptConv(1) = OptConv1
		
		myOptWL(0) = OptWL0
		myOptWL(1) = OptWL1
		myOptWL(2) = OptWL2
		myOptWL(3) = OptWL3
		myOptWL(4) = OptWL4
		myOptWL(5) = OptWL5
		myOptWL(6) = OptWL6
		myOptWL(7) = OptWL7
		
		' Handlers are attached before the Checked assignments below so those assignments can run
		' them and fill wavelength and labels.
		For index = 0 To 1
			If myOptConv(index) Is Nothing = False Then
				AddHandler myOptConv(index).CheckedChanged, New System.EventHandler(AddressOf OptConv_CheckedChanged)
			End If
		Next 
		
		For index = 0 To myOptWL.Length - 1
			If myOptWL(index) Is Nothing = False Then
				AddHandler myOptWL(index).CheckedChanged, New System.EventHandler(AddressOf OptWL_CheckedChanged)
			End If
		Next index
		
		
		' ------------------------ Inialize Sub Form Data --------------------------
		txtConvIn.ReadOnly = False
		txtConvIn.Text = ""
		txtConvOut.Text = ""
		
		txtConvWL.Text = "1.54056"
		myOptWL(0).Checked = True
		myOptConv(0).Checked = True
		
		myOptWL(0).Text = "1.54056__Cu Ka1"
		myOptWL(1).Text = "1.54184__Cu Ka"
		myOptWL(2).Text = "2.28970__Cr Ka1"
		myOptWL(3).Text = "1.93604__Fe Ka1"
		myOptWL(4).Text = "1.78897__Co Ka1"
		myOptWL(5).Text = "0.70930__Mo Ka1"
		myOptWL(6).Text = "0.55941__Ag Ka1"
		myOptWL(7).Text = "Input Wavelength"
	End Sub
	
	Private Sub OptConv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim index As Short = Array.IndexOf(myOptConv, sender)
		Select Case index
			Case 0
				wOptConv = 0
				LblIn.Text = "d-spacing : "
				LblOut.Text = "   2Theta : "
			Case 1
				wOptConv = 1
				LblIn.Text = "   2Theta : "
				LblOut.Text = "d-spacing : "
		End Select
		LblIn.Refresh()
		LblOut.Refresh()
		txtConvIn.Focus()
	End Sub
	
	Private Sub OptWL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim index As Short = Array.IndexOf(myOptWL, sender)
		
		' Presets refill the box and lock it again. Index 7 clears it and exits before CSng,
		' leaving it editable for txtConvWL_Leave to parse.
		txtConvWL.ReadOnly = False
		Select Case index
			Case 0
				txtConvWL.Text = "1.54056"
			Case 1
				txtConvWL.Text = "1.54184"
			Case 2
				txtConvWL.Text = "2.28970"
			Case 3
				txtConvWL.Text = "1.93604"
			Case 4
				txtConvWL.Text = "1.78897"
			Case 5
				txtConvWL.Text = "0.70930"
			Case 6
				txtConvWL.Text = "0.55941"
			Case 7
				txtConvWL.Text = ""
				txtConvWL.Focus()
				Exit Sub
		End Select
		' Keeps the stored wavelength in step with the preset text, since OK reads only the field.
		wtxtConvWL = CSng(txtConvWL.Text)
		txtConvWL.ReadOnly = True
		txtConvIn.Focus()
	End Sub
	
	Private Sub txtConvIn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtConvIn.KeyDown
		' Enter or Tab moves focus to OK, which triggers txtConvIn_Leave and stores the input
		' first.
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Return Or KeyCode = System.Windows.Forms.Keys.Tab Then
			cmdConvOk.Focus()
		End If
	End Sub
	
	Private Sub txtConvIn_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtConvIn.KeyPress
		' psubKeyLimit gets the key by reference; a result of 0 marks the key handled, so the
		' character is dropped.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		psubKeyLimit(KeyAscii, 0)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtConvIn_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConvIn.Leave
		Dim test As Single
		Dim result As String
		
		If txtConvIn.Text = "" Then
			Exit Sub
		End If
		If Not IsNumeric(txtConvIn.Text) Then
			txtConvIn.Text = ""
			txtConvIn.Focus()
			Exit Sub
		End If
		
		' Direction 1 halves the angle here, so 2Theta 30 gives 15. The overflow limit below then
		' applies to Theta, not the typed 2Theta.
		Select Case wOptConv
			Case 0
				test = CSng(txtConvIn.Text)
			Case 1
				test = CSng(txtConvIn.Text) / 2
		End Select
		' --------- Overflow --------
		If test > 9999.9999# Then
			MsgBox("Over Flow !", MsgBoxStyle.Exclamation, Text & "  Error")
			txtConvIn.Text = ""
			txtConvIn.Focus()
			Exit Sub
		End If
		' Rounding goes through a five-decimal string, so 1.234567 is stored as 1.23457.
		result = String.Format("{0:#0.00000}", Val(test))
		wtxtConvIn = CSng(result)
	End Sub
	
	Private Sub txtConvWL_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtConvWL.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		If KeyCode = System.Windows.Forms.Keys.Return Or KeyCode = System.Windows.Forms.Keys.Tab Then
			txtConvIn.Focus()
		End If
	End Sub
	
	Private Sub txtConvWL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtConvWL.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		psubKeyLimit(KeyAscii, 0)
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtConvWL_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConvWL.Leave
		Dim test As Single
		Dim result As String
		If txtConvWL.Text = "" Then
			Exit Sub
		End If
		If Not IsNumeric(txtConvWL.Text) Then
			txtConvWL.Text = ""
			txtConvWL.Focus()
			Exit Sub
		End If
		
		' Wavelengths above 9.99999 are rejected with a message and the box is cleared; the rest
		' are rounded to five decimals like the input.
		test = CSng(txtConvWL.Text)
		' --------- Overflow --------
		If test > 9.99999# Then
			MsgBox("Over Flow !", MsgBoxStyle.Exclamation, Text & "  Error")
			txtConvWL.Text = ""
			txtConvWL.Focus()
			Exit Sub
		End If
		result = String.Format("{0:#0.00000}", Val(test))
		wtxtConvWL = CSng(result)
	End Sub
	
End Class
