' Collects a display count, checks it against pbNoData and stores it in pbNoShow. Then it either
' returns to frmOptions or closes frmMenu and reopens frmResult. Both buttons reset the same
' controls before closing.
Option Strict Off
Option Explicit On
Friend Class frmPbarOpt
	Inherits System.Windows.Forms.Form
	
	Private Sub frmPbarOpt_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
	End Sub
	
	'UPGRADE_WARNING: Event cmdPbarCancel.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cmdPbarCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPbarCancel.Click
		cmdPbarOK.Visible = False
		cmdPbarCancel.Visible = False
		txtPbar0.Text = ""
		txtPbar0.Refresh()
        lblPbar1.Visible = False
		' The Top position comes from dividing 3600 by pTWPerPXY.
		txtPbar1.Top = 3600 / pTWPerPXY
		txtPbar1.ReadOnly = True
		txtPbar1.Text = ""
        frmOptions.Show()
		Me.Close()
	End Sub
	
	
	'UPGRADE_WARNING: Event cmdPbarOK.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub cmdPbarOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPbarOK.Click
		
		Dim ChildForm As String
		Dim recno As Short
		' Val gives 0 for empty or non-numeric text, so such input fails the < 1 test; with
		' pbNoData = 20, "20" passes and "21" is rejected.
		If Val(txtPbar1.Text) < 1 Or Val(txtPbar1.Text) > pbNoData Then
			MsgBox("Enter a correct 'count'", MsgBoxStyle.Exclamation, Me.Text)
			txtPbar1.Focus()
		Else
			
			Me.Hide()
            ' CInt rounds, so "2.6" becomes 3.
            pbNoShow = CInt(Val(txtPbar1.Text))
			cmdPbarOK.Visible = False
			cmdPbarCancel.Visible = False
			txtPbar0.Text = ""
            txtPbar0.Refresh()
            lblPbar1.Visible = False
            txtPbar1.Top = 3600 / pTWPerPXY
            txtPbar1.ReadOnly = True
            txtPbar1.Text = ""
			If pbNoShow < 1 Then
				frmOptions.Show()
            Else
				frmMenu.Close()
				'Close all result forms
				ChildForm = "Results:"
				recno = 8
                ' frmResult is closed only when AnyFormsLeft returns True, and it is shown in
                ' either case.
                If AnyFormsLeft(ChildForm, recno) Then
                    frmResult.Close()
                End If
                frmResult.Show()
            End If
			Me.Close()
		End If
		
	End Sub
	
	Private Sub txtPbar1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPbar1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Call psubKeyLimit(KeyAscii, 0)
		eventArgs.KeyChar = Chr(KeyAscii)
		' When psubKeyLimit leaves KeyAscii as 0, the key is marked handled so it is not entered.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub txtPbar1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPbar1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Enter (code 13) only moves focus to OK and does not click it.
		If KeyCode = 13 Then
            cmdPbarOK.Focus()
		End If
	End Sub
End Class
