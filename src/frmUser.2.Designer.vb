Partial Class frmUser
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdPaste = New System.Windows.Forms.Button
		Me.cmdCalc = New System.Windows.Forms.Button
		Me.txtUIts15 = New System.Windows.Forms.TextBox
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.optSave2 = New System.Windows.Forms.RadioButton
		Me.optSave1 = New System.Windows.Forms.RadioButton
		Me.optSave0 = New System.Windows.Forms.RadioButton
		Me.picTimer0 = New System.Windows.Forms.Timer(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.UpDown1 = New System.Windows.Forms.VScrollBar
		Me.txtUdsp00 = New System.Windows.Forms.TextBox
		Me.txtUIts00 = New System.Windows.Forms.TextBox
		Me.txtUdsp03 = New System.Windows.Forms.TextBox
		Me.txtUIts03 = New System.Windows.Forms.TextBox
		Me.txtUdsp06 = New System.Windows.Forms.TextBox
		Me.txtUIts06 = New System.Windows.Forms.TextBox
		Me.txtUdsp09 = New System.Windows.Forms.TextBox
		Me.txtUIts09 = New System.Windows.Forms.TextBox
		Me.txtUdsp12 = New System.Windows.Forms.TextBox
		Me.txtUIts12 = New System.Windows.Forms.TextBox
		Me.txtUdsp01 = New System.Windows.Forms.TextBox
		Me.txtUIts01 = New System.Windows.Forms.TextBox
		Me.txtUdsp04 = New System.Windows.Forms.TextBox
		Me.txtUIts04 = New System.Windows.Forms.TextBox
		Me.txtUdsp07 = New System.Windows.Forms.TextBox
		Me.txtUIts07 = New System.Windows.Forms.TextBox
		Me.txtUdsp10 = New System.Windows.Forms.TextBox
		Me.txtUIts10 = New System.Windows.Forms.TextBox
		Me.txtUdsp13 = New System.Windows.Forms.TextBox
		Me.txtUIts13 = New System.Windows.Forms.TextBox
		Me.txtUdsp02 = New System.Windows.Forms.TextBox
		Me.txtUIts02 = New System.Windows.Forms.TextBox
		Me.txtUdsp05 = New System.Windows.Forms.TextBox
		Me.txtUIts05 = New System.Windows.Forms.TextBox
		Me.txtUdsp08 = New System.Windows.Forms.TextBox
		Me.txtUIts08 = New System.Windows.Forms.TextBox
		Me.txtUdsp11 = New System.Windows.Forms.TextBox
		Me.txtUIts11 = New System.Windows.Forms.TextBox
		Me.txtUdsp14 = New System.Windows.Forms.TextBox
		Me.txtUIts14 = New System.Windows.Forms.TextBox
		Me.lblNo00 = New System.Windows.Forms.Label
		Me.lblNo03 = New System.Windows.Forms.Label
		Me.lblNo06 = New System.Windows.Forms.Label
		Me.lblNo09 = New System.Windows.Forms.Label
		Me.lblNo12 = New System.Windows.Forms.Label
		Me.lblNo01 = New System.Windows.Forms.Label
		Me.lblNo04 = New System.Windows.Forms.Label
		Me.lblNo07 = New System.Windows.Forms.Label
		Me.lblNo10 = New System.Windows.Forms.Label
		Me.lblNo13 = New System.Windows.Forms.Label
		Me.lblNo02 = New System.Windows.Forms.Label
		Me.lblNo05 = New System.Windows.Forms.Label
		Me.lblNo08 = New System.Windows.Forms.Label
		Me.lblNo11 = New System.Windows.Forms.Label
		Me.lblNo14 = New System.Windows.Forms.Label
		Me.lblI2 = New System.Windows.Forms.Label
		Me.lblD2 = New System.Windows.Forms.Label
		Me.lblI1 = New System.Windows.Forms.Label
		Me.lblD1 = New System.Windows.Forms.Label
		Me.lblI0 = New System.Windows.Forms.Label
		Me.lblD0 = New System.Windows.Forms.Label
		Me.cmdUpdate = New System.Windows.Forms.Button
		Me.cmdLoad = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.cmdClear = New System.Windows.Forms.Button
		Me.optUlambda1 = New System.Windows.Forms.RadioButton
		Me.txtUlambda = New System.Windows.Forms.TextBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.optU6 = New System.Windows.Forms.RadioButton
		Me.optU5 = New System.Windows.Forms.RadioButton
		Me.optU4 = New System.Windows.Forms.RadioButton
		Me.optU3 = New System.Windows.Forms.RadioButton
		Me.optU2 = New System.Windows.Forms.RadioButton
		Me.optU1 = New System.Windows.Forms.RadioButton
		Me.optU0 = New System.Windows.Forms.RadioButton
		Me.lblU6 = New System.Windows.Forms.Label
		Me.lblU5 = New System.Windows.Forms.Label
		Me.lblU4 = New System.Windows.Forms.Label
		Me.lblU3 = New System.Windows.Forms.Label
		Me.lblU2 = New System.Windows.Forms.Label
		Me.lblU1 = New System.Windows.Forms.Label
		Me.lblU0 = New System.Windows.Forms.Label
		Me.optUlambda0 = New System.Windows.Forms.RadioButton
		Me.Frame0 = New System.Windows.Forms.GroupBox
		Me.optSpacings1 = New System.Windows.Forms.RadioButton
		Me.optSpacings0 = New System.Windows.Forms.RadioButton
		Me.lbl11 = New System.Windows.Forms.Label
		Me.lbl10 = New System.Windows.Forms.Label
		Me.txtUtitle1 = New System.Windows.Forms.TextBox
		Me.txtUtitle0 = New System.Windows.Forms.TextBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdUser = New System.Windows.Forms.Button
		Me.ofd1 = New System.Windows.Forms.OpenFileDialog
		Me.sfd1 = New System.Windows.Forms.SaveFileDialog
		Me.lblTitle3 = New System.Windows.Forms.Label
		Me.lblTitle2 = New System.Windows.Forms.Label
		Me.lblTitle1 = New System.Windows.Forms.Label
		Me.picChart0 = New System.Windows.Forms.PictureBox
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame0.SuspendLayout()
		CType(Me.picChart0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdPaste
		'
		Me.cmdPaste.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPaste.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPaste.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPaste.Location = New System.Drawing.Point(75, 583)
		Me.cmdPaste.Name = "cmdPaste"
		Me.cmdPaste.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPaste.Size = New System.Drawing.Size(64, 21)
		Me.cmdPaste.TabIndex = 39
		Me.cmdPaste.TabStop = False
		Me.cmdPaste.Text = "Paste / d"
		Me.cmdPaste.UseVisualStyleBackColor = False
		'
		'cmdCalc
		'
		Me.cmdCalc.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalc.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalc.Location = New System.Drawing.Point(351, 583)
		Me.cmdCalc.Name = "cmdCalc"
		Me.cmdCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalc.Size = New System.Drawing.Size(64, 21)
		Me.cmdCalc.TabIndex = 36
		Me.cmdCalc.TabStop = False
		Me.cmdCalc.Text = "Calculate"
		Me.cmdCalc.UseVisualStyleBackColor = False
		'
		'txtUIts15
		'
		Me.txtUIts15.AcceptsReturn = True
		Me.txtUIts15.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts15.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts15.Location = New System.Drawing.Point(375, 627)
		Me.txtUIts15.MaxLength = 0
		Me.txtUIts15.Name = "txtUIts15"
		Me.txtUIts15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts15.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts15.TabIndex = 34
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.optSave2)
		Me.Frame3.Controls.Add(Me.optSave1)
		Me.Frame3.Controls.Add(Me.optSave0)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(75, 551)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(214, 28)
		Me.Frame3.TabIndex = 93
		Me.Frame3.TabStop = False
		'
		'optSave2
		'
		Me.optSave2.BackColor = System.Drawing.SystemColors.Control
		Me.optSave2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSave2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSave2.Location = New System.Drawing.Point(148, 8)
		Me.optSave2.Name = "optSave2"
		Me.optSave2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSave2.Size = New System.Drawing.Size(60, 16)
		Me.optSave2.TabIndex = 96
		Me.optSave2.Text = "space"
		Me.optSave2.UseVisualStyleBackColor = False
		'
		'optSave1
		'
		Me.optSave1.BackColor = System.Drawing.SystemColors.Control
		Me.optSave1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSave1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSave1.Location = New System.Drawing.Point(72, 9)
		Me.optSave1.Name = "optSave1"
		Me.optSave1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSave1.Size = New System.Drawing.Size(60, 16)
		Me.optSave1.TabIndex = 95
		Me.optSave1.Text = "comma"
		Me.optSave1.UseVisualStyleBackColor = False
		'
		'optSave0
		'
		Me.optSave0.BackColor = System.Drawing.SystemColors.Control
		Me.optSave0.Checked = True
		Me.optSave0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSave0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSave0.Location = New System.Drawing.Point(9, 9)
		Me.optSave0.Name = "optSave0"
		Me.optSave0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSave0.Size = New System.Drawing.Size(60, 16)
		Me.optSave0.TabIndex = 94
		Me.optSave0.TabStop = True
		Me.optSave0.Text = "tab"
		Me.optSave0.UseVisualStyleBackColor = False
		'
		'picTimer0
		'
		Me.picTimer0.Interval = 10
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.UpDown1)
		Me.Frame2.Controls.Add(Me.txtUdsp00)
		Me.Frame2.Controls.Add(Me.txtUIts00)
		Me.Frame2.Controls.Add(Me.txtUdsp03)
		Me.Frame2.Controls.Add(Me.txtUIts03)
		Me.Frame2.Controls.Add(Me.txtUdsp06)
		Me.Frame2.Controls.Add(Me.txtUIts06)
		Me.Frame2.Controls.Add(Me.txtUdsp09)
		Me.Frame2.Controls.Add(Me.txtUIts09)
		Me.Frame2.Controls.Add(Me.txtUdsp12)
		Me.Frame2.Controls.Add(Me.txtUIts12)
		Me.Frame2.Controls.Add(Me.txtUdsp01)
		Me.Frame2.Controls.Add(Me.txtUIts01)
		Me.Frame2.Controls.Add(Me.txtUdsp04)
		Me.Frame2.Controls.Add(Me.txtUIts04)
		Me.Frame2.Controls.Add(Me.txtUdsp07)
		Me.Frame2.Controls.Add(Me.txtUIts07)
		Me.Frame2.Controls.Add(Me.txtUdsp10)
		Me.Frame2.Controls.Add(Me.txtUIts10)
		Me.Frame2.Controls.Add(Me.txtUdsp13)
		Me.Frame2.Controls.Add(Me.txtUIts13)
		Me.Frame2.Controls.Add(Me.txtUdsp02)
		Me.Frame2.Controls.Add(Me.txtUIts02)
		Me.Frame2.Controls.Add(Me.txtUdsp05)
		Me.Frame2.Controls.Add(Me.txtUIts05)
		Me.Frame2.Controls.Add(Me.txtUdsp08)
		Me.Frame2.Controls.Add(Me.txtUIts08)
		Me.Frame2.Controls.Add(Me.txtUdsp11)
		Me.Frame2.Controls.Add(Me.txtUIts11)
		Me.Frame2.Controls.Add(Me.txtUdsp14)
		Me.Frame2.Controls.Add(Me.txtUIts14)
		Me.Frame2.Controls.Add(Me.lblNo00)
		Me.Frame2.Controls.Add(Me.lblNo03)
		Me.Frame2.Controls.Add(Me.lblNo06)
		Me.Frame2.Controls.Add(Me.lblNo09)
		Me.Frame2.Controls.Add(Me.lblNo12)
		Me.Frame2.Controls.Add(Me.lblNo01)
		Me.Frame2.Controls.Add(Me.lblNo04)
		Me.Frame2.Controls.Add(Me.lblNo07)
		Me.Frame2.Controls.Add(Me.lblNo10)
		Me.Frame2.Controls.Add(Me.lblNo13)
		Me.Frame2.Controls.Add(Me.lblNo02)
		Me.Frame2.Controls.Add(Me.lblNo05)
		Me.Frame2.Controls.Add(Me.lblNo08)
		Me.Frame2.Controls.Add(Me.lblNo11)
		Me.Frame2.Controls.Add(Me.lblNo14)
		Me.Frame2.Controls.Add(Me.lblI2)
		Me.Frame2.Controls.Add(Me.lblD2)
		Me.Frame2.Controls.Add(Me.lblI1)
		Me.Frame2.Controls.Add(Me.lblD1)
		Me.Frame2.Controls.Add(Me.lblI0)
		Me.Frame2.Controls.Add(Me.lblD0)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(15, 223)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(397, 136)
		Me.Frame2.TabIndex = 69
		Me.Frame2.TabStop = False
		'
		'UpDown1
		'
		Me.UpDown1.Location = New System.Drawing.Point(378, 30)
		Me.UpDown1.Name = "UpDown1"
		Me.UpDown1.Size = New System.Drawing.Size(19, 94)
		Me.UpDown1.TabIndex = 91
		'
		'txtUdsp00
		'
		Me.txtUdsp00.AcceptsReturn = True
		Me.txtUdsp00.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp00.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp00.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp00.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp00.Location = New System.Drawing.Point(28, 30)
		Me.txtUdsp00.MaxLength = 0
		Me.txtUdsp00.Name = "txtUdsp00"
		Me.txtUdsp00.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp00.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp00.TabIndex = 2
		'
		'txtUIts00
		'
		Me.txtUIts00.AcceptsReturn = True
		Me.txtUIts00.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts00.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts00.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts00.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts00.Location = New System.Drawing.Point(84, 30)
		Me.txtUIts00.MaxLength = 0
		Me.txtUIts00.Name = "txtUIts00"
		Me.txtUIts00.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts00.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts00.TabIndex = 3
		'
		'txtUdsp03
		'
		Me.txtUdsp03.AcceptsReturn = True
		Me.txtUdsp03.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp03.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp03.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp03.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp03.Location = New System.Drawing.Point(28, 50)
		Me.txtUdsp03.MaxLength = 0
		Me.txtUdsp03.Name = "txtUdsp03"
		Me.txtUdsp03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp03.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp03.TabIndex = 8
		'
		'txtUIts03
		'
		Me.txtUIts03.AcceptsReturn = True
		Me.txtUIts03.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts03.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts03.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts03.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts03.Location = New System.Drawing.Point(84, 50)
		Me.txtUIts03.MaxLength = 0
		Me.txtUIts03.Name = "txtUIts03"
		Me.txtUIts03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts03.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts03.TabIndex = 9
		'
		'txtUdsp06
		'
		Me.txtUdsp06.AcceptsReturn = True
		Me.txtUdsp06.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp06.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp06.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp06.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp06.Location = New System.Drawing.Point(28, 70)
		Me.txtUdsp06.MaxLength = 0
		Me.txtUdsp06.Name = "txtUdsp06"
		Me.txtUdsp06.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp06.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp06.TabIndex = 14
		'
		'txtUIts06
		'
		Me.txtUIts06.AcceptsReturn = True
		Me.txtUIts06.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts06.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts06.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts06.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts06.Location = New System.Drawing.Point(84, 70)
		Me.txtUIts06.MaxLength = 0
		Me.txtUIts06.Name = "txtUIts06"
		Me.txtUIts06.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts06.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts06.TabIndex = 15
		'
		'txtUdsp09
		'
		Me.txtUdsp09.AcceptsReturn = True
		Me.txtUdsp09.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp09.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp09.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp09.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp09.Location = New System.Drawing.Point(28, 90)
		Me.txtUdsp09.MaxLength = 0
		Me.txtUdsp09.Name = "txtUdsp09"
		Me.txtUdsp09.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp09.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp09.TabIndex = 20
		'
		'txtUIts09
		'
		Me.txtUIts09.AcceptsReturn = True
		Me.txtUIts09.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts09.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts09.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts09.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts09.Location = New System.Drawing.Point(84, 90)
		Me.txtUIts09.MaxLength = 0
		Me.txtUIts09.Name = "txtUIts09"
		Me.txtUIts09.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts09.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts09.TabIndex = 21
		'
		'txtUdsp12
		'
		Me.txtUdsp12.AcceptsReturn = True
		Me.txtUdsp12.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp12.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp12.Location = New System.Drawing.Point(28, 110)
		Me.txtUdsp12.MaxLength = 0
		Me.txtUdsp12.Name = "txtUdsp12"
		Me.txtUdsp12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp12.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp12.TabIndex = 26
		'
		'txtUIts12
		'
		Me.txtUIts12.AcceptsReturn = True
		Me.txtUIts12.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts12.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts12.Location = New System.Drawing.Point(84, 110)
		Me.txtUIts12.MaxLength = 0
		Me.txtUIts12.Name = "txtUIts12"
		Me.txtUIts12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts12.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts12.TabIndex = 27
		'
		'txtUdsp01
		'
		Me.txtUdsp01.AcceptsReturn = True
		Me.txtUdsp01.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp01.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp01.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp01.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp01.Location = New System.Drawing.Point(151, 30)
		Me.txtUdsp01.MaxLength = 0
		Me.txtUdsp01.Name = "txtUdsp01"
		Me.txtUdsp01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp01.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp01.TabIndex = 4
		'
		'txtUIts01
		'
		Me.txtUIts01.AcceptsReturn = True
		Me.txtUIts01.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts01.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts01.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts01.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts01.Location = New System.Drawing.Point(207, 30)
		Me.txtUIts01.MaxLength = 0
		Me.txtUIts01.Name = "txtUIts01"
		Me.txtUIts01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts01.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts01.TabIndex = 5
		'
		'txtUdsp04
		'
		Me.txtUdsp04.AcceptsReturn = True
		Me.txtUdsp04.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp04.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp04.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp04.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp04.Location = New System.Drawing.Point(151, 50)
		Me.txtUdsp04.MaxLength = 0
		Me.txtUdsp04.Name = "txtUdsp04"
		Me.txtUdsp04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp04.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp04.TabIndex = 10
		'
		'txtUIts04
		'
		Me.txtUIts04.AcceptsReturn = True
		Me.txtUIts04.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts04.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts04.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts04.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts04.Location = New System.Drawing.Point(207, 50)
		Me.txtUIts04.MaxLength = 0
		Me.txtUIts04.Name = "txtUIts04"
		Me.txtUIts04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts04.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts04.TabIndex = 11
		'
		'txtUdsp07
		'
		Me.txtUdsp07.AcceptsReturn = True
		Me.txtUdsp07.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp07.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp07.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp07.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp07.Location = New System.Drawing.Point(151, 70)
		Me.txtUdsp07.MaxLength = 0
		Me.txtUdsp07.Name = "txtUdsp07"
		Me.txtUdsp07.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp07.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp07.TabIndex = 16
		'
		'txtUIts07
		'
		Me.txtUIts07.AcceptsReturn = True
		Me.txtUIts07.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts07.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts07.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts07.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts07.Location = New System.Drawing.Point(207, 70)
		Me.txtUIts07.MaxLength = 0
		Me.txtUIts07.Name = "txtUIts07"
		Me.txtUIts07.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts07.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts07.TabIndex = 17
		'
		'txtUdsp10
		'
		Me.txtUdsp10.AcceptsReturn = True
		Me.txtUdsp10.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp10.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp10.Location = New System.Drawing.Point(151, 90)
		Me.txtUdsp10.MaxLength = 0
		Me.txtUdsp10.Name = "txtUdsp10"
		Me.txtUdsp10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp10.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp10.TabIndex = 22
		'
		'txtUIts10
		'
		Me.txtUIts10.AcceptsReturn = True
		Me.txtUIts10.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts10.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts10.Location = New System.Drawing.Point(207, 90)
		Me.txtUIts10.MaxLength = 0
		Me.txtUIts10.Name = "txtUIts10"
		Me.txtUIts10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts10.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts10.TabIndex = 23
		'
		'txtUdsp13
		'
		Me.txtUdsp13.AcceptsReturn = True
		Me.txtUdsp13.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp13.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp13.Location = New System.Drawing.Point(151, 110)
		Me.txtUdsp13.MaxLength = 0
		Me.txtUdsp13.Name = "txtUdsp13"
		Me.txtUdsp13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp13.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp13.TabIndex = 28
		'
		'txtUIts13
		'
		Me.txtUIts13.AcceptsReturn = True
		Me.txtUIts13.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts13.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts13.Location = New System.Drawing.Point(207, 110)
		Me.txtUIts13.MaxLength = 0
		Me.txtUIts13.Name = "txtUIts13"
		Me.txtUIts13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts13.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts13.TabIndex = 29
		'
		'txtUdsp02
		'
		Me.txtUdsp02.AcceptsReturn = True
		Me.txtUdsp02.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp02.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp02.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp02.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp02.Location = New System.Drawing.Point(274, 30)
		Me.txtUdsp02.MaxLength = 0
		Me.txtUdsp02.Name = "txtUdsp02"
		Me.txtUdsp02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp02.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp02.TabIndex = 6
		'
		'txtUIts02
		'
		Me.txtUIts02.AcceptsReturn = True
		Me.txtUIts02.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts02.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts02.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts02.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts02.Location = New System.Drawing.Point(330, 30)
		Me.txtUIts02.MaxLength = 0
		Me.txtUIts02.Name = "txtUIts02"
		Me.txtUIts02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts02.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts02.TabIndex = 7
		'
		'txtUdsp05
		'
		Me.txtUdsp05.AcceptsReturn = True
		Me.txtUdsp05.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp05.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp05.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp05.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp05.Location = New System.Drawing.Point(274, 50)
		Me.txtUdsp05.MaxLength = 0
		Me.txtUdsp05.Name = "txtUdsp05"
		Me.txtUdsp05.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp05.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp05.TabIndex = 12
		'
		'txtUIts05
		'
		Me.txtUIts05.AcceptsReturn = True
		Me.txtUIts05.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts05.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts05.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts05.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts05.Location = New System.Drawing.Point(330, 50)
		Me.txtUIts05.MaxLength = 0
		Me.txtUIts05.Name = "txtUIts05"
		Me.txtUIts05.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts05.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts05.TabIndex = 13
		'
		'txtUdsp08
		'
		Me.txtUdsp08.AcceptsReturn = True
		Me.txtUdsp08.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp08.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp08.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp08.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp08.Location = New System.Drawing.Point(274, 70)
		Me.txtUdsp08.MaxLength = 0
		Me.txtUdsp08.Name = "txtUdsp08"
		Me.txtUdsp08.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp08.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp08.TabIndex = 18
		'
		'txtUIts08
		'
		Me.txtUIts08.AcceptsReturn = True
		Me.txtUIts08.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts08.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts08.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts08.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts08.Location = New System.Drawing.Point(330, 70)
		Me.txtUIts08.MaxLength = 0
		Me.txtUIts08.Name = "txtUIts08"
		Me.txtUIts08.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts08.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts08.TabIndex = 19
		'
		'txtUdsp11
		'
		Me.txtUdsp11.AcceptsReturn = True
		Me.txtUdsp11.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp11.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp11.Location = New System.Drawing.Point(274, 90)
		Me.txtUdsp11.MaxLength = 0
		Me.txtUdsp11.Name = "txtUdsp11"
		Me.txtUdsp11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp11.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp11.TabIndex = 24
		'
		'txtUIts11
		'
		Me.txtUIts11.AcceptsReturn = True
		Me.txtUIts11.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts11.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts11.Location = New System.Drawing.Point(330, 90)
		Me.txtUIts11.MaxLength = 0
		Me.txtUIts11.Name = "txtUIts11"
		Me.txtUIts11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts11.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts11.TabIndex = 25
		'
		'txtUdsp14
		'
		Me.txtUdsp14.AcceptsReturn = True
		Me.txtUdsp14.BackColor = System.Drawing.SystemColors.Window
		Me.txtUdsp14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUdsp14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUdsp14.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUdsp14.Location = New System.Drawing.Point(274, 110)
		Me.txtUdsp14.MaxLength = 0
		Me.txtUdsp14.Name = "txtUdsp14"
		Me.txtUdsp14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUdsp14.Size = New System.Drawing.Size(56, 19)
		Me.txtUdsp14.TabIndex = 30
		'
		'txtUIts14
		'
		Me.txtUIts14.AcceptsReturn = True
		Me.txtUIts14.BackColor = System.Drawing.SystemColors.Window
		Me.txtUIts14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUIts14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUIts14.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txtUIts14.Location = New System.Drawing.Point(330, 110)
		Me.txtUIts14.MaxLength = 0
		Me.txtUIts14.Name = "txtUIts14"
		Me.txtUIts14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUIts14.Size = New System.Drawing.Size(41, 19)
		Me.txtUIts14.TabIndex = 31
		'
		'lblNo00
		'
		Me.lblNo00.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo00.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo00.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo00.Location = New System.Drawing.Point(3, 30)
		Me.lblNo00.Name = "lblNo00"
		Me.lblNo00.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo00.Size = New System.Drawing.Size(23, 11)
		Me.lblNo00.TabIndex = 90
		Me.lblNo00.Text = "1"
		Me.lblNo00.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo03
		'
		Me.lblNo03.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo03.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo03.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo03.Location = New System.Drawing.Point(3, 50)
		Me.lblNo03.Name = "lblNo03"
		Me.lblNo03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo03.Size = New System.Drawing.Size(23, 11)
		Me.lblNo03.TabIndex = 89
		Me.lblNo03.Text = "4"
		Me.lblNo03.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo06
		'
		Me.lblNo06.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo06.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo06.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo06.Location = New System.Drawing.Point(3, 70)
		Me.lblNo06.Name = "lblNo06"
		Me.lblNo06.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo06.Size = New System.Drawing.Size(23, 11)
		Me.lblNo06.TabIndex = 88
		Me.lblNo06.Text = "7"
		Me.lblNo06.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo09
		'
		Me.lblNo09.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo09.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo09.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo09.Location = New System.Drawing.Point(3, 90)
		Me.lblNo09.Name = "lblNo09"
		Me.lblNo09.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo09.Size = New System.Drawing.Size(23, 11)
		Me.lblNo09.TabIndex = 87
		Me.lblNo09.Text = "10"
		Me.lblNo09.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo12
		'
		Me.lblNo12.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo12.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo12.Location = New System.Drawing.Point(3, 110)
		Me.lblNo12.Name = "lblNo12"
		Me.lblNo12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo12.Size = New System.Drawing.Size(23, 11)
		Me.lblNo12.TabIndex = 86
		Me.lblNo12.Text = "13"
		Me.lblNo12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo01
		'
		Me.lblNo01.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo01.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo01.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo01.Location = New System.Drawing.Point(126, 30)
		Me.lblNo01.Name = "lblNo01"
		Me.lblNo01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo01.Size = New System.Drawing.Size(23, 11)
		Me.lblNo01.TabIndex = 85
		Me.lblNo01.Text = "2"
		Me.lblNo01.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo04
		'
		Me.lblNo04.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo04.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo04.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo04.Location = New System.Drawing.Point(126, 50)
		Me.lblNo04.Name = "lblNo04"
		Me.lblNo04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo04.Size = New System.Drawing.Size(23, 11)
		Me.lblNo04.TabIndex = 84
		Me.lblNo04.Text = "5"
		Me.lblNo04.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo07
		'
		Me.lblNo07.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo07.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo07.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo07.Location = New System.Drawing.Point(126, 70)
		Me.lblNo07.Name = "lblNo07"
		Me.lblNo07.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo07.Size = New System.Drawing.Size(23, 11)
		Me.lblNo07.TabIndex = 83
		Me.lblNo07.Text = "8"
		Me.lblNo07.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo10
		'
		Me.lblNo10.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo10.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo10.Location = New System.Drawing.Point(126, 90)
		Me.lblNo10.Name = "lblNo10"
		Me.lblNo10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo10.Size = New System.Drawing.Size(23, 11)
		Me.lblNo10.TabIndex = 82
		Me.lblNo10.Text = "11"
		Me.lblNo10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo13
		'
		Me.lblNo13.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo13.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo13.Location = New System.Drawing.Point(126, 110)
		Me.lblNo13.Name = "lblNo13"
		Me.lblNo13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo13.Size = New System.Drawing.Size(23, 11)
		Me.lblNo13.TabIndex = 81
		Me.lblNo13.Text = "14"
		Me.lblNo13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo02
		'
		Me.lblNo02.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo02.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo02.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo02.Location = New System.Drawing.Point(249, 30)
		Me.lblNo02.Name = "lblNo02"
		Me.lblNo02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo02.Size = New System.Drawing.Size(23, 11)
		Me.lblNo02.TabIndex = 80
		Me.lblNo02.Text = "3"
		Me.lblNo02.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo05
		'
		Me.lblNo05.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo05.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo05.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo05.Location = New System.Drawing.Point(249, 50)
		Me.lblNo05.Name = "lblNo05"
		Me.lblNo05.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo05.Size = New System.Drawing.Size(23, 11)
		Me.lblNo05.TabIndex = 79
		Me.lblNo05.Text = "6"
		Me.lblNo05.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo08
		'
		Me.lblNo08.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo08.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo08.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo08.Location = New System.Drawing.Point(249, 70)
		Me.lblNo08.Name = "lblNo08"
		Me.lblNo08.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo08.Size = New System.Drawing.Size(23, 11)
		Me.lblNo08.TabIndex = 78
		Me.lblNo08.Text = "9"
		Me.lblNo08.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo11
		'
		Me.lblNo11.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo11.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo11.Location = New System.Drawing.Point(249, 90)
		Me.lblNo11.Name = "lblNo11"
		Me.lblNo11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo11.Size = New System.Drawing.Size(23, 11)
		Me.lblNo11.TabIndex = 77
		Me.lblNo11.Text = "12"
		Me.lblNo11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNo14
		'
		Me.lblNo14.BackColor = System.Drawing.SystemColors.Control
		Me.lblNo14.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNo14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNo14.Location = New System.Drawing.Point(249, 110)
		Me.lblNo14.Name = "lblNo14"
		Me.lblNo14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNo14.Size = New System.Drawing.Size(23, 11)
		Me.lblNo14.TabIndex = 76
		Me.lblNo14.Text = "15"
		Me.lblNo14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblI2
		'
		Me.lblI2.BackColor = System.Drawing.SystemColors.Control
		Me.lblI2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblI2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblI2.Location = New System.Drawing.Point(330, 15)
		Me.lblI2.Name = "lblI2"
		Me.lblI2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblI2.Size = New System.Drawing.Size(41, 13)
		Me.lblI2.TabIndex = 75
		Me.lblI2.Text = "Int"
		Me.lblI2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblD2
		'
		Me.lblD2.BackColor = System.Drawing.SystemColors.Control
		Me.lblD2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblD2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblD2.Location = New System.Drawing.Point(273, 15)
		Me.lblD2.Name = "lblD2"
		Me.lblD2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblD2.Size = New System.Drawing.Size(56, 13)
		Me.lblD2.TabIndex = 74
		Me.lblD2.Text = "d-value"
		Me.lblD2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblI1
		'
		Me.lblI1.BackColor = System.Drawing.SystemColors.Control
		Me.lblI1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblI1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblI1.Location = New System.Drawing.Point(207, 15)
		Me.lblI1.Name = "lblI1"
		Me.lblI1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblI1.Size = New System.Drawing.Size(41, 13)
		Me.lblI1.TabIndex = 73
		Me.lblI1.Text = "Int"
		Me.lblI1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblD1
		'
		Me.lblD1.BackColor = System.Drawing.SystemColors.Control
		Me.lblD1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblD1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblD1.Location = New System.Drawing.Point(150, 15)
		Me.lblD1.Name = "lblD1"
		Me.lblD1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblD1.Size = New System.Drawing.Size(56, 13)
		Me.lblD1.TabIndex = 72
		Me.lblD1.Text = "d-value"
		Me.lblD1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblI0
		'
		Me.lblI0.BackColor = System.Drawing.SystemColors.Control
		Me.lblI0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblI0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblI0.Location = New System.Drawing.Point(84, 15)
		Me.lblI0.Name = "lblI0"
		Me.lblI0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblI0.Size = New System.Drawing.Size(41, 13)
		Me.lblI0.TabIndex = 71
		Me.lblI0.Text = "Int"
		Me.lblI0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblD0
		'
		Me.lblD0.BackColor = System.Drawing.SystemColors.Control
		Me.lblD0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblD0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblD0.Location = New System.Drawing.Point(27, 15)
		Me.lblD0.Name = "lblD0"
		Me.lblD0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblD0.Size = New System.Drawing.Size(56, 13)
		Me.lblD0.TabIndex = 70
		Me.lblD0.Text = "d-value"
		Me.lblD0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cmdUpdate
		'
		Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUpdate.Location = New System.Drawing.Point(143, 583)
		Me.cmdUpdate.Name = "cmdUpdate"
		Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUpdate.Size = New System.Drawing.Size(56, 21)
		Me.cmdUpdate.TabIndex = 35
		Me.cmdUpdate.TabStop = False
		Me.cmdUpdate.Text = "Update"
		Me.cmdUpdate.UseVisualStyleBackColor = False
		'
		'cmdLoad
		'
		Me.cmdLoad.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLoad.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLoad.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLoad.Location = New System.Drawing.Point(15, 583)
		Me.cmdLoad.Name = "cmdLoad"
		Me.cmdLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLoad.Size = New System.Drawing.Size(56, 21)
		Me.cmdLoad.TabIndex = 38
		Me.cmdLoad.TabStop = False
		Me.cmdLoad.Text = "Load"
		Me.cmdLoad.UseVisualStyleBackColor = False
		'
		'cmdSave
		'
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(15, 557)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(56, 21)
		Me.cmdSave.TabIndex = 37
		Me.cmdSave.TabStop = False
		Me.cmdSave.Text = "Save"
		Me.cmdSave.UseVisualStyleBackColor = False
		'
		'cmdClear
		'
		Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClear.Location = New System.Drawing.Point(203, 583)
		Me.cmdClear.Name = "cmdClear"
		Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClear.Size = New System.Drawing.Size(56, 21)
		Me.cmdClear.TabIndex = 40
		Me.cmdClear.TabStop = False
		Me.cmdClear.Text = "Clear"
		Me.cmdClear.UseVisualStyleBackColor = False
		'
		'optUlambda1
		'
		Me.optUlambda1.BackColor = System.Drawing.SystemColors.Control
		Me.optUlambda1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUlambda1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUlambda1.Location = New System.Drawing.Point(83, 167)
		Me.optUlambda1.Name = "optUlambda1"
		Me.optUlambda1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUlambda1.Size = New System.Drawing.Size(71, 16)
		Me.optUlambda1.TabIndex = 52
		Me.optUlambda1.Text = "Selection"
		Me.optUlambda1.UseVisualStyleBackColor = False
		'
		'txtUlambda
		'
		Me.txtUlambda.AcceptsReturn = True
		Me.txtUlambda.BackColor = System.Drawing.SystemColors.Window
		Me.txtUlambda.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUlambda.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUlambda.Location = New System.Drawing.Point(129, 146)
		Me.txtUlambda.MaxLength = 0
		Me.txtUlambda.Name = "txtUlambda"
		Me.txtUlambda.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUlambda.Size = New System.Drawing.Size(111, 19)
		Me.txtUlambda.TabIndex = 43
		Me.txtUlambda.TabStop = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optU6)
		Me.Frame1.Controls.Add(Me.optU5)
		Me.Frame1.Controls.Add(Me.optU4)
		Me.Frame1.Controls.Add(Me.optU3)
		Me.Frame1.Controls.Add(Me.optU2)
		Me.Frame1.Controls.Add(Me.optU1)
		Me.Frame1.Controls.Add(Me.optU0)
		Me.Frame1.Controls.Add(Me.lblU6)
		Me.Frame1.Controls.Add(Me.lblU5)
		Me.Frame1.Controls.Add(Me.lblU4)
		Me.Frame1.Controls.Add(Me.lblU3)
		Me.Frame1.Controls.Add(Me.lblU2)
		Me.Frame1.Controls.Add(Me.lblU1)
		Me.Frame1.Controls.Add(Me.lblU0)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(74, 167)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(338, 56)
		Me.Frame1.TabIndex = 51
		Me.Frame1.TabStop = False
		'
		'optU6
		'
		Me.optU6.BackColor = System.Drawing.SystemColors.Control
		Me.optU6.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU6.Location = New System.Drawing.Point(258, 35)
		Me.optU6.Name = "optU6"
		Me.optU6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU6.Size = New System.Drawing.Size(37, 16)
		Me.optU6.TabIndex = 67
		Me.optU6.Text = "Ag"
		Me.optU6.UseVisualStyleBackColor = False
		'
		'optU5
		'
		Me.optU5.BackColor = System.Drawing.SystemColors.Control
		Me.optU5.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU5.Location = New System.Drawing.Point(178, 35)
		Me.optU5.Name = "optU5"
		Me.optU5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU5.Size = New System.Drawing.Size(38, 16)
		Me.optU5.TabIndex = 58
		Me.optU5.Text = "Mo"
		Me.optU5.UseVisualStyleBackColor = False
		'
		'optU4
		'
		Me.optU4.BackColor = System.Drawing.SystemColors.Control
		Me.optU4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU4.Location = New System.Drawing.Point(98, 35)
		Me.optU4.Name = "optU4"
		Me.optU4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU4.Size = New System.Drawing.Size(37, 16)
		Me.optU4.TabIndex = 57
		Me.optU4.Text = "Cu"
		Me.optU4.UseVisualStyleBackColor = False
		'
		'optU3
		'
		Me.optU3.BackColor = System.Drawing.SystemColors.Control
		Me.optU3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU3.Location = New System.Drawing.Point(18, 35)
		Me.optU3.Name = "optU3"
		Me.optU3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU3.Size = New System.Drawing.Size(37, 16)
		Me.optU3.TabIndex = 56
		Me.optU3.Text = "Cu"
		Me.optU3.UseVisualStyleBackColor = False
		'
		'optU2
		'
		Me.optU2.BackColor = System.Drawing.SystemColors.Control
		Me.optU2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU2.Location = New System.Drawing.Point(178, 18)
		Me.optU2.Name = "optU2"
		Me.optU2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU2.Size = New System.Drawing.Size(37, 16)
		Me.optU2.TabIndex = 55
		Me.optU2.Text = "Co"
		Me.optU2.UseVisualStyleBackColor = False
		'
		'optU1
		'
		Me.optU1.BackColor = System.Drawing.SystemColors.Control
		Me.optU1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU1.Location = New System.Drawing.Point(98, 18)
		Me.optU1.Name = "optU1"
		Me.optU1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU1.Size = New System.Drawing.Size(36, 16)
		Me.optU1.TabIndex = 54
		Me.optU1.Text = "Fe"
		Me.optU1.UseVisualStyleBackColor = False
		'
		'optU0
		'
		Me.optU0.BackColor = System.Drawing.SystemColors.Control
		Me.optU0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU0.Location = New System.Drawing.Point(18, 18)
		Me.optU0.Name = "optU0"
		Me.optU0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU0.Size = New System.Drawing.Size(35, 16)
		Me.optU0.TabIndex = 53
		Me.optU0.Text = "Cr"
		Me.optU0.UseVisualStyleBackColor = False
		'
		'lblU6
		'
		Me.lblU6.BackColor = System.Drawing.SystemColors.Control
		Me.lblU6.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU6.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU6.Location = New System.Drawing.Point(291, 35)
		Me.lblU6.Name = "lblU6"
		Me.lblU6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU6.Size = New System.Drawing.Size(28, 16)
		Me.lblU6.TabIndex = 68
		Me.lblU6.Text = "Ka1"
		'
		'lblU5
		'
		Me.lblU5.BackColor = System.Drawing.SystemColors.Control
		Me.lblU5.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU5.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU5.Location = New System.Drawing.Point(213, 35)
		Me.lblU5.Name = "lblU5"
		Me.lblU5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU5.Size = New System.Drawing.Size(28, 16)
		Me.lblU5.TabIndex = 66
		Me.lblU5.Text = "Ka1"
		'
		'lblU4
		'
		Me.lblU4.BackColor = System.Drawing.SystemColors.Control
		Me.lblU4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU4.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU4.Location = New System.Drawing.Point(132, 35)
		Me.lblU4.Name = "lblU4"
		Me.lblU4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU4.Size = New System.Drawing.Size(22, 16)
		Me.lblU4.TabIndex = 65
		Me.lblU4.Text = "Ka"
		'
		'lblU3
		'
		Me.lblU3.BackColor = System.Drawing.SystemColors.Control
		Me.lblU3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU3.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU3.Location = New System.Drawing.Point(51, 35)
		Me.lblU3.Name = "lblU3"
		Me.lblU3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU3.Size = New System.Drawing.Size(28, 16)
		Me.lblU3.TabIndex = 64
		Me.lblU3.Text = "Ka1"
		'
		'lblU2
		'
		Me.lblU2.BackColor = System.Drawing.SystemColors.Control
		Me.lblU2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU2.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU2.Location = New System.Drawing.Point(213, 18)
		Me.lblU2.Name = "lblU2"
		Me.lblU2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU2.Size = New System.Drawing.Size(28, 16)
		Me.lblU2.TabIndex = 63
		Me.lblU2.Text = "Ka1"
		'
		'lblU1
		'
		Me.lblU1.BackColor = System.Drawing.SystemColors.Control
		Me.lblU1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU1.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU1.Location = New System.Drawing.Point(132, 18)
		Me.lblU1.Name = "lblU1"
		Me.lblU1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU1.Size = New System.Drawing.Size(28, 16)
		Me.lblU1.TabIndex = 62
		Me.lblU1.Text = "Ka1"
		'
		'lblU0
		'
		Me.lblU0.BackColor = System.Drawing.SystemColors.Control
		Me.lblU0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU0.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU0.Location = New System.Drawing.Point(51, 18)
		Me.lblU0.Name = "lblU0"
		Me.lblU0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU0.Size = New System.Drawing.Size(28, 16)
		Me.lblU0.TabIndex = 61
		Me.lblU0.Text = "Ka1"
		'
		'optUlambda0
		'
		Me.optUlambda0.BackColor = System.Drawing.SystemColors.Control
		Me.optUlambda0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUlambda0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUlambda0.Location = New System.Drawing.Point(83, 146)
		Me.optUlambda0.Name = "optUlambda0"
		Me.optUlambda0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUlambda0.Size = New System.Drawing.Size(48, 16)
		Me.optUlambda0.TabIndex = 50
		Me.optUlambda0.Text = "Input"
		Me.optUlambda0.UseVisualStyleBackColor = False
		'
		'Frame0
		'
		Me.Frame0.BackColor = System.Drawing.SystemColors.Control
		Me.Frame0.Controls.Add(Me.optSpacings1)
		Me.Frame0.Controls.Add(Me.optSpacings0)
		Me.Frame0.Controls.Add(Me.lbl11)
		Me.Frame0.Controls.Add(Me.lbl10)
		Me.Frame0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame0.Location = New System.Drawing.Point(257, 99)
		Me.Frame0.Name = "Frame0"
		Me.Frame0.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame0.Size = New System.Drawing.Size(156, 43)
		Me.Frame0.TabIndex = 47
		Me.Frame0.TabStop = False
		Me.Frame0.Text = "Interplanar Spacings"
		'
		'optSpacings1
		'
		Me.optSpacings1.BackColor = System.Drawing.SystemColors.Control
		Me.optSpacings1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSpacings1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSpacings1.Location = New System.Drawing.Point(96, 20)
		Me.optSpacings1.Name = "optSpacings1"
		Me.optSpacings1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSpacings1.Size = New System.Drawing.Size(55, 16)
		Me.optSpacings1.TabIndex = 49
		Me.optSpacings1.Text = "2theta"
		Me.optSpacings1.UseVisualStyleBackColor = False
		'
		'optSpacings0
		'
		Me.optSpacings0.BackColor = System.Drawing.SystemColors.Control
		Me.optSpacings0.Checked = True
		Me.optSpacings0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSpacings0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSpacings0.Location = New System.Drawing.Point(10, 20)
		Me.optSpacings0.Name = "optSpacings0"
		Me.optSpacings0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSpacings0.Size = New System.Drawing.Size(62, 16)
		Me.optSpacings0.TabIndex = 48
		Me.optSpacings0.TabStop = True
		Me.optSpacings0.Text = "d-value"
		Me.optSpacings0.UseVisualStyleBackColor = False
		'
		'lbl11
		'
		Me.lbl11.BackColor = System.Drawing.SystemColors.Control
		Me.lbl11.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl11.Location = New System.Drawing.Point(70, 27)
		Me.lbl11.Name = "lbl11"
		Me.lbl11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl11.Size = New System.Drawing.Size(23, 13)
		Me.lbl11.TabIndex = 60
		Me.lbl11.Text = "<--"
		Me.lbl11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lbl10
		'
		Me.lbl10.BackColor = System.Drawing.SystemColors.Control
		Me.lbl10.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl10.Location = New System.Drawing.Point(72, 15)
		Me.lbl10.Name = "lbl10"
		Me.lbl10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl10.Size = New System.Drawing.Size(23, 13)
		Me.lbl10.TabIndex = 59
		Me.lbl10.Text = "-->"
		Me.lbl10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'txtUtitle1
		'
		Me.txtUtitle1.AcceptsReturn = True
		Me.txtUtitle1.BackColor = System.Drawing.SystemColors.Window
		Me.txtUtitle1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUtitle1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtitle1.Location = New System.Drawing.Point(59, 122)
		Me.txtUtitle1.MaxLength = 100
		Me.txtUtitle1.Name = "txtUtitle1"
		Me.txtUtitle1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUtitle1.Size = New System.Drawing.Size(181, 19)
		Me.txtUtitle1.TabIndex = 1
		'
		'txtUtitle0
		'
		Me.txtUtitle0.AcceptsReturn = True
		Me.txtUtitle0.BackColor = System.Drawing.SystemColors.Window
		Me.txtUtitle0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUtitle0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUtitle0.Location = New System.Drawing.Point(59, 102)
		Me.txtUtitle0.MaxLength = 100
		Me.txtUtitle0.Name = "txtUtitle0"
		Me.txtUtitle0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUtitle0.Size = New System.Drawing.Size(181, 19)
		Me.txtUtitle0.TabIndex = 0
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(291, 583)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(56, 21)
		Me.cmdClose.TabIndex = 41
		Me.cmdClose.TabStop = False
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'cmdUser
		'
		Me.cmdUser.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUser.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUser.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUser.Location = New System.Drawing.Point(351, 555)
		Me.cmdUser.Name = "cmdUser"
		Me.cmdUser.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUser.Size = New System.Drawing.Size(64, 21)
		Me.cmdUser.TabIndex = 42
		Me.cmdUser.TabStop = False
		Me.cmdUser.UseVisualStyleBackColor = False
		Me.cmdUser.Visible = False
		'
		'ofd1
		'
		'
		'sfd1
		'
		'
		'lblTitle3
		'
		Me.lblTitle3.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle3.Location = New System.Drawing.Point(12, 146)
		Me.lblTitle3.Name = "lblTitle3"
		Me.lblTitle3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle3.Size = New System.Drawing.Size(67, 16)
		Me.lblTitle3.TabIndex = 46
		Me.lblTitle3.Text = "Wavelength : "
		Me.lblTitle3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTitle2
		'
		Me.lblTitle2.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle2.Location = New System.Drawing.Point(12, 122)
		Me.lblTitle2.Name = "lblTitle2"
		Me.lblTitle2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle2.Size = New System.Drawing.Size(36, 16)
		Me.lblTitle2.TabIndex = 45
		Me.lblTitle2.Text = "Title2 : "
		Me.lblTitle2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTitle1
		'
		Me.lblTitle1.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitle1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitle1.Location = New System.Drawing.Point(12, 102)
		Me.lblTitle1.Name = "lblTitle1"
		Me.lblTitle1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle1.Size = New System.Drawing.Size(36, 16)
		Me.lblTitle1.TabIndex = 44
		Me.lblTitle1.Text = "Title1 : "
		Me.lblTitle1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'picChart0
		'
		Me.picChart0.BackColor = System.Drawing.SystemColors.Window
		Me.picChart0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picChart0.Location = New System.Drawing.Point(14, 367)
		Me.picChart0.Name = "picChart0"
		Me.picChart0.Size = New System.Drawing.Size(400, 180)
		Me.picChart0.TabIndex = 95
		Me.picChart0.TabStop = False
		'
		'frmUser
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(440, 621)
		Me.ControlBox = False
		Me.Controls.Add(Me.picChart0)
		Me.Controls.Add(Me.cmdPaste)
		Me.Controls.Add(Me.cmdCalc)
		Me.Controls.Add(Me.txtUIts15)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.cmdUpdate)
		Me.Controls.Add(Me.cmdLoad)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.cmdClear)
		Me.Controls.Add(Me.optUlambda1)
		Me.Controls.Add(Me.txtUlambda)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.optUlambda0)
		Me.Controls.Add(Me.Frame0)
		Me.Controls.Add(Me.txtUtitle1)
		Me.Controls.Add(Me.txtUtitle0)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.cmdUser)
		Me.Controls.Add(Me.lblTitle3)
		Me.Controls.Add(Me.lblTitle2)
		Me.Controls.Add(Me.lblTitle1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 42)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmUser"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Calculate GOM"
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame0.ResumeLayout(False)
		CType(Me.picChart0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
