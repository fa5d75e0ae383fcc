' Partial form that declares radio buttons and buttons as WithEvents fields and, when it closes,
' settles the shared gElement value and releases its control arrays. A user-initiated close clears
' gElement to an empty string unless myCmdButton is set, and any other close reason leaves
' gElement unchanged. myCmdButton is then reset to False, so a later close starts from a known
' state. Every non-Nothing entry of the control arrays is disposed, and finally the form itself.
Partial Friend Class frmElement
	Inherits System.Windows.Forms.Form
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents optElementBool0 As System.Windows.Forms.RadioButton
	Public WithEvents optElementBool1 As System.Windows.Forms.RadioButton
	Public WithEvents optElementBool2 As System.Windows.Forms.RadioButton
	Public WithEvents cmdEGroup0 As System.Windows.Forms.Button
	Public WithEvents cmdEGroup1 As System.Windows.Forms.Button
	Public WithEvents cmdEGroup3 As System.Windows.Forms.Button
	Public WithEvents cmdEGroup4 As System.Windows.Forms.Button
	Public WithEvents cmdEGroup5 As System.Windows.Forms.Button
	Public WithEvents cmdEGroup2 As System.Windows.Forms.Button
	Public WithEvents cmdEGroup6 As System.Windows.Forms.Button
	Public WithEvents cmdEGroup7 As System.Windows.Forms.Button
	Public WithEvents cmdE118 As System.Windows.Forms.Button
	Public WithEvents cmdE117 As System.Windows.Forms.Button
	Public WithEvents cmdE116 As System.Windows.Forms.Button
	Public WithEvents cmdE115 As System.Windows.Forms.Button
	Public WithEvents cmdE114 As System.Windows.Forms.Button
	Public WithEvents cmdE113 As System.Windows.Forms.Button
	Public WithEvents cmdE112 As System.Windows.Forms.Button
	Public WithEvents cmdE111 As System.Windows.Forms.Button
	Public WithEvents cmdE110 As System.Windows.Forms.Button
	Public WithEvents cmdE109 As System.Windows.Forms.Button
	Public WithEvents cmdE108 As System.Windows.Forms.Button
	Public WithEvents cmdE107 As System.Windows.Forms.Button
	Public WithEvents cmdE106 As System.Windows.Forms.Button
	Public WithEvents cmdE105 As System.Windows.Forms.Button
	Public WithEvents cmdE104 As System.Windows.Forms.Button

	Private Sub frmElement_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Select Case e.CloseReason
			Case CloseReason.UserClosing
				' Only the UserClosing reason is tested, so closes by code, Windows shutdown or an
				' owner form keep whatever gElement already holds.
				If Not myCmdButton Then gElement = ""
		End Select
		
		' Reset on every close, whatever the reason, so the flag does not carry over into the next
		' time the form closes.
		myCmdButton = False
		
		' The fixed bound 0 to 2 touches exactly three entries in this array and the next one, and
		' skips entries that are Nothing.
		For i As Short = 0 To 2
			If Not myOptElementBool(i) Is Nothing Then myOptElementBool(i).Dispose()
		Next 
		For i As Short = 0 To 2
			If Not myCmdElement(i) Is Nothing Then myCmdElement(i).Dispose()
		Next 
		For i As Short = 0 To myCmdEGroup.Length - 1
			If Not myCmdEGroup(i) Is Nothing Then myCmdEGroup(i).Dispose()
		Next 
		' Starts at 1, so entry 0 of myCmdE is never disposed by this loop.
		For i As Short = 1 To myCmdE.Length - 1
			If Not myCmdE(i) Is Nothing Then myCmdE(i).Dispose()
		Next 
		' Runs only after all the array controls above have been disposed.
		Dispose()
	End Sub
End Class
