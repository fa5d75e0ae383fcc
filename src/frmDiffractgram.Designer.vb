<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiffractgram
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdParam As System.Windows.Forms.Button
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents picTimer0 As System.Windows.Forms.Timer
	Public WithEvents cmdClear As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdParam = New System.Windows.Forms.Button
		Me.cmdUpdate = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtPer5 = New System.Windows.Forms.TextBox
		Me.txtPer3 = New System.Windows.Forms.TextBox
		Me.txtPer4 = New System.Windows.Forms.TextBox
		Me.txtPer2 = New System.Windows.Forms.TextBox
		Me.txtPer1 = New System.Windows.Forms.TextBox
		Me.txtPer0 = New System.Windows.Forms.TextBox
		Me.txtPnm5 = New System.Windows.Forms.TextBox
		Me.txtPnm3 = New System.Windows.Forms.TextBox
		Me.txtPnm1 = New System.Windows.Forms.TextBox
		Me.txtPnm4 = New System.Windows.Forms.TextBox
		Me.txtPnm2 = New System.Windows.Forms.TextBox
		Me.txtPnm0 = New System.Windows.Forms.TextBox
		Me.UpDown1 = New System.Windows.Forms.VScrollBar
		Me.picTimer0 = New System.Windows.Forms.Timer(components)
		Me.cmdClear = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.picChart0 = New System.Windows.Forms.PictureBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.lblNo1 = New System.Windows.Forms.Label
		Me.lblNo2 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.lblNo3 = New System.Windows.Forms.Label
		Me.lblNo5 = New System.Windows.Forms.Label
		Me.lblNo4 = New System.Windows.Forms.Label
		Me.lblNo6 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		CType(Me.picChart0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdParam.BackColor = System.Drawing.SystemColors.Control
		Me.cmdParam.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdParam.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdParam.Location = New System.Drawing.Point(378, 42)
		Me.cmdParam.Name = "cmdParam"
		Me.cmdParam.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdParam.Size = New System.Drawing.Size(100, 22)
		Me.cmdParam.TabIndex = 13
		Me.cmdParam.Text = "Parameters"
		Me.cmdParam.UseVisualStyleBackColor = False
		Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUpdate.Location = New System.Drawing.Point(378, 15)
		Me.cmdUpdate.Name = "cmdUpdate"
		Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUpdate.Size = New System.Drawing.Size(100, 22)
		Me.cmdUpdate.TabIndex = 12
		Me.cmdUpdate.Text = "Update"
		Me.cmdUpdate.UseVisualStyleBackColor = False
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.lblNo6)
		Me.Frame1.Controls.Add(Me.lblNo4)
		Me.Frame1.Controls.Add(Me.lblNo5)
		Me.Frame1.Controls.Add(Me.lblNo3)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.lblNo2)
		Me.Frame1.Controls.Add(Me.lblNo1)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.txtPer5)
		Me.Frame1.Controls.Add(Me.txtPer3)
		Me.Frame1.Controls.Add(Me.txtPer4)
		Me.Frame1.Controls.Add(Me.txtPer2)
		Me.Frame1.Controls.Add(Me.txtPer1)
		Me.Frame1.Controls.Add(Me.txtPer0)
		Me.Frame1.Controls.Add(Me.txtPnm5)
		Me.Frame1.Controls.Add(Me.txtPnm3)
		Me.Frame1.Controls.Add(Me.txtPnm1)
		Me.Frame1.Controls.Add(Me.txtPnm4)
		Me.Frame1.Controls.Add(Me.txtPnm2)
		Me.Frame1.Controls.Add(Me.txtPnm0)
		Me.Frame1.Controls.Add(Me.UpDown1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(15, 15)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(334, 103)
		Me.Frame1.TabIndex = 21
		Me.Frame1.TabStop = False
		Me.txtPer5.Location = New System.Drawing.Point(264, 72)
		Me.txtPer5.Name = "txtPer5"
		Me.txtPer5.Size = New System.Drawing.Size(50, 19)
		Me.txtPer5.TabIndex = 11
		Me.txtPer3.Location = New System.Drawing.Point(264, 51)
		Me.txtPer3.Name = "txtPer3"
		Me.txtPer3.Size = New System.Drawing.Size(50, 19)
		Me.txtPer3.TabIndex = 7
		Me.txtPer4.Location = New System.Drawing.Point(108, 72)
		Me.txtPer4.Name = "txtPer4"
		Me.txtPer4.Size = New System.Drawing.Size(50, 19)
		Me.txtPer4.TabIndex = 9
		Me.txtPer2.Location = New System.Drawing.Point(108, 51)
		Me.txtPer2.Name = "txtPer2"
		Me.txtPer2.Size = New System.Drawing.Size(50, 19)
		Me.txtPer2.TabIndex = 5
		Me.txtPer1.Location = New System.Drawing.Point(264, 30)
		Me.txtPer1.Name = "txtPer1"
		Me.txtPer1.Size = New System.Drawing.Size(50, 19)
		Me.txtPer1.TabIndex = 3
		Me.txtPer0.Location = New System.Drawing.Point(108, 30)
		Me.txtPer0.Name = "txtPer0"
		Me.txtPer0.Size = New System.Drawing.Size(50, 19)
		Me.txtPer0.TabIndex = 1
		Me.txtPnm5.Location = New System.Drawing.Point(184, 72)
		Me.txtPnm5.Name = "txtPnm5"
		Me.txtPnm5.Size = New System.Drawing.Size(80, 19)
		Me.txtPnm5.TabIndex = 10
		Me.txtPnm3.Location = New System.Drawing.Point(184, 51)
		Me.txtPnm3.Name = "txtPnm3"
		Me.txtPnm3.Size = New System.Drawing.Size(80, 19)
		Me.txtPnm3.TabIndex = 6
		Me.txtPnm1.Location = New System.Drawing.Point(184, 30)
		Me.txtPnm1.Name = "txtPnm1"
		Me.txtPnm1.Size = New System.Drawing.Size(80, 19)
		Me.txtPnm1.TabIndex = 2
		Me.txtPnm4.Location = New System.Drawing.Point(28, 72)
		Me.txtPnm4.Name = "txtPnm4"
		Me.txtPnm4.Size = New System.Drawing.Size(80, 19)
		Me.txtPnm4.TabIndex = 8
		Me.txtPnm2.Location = New System.Drawing.Point(28, 51)
		Me.txtPnm2.Name = "txtPnm2"
		Me.txtPnm2.Size = New System.Drawing.Size(80, 19)
		Me.txtPnm2.TabIndex = 4
		Me.txtPnm0.Location = New System.Drawing.Point(28, 30)
		Me.txtPnm0.Name = "txtPnm0"
		Me.txtPnm0.Size = New System.Drawing.Size(80, 19)
		Me.txtPnm0.TabIndex = 0
		Me.UpDown1.Location = New System.Drawing.Point(315, 30)
		Me.UpDown1.Name = "UpDown1"
		Me.UpDown1.Size = New System.Drawing.Size(19, 61)
		Me.UpDown1.TabIndex = 33
		Me.UpDown1.Visible = False
		Me.picTimer0.Interval = 10
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(378, 69)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(100, 22)
		Me.cmdClear.TabIndex = 14
		Me.cmdClear.Text = "All   Clear"
		Me.cmdClear.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(378, 96)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(100, 22)
		Me.cmdCancel.TabIndex = 15
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.picChart0.BackColor = System.Drawing.SystemColors.Window
		Me.picChart0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picChart0.Location = New System.Drawing.Point(15, 135)
		Me.picChart0.Name = "picChart0"
		Me.picChart0.Size = New System.Drawing.Size(464, 195)
		Me.picChart0.TabIndex = 22
		Me.picChart0.TabStop = False
		Me.Label1.Location = New System.Drawing.Point(27, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(80, 13)
		Me.Label1.TabIndex = 46
		Me.Label1.Text = "PDF-No"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label3.Location = New System.Drawing.Point(108, 15)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(50, 13)
		Me.Label3.TabIndex = 47
		Me.Label3.Text = "%"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label5.Location = New System.Drawing.Point(264, 15)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(50, 13)
		Me.Label5.TabIndex = 49
		Me.Label5.Text = "%"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label4.Location = New System.Drawing.Point(183, 15)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(80, 13)
		Me.Label4.TabIndex = 48
		Me.Label4.Text = "PDF-No"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblNo1.Location = New System.Drawing.Point(3, 30)
		Me.lblNo1.Name = "lblNo1"
		Me.lblNo1.Size = New System.Drawing.Size(19, 11)
		Me.lblNo1.TabIndex = 51
		Me.lblNo1.Text = "1"
		Me.lblNo1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblNo2.Location = New System.Drawing.Point(159, 30)
		Me.lblNo2.Name = "lblNo2"
		Me.lblNo2.Size = New System.Drawing.Size(19, 11)
		Me.lblNo2.TabIndex = 52
		Me.lblNo2.Text = "2"
		Me.lblNo2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label6.Location = New System.Drawing.Point(3, 54)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(19, 11)
		Me.Label6.TabIndex = 53
		Me.Label6.Text = "1"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblNo3.Location = New System.Drawing.Point(3, 54)
		Me.lblNo3.Name = "lblNo3"
		Me.lblNo3.Size = New System.Drawing.Size(19, 11)
		Me.lblNo3.TabIndex = 54
		Me.lblNo3.Text = "3"
		Me.lblNo3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblNo5.Location = New System.Drawing.Point(3, 75)
		Me.lblNo5.Name = "lblNo5"
		Me.lblNo5.Size = New System.Drawing.Size(19, 11)
		Me.lblNo5.TabIndex = 55
		Me.lblNo5.Text = "5"
		Me.lblNo5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblNo4.Location = New System.Drawing.Point(159, 54)
		Me.lblNo4.Name = "lblNo4"
		Me.lblNo4.Size = New System.Drawing.Size(19, 11)
		Me.lblNo4.TabIndex = 56
		Me.lblNo4.Text = "4"
		Me.lblNo4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblNo6.Location = New System.Drawing.Point(159, 75)
		Me.lblNo6.Name = "lblNo6"
		Me.lblNo6.Size = New System.Drawing.Size(19, 11)
		Me.lblNo6.TabIndex = 57
		Me.lblNo6.Text = "6"
		Me.lblNo6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(494, 346)
		Me.Controls.Add(Me.picChart0)
		Me.Controls.Add(Me.cmdParam)
		Me.Controls.Add(Me.cmdUpdate)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDiffractgram"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = " Fake Diffractgram"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.picChart0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents picChart0 As System.Windows.Forms.PictureBox
	Friend WithEvents UpDown1 As System.Windows.Forms.VScrollBar
	Friend WithEvents txtPnm5 As System.Windows.Forms.TextBox
	Friend WithEvents txtPnm3 As System.Windows.Forms.TextBox
	Friend WithEvents txtPnm1 As System.Windows.Forms.TextBox
	Friend WithEvents txtPnm4 As System.Windows.Forms.TextBox
	Friend WithEvents txtPnm2 As System.Windows.Forms.TextBox
	Friend WithEvents txtPnm0 As System.Windows.Forms.TextBox
	Friend WithEvents txtPer0 As System.Windows.Forms.TextBox
	Friend WithEvents txtPer5 As System.Windows.Forms.TextBox
	Friend WithEvents txtPer3 As System.Windows.Forms.TextBox
	Friend WithEvents txtPer4 As System.Windows.Forms.TextBox
	Friend WithEvents txtPer2 As System.Windows.Forms.TextBox
	Friend WithEvents txtPer1 As System.Windows.Forms.TextBox
	Friend WithEvents lblNo6 As System.Windows.Forms.Label
	Friend WithEvents lblNo4 As System.Windows.Forms.Label
	Friend WithEvents lblNo5 As System.Windows.Forms.Label
	Friend WithEvents lblNo3 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents lblNo2 As System.Windows.Forms.Label
	Friend WithEvents lblNo1 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
