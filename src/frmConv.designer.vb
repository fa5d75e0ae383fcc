<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmConv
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
	Public WithEvents picChart As System.Windows.Forms.PictureBox
	Public WithEvents txtConvWL As System.Windows.Forms.TextBox
	Public WithEvents cmdConvClear As System.Windows.Forms.Button
	Public WithEvents cmdConvOk As System.Windows.Forms.Button
	Public WithEvents cmdConvCancel As System.Windows.Forms.Button
	Public WithEvents txtConvOut As System.Windows.Forms.TextBox
	Public WithEvents txtConvIn As System.Windows.Forms.TextBox
	Public WithEvents FraWavelength As System.Windows.Forms.GroupBox
	Public WithEvents FraConv As System.Windows.Forms.GroupBox
	Public WithEvents LblLabel As System.Windows.Forms.Label
	Public WithEvents LblOut As System.Windows.Forms.Label
	Public WithEvents LblIn As System.Windows.Forms.Label
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConv))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picChart = New System.Windows.Forms.PictureBox()
		Me.txtConvWL = New System.Windows.Forms.TextBox()
		Me.cmdConvClear = New System.Windows.Forms.Button()
		Me.cmdConvOk = New System.Windows.Forms.Button()
		Me.cmdConvCancel = New System.Windows.Forms.Button()
		Me.txtConvOut = New System.Windows.Forms.TextBox()
		Me.txtConvIn = New System.Windows.Forms.TextBox()
		Me.FraWavelength = New System.Windows.Forms.GroupBox()
		Me.OptWL7 = New System.Windows.Forms.RadioButton()
		Me.OptWL6 = New System.Windows.Forms.RadioButton()
		Me.OptWL5 = New System.Windows.Forms.RadioButton()
		Me.OptWL3 = New System.Windows.Forms.RadioButton()
		Me.OptWL4 = New System.Windows.Forms.RadioButton()
		Me.OptWL2 = New System.Windows.Forms.RadioButton()
		Me.OptWL1 = New System.Windows.Forms.RadioButton()
		Me.OptWL0 = New System.Windows.Forms.RadioButton()
		Me.FraConv = New System.Windows.Forms.GroupBox()
		Me.OptConv1 = New System.Windows.Forms.RadioButton()
		Me.OptConv0 = New System.Windows.Forms.RadioButton()
		Me.LblLabel = New System.Windows.Forms.Label()
		Me.LblOut = New System.Windows.Forms.Label()
		Me.LblIn = New System.Windows.Forms.Label()
		CType(Me.picChart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FraWavelength.SuspendLayout()
		Me.FraConv.SuspendLayout()
		Me.SuspendLayout()
		'
		'picChart
		'
		Me.picChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.picChart.Cursor = System.Windows.Forms.Cursors.Default
		Me.picChart.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picChart.Image = CType(resources.GetObject("picChart.Image"), System.Drawing.Image)
		Me.picChart.Location = New System.Drawing.Point(60, 100)
		Me.picChart.Name = "picChart"
		Me.picChart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picChart.Size = New System.Drawing.Size(97, 53)
		Me.picChart.TabIndex = 21
		Me.picChart.TabStop = False
		'
		'txtConvWL
		'
		Me.txtConvWL.AcceptsReturn = True
		Me.txtConvWL.BackColor = System.Drawing.SystemColors.Window
		Me.txtConvWL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtConvWL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtConvWL.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtConvWL.Location = New System.Drawing.Point(294, 227)
		Me.txtConvWL.MaxLength = 7
		Me.txtConvWL.Multiline = True
		Me.txtConvWL.Name = "txtConvWL"
		Me.txtConvWL.ReadOnly = True
		Me.txtConvWL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtConvWL.Size = New System.Drawing.Size(70, 22)
		Me.txtConvWL.TabIndex = 8
		Me.txtConvWL.TabStop = False
		Me.txtConvWL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmdConvClear
		'
		Me.cmdConvClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConvClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConvClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConvClear.Location = New System.Drawing.Point(8, 227)
		Me.cmdConvClear.Name = "cmdConvClear"
		Me.cmdConvClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConvClear.Size = New System.Drawing.Size(64, 22)
		Me.cmdConvClear.TabIndex = 4
		Me.cmdConvClear.Text = "Clear"
		Me.cmdConvClear.UseVisualStyleBackColor = False
		'
		'cmdConvOk
		'
		Me.cmdConvOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConvOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConvOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConvOk.Location = New System.Drawing.Point(80, 227)
		Me.cmdConvOk.Name = "cmdConvOk"
		Me.cmdConvOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConvOk.Size = New System.Drawing.Size(64, 22)
		Me.cmdConvOk.TabIndex = 3
		Me.cmdConvOk.Text = "OK"
		Me.cmdConvOk.UseVisualStyleBackColor = False
		'
		'cmdConvCancel
		'
		Me.cmdConvCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdConvCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdConvCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdConvCancel.Location = New System.Drawing.Point(152, 227)
		Me.cmdConvCancel.Name = "cmdConvCancel"
		Me.cmdConvCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdConvCancel.Size = New System.Drawing.Size(64, 22)
		Me.cmdConvCancel.TabIndex = 5
		Me.cmdConvCancel.TabStop = False
		Me.cmdConvCancel.Text = "Cancel"
		Me.cmdConvCancel.UseVisualStyleBackColor = False
		'
		'txtConvOut
		'
		Me.txtConvOut.AcceptsReturn = True
		Me.txtConvOut.BackColor = System.Drawing.SystemColors.Window
		Me.txtConvOut.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtConvOut.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtConvOut.Location = New System.Drawing.Point(77, 189)
		Me.txtConvOut.MaxLength = 0
		Me.txtConvOut.Multiline = True
		Me.txtConvOut.Name = "txtConvOut"
		Me.txtConvOut.ReadOnly = True
		Me.txtConvOut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtConvOut.Size = New System.Drawing.Size(70, 22)
		Me.txtConvOut.TabIndex = 2
		Me.txtConvOut.TabStop = False
		Me.txtConvOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtConvIn
		'
		Me.txtConvIn.AcceptsReturn = True
		Me.txtConvIn.BackColor = System.Drawing.SystemColors.Window
		Me.txtConvIn.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtConvIn.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtConvIn.ImeMode = System.Windows.Forms.ImeMode.Disable
		Me.txtConvIn.Location = New System.Drawing.Point(77, 156)
		Me.txtConvIn.MaxLength = 8
		Me.txtConvIn.Multiline = True
		Me.txtConvIn.Name = "txtConvIn"
		Me.txtConvIn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtConvIn.Size = New System.Drawing.Size(70, 22)
		Me.txtConvIn.TabIndex = 1
		Me.txtConvIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'FraWavelength
		'
		Me.FraWavelength.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.FraWavelength.Controls.Add(Me.OptWL7)
		Me.FraWavelength.Controls.Add(Me.OptWL6)
		Me.FraWavelength.Controls.Add(Me.OptWL5)
		Me.FraWavelength.Controls.Add(Me.OptWL3)
		Me.FraWavelength.Controls.Add(Me.OptWL4)
		Me.FraWavelength.Controls.Add(Me.OptWL2)
		Me.FraWavelength.Controls.Add(Me.OptWL1)
		Me.FraWavelength.Controls.Add(Me.OptWL0)
		Me.FraWavelength.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FraWavelength.Location = New System.Drawing.Point(216, 4)
		Me.FraWavelength.Name = "FraWavelength"
		Me.FraWavelength.Padding = New System.Windows.Forms.Padding(0)
		Me.FraWavelength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FraWavelength.Size = New System.Drawing.Size(147, 212)
		Me.FraWavelength.TabIndex = 7
		Me.FraWavelength.TabStop = False
		Me.FraWavelength.Text = "Wavelength"
		'
		'OptWL7
		'
		Me.OptWL7.Location = New System.Drawing.Point(6, 186)
		Me.OptWL7.Name = "OptWL7"
		Me.OptWL7.Size = New System.Drawing.Size(132, 22)
		Me.OptWL7.TabIndex = 9
		Me.OptWL7.TabStop = True
		Me.OptWL7.Text = "Input Wavelength"
		Me.OptWL7.UseVisualStyleBackColor = False
		'
		'OptWL6
		'
		Me.OptWL6.Location = New System.Drawing.Point(6, 162)
		Me.OptWL6.Name = "OptWL6"
		Me.OptWL6.Size = New System.Drawing.Size(132, 22)
		Me.OptWL6.TabIndex = 8
		Me.OptWL6.TabStop = True
		Me.OptWL6.Text = "0.55941__Ag Ka1"
		Me.OptWL6.UseVisualStyleBackColor = False
		'
		'OptWL5
		'
		Me.OptWL5.Location = New System.Drawing.Point(6, 138)
		Me.OptWL5.Name = "OptWL5"
		Me.OptWL5.Size = New System.Drawing.Size(132, 22)
		Me.OptWL5.TabIndex = 7
		Me.OptWL5.TabStop = True
		Me.OptWL5.Text = "0.70930__Mo Ka1"
		Me.OptWL5.UseVisualStyleBackColor = False
		'
		'OptWL3
		'
		Me.OptWL3.Location = New System.Drawing.Point(6, 90)
		Me.OptWL3.Name = "OptWL3"
		Me.OptWL3.Size = New System.Drawing.Size(132, 22)
		Me.OptWL3.TabIndex = 5
		Me.OptWL3.TabStop = True
		Me.OptWL3.Text = "1.93604__Fe Ka1"
		Me.OptWL3.UseVisualStyleBackColor = False
		'
		'OptWL4
		'
		Me.OptWL4.Location = New System.Drawing.Point(6, 114)
		Me.OptWL4.Name = "OptWL4"
		Me.OptWL4.Size = New System.Drawing.Size(132, 22)
		Me.OptWL4.TabIndex = 6
		Me.OptWL4.TabStop = True
		Me.OptWL4.Text = "1.78897__Co Ka1"
		Me.OptWL4.UseVisualStyleBackColor = False
		'
		'OptWL2
		'
		Me.OptWL2.Location = New System.Drawing.Point(6, 66)
		Me.OptWL2.Name = "OptWL2"
		Me.OptWL2.Size = New System.Drawing.Size(132, 22)
		Me.OptWL2.TabIndex = 4
		Me.OptWL2.TabStop = True
		Me.OptWL2.Text = "2.28970__Cr Ka1"
		Me.OptWL2.UseVisualStyleBackColor = False
		'
		'OptWL1
		'
		Me.OptWL1.Location = New System.Drawing.Point(6, 42)
		Me.OptWL1.Name = "OptWL1"
		Me.OptWL1.Size = New System.Drawing.Size(132, 22)
		Me.OptWL1.TabIndex = 3
		Me.OptWL1.TabStop = True
		Me.OptWL1.Text = "1.54184__Cu Ka"
		Me.OptWL1.UseVisualStyleBackColor = False
		'
		'OptWL0
		'
		Me.OptWL0.Location = New System.Drawing.Point(6, 18)
		Me.OptWL0.Name = "OptWL0"
		Me.OptWL0.Size = New System.Drawing.Size(132, 22)
		Me.OptWL0.TabIndex = 2
		Me.OptWL0.TabStop = True
		Me.OptWL0.Text = "1.54056__Cu Ka1"
		Me.OptWL0.UseVisualStyleBackColor = False
		'
		'FraConv
		'
		Me.FraConv.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.FraConv.Controls.Add(Me.OptConv1)
		Me.FraConv.Controls.Add(Me.OptConv0)
		Me.FraConv.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FraConv.Location = New System.Drawing.Point(12, 8)
		Me.FraConv.Name = "FraConv"
		Me.FraConv.Padding = New System.Windows.Forms.Padding(0)
		Me.FraConv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FraConv.Size = New System.Drawing.Size(155, 68)
		Me.FraConv.TabIndex = 6
		Me.FraConv.TabStop = False
		Me.FraConv.Text = "Conversion"
		'
		'OptConv1
		'
		Me.OptConv1.Location = New System.Drawing.Point(6, 42)
		Me.OptConv1.Name = "OptConv1"
		Me.OptConv1.Size = New System.Drawing.Size(139, 22)
		Me.OptConv1.TabIndex = 1
		Me.OptConv1.TabStop = True
		Me.OptConv1.Text = "2Theta --> d-spacing"
		Me.OptConv1.UseVisualStyleBackColor = False
		'
		'OptConv0
		'
		Me.OptConv0.Location = New System.Drawing.Point(6, 18)
		Me.OptConv0.Name = "OptConv0"
		Me.OptConv0.Size = New System.Drawing.Size(139, 22)
		Me.OptConv0.TabIndex = 0
		Me.OptConv0.TabStop = True
		Me.OptConv0.Text = "d-spacing --> 2Theta"
		Me.OptConv0.UseVisualStyleBackColor = False
		'
		'LblLabel
		'
		Me.LblLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.LblLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblLabel.Location = New System.Drawing.Point(215, 233)
		Me.LblLabel.Name = "LblLabel"
		Me.LblLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblLabel.Size = New System.Drawing.Size(80, 16)
		Me.LblLabel.TabIndex = 19
		Me.LblLabel.Text = "Wavelength : "
		Me.LblLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'LblOut
		'
		Me.LblOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.LblOut.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblOut.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblOut.Location = New System.Drawing.Point(14, 195)
		Me.LblOut.Name = "LblOut"
		Me.LblOut.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblOut.Size = New System.Drawing.Size(64, 16)
		Me.LblOut.TabIndex = 18
		Me.LblOut.Text = "2Theta : "
		Me.LblOut.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'LblIn
		'
		Me.LblIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.LblIn.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblIn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblIn.Location = New System.Drawing.Point(14, 162)
		Me.LblIn.Name = "LblIn"
		Me.LblIn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblIn.Size = New System.Drawing.Size(64, 16)
		Me.LblIn.TabIndex = 17
		Me.LblIn.Text = "d-spacing : "
		Me.LblIn.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmConv
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(374, 261)
		Me.Controls.Add(Me.picChart)
		Me.Controls.Add(Me.txtConvWL)
		Me.Controls.Add(Me.cmdConvClear)
		Me.Controls.Add(Me.cmdConvOk)
		Me.Controls.Add(Me.cmdConvCancel)
		Me.Controls.Add(Me.txtConvOut)
		Me.Controls.Add(Me.txtConvIn)
		Me.Controls.Add(Me.FraWavelength)
		Me.Controls.Add(Me.FraConv)
		Me.Controls.Add(Me.LblLabel)
		Me.Controls.Add(Me.LblOut)
		Me.Controls.Add(Me.LblIn)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmConv"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Conversion"
		CType(Me.picChart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FraWavelength.ResumeLayout(False)
		Me.FraConv.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents OptWL7 As System.Windows.Forms.RadioButton
	Friend WithEvents OptWL6 As System.Windows.Forms.RadioButton
	Friend WithEvents OptWL5 As System.Windows.Forms.RadioButton
	Friend WithEvents OptWL3 As System.Windows.Forms.RadioButton
	Friend WithEvents OptWL4 As System.Windows.Forms.RadioButton
	Friend WithEvents OptWL2 As System.Windows.Forms.RadioButton
	Friend WithEvents OptWL1 As System.Windows.Forms.RadioButton
	Friend WithEvents OptWL0 As System.Windows.Forms.RadioButton
	Friend WithEvents OptConv1 As System.Windows.Forms.RadioButton
	Friend WithEvents OptConv0 As System.Windows.Forms.RadioButton
#End Region 
End Class
