Friend Class frmSplash
	Inherits System.Windows.Forms.Form
	
	Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo Error_Renamed
		
		lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        lblCopyright.Text = "Copyright (C) 1997-" & p_Product_Year

        lblLicenseTo.Text = "License To: " & pLicense

        ' Once Label5 is the parent, the location below is relative to Label5, and the transparent
        ' background shows Label5 rather than the form.
        Label51.Parent = Me.Label5
        Label51.BackColor = Color.Transparent
        Label51.Location = New Point(-2, 20)
		
		Exit Sub
Error_Renamed: 
        MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text & "  Error")
        End
    End Sub
End Class
