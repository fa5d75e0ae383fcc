<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents picIcon As System.Windows.Forms.PictureBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblSetNo As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.picIcon = New System.Windows.Forms.PictureBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblSetNo = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.pnl1 = New System.Windows.Forms.Panel
		Me.lblAbout1 = New System.Windows.Forms.Label
		Me.lblAbout0 = New System.Windows.Forms.Label
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'picIcon
		'
		Me.picIcon.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.picIcon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picIcon.Cursor = System.Windows.Forms.Cursors.Default
		Me.picIcon.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.picIcon.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
		Me.picIcon.Location = New System.Drawing.Point(16, 16)
		Me.picIcon.Name = "picIcon"
		Me.picIcon.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picIcon.Size = New System.Drawing.Size(36, 36)
		Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picIcon.TabIndex = 1
		Me.picIcon.TabStop = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(283, 110)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(84, 23)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Tag = "OK"
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'lblCopyright
		'
		Me.lblCopyright.BackColor = System.Drawing.SystemColors.Control
		Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCopyright.Location = New System.Drawing.Point(72, 64)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyright.Size = New System.Drawing.Size(134, 17)
		Me.lblCopyright.TabIndex = 7
		Me.lblCopyright.Text = "Copyright (C)"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(207, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(160, 17)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Sample Software Works Ltd."
		'
		'lblSetNo
		'
		Me.lblSetNo.BackColor = System.Drawing.SystemColors.Control
		Me.lblSetNo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSetNo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSetNo.Location = New System.Drawing.Point(156, 32)
		Me.lblSetNo.Name = "lblSetNo"
		Me.lblSetNo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSetNo.Size = New System.Drawing.Size(170, 17)
		Me.lblSetNo.TabIndex = 4
		Me.lblSetNo.Text = "Label1"
		Me.lblSetNo.Visible = False
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.Color.Black
		Me.lblTitle.Location = New System.Drawing.Point(72, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(187, 24)
		Me.lblTitle.TabIndex = 3
		Me.lblTitle.Tag = "ｱﾌﾟﾘｹｰｼｮﾝ ﾀｲﾄﾙ"
		Me.lblTitle.Text = "PDF2plusX for Windows"
		'
		'lblVersion
		'
		Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVersion.Location = New System.Drawing.Point(72, 32)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(83, 15)
		Me.lblVersion.TabIndex = 2
		Me.lblVersion.Tag = "Version"
		Me.lblVersion.Text = "Version"
		'
		'pnl1
		'
		Me.pnl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnl1.Location = New System.Drawing.Point(16, 83)
		Me.pnl1.Name = "pnl1"
		Me.pnl1.Size = New System.Drawing.Size(348, 1)
		Me.pnl1.TabIndex = 9
		'
		'lblAbout1
		'
		Me.lblAbout1.AutoSize = True
		Me.lblAbout1.BackColor = System.Drawing.SystemColors.Control
		Me.lblAbout1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAbout1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblAbout1.Location = New System.Drawing.Point(30, 104)
		Me.lblAbout1.Name = "lblAbout1"
		Me.lblAbout1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAbout1.Size = New System.Drawing.Size(38, 12)
		Me.lblAbout1.TabIndex = 20
		Me.lblAbout1.Text = "Label1"
		'
		'lblAbout0
		'
		Me.lblAbout0.BackColor = System.Drawing.SystemColors.Control
		Me.lblAbout0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAbout0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblAbout0.Location = New System.Drawing.Point(16, 88)
		Me.lblAbout0.Name = "lblAbout0"
		Me.lblAbout0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAbout0.Size = New System.Drawing.Size(257, 15)
		Me.lblAbout0.TabIndex = 19
		Me.lblAbout0.Text = "Label0"
		'
		'frmAbout
		'
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(377, 142)
		Me.Controls.Add(Me.lblAbout1)
		Me.Controls.Add(Me.lblAbout0)
		Me.Controls.Add(Me.pnl1)
		Me.Controls.Add(Me.picIcon)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblCopyright)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblSetNo)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.lblVersion)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAbout"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "ﾊﾞｰｼﾞｮﾝ情報 Pdf2Plus"
		Me.Text = "About PDF2plus..."
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents pnl1 As System.Windows.Forms.Panel
	Public WithEvents lblAbout1 As System.Windows.Forms.Label
	Public WithEvents lblAbout0 As System.Windows.Forms.Label
#End Region 
End Class
