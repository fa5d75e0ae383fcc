<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgressBar
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdPbarStop As System.Windows.Forms.Button
	Public WithEvents cmdPbarOK As System.Windows.Forms.Button
	Public WithEvents cmdPbarCancel As System.Windows.Forms.Button
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.cmdPbarStop = New System.Windows.Forms.Button
Me.cmdPbarOK = New System.Windows.Forms.Button
Me.cmdPbarCancel = New System.Windows.Forms.Button
Me.Pbar1 = New System.Windows.Forms.ProgressBar
Me.txtBox1 = New System.Windows.Forms.TextBox
Me.SuspendLayout()
'
'cmdPbarStop
'
Me.cmdPbarStop.BackColor = System.Drawing.SystemColors.Control
Me.cmdPbarStop.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdPbarStop.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPbarStop.Location = New System.Drawing.Point(132, 64)
Me.cmdPbarStop.Name = "cmdPbarStop"
Me.cmdPbarStop.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdPbarStop.Size = New System.Drawing.Size(58, 22)
Me.cmdPbarStop.TabIndex = 0
Me.cmdPbarStop.Text = "Cancel"
Me.cmdPbarStop.UseVisualStyleBackColor = False
'
'cmdPbarOK
'
Me.cmdPbarOK.BackColor = System.Drawing.SystemColors.Control
Me.cmdPbarOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdPbarOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPbarOK.Location = New System.Drawing.Point(194, 64)
Me.cmdPbarOK.Name = "cmdPbarOK"
Me.cmdPbarOK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdPbarOK.Size = New System.Drawing.Size(58, 22)
Me.cmdPbarOK.TabIndex = 1
Me.cmdPbarOK.Text = "O K"
Me.cmdPbarOK.UseVisualStyleBackColor = False
Me.cmdPbarOK.Visible = False
'
'cmdPbarCancel
'
Me.cmdPbarCancel.BackColor = System.Drawing.SystemColors.Control
Me.cmdPbarCancel.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdPbarCancel.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPbarCancel.Location = New System.Drawing.Point(257, 64)
Me.cmdPbarCancel.Name = "cmdPbarCancel"
Me.cmdPbarCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdPbarCancel.Size = New System.Drawing.Size(58, 22)
Me.cmdPbarCancel.TabIndex = 2
Me.cmdPbarCancel.Text = "Cancel"
Me.cmdPbarCancel.UseVisualStyleBackColor = False
Me.cmdPbarCancel.Visible = False
'
'Pbar1
'
Me.Pbar1.Location = New System.Drawing.Point(14, 33)
Me.Pbar1.Name = "Pbar1"
Me.Pbar1.Size = New System.Drawing.Size(293, 16)
Me.Pbar1.TabIndex = 7
'
'txtBox1
'
Me.txtBox1.BackColor = System.Drawing.SystemColors.ButtonFace
Me.txtBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
Me.txtBox1.Location = New System.Drawing.Point(14, 4)
Me.txtBox1.Name = "txtBox1"
Me.txtBox1.Size = New System.Drawing.Size(293, 12)
Me.txtBox1.TabIndex = 8
'
'frmProgressBar
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(327, 97)
Me.ControlBox = False
Me.Controls.Add(Me.txtBox1)
Me.Controls.Add(Me.Pbar1)
Me.Controls.Add(Me.cmdPbarStop)
Me.Controls.Add(Me.cmdPbarOK)
Me.Controls.Add(Me.cmdPbarCancel)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Location = New System.Drawing.Point(18, 22)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmProgressBar"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Progress Bar"
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
	Friend WithEvents Pbar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents txtBox1 As System.Windows.Forms.TextBox
#End Region 
End Class
