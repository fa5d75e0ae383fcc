<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmParameters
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
	Public WithEvents txtUlambda As System.Windows.Forms.TextBox
	Public WithEvents cmb1 As System.Windows.Forms.ComboBox
	Public WithEvents cmdDiffCancel As System.Windows.Forms.Button
	Public WithEvents cmdDiffOk As System.Windows.Forms.Button
	Public WithEvents txt1 As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents lbl1 As System.Windows.Forms.Label
	Public WithEvents lbl0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.txtUlambda = New System.Windows.Forms.TextBox
Me.cmb1 = New System.Windows.Forms.ComboBox
Me.cmdDiffCancel = New System.Windows.Forms.Button
Me.cmdDiffOk = New System.Windows.Forms.Button
Me.txt1 = New System.Windows.Forms.TextBox
Me.Frame1 = New System.Windows.Forms.GroupBox
Me.Opt11 = New System.Windows.Forms.RadioButton
Me.Opt10 = New System.Windows.Forms.RadioButton
Me.Frame2 = New System.Windows.Forms.GroupBox
Me.OptU6 = New System.Windows.Forms.RadioButton
Me.OptU7 = New System.Windows.Forms.RadioButton
Me.OptU5 = New System.Windows.Forms.RadioButton
Me.OptU3 = New System.Windows.Forms.RadioButton
Me.OptU4 = New System.Windows.Forms.RadioButton
Me.OptU0 = New System.Windows.Forms.RadioButton
Me.OptU1 = New System.Windows.Forms.RadioButton
Me.OptU2 = New System.Windows.Forms.RadioButton
Me.lblU09 = New System.Windows.Forms.Label
Me.lblU08 = New System.Windows.Forms.Label
Me.lblU06 = New System.Windows.Forms.Label
Me.lblU07 = New System.Windows.Forms.Label
Me.lblU05 = New System.Windows.Forms.Label
Me.lblU03 = New System.Windows.Forms.Label
Me.lblU04 = New System.Windows.Forms.Label
Me.lblU00 = New System.Windows.Forms.Label
Me.lblU02 = New System.Windows.Forms.Label
Me.lblU01 = New System.Windows.Forms.Label
Me.lbl1 = New System.Windows.Forms.Label
Me.lbl0 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.Label0 = New System.Windows.Forms.Label
Me.optUlambda1 = New System.Windows.Forms.RadioButton
Me.optUlambda0 = New System.Windows.Forms.RadioButton
Me.Frame1.SuspendLayout()
Me.Frame2.SuspendLayout()
Me.SuspendLayout()
'
'txtUlambda
'
Me.txtUlambda.AcceptsReturn = True
Me.txtUlambda.BackColor = System.Drawing.SystemColors.Window
Me.txtUlambda.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtUlambda.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtUlambda.Location = New System.Drawing.Point(132, 93)
Me.txtUlambda.MaxLength = 0
Me.txtUlambda.Name = "txtUlambda"
Me.txtUlambda.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtUlambda.Size = New System.Drawing.Size(111, 19)
Me.txtUlambda.TabIndex = 10
'
'cmb1
'
Me.cmb1.BackColor = System.Drawing.SystemColors.Window
Me.cmb1.Cursor = System.Windows.Forms.Cursors.Default
Me.cmb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cmb1.ForeColor = System.Drawing.SystemColors.WindowText
Me.cmb1.Location = New System.Drawing.Point(81, 15)
Me.cmb1.Name = "cmb1"
Me.cmb1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmb1.Size = New System.Drawing.Size(148, 20)
Me.cmb1.TabIndex = 0
'
'cmdDiffCancel
'
Me.cmdDiffCancel.BackColor = System.Drawing.SystemColors.Control
Me.cmdDiffCancel.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdDiffCancel.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdDiffCancel.Location = New System.Drawing.Point(72, 210)
Me.cmdDiffCancel.Name = "cmdDiffCancel"
Me.cmdDiffCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdDiffCancel.Size = New System.Drawing.Size(52, 22)
Me.cmdDiffCancel.TabIndex = 3
Me.cmdDiffCancel.TabStop = False
Me.cmdDiffCancel.Text = "Cancel"
Me.cmdDiffCancel.UseVisualStyleBackColor = False
'
'cmdDiffOk
'
Me.cmdDiffOk.BackColor = System.Drawing.SystemColors.Control
Me.cmdDiffOk.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdDiffOk.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdDiffOk.Location = New System.Drawing.Point(15, 210)
Me.cmdDiffOk.Name = "cmdDiffOk"
Me.cmdDiffOk.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdDiffOk.Size = New System.Drawing.Size(52, 22)
Me.cmdDiffOk.TabIndex = 2
Me.cmdDiffOk.Text = "OK"
Me.cmdDiffOk.UseVisualStyleBackColor = False
'
'txt1
'
Me.txt1.AcceptsReturn = True
Me.txt1.BackColor = System.Drawing.SystemColors.Window
Me.txt1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txt1.ForeColor = System.Drawing.SystemColors.WindowText
Me.txt1.ImeMode = System.Windows.Forms.ImeMode.Disable
Me.txt1.Location = New System.Drawing.Point(81, 51)
Me.txt1.MaxLength = 0
Me.txt1.Name = "txt1"
Me.txt1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txt1.Size = New System.Drawing.Size(148, 19)
Me.txt1.TabIndex = 1
Me.txt1.Text = "2"
Me.txt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.Opt11)
Me.Frame1.Controls.Add(Me.Opt10)
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(216, 3)
Me.Frame1.Name = "Frame1"
Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(208, 70)
Me.Frame1.TabIndex = 6
Me.Frame1.TabStop = False
Me.Frame1.Visible = False
'
'Opt11
'
Me.Opt11.BackColor = System.Drawing.SystemColors.Control
Me.Opt11.Cursor = System.Windows.Forms.Cursors.Default
Me.Opt11.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.Opt11.ForeColor = System.Drawing.SystemColors.ControlText
Me.Opt11.Location = New System.Drawing.Point(15, 42)
Me.Opt11.Name = "Opt11"
Me.Opt11.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Opt11.Size = New System.Drawing.Size(184, 19)
Me.Opt11.TabIndex = 34
Me.Opt11.TabStop = True
Me.Opt11.Text = " Ka  =  Ka1"
Me.Opt11.UseVisualStyleBackColor = False
'
'Opt10
'
Me.Opt10.BackColor = System.Drawing.SystemColors.Control
Me.Opt10.Cursor = System.Windows.Forms.Cursors.Default
Me.Opt10.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.Opt10.ForeColor = System.Drawing.SystemColors.ControlText
Me.Opt10.Location = New System.Drawing.Point(15, 15)
Me.Opt10.Name = "Opt10"
Me.Opt10.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Opt10.Size = New System.Drawing.Size(184, 19)
Me.Opt10.TabIndex = 33
Me.Opt10.TabStop = True
Me.Opt10.Text = " Ka  =  1/3 Ka1  +  2/3 Ka2"
Me.Opt10.UseVisualStyleBackColor = False
'
'Frame2
'
Me.Frame2.BackColor = System.Drawing.SystemColors.Control
Me.Frame2.Controls.Add(Me.OptU6)
Me.Frame2.Controls.Add(Me.OptU7)
Me.Frame2.Controls.Add(Me.OptU5)
Me.Frame2.Controls.Add(Me.OptU3)
Me.Frame2.Controls.Add(Me.OptU4)
Me.Frame2.Controls.Add(Me.OptU0)
Me.Frame2.Controls.Add(Me.OptU1)
Me.Frame2.Controls.Add(Me.OptU2)
Me.Frame2.Controls.Add(Me.lblU09)
Me.Frame2.Controls.Add(Me.lblU08)
Me.Frame2.Controls.Add(Me.lblU06)
Me.Frame2.Controls.Add(Me.lblU07)
Me.Frame2.Controls.Add(Me.lblU05)
Me.Frame2.Controls.Add(Me.lblU03)
Me.Frame2.Controls.Add(Me.lblU04)
Me.Frame2.Controls.Add(Me.lblU00)
Me.Frame2.Controls.Add(Me.lblU02)
Me.Frame2.Controls.Add(Me.lblU01)
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(75, 116)
Me.Frame2.Name = "Frame2"
Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame2.Size = New System.Drawing.Size(338, 77)
Me.Frame2.TabIndex = 11
Me.Frame2.TabStop = False
'
'OptU6
'
Me.OptU6.BackColor = System.Drawing.SystemColors.Control
Me.OptU6.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU6.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU6.Location = New System.Drawing.Point(264, 18)
Me.OptU6.Name = "OptU6"
Me.OptU6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU6.Size = New System.Drawing.Size(38, 16)
Me.OptU6.TabIndex = 51
Me.OptU6.TabStop = True
Me.OptU6.Text = "Mo"
Me.OptU6.UseVisualStyleBackColor = False
'
'OptU7
'
Me.OptU7.BackColor = System.Drawing.SystemColors.Control
Me.OptU7.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU7.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU7.Location = New System.Drawing.Point(264, 35)
Me.OptU7.Name = "OptU7"
Me.OptU7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU7.Size = New System.Drawing.Size(38, 16)
Me.OptU7.TabIndex = 50
Me.OptU7.TabStop = True
Me.OptU7.Text = "Ag"
Me.OptU7.UseVisualStyleBackColor = False
'
'OptU5
'
Me.OptU5.BackColor = System.Drawing.SystemColors.Control
Me.OptU5.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU5.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU5.Location = New System.Drawing.Point(87, 52)
Me.OptU5.Name = "OptU5"
Me.OptU5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU5.Size = New System.Drawing.Size(37, 16)
Me.OptU5.TabIndex = 49
Me.OptU5.TabStop = True
Me.OptU5.Text = "Cu"
Me.OptU5.UseVisualStyleBackColor = False
'
'OptU3
'
Me.OptU3.BackColor = System.Drawing.SystemColors.Control
Me.OptU3.Checked = True
Me.OptU3.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU3.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU3.Location = New System.Drawing.Point(87, 18)
Me.OptU3.Name = "OptU3"
Me.OptU3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU3.Size = New System.Drawing.Size(37, 16)
Me.OptU3.TabIndex = 48
Me.OptU3.TabStop = True
Me.OptU3.Text = "Cu"
Me.OptU3.UseVisualStyleBackColor = False
'
'OptU4
'
Me.OptU4.BackColor = System.Drawing.SystemColors.Control
Me.OptU4.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU4.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU4.Location = New System.Drawing.Point(87, 35)
Me.OptU4.Name = "OptU4"
Me.OptU4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU4.Size = New System.Drawing.Size(37, 16)
Me.OptU4.TabIndex = 47
Me.OptU4.TabStop = True
Me.OptU4.Text = "Cu"
Me.OptU4.UseVisualStyleBackColor = False
'
'OptU0
'
Me.OptU0.BackColor = System.Drawing.SystemColors.Control
Me.OptU0.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU0.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU0.Location = New System.Drawing.Point(18, 18)
Me.OptU0.Name = "OptU0"
Me.OptU0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU0.Size = New System.Drawing.Size(37, 16)
Me.OptU0.TabIndex = 46
Me.OptU0.TabStop = True
Me.OptU0.Text = "Cr"
Me.OptU0.UseVisualStyleBackColor = False
'
'OptU1
'
Me.OptU1.BackColor = System.Drawing.SystemColors.Control
Me.OptU1.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU1.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU1.Location = New System.Drawing.Point(18, 35)
Me.OptU1.Name = "OptU1"
Me.OptU1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU1.Size = New System.Drawing.Size(37, 16)
Me.OptU1.TabIndex = 45
Me.OptU1.TabStop = True
Me.OptU1.Text = "Fe"
Me.OptU1.UseVisualStyleBackColor = False
'
'OptU2
'
Me.OptU2.BackColor = System.Drawing.SystemColors.Control
Me.OptU2.Cursor = System.Windows.Forms.Cursors.Default
Me.OptU2.ForeColor = System.Drawing.SystemColors.ControlText
Me.OptU2.Location = New System.Drawing.Point(18, 52)
Me.OptU2.Name = "OptU2"
Me.OptU2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.OptU2.Size = New System.Drawing.Size(37, 16)
Me.OptU2.TabIndex = 44
Me.OptU2.TabStop = True
Me.OptU2.Text = "Co"
Me.OptU2.UseVisualStyleBackColor = False
'
'lblU09
'
Me.lblU09.BackColor = System.Drawing.SystemColors.Control
Me.lblU09.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU09.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU09.Location = New System.Drawing.Point(138, 52)
Me.lblU09.Name = "lblU09"
Me.lblU09.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU09.Size = New System.Drawing.Size(91, 16)
Me.lblU09.TabIndex = 43
Me.lblU09.Text = "( Unaveraged )"
'
'lblU08
'
Me.lblU08.BackColor = System.Drawing.SystemColors.Control
Me.lblU08.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU08.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU08.Location = New System.Drawing.Point(138, 35)
Me.lblU08.Name = "lblU08"
Me.lblU08.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU08.Size = New System.Drawing.Size(117, 16)
Me.lblU08.TabIndex = 42
Me.lblU08.Text = "( Weighted averaged )"
'
'lblU06
'
Me.lblU06.BackColor = System.Drawing.SystemColors.Control
Me.lblU06.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU06.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU06.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU06.Location = New System.Drawing.Point(300, 18)
Me.lblU06.Name = "lblU06"
Me.lblU06.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU06.Size = New System.Drawing.Size(28, 16)
Me.lblU06.TabIndex = 41
Me.lblU06.Text = "Ka1"
'
'lblU07
'
Me.lblU07.BackColor = System.Drawing.SystemColors.Control
Me.lblU07.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU07.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU07.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU07.Location = New System.Drawing.Point(300, 35)
Me.lblU07.Name = "lblU07"
Me.lblU07.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU07.Size = New System.Drawing.Size(28, 16)
Me.lblU07.TabIndex = 40
Me.lblU07.Text = "Ka1"
'
'lblU05
'
Me.lblU05.BackColor = System.Drawing.SystemColors.Control
Me.lblU05.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU05.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU05.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU05.Location = New System.Drawing.Point(121, 52)
Me.lblU05.Name = "lblU05"
Me.lblU05.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU05.Size = New System.Drawing.Size(22, 16)
Me.lblU05.TabIndex = 39
Me.lblU05.Text = "Ka"
'
'lblU03
'
Me.lblU03.BackColor = System.Drawing.SystemColors.Control
Me.lblU03.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU03.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU03.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU03.Location = New System.Drawing.Point(121, 18)
Me.lblU03.Name = "lblU03"
Me.lblU03.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU03.Size = New System.Drawing.Size(28, 16)
Me.lblU03.TabIndex = 38
Me.lblU03.Text = "Ka1"
'
'lblU04
'
Me.lblU04.BackColor = System.Drawing.SystemColors.Control
Me.lblU04.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU04.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU04.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU04.Location = New System.Drawing.Point(121, 35)
Me.lblU04.Name = "lblU04"
Me.lblU04.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU04.Size = New System.Drawing.Size(22, 16)
Me.lblU04.TabIndex = 37
Me.lblU04.Text = "Ka"
'
'lblU00
'
Me.lblU00.BackColor = System.Drawing.SystemColors.Control
Me.lblU00.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU00.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU00.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU00.Location = New System.Drawing.Point(52, 18)
Me.lblU00.Name = "lblU00"
Me.lblU00.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU00.Size = New System.Drawing.Size(28, 16)
Me.lblU00.TabIndex = 36
Me.lblU00.Text = "Ka1"
'
'lblU02
'
Me.lblU02.BackColor = System.Drawing.SystemColors.Control
Me.lblU02.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU02.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU02.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU02.Location = New System.Drawing.Point(52, 52)
Me.lblU02.Name = "lblU02"
Me.lblU02.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU02.Size = New System.Drawing.Size(28, 16)
Me.lblU02.TabIndex = 35
Me.lblU02.Text = "Ka1"
'
'lblU01
'
Me.lblU01.BackColor = System.Drawing.SystemColors.Control
Me.lblU01.Cursor = System.Windows.Forms.Cursors.Default
Me.lblU01.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me.lblU01.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblU01.Location = New System.Drawing.Point(52, 35)
Me.lblU01.Name = "lblU01"
Me.lblU01.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblU01.Size = New System.Drawing.Size(28, 16)
Me.lblU01.TabIndex = 34
Me.lblU01.Text = "Ka1"
'
'lbl1
'
Me.lbl1.BackColor = System.Drawing.SystemColors.Control
Me.lbl1.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl1.ForeColor = System.Drawing.SystemColors.ControlText
Me.lbl1.Location = New System.Drawing.Point(15, 51)
Me.lbl1.Name = "lbl1"
Me.lbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl1.Size = New System.Drawing.Size(64, 16)
Me.lbl1.TabIndex = 5
Me.lbl1.Text = "FWHH :"
Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'lbl0
'
Me.lbl0.BackColor = System.Drawing.SystemColors.Control
Me.lbl0.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl0.ForeColor = System.Drawing.SystemColors.ControlText
Me.lbl0.Location = New System.Drawing.Point(15, 18)
Me.lbl0.Name = "lbl0"
Me.lbl0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl0.Size = New System.Drawing.Size(64, 16)
Me.lbl0.TabIndex = 4
Me.lbl0.Text = "Function :"
Me.lbl0.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(12, 93)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(67, 16)
Me.Label1.TabIndex = 30
Me.Label1.Text = "Wavelength : "
Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'Label0
'
Me.Label0.BackColor = System.Drawing.SystemColors.Control
Me.Label0.Cursor = System.Windows.Forms.Cursors.Default
Me.Label0.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label0.Location = New System.Drawing.Point(84, 72)
Me.Label0.Name = "Label0"
Me.Label0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label0.Size = New System.Drawing.Size(145, 16)
Me.Label0.TabIndex = 29
Me.Label0.Text = " ( arround   d = 2.0 )"
'
'optUlambda1
'
Me.optUlambda1.BackColor = System.Drawing.SystemColors.Control
Me.optUlambda1.Checked = True
Me.optUlambda1.Cursor = System.Windows.Forms.Cursors.Default
Me.optUlambda1.ForeColor = System.Drawing.SystemColors.ControlText
Me.optUlambda1.Location = New System.Drawing.Point(84, 114)
Me.optUlambda1.Name = "optUlambda1"
Me.optUlambda1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optUlambda1.Size = New System.Drawing.Size(71, 16)
Me.optUlambda1.TabIndex = 32
Me.optUlambda1.TabStop = True
Me.optUlambda1.Text = "Selection"
Me.optUlambda1.UseVisualStyleBackColor = False
'
'optUlambda0
'
Me.optUlambda0.BackColor = System.Drawing.SystemColors.Control
Me.optUlambda0.Cursor = System.Windows.Forms.Cursors.Default
Me.optUlambda0.ForeColor = System.Drawing.SystemColors.ControlText
Me.optUlambda0.Location = New System.Drawing.Point(84, 93)
Me.optUlambda0.Name = "optUlambda0"
Me.optUlambda0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.optUlambda0.Size = New System.Drawing.Size(48, 16)
Me.optUlambda0.TabIndex = 31
Me.optUlambda0.TabStop = True
Me.optUlambda0.Text = "Input"
Me.optUlambda0.UseVisualStyleBackColor = False
'
'frmParameters
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(427, 242)
Me.Controls.Add(Me.optUlambda1)
Me.Controls.Add(Me.optUlambda0)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.Label0)
Me.Controls.Add(Me.txtUlambda)
Me.Controls.Add(Me.cmb1)
Me.Controls.Add(Me.cmdDiffCancel)
Me.Controls.Add(Me.cmdDiffOk)
Me.Controls.Add(Me.txt1)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Frame2)
Me.Controls.Add(Me.lbl1)
Me.Controls.Add(Me.lbl0)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
Me.Location = New System.Drawing.Point(3, 22)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmParameters"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Edit Parameters"
Me.Frame1.ResumeLayout(False)
Me.Frame2.ResumeLayout(False)
Me.ResumeLayout(False)
Me.PerformLayout

End Sub
	Public WithEvents Opt11 As System.Windows.Forms.RadioButton
	Public WithEvents Opt10 As System.Windows.Forms.RadioButton
	Public WithEvents OptU6 As System.Windows.Forms.RadioButton
	Public WithEvents OptU7 As System.Windows.Forms.RadioButton
	Public WithEvents OptU5 As System.Windows.Forms.RadioButton
	Public WithEvents OptU3 As System.Windows.Forms.RadioButton
	Public WithEvents OptU4 As System.Windows.Forms.RadioButton
	Public WithEvents OptU0 As System.Windows.Forms.RadioButton
	Public WithEvents OptU1 As System.Windows.Forms.RadioButton
	Public WithEvents OptU2 As System.Windows.Forms.RadioButton
	Public WithEvents lblU09 As System.Windows.Forms.Label
	Public WithEvents lblU08 As System.Windows.Forms.Label
	Public WithEvents lblU06 As System.Windows.Forms.Label
	Public WithEvents lblU07 As System.Windows.Forms.Label
	Public WithEvents lblU05 As System.Windows.Forms.Label
	Public WithEvents lblU03 As System.Windows.Forms.Label
	Public WithEvents lblU04 As System.Windows.Forms.Label
	Public WithEvents lblU00 As System.Windows.Forms.Label
	Public WithEvents lblU02 As System.Windows.Forms.Label
	Public WithEvents lblU01 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label0 As System.Windows.Forms.Label
	Public WithEvents optUlambda1 As System.Windows.Forms.RadioButton
	Public WithEvents optUlambda0 As System.Windows.Forms.RadioButton
#End Region 
End Class
