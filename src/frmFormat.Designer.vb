<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormat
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
	Public WithEvents cmbFormat As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdFormatCancel As System.Windows.Forms.Button
	Public WithEvents cmdFormatOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.OptFormat2 = New System.Windows.Forms.RadioButton()
        Me.OptFormat0 = New System.Windows.Forms.RadioButton()
        Me.FraFormat0 = New System.Windows.Forms.GroupBox()
        Me.ChkSelect0 = New System.Windows.Forms.CheckBox()
        Me.ChkSelect1 = New System.Windows.Forms.CheckBox()
        Me.ChkSelect2 = New System.Windows.Forms.CheckBox()
        Me.ChkDefault2 = New System.Windows.Forms.CheckBox()
        Me.ChkDefault1 = New System.Windows.Forms.CheckBox()
        Me.ChkDefault0 = New System.Windows.Forms.CheckBox()
        Me.OptFormat1 = New System.Windows.Forms.RadioButton()
        Me.cmbFormat = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdFormatCancel = New System.Windows.Forms.Button()
        Me.cmdFormatOK = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmdFormatBrowser = New System.Windows.Forms.Button()
        Me.RtxtFormat = New System.Windows.Forms.RichTextBox()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.FraFormat1 = New System.Windows.Forms.GroupBox()
        Me.CmdFormatMove3 = New System.Windows.Forms.Button()
        Me.CmdFormatMove2 = New System.Windows.Forms.Button()
        Me.CmdFormatMove1 = New System.Windows.Forms.Button()
        Me.CmdFormatMove0 = New System.Windows.Forms.Button()
        Me.lstFormat2 = New System.Windows.Forms.ListBox()
        Me.lstFormat1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.FraFormat0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FraFormat1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptFormat1)
        Me.Frame1.Controls.Add(Me.OptFormat0)
        Me.Frame1.Controls.Add(Me.FraFormat1)
        Me.Frame1.Controls.Add(Me.OptFormat2)
        Me.Frame1.Controls.Add(Me.FraFormat0)
        Me.Frame1.Controls.Add(Me.cmbFormat)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(390, 354)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Format Types"
        '
        'OptFormat2
        '
        Me.OptFormat2.Location = New System.Drawing.Point(16, 60)
        Me.OptFormat2.Name = "OptFormat2"
        Me.OptFormat2.Size = New System.Drawing.Size(132, 17)
        Me.OptFormat2.TabIndex = 26
        Me.OptFormat2.Text = "Card Image"
        Me.OptFormat2.UseVisualStyleBackColor = False
        '
        'OptFormat0
        '
        Me.OptFormat0.Location = New System.Drawing.Point(16, 90)
        Me.OptFormat0.Name = "OptFormat0"
        Me.OptFormat0.Size = New System.Drawing.Size(132, 17)
        Me.OptFormat0.TabIndex = 24
        Me.OptFormat0.Text = "Compact"
        Me.OptFormat0.UseVisualStyleBackColor = False
        '
        'FraFormat0
        '
        Me.FraFormat0.BackColor = System.Drawing.SystemColors.Control
        Me.FraFormat0.Controls.Add(Me.ChkSelect0)
        Me.FraFormat0.Controls.Add(Me.ChkSelect1)
        Me.FraFormat0.Controls.Add(Me.ChkSelect2)
        Me.FraFormat0.Controls.Add(Me.ChkDefault2)
        Me.FraFormat0.Controls.Add(Me.ChkDefault1)
        Me.FraFormat0.Controls.Add(Me.ChkDefault0)
        Me.FraFormat0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraFormat0.Location = New System.Drawing.Point(12, 102)
        Me.FraFormat0.Name = "FraFormat0"
        Me.FraFormat0.Padding = New System.Windows.Forms.Padding(0)
        Me.FraFormat0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraFormat0.Size = New System.Drawing.Size(360, 83)
        Me.FraFormat0.TabIndex = 19
        Me.FraFormat0.TabStop = False
        '
        'ChkSelect0
        '
        Me.ChkSelect0.AutoSize = True
        Me.ChkSelect0.Location = New System.Drawing.Point(209, 59)
        Me.ChkSelect0.Name = "ChkSelect0"
        Me.ChkSelect0.Size = New System.Drawing.Size(83, 16)
        Me.ChkSelect0.TabIndex = 29
        Me.ChkSelect0.Text = "Miller Index"
        Me.ChkSelect0.UseVisualStyleBackColor = True
        '
        'ChkSelect1
        '
        Me.ChkSelect1.AutoSize = True
        Me.ChkSelect1.Location = New System.Drawing.Point(209, 37)
        Me.ChkSelect1.Name = "ChkSelect1"
        Me.ChkSelect1.Size = New System.Drawing.Size(116, 16)
        Me.ChkSelect1.TabIndex = 28
        Me.ChkSelect1.Text = "Chemical Formula"
        Me.ChkSelect1.UseVisualStyleBackColor = True
        '
        'ChkSelect2
        '
        Me.ChkSelect2.AutoSize = True
        Me.ChkSelect2.Location = New System.Drawing.Point(209, 15)
        Me.ChkSelect2.Name = "ChkSelect2"
        Me.ChkSelect2.Size = New System.Drawing.Size(89, 16)
        Me.ChkSelect2.TabIndex = 27
        Me.ChkSelect2.Text = "Quality Mark"
        Me.ChkSelect2.UseVisualStyleBackColor = True
        '
        'ChkDefault2
        '
        Me.ChkDefault2.AutoSize = True
        Me.ChkDefault2.Checked = True
        Me.ChkDefault2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDefault2.Location = New System.Drawing.Point(20, 59)
        Me.ChkDefault2.Name = "ChkDefault2"
        Me.ChkDefault2.Size = New System.Drawing.Size(87, 16)
        Me.ChkDefault2.TabIndex = 26
        Me.ChkDefault2.Text = "d / 2th / Int"
        Me.ChkDefault2.UseVisualStyleBackColor = True
        '
        'ChkDefault1
        '
        Me.ChkDefault1.AutoSize = True
        Me.ChkDefault1.Checked = True
        Me.ChkDefault1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDefault1.Location = New System.Drawing.Point(20, 37)
        Me.ChkDefault1.Name = "ChkDefault1"
        Me.ChkDefault1.Size = New System.Drawing.Size(182, 16)
        Me.ChkDefault1.TabIndex = 25
        Me.ChkDefault1.Text = "Mineral Name / Material Name"
        Me.ChkDefault1.UseVisualStyleBackColor = True
        '
        'ChkDefault0
        '
        Me.ChkDefault0.AutoSize = True
        Me.ChkDefault0.Checked = True
        Me.ChkDefault0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDefault0.Location = New System.Drawing.Point(20, 15)
        Me.ChkDefault0.Name = "ChkDefault0"
        Me.ChkDefault0.Size = New System.Drawing.Size(63, 16)
        Me.ChkDefault0.TabIndex = 24
        Me.ChkDefault0.Text = "PDF-ID"
        Me.ChkDefault0.UseVisualStyleBackColor = True
        '
        'OptFormat1
        '
        Me.OptFormat1.Location = New System.Drawing.Point(16, 200)
        Me.OptFormat1.Name = "OptFormat1"
        Me.OptFormat1.Size = New System.Drawing.Size(121, 17)
        Me.OptFormat1.TabIndex = 1
        Me.OptFormat1.TabStop = True
        Me.OptFormat1.Text = "Detail"
        Me.OptFormat1.UseVisualStyleBackColor = False
        '
        'cmbFormat
        '
        Me.cmbFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFormat.Location = New System.Drawing.Point(110, 22)
        Me.cmbFormat.Name = "cmbFormat"
        Me.cmbFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFormat.Size = New System.Drawing.Size(81, 20)
        Me.cmbFormat.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(30, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Field delimiter : "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdFormatCancel
        '
        Me.cmdFormatCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFormatCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFormatCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFormatCancel.Location = New System.Drawing.Point(264, 474)
        Me.cmdFormatCancel.Name = "cmdFormatCancel"
        Me.cmdFormatCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFormatCancel.Size = New System.Drawing.Size(66, 25)
        Me.cmdFormatCancel.TabIndex = 4
        Me.cmdFormatCancel.Text = "Cancel"
        Me.cmdFormatCancel.UseVisualStyleBackColor = False
        '
        'cmdFormatOK
        '
        Me.cmdFormatOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFormatOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFormatOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFormatOK.Location = New System.Drawing.Point(330, 474)
        Me.cmdFormatOK.Name = "cmdFormatOK"
        Me.cmdFormatOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFormatOK.Size = New System.Drawing.Size(66, 25)
        Me.cmdFormatOK.TabIndex = 2
        Me.cmdFormatOK.Text = "OK"
        Me.cmdFormatOK.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdFormatBrowser)
        Me.Frame2.Controls.Add(Me.RtxtFormat)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 366)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(390, 100)
        Me.Frame2.TabIndex = 18
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Destination Folder :"
        '
        'cmdFormatBrowser
        '
        Me.cmdFormatBrowser.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFormatBrowser.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFormatBrowser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFormatBrowser.Location = New System.Drawing.Point(312, 68)
        Me.cmdFormatBrowser.Name = "cmdFormatBrowser"
        Me.cmdFormatBrowser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFormatBrowser.Size = New System.Drawing.Size(66, 25)
        Me.cmdFormatBrowser.TabIndex = 0
        Me.cmdFormatBrowser.Text = "Browser"
        Me.cmdFormatBrowser.UseVisualStyleBackColor = False
        '
        'RtxtFormat
        '
        Me.RtxtFormat.Location = New System.Drawing.Point(12, 20)
        Me.RtxtFormat.Name = "RtxtFormat"
        Me.RtxtFormat.Size = New System.Drawing.Size(366, 42)
        Me.RtxtFormat.TabIndex = 20
        Me.RtxtFormat.Text = ""
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.Description = "Destination Folder"
        '
        'FraFormat1
        '
        Me.FraFormat1.BackColor = System.Drawing.SystemColors.Control
        Me.FraFormat1.Controls.Add(Me.CmdFormatMove3)
        Me.FraFormat1.Controls.Add(Me.CmdFormatMove2)
        Me.FraFormat1.Controls.Add(Me.CmdFormatMove1)
        Me.FraFormat1.Controls.Add(Me.CmdFormatMove0)
        Me.FraFormat1.Controls.Add(Me.lstFormat2)
        Me.FraFormat1.Controls.Add(Me.lstFormat1)
        Me.FraFormat1.Controls.Add(Me.Label2)
        Me.FraFormat1.Controls.Add(Me.Label1)
        Me.FraFormat1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraFormat1.Location = New System.Drawing.Point(12, 212)
        Me.FraFormat1.Name = "FraFormat1"
        Me.FraFormat1.Padding = New System.Windows.Forms.Padding(0)
        Me.FraFormat1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraFormat1.Size = New System.Drawing.Size(360, 130)
        Me.FraFormat1.TabIndex = 27
        Me.FraFormat1.TabStop = False
        '
        'CmdFormatMove3
        '
        Me.CmdFormatMove3.Location = New System.Drawing.Point(160, 94)
        Me.CmdFormatMove3.Name = "CmdFormatMove3"
        Me.CmdFormatMove3.Size = New System.Drawing.Size(34, 21)
        Me.CmdFormatMove3.TabIndex = 14
        Me.CmdFormatMove3.Text = "<<"
        Me.CmdFormatMove3.UseVisualStyleBackColor = False
        '
        'CmdFormatMove2
        '
        Me.CmdFormatMove2.Location = New System.Drawing.Point(160, 74)
        Me.CmdFormatMove2.Name = "CmdFormatMove2"
        Me.CmdFormatMove2.Size = New System.Drawing.Size(34, 21)
        Me.CmdFormatMove2.TabIndex = 13
        Me.CmdFormatMove2.Text = "<"
        Me.CmdFormatMove2.UseVisualStyleBackColor = False
        '
        'CmdFormatMove1
        '
        Me.CmdFormatMove1.Location = New System.Drawing.Point(160, 50)
        Me.CmdFormatMove1.Name = "CmdFormatMove1"
        Me.CmdFormatMove1.Size = New System.Drawing.Size(34, 21)
        Me.CmdFormatMove1.TabIndex = 12
        Me.CmdFormatMove1.Text = ">>"
        Me.CmdFormatMove1.UseVisualStyleBackColor = False
        '
        'CmdFormatMove0
        '
        Me.CmdFormatMove0.Location = New System.Drawing.Point(160, 30)
        Me.CmdFormatMove0.Name = "CmdFormatMove0"
        Me.CmdFormatMove0.Size = New System.Drawing.Size(34, 21)
        Me.CmdFormatMove0.TabIndex = 11
        Me.CmdFormatMove0.Text = ">"
        Me.CmdFormatMove0.UseVisualStyleBackColor = False
        '
        'lstFormat2
        '
        Me.lstFormat2.BackColor = System.Drawing.SystemColors.Window
        Me.lstFormat2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFormat2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFormat2.ItemHeight = 12
        Me.lstFormat2.Location = New System.Drawing.Point(200, 30)
        Me.lstFormat2.Name = "lstFormat2"
        Me.lstFormat2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFormat2.Size = New System.Drawing.Size(145, 88)
        Me.lstFormat2.TabIndex = 17
        '
        'lstFormat1
        '
        Me.lstFormat1.BackColor = System.Drawing.SystemColors.Window
        Me.lstFormat1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstFormat1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstFormat1.ItemHeight = 12
        Me.lstFormat1.Location = New System.Drawing.Point(10, 30)
        Me.lstFormat1.Name = "lstFormat1"
        Me.lstFormat1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstFormat1.Size = New System.Drawing.Size(145, 88)
        Me.lstFormat1.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(200, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Selected fields :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Available fields :"
        '
        'frmFormat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(404, 502)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdFormatCancel)
        Me.Controls.Add(Me.cmdFormatOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormat"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Format"
        Me.Frame1.ResumeLayout(False)
        Me.FraFormat0.ResumeLayout(False)
        Me.FraFormat0.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.FraFormat1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents RtxtFormat As System.Windows.Forms.RichTextBox
    Friend WithEvents OptFormat1 As System.Windows.Forms.RadioButton
    Public WithEvents cmdFormatBrowser As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
        Public WithEvents FraFormat0 As System.Windows.Forms.GroupBox
        Friend WithEvents ChkSelect1 As System.Windows.Forms.CheckBox
        Friend WithEvents ChkSelect2 As System.Windows.Forms.CheckBox
        Friend WithEvents ChkDefault2 As System.Windows.Forms.CheckBox
        Friend WithEvents ChkDefault1 As System.Windows.Forms.CheckBox
        Friend WithEvents ChkDefault0 As System.Windows.Forms.CheckBox
        Friend WithEvents OptFormat0 As System.Windows.Forms.RadioButton
        Friend WithEvents ChkSelect0 As System.Windows.Forms.CheckBox
    Friend WithEvents OptFormat2 As System.Windows.Forms.RadioButton
    Public WithEvents FraFormat1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdFormatMove3 As System.Windows.Forms.Button
    Friend WithEvents CmdFormatMove2 As System.Windows.Forms.Button
    Friend WithEvents CmdFormatMove1 As System.Windows.Forms.Button
    Friend WithEvents CmdFormatMove0 As System.Windows.Forms.Button
    Public WithEvents lstFormat2 As System.Windows.Forms.ListBox
    Public WithEvents lstFormat1 As System.Windows.Forms.ListBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
