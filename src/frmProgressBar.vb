' A progress form that resets the shared flag pPBarFlg to 0 on load and sets it to 1 when its stop
' button closes it.
Option Strict Off
Option Explicit On
Friend Class frmProgressBar
	Inherits System.Windows.Forms.Form
	
	Private Sub frmProgressBar_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		pPBarFlg = 0
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	
	Private Sub cmdPbarStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPbarStop.Click
		' The flag is set before Close, so it already reads 1 once the form is gone.
		pPBarFlg = 1
		Me.Close()
	End Sub
End Class
