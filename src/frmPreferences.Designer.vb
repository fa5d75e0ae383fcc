<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPreferences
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
	Public WithEvents cmdSrchDel As System.Windows.Forms.Button
	Public WithEvents cmdSrchDelAll As System.Windows.Forms.Button
	Public WithEvents optSrchBool0 As System.Windows.Forms.RadioButton
	Public WithEvents optSrchBool1 As System.Windows.Forms.RadioButton
	Public WithEvents optSrchBool2 As System.Windows.Forms.RadioButton
	Public WithEvents fraBool As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreferences))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdSrchDel = New System.Windows.Forms.Button
		Me.cmdSrchDelAll = New System.Windows.Forms.Button
		Me.fraBool = New System.Windows.Forms.GroupBox
		Me.optSrchBool0 = New System.Windows.Forms.RadioButton
		Me.optSrchBool1 = New System.Windows.Forms.RadioButton
		Me.optSrchBool2 = New System.Windows.Forms.RadioButton
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.chkSubFile5 = New System.Windows.Forms.CheckBox
		Me.chkSubFile4 = New System.Windows.Forms.CheckBox
		Me.chkSubFile3 = New System.Windows.Forms.CheckBox
		Me.chkSubFile2 = New System.Windows.Forms.CheckBox
		Me.chkSubFile1 = New System.Windows.Forms.CheckBox
		Me.chkSubFile0 = New System.Windows.Forms.CheckBox
		Me.optPrefer1 = New System.Windows.Forms.RadioButton
		Me.optPrefer0 = New System.Windows.Forms.RadioButton
		Me.txtPrefer1 = New System.Windows.Forms.TextBox
		Me.txtPrefer0 = New System.Windows.Forms.TextBox
		Me.fraTab1 = New System.Windows.Forms.Panel
		Me.fraPrefer0 = New System.Windows.Forms.GroupBox
		Me.cmdSubOK = New System.Windows.Forms.Button
		Me.lstSubFile = New System.Windows.Forms.CheckedListBox
		Me.lstSrch = New System.Windows.Forms.ListBox
		Me.ContextMS1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ANDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.ORToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.NOTToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
		Me.lblSrchBool0 = New System.Windows.Forms.Label
		Me.lblSrchBool1 = New System.Windows.Forms.Label
		Me.lblSrchBool2 = New System.Windows.Forms.Label
		Me.fraTab0 = New System.Windows.Forms.Panel
		Me.fraPrefer1 = New System.Windows.Forms.GroupBox
		Me.optUlambda1 = New System.Windows.Forms.RadioButton
		Me.fraPrefer2 = New System.Windows.Forms.GroupBox
		Me.optU7 = New System.Windows.Forms.RadioButton
		Me.optU6 = New System.Windows.Forms.RadioButton
		Me.optU4 = New System.Windows.Forms.RadioButton
		Me.optU3 = New System.Windows.Forms.RadioButton
		Me.optU2 = New System.Windows.Forms.RadioButton
		Me.optU1 = New System.Windows.Forms.RadioButton
		Me.optU0 = New System.Windows.Forms.RadioButton
		Me.optU5 = New System.Windows.Forms.RadioButton
		Me.lblU07 = New System.Windows.Forms.Label
		Me.lblU06 = New System.Windows.Forms.Label
		Me.lblU04 = New System.Windows.Forms.Label
		Me.lblU01 = New System.Windows.Forms.Label
		Me.lblU02 = New System.Windows.Forms.Label
		Me.lblU03 = New System.Windows.Forms.Label
		Me.lblU00 = New System.Windows.Forms.Label
		Me.lblU05 = New System.Windows.Forms.Label
		Me.lblU08 = New System.Windows.Forms.Label
		Me.lblU09 = New System.Windows.Forms.Label
		Me.txtUlambda = New System.Windows.Forms.TextBox
		Me.optUlambda0 = New System.Windows.Forms.RadioButton
		Me.lbl4 = New System.Windows.Forms.Label
		Me.fraPrefer4 = New System.Windows.Forms.GroupBox
		Me.optBoolean0 = New System.Windows.Forms.RadioButton
		Me.optBoolean1 = New System.Windows.Forms.RadioButton
		Me.picChart = New System.Windows.Forms.PictureBox
		Me.chkWeightD = New System.Windows.Forms.CheckBox
		Me.fraPrefer3 = New System.Windows.Forms.GroupBox
		Me.cmbRotation = New System.Windows.Forms.ComboBox
		Me.lbl2 = New System.Windows.Forms.Label
		Me.lbl3 = New System.Windows.Forms.Label
		Me.lbl1 = New System.Windows.Forms.Label
		Me.lbl0 = New System.Windows.Forms.Label
		Me.stStrip = New System.Windows.Forms.StatusStrip
		Me.lblText = New System.Windows.Forms.ToolStripStatusLabel
		Me.tabSearch = New System.Windows.Forms.TabControl
		Me.Tab1 = New System.Windows.Forms.TabPage
		Me.Tab2 = New System.Windows.Forms.TabPage
		Me.fraBool.SuspendLayout()
		Me.fraTab1.SuspendLayout()
		Me.fraPrefer0.SuspendLayout()
		Me.ContextMS1.SuspendLayout()
		Me.fraTab0.SuspendLayout()
		Me.fraPrefer1.SuspendLayout()
		Me.fraPrefer2.SuspendLayout()
		Me.fraPrefer4.SuspendLayout()
		CType(Me.picChart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraPrefer3.SuspendLayout()
		Me.stStrip.SuspendLayout()
		Me.tabSearch.SuspendLayout()
		Me.Tab1.SuspendLayout()
		Me.Tab2.SuspendLayout()
		Me.SuspendLayout()
		Me.cmdSrchDel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSrchDel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSrchDel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSrchDel.Location = New System.Drawing.Point(268, 320)
		Me.cmdSrchDel.Name = "cmdSrchDel"
		Me.cmdSrchDel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSrchDel.Size = New System.Drawing.Size(60, 25)
		Me.cmdSrchDel.TabIndex = 47
		Me.cmdSrchDel.Text = "Clear"
		Me.cmdSrchDel.UseVisualStyleBackColor = False
		Me.cmdSrchDel.Visible = False
		Me.cmdSrchDelAll.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSrchDelAll.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSrchDelAll.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSrchDelAll.Location = New System.Drawing.Point(204, 320)
		Me.cmdSrchDelAll.Name = "cmdSrchDelAll"
		Me.cmdSrchDelAll.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSrchDelAll.Size = New System.Drawing.Size(60, 25)
		Me.cmdSrchDelAll.TabIndex = 46
		Me.cmdSrchDelAll.Text = "All Clear"
		Me.cmdSrchDelAll.UseVisualStyleBackColor = False
		Me.cmdSrchDelAll.Visible = False
		Me.fraBool.BackColor = System.Drawing.SystemColors.Control
		Me.fraBool.Controls.Add(Me.optSrchBool0)
		Me.fraBool.Controls.Add(Me.optSrchBool1)
		Me.fraBool.Controls.Add(Me.optSrchBool2)
		Me.fraBool.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraBool.Location = New System.Drawing.Point(8, 308)
		Me.fraBool.Name = "fraBool"
		Me.fraBool.Padding = New System.Windows.Forms.Padding(0)
		Me.fraBool.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraBool.Size = New System.Drawing.Size(173, 38)
		Me.fraBool.TabIndex = 42
		Me.fraBool.TabStop = False
		Me.fraBool.Text = "BOOL"
		Me.fraBool.Visible = False
		Me.optSrchBool0.BackColor = System.Drawing.SystemColors.Control
		Me.optSrchBool0.Checked = True
		Me.optSrchBool0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSrchBool0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSrchBool0.Location = New System.Drawing.Point(10, 15)
		Me.optSrchBool0.Name = "optSrchBool0"
		Me.optSrchBool0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSrchBool0.Size = New System.Drawing.Size(47, 17)
		Me.optSrchBool0.TabIndex = 45
		Me.optSrchBool0.TabStop = True
		Me.optSrchBool0.Text = "AND"
		Me.optSrchBool0.UseVisualStyleBackColor = False
		Me.optSrchBool1.BackColor = System.Drawing.SystemColors.Control
		Me.optSrchBool1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSrchBool1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSrchBool1.Location = New System.Drawing.Point(65, 15)
		Me.optSrchBool1.Name = "optSrchBool1"
		Me.optSrchBool1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSrchBool1.Size = New System.Drawing.Size(47, 17)
		Me.optSrchBool1.TabIndex = 44
		Me.optSrchBool1.TabStop = True
		Me.optSrchBool1.Text = "OR"
		Me.optSrchBool1.UseVisualStyleBackColor = False
		Me.optSrchBool2.BackColor = System.Drawing.SystemColors.Control
		Me.optSrchBool2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSrchBool2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSrchBool2.Location = New System.Drawing.Point(115, 15)
		Me.optSrchBool2.Name = "optSrchBool2"
		Me.optSrchBool2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSrchBool2.Size = New System.Drawing.Size(47, 17)
		Me.optSrchBool2.TabIndex = 43
		Me.optSrchBool2.TabStop = True
		Me.optSrchBool2.Text = "NOT"
		Me.optSrchBool2.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(396, 320)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(60, 25)
		Me.cmdCancel.TabIndex = 40
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(332, 320)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(60, 25)
		Me.cmdOK.TabIndex = 39
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.chkSubFile5.BackColor = System.Drawing.SystemColors.Control
		Me.chkSubFile5.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSubFile5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSubFile5.Location = New System.Drawing.Point(36, 132)
		Me.chkSubFile5.Name = "chkSubFile5"
		Me.chkSubFile5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSubFile5.Size = New System.Drawing.Size(97, 17)
		Me.chkSubFile5.TabIndex = 17
		Me.chkSubFile5.UseVisualStyleBackColor = False
		Me.chkSubFile4.BackColor = System.Drawing.SystemColors.Control
		Me.chkSubFile4.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSubFile4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSubFile4.Location = New System.Drawing.Point(36, 108)
		Me.chkSubFile4.Name = "chkSubFile4"
		Me.chkSubFile4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSubFile4.Size = New System.Drawing.Size(97, 17)
		Me.chkSubFile4.TabIndex = 16
		Me.chkSubFile4.UseVisualStyleBackColor = False
		Me.chkSubFile3.BackColor = System.Drawing.SystemColors.Control
		Me.chkSubFile3.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSubFile3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSubFile3.Location = New System.Drawing.Point(36, 84)
		Me.chkSubFile3.Name = "chkSubFile3"
		Me.chkSubFile3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSubFile3.Size = New System.Drawing.Size(97, 17)
		Me.chkSubFile3.TabIndex = 15
		Me.chkSubFile3.UseVisualStyleBackColor = False
		Me.chkSubFile2.BackColor = System.Drawing.SystemColors.Control
		Me.chkSubFile2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSubFile2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSubFile2.Location = New System.Drawing.Point(36, 60)
		Me.chkSubFile2.Name = "chkSubFile2"
		Me.chkSubFile2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSubFile2.Size = New System.Drawing.Size(97, 17)
		Me.chkSubFile2.TabIndex = 14
		Me.chkSubFile2.UseVisualStyleBackColor = False
		Me.chkSubFile1.BackColor = System.Drawing.SystemColors.Control
		Me.chkSubFile1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSubFile1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSubFile1.Location = New System.Drawing.Point(36, 36)
		Me.chkSubFile1.Name = "chkSubFile1"
		Me.chkSubFile1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSubFile1.Size = New System.Drawing.Size(97, 17)
		Me.chkSubFile1.TabIndex = 13
		Me.chkSubFile1.UseVisualStyleBackColor = False
		Me.chkSubFile0.BackColor = System.Drawing.SystemColors.Control
		Me.chkSubFile0.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSubFile0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSubFile0.Location = New System.Drawing.Point(20, 12)
		Me.chkSubFile0.Name = "chkSubFile0"
		Me.chkSubFile0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSubFile0.Size = New System.Drawing.Size(97, 17)
		Me.chkSubFile0.TabIndex = 12
		Me.chkSubFile0.UseVisualStyleBackColor = False
		Me.optPrefer1.BackColor = System.Drawing.SystemColors.Control
		Me.optPrefer1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPrefer1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPrefer1.Location = New System.Drawing.Point(100, 9)
		Me.optPrefer1.Name = "optPrefer1"
		Me.optPrefer1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPrefer1.Size = New System.Drawing.Size(47, 16)
		Me.optPrefer1.TabIndex = 28
		Me.optPrefer1.Text = "Fink"
		Me.optPrefer1.UseVisualStyleBackColor = False
		Me.optPrefer0.BackColor = System.Drawing.SystemColors.Control
		Me.optPrefer0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optPrefer0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optPrefer0.Location = New System.Drawing.Point(12, 9)
		Me.optPrefer0.Name = "optPrefer0"
		Me.optPrefer0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optPrefer0.Size = New System.Drawing.Size(68, 16)
		Me.optPrefer0.TabIndex = 27
		Me.optPrefer0.Text = "Hanawalt"
		Me.optPrefer0.UseVisualStyleBackColor = False
		Me.txtPrefer1.AcceptsReturn = True
		Me.txtPrefer1.BackColor = System.Drawing.SystemColors.Window
		Me.txtPrefer1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPrefer1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPrefer1.Location = New System.Drawing.Point(318, 42)
		Me.txtPrefer1.MaxLength = 0
		Me.txtPrefer1.Name = "txtPrefer1"
		Me.txtPrefer1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPrefer1.Size = New System.Drawing.Size(43, 19)
		Me.txtPrefer1.TabIndex = 41
		Me.txtPrefer1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtPrefer0.AcceptsReturn = True
		Me.txtPrefer0.BackColor = System.Drawing.SystemColors.Window
		Me.txtPrefer0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPrefer0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPrefer0.Location = New System.Drawing.Point(102, 42)
		Me.txtPrefer0.MaxLength = 0
		Me.txtPrefer0.Name = "txtPrefer0"
		Me.txtPrefer0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPrefer0.Size = New System.Drawing.Size(43, 19)
		Me.txtPrefer0.TabIndex = 36
		Me.txtPrefer0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.fraTab1.BackColor = System.Drawing.SystemColors.Control
		Me.fraTab1.Controls.Add(Me.fraPrefer0)
		Me.fraTab1.Controls.Add(Me.lstSrch)
		Me.fraTab1.Controls.Add(Me.lblSrchBool0)
		Me.fraTab1.Controls.Add(Me.lblSrchBool1)
		Me.fraTab1.Controls.Add(Me.lblSrchBool2)
		Me.fraTab1.Location = New System.Drawing.Point(0, 0)
		Me.fraTab1.Name = "fraTab1"
		Me.fraTab1.Size = New System.Drawing.Size(442, 250)
		Me.fraTab1.TabIndex = 0
		Me.fraPrefer0.BackColor = System.Drawing.SystemColors.Control
		Me.fraPrefer0.Controls.Add(Me.cmdSubOK)
		Me.fraPrefer0.Controls.Add(Me.chkSubFile5)
		Me.fraPrefer0.Controls.Add(Me.chkSubFile4)
		Me.fraPrefer0.Controls.Add(Me.chkSubFile3)
		Me.fraPrefer0.Controls.Add(Me.chkSubFile2)
		Me.fraPrefer0.Controls.Add(Me.chkSubFile1)
		Me.fraPrefer0.Controls.Add(Me.chkSubFile0)
		Me.fraPrefer0.Controls.Add(Me.lstSubFile)
		Me.fraPrefer0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPrefer0.Location = New System.Drawing.Point(5, 7)
		Me.fraPrefer0.Name = "fraPrefer0"
		Me.fraPrefer0.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPrefer0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPrefer0.Size = New System.Drawing.Size(402, 150)
		Me.fraPrefer0.TabIndex = 44
		Me.fraPrefer0.TabStop = False
		Me.cmdSubOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSubOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSubOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSubOK.Location = New System.Drawing.Point(328, 120)
		Me.cmdSubOK.Name = "cmdSubOK"
		Me.cmdSubOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSubOK.Size = New System.Drawing.Size(60, 18)
		Me.cmdSubOK.TabIndex = 42
		Me.cmdSubOK.Text = "OK"
		Me.cmdSubOK.UseVisualStyleBackColor = False
		Me.lstSubFile.BackColor = System.Drawing.SystemColors.Control
		Me.lstSubFile.CheckOnClick = True
		Me.lstSubFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSubFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSubFile.Location = New System.Drawing.Point(150, 20)
		Me.lstSubFile.Name = "lstSubFile"
		Me.lstSubFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSubFile.Size = New System.Drawing.Size(238, 88)
		Me.lstSubFile.TabIndex = 11
		Me.lstSrch.BackColor = System.Drawing.SystemColors.Window
		Me.lstSrch.ContextMenuStrip = Me.ContextMS1
		Me.lstSrch.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSrch.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstSrch.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSrch.ItemHeight = 15
		Me.lstSrch.Location = New System.Drawing.Point(0, 176)
		Me.lstSrch.Name = "lstSrch"
		Me.lstSrch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSrch.Size = New System.Drawing.Size(439, 79)
		Me.lstSrch.TabIndex = 40
		Me.ContextMS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ANDToolStripMenuItem1, Me.ORToolStripMenuItem1, Me.NOTToolStripMenuItem1})
		Me.ContextMS1.Name = "cms1"
		Me.ContextMS1.Size = New System.Drawing.Size(103, 70)
		Me.ANDToolStripMenuItem1.Name = "ANDToolStripMenuItem1"
		Me.ANDToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
		Me.ANDToolStripMenuItem1.Text = "AND"
		Me.ORToolStripMenuItem1.Name = "ORToolStripMenuItem1"
		Me.ORToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
		Me.ORToolStripMenuItem1.Text = "OR"
		Me.NOTToolStripMenuItem1.Name = "NOTToolStripMenuItem1"
		Me.NOTToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
		Me.NOTToolStripMenuItem1.Text = "NOT"
		Me.lblSrchBool0.BackColor = System.Drawing.SystemColors.Control
		Me.lblSrchBool0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSrchBool0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSrchBool0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSrchBool0.Location = New System.Drawing.Point(0, 160)
		Me.lblSrchBool0.Name = "lblSrchBool0"
		Me.lblSrchBool0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSrchBool0.Size = New System.Drawing.Size(324, 17)
		Me.lblSrchBool0.TabIndex = 43
		Me.lblSrchBool0.Text = "  Search Query"
		Me.lblSrchBool1.BackColor = System.Drawing.SystemColors.Control
		Me.lblSrchBool1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSrchBool1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSrchBool1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSrchBool1.Location = New System.Drawing.Point(325, 160)
		Me.lblSrchBool1.Name = "lblSrchBool1"
		Me.lblSrchBool1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSrchBool1.Size = New System.Drawing.Size(57, 17)
		Me.lblSrchBool1.TabIndex = 42
		Me.lblSrchBool1.Text = "  #HITs"
		Me.lblSrchBool2.BackColor = System.Drawing.SystemColors.Control
		Me.lblSrchBool2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSrchBool2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSrchBool2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSrchBool2.Location = New System.Drawing.Point(380, 160)
		Me.lblSrchBool2.Name = "lblSrchBool2"
		Me.lblSrchBool2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSrchBool2.Size = New System.Drawing.Size(57, 17)
		Me.lblSrchBool2.TabIndex = 41
		Me.lblSrchBool2.Text = "   Bool"
		Me.fraTab0.BackColor = System.Drawing.SystemColors.Control
		Me.fraTab0.Controls.Add(Me.fraPrefer1)
		Me.fraTab0.Controls.Add(Me.picChart)
		Me.fraTab0.Controls.Add(Me.txtPrefer1)
		Me.fraTab0.Controls.Add(Me.chkWeightD)
		Me.fraTab0.Controls.Add(Me.fraPrefer3)
		Me.fraTab0.Controls.Add(Me.cmbRotation)
		Me.fraTab0.Controls.Add(Me.txtPrefer0)
		Me.fraTab0.Controls.Add(Me.lbl2)
		Me.fraTab0.Controls.Add(Me.lbl3)
		Me.fraTab0.Controls.Add(Me.lbl1)
		Me.fraTab0.Controls.Add(Me.lbl0)
		Me.fraTab0.Location = New System.Drawing.Point(0, 0)
		Me.fraTab0.Name = "fraTab0"
		Me.fraTab0.Size = New System.Drawing.Size(442, 250)
		Me.fraTab0.TabIndex = 0
		Me.fraPrefer1.BackColor = System.Drawing.SystemColors.Control
		Me.fraPrefer1.Controls.Add(Me.optUlambda1)
		Me.fraPrefer1.Controls.Add(Me.fraPrefer2)
		Me.fraPrefer1.Controls.Add(Me.txtUlambda)
		Me.fraPrefer1.Controls.Add(Me.optUlambda0)
		Me.fraPrefer1.Controls.Add(Me.lbl4)
		Me.fraPrefer1.Controls.Add(Me.fraPrefer4)
		Me.fraPrefer1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPrefer1.Location = New System.Drawing.Point(16, 93)
		Me.fraPrefer1.Name = "fraPrefer1"
		Me.fraPrefer1.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPrefer1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPrefer1.Size = New System.Drawing.Size(402, 150)
		Me.fraPrefer1.TabIndex = 52
		Me.fraPrefer1.TabStop = False
		Me.fraPrefer1.Visible = False
		Me.optUlambda1.BackColor = System.Drawing.SystemColors.Control
		Me.optUlambda1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUlambda1.Enabled = False
		Me.optUlambda1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUlambda1.Location = New System.Drawing.Point(88, 51)
		Me.optUlambda1.Name = "optUlambda1"
		Me.optUlambda1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUlambda1.Size = New System.Drawing.Size(71, 16)
		Me.optUlambda1.TabIndex = 54
		Me.optUlambda1.TabStop = True
		Me.optUlambda1.Text = "Selection"
		Me.optUlambda1.UseVisualStyleBackColor = False
		Me.optUlambda1.Visible = False
		Me.fraPrefer2.BackColor = System.Drawing.SystemColors.Control
		Me.fraPrefer2.Controls.Add(Me.optU7)
		Me.fraPrefer2.Controls.Add(Me.optU6)
		Me.fraPrefer2.Controls.Add(Me.optU4)
		Me.fraPrefer2.Controls.Add(Me.optU3)
		Me.fraPrefer2.Controls.Add(Me.optU2)
		Me.fraPrefer2.Controls.Add(Me.optU1)
		Me.fraPrefer2.Controls.Add(Me.optU0)
		Me.fraPrefer2.Controls.Add(Me.optU5)
		Me.fraPrefer2.Controls.Add(Me.lblU07)
		Me.fraPrefer2.Controls.Add(Me.lblU06)
		Me.fraPrefer2.Controls.Add(Me.lblU04)
		Me.fraPrefer2.Controls.Add(Me.lblU01)
		Me.fraPrefer2.Controls.Add(Me.lblU02)
		Me.fraPrefer2.Controls.Add(Me.lblU03)
		Me.fraPrefer2.Controls.Add(Me.lblU00)
		Me.fraPrefer2.Controls.Add(Me.lblU05)
		Me.fraPrefer2.Controls.Add(Me.lblU08)
		Me.fraPrefer2.Controls.Add(Me.lblU09)
		Me.fraPrefer2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPrefer2.Location = New System.Drawing.Point(40, 51)
		Me.fraPrefer2.Name = "fraPrefer2"
		Me.fraPrefer2.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPrefer2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPrefer2.Size = New System.Drawing.Size(324, 77)
		Me.fraPrefer2.TabIndex = 57
		Me.fraPrefer2.TabStop = False
		Me.fraPrefer2.Visible = False
		Me.optU7.BackColor = System.Drawing.SystemColors.Control
		Me.optU7.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU7.Enabled = False
		Me.optU7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU7.Location = New System.Drawing.Point(252, 35)
		Me.optU7.Name = "optU7"
		Me.optU7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU7.Size = New System.Drawing.Size(38, 16)
		Me.optU7.TabIndex = 15
		Me.optU7.TabStop = True
		Me.optU7.Text = "Ag"
		Me.optU7.UseVisualStyleBackColor = False
		Me.optU7.Visible = False
		Me.optU6.BackColor = System.Drawing.SystemColors.Control
		Me.optU6.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU6.Enabled = False
		Me.optU6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU6.Location = New System.Drawing.Point(252, 18)
		Me.optU6.Name = "optU6"
		Me.optU6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU6.Size = New System.Drawing.Size(38, 16)
		Me.optU6.TabIndex = 14
		Me.optU6.TabStop = True
		Me.optU6.Text = "Mo"
		Me.optU6.UseVisualStyleBackColor = False
		Me.optU6.Visible = False
		Me.optU4.BackColor = System.Drawing.SystemColors.Control
		Me.optU4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU4.Enabled = False
		Me.optU4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU4.Location = New System.Drawing.Point(79, 35)
		Me.optU4.Name = "optU4"
		Me.optU4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU4.Size = New System.Drawing.Size(37, 16)
		Me.optU4.TabIndex = 13
		Me.optU4.TabStop = True
		Me.optU4.Text = "Cu"
		Me.optU4.UseVisualStyleBackColor = False
		Me.optU4.Visible = False
		Me.optU3.BackColor = System.Drawing.SystemColors.Control
		Me.optU3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU3.Enabled = False
		Me.optU3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU3.Location = New System.Drawing.Point(79, 18)
		Me.optU3.Name = "optU3"
		Me.optU3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU3.Size = New System.Drawing.Size(37, 16)
		Me.optU3.TabIndex = 12
		Me.optU3.TabStop = True
		Me.optU3.Text = "Cu"
		Me.optU3.UseVisualStyleBackColor = False
		Me.optU3.Visible = False
		Me.optU2.BackColor = System.Drawing.SystemColors.Control
		Me.optU2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU2.Enabled = False
		Me.optU2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU2.Location = New System.Drawing.Point(14, 52)
		Me.optU2.Name = "optU2"
		Me.optU2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU2.Size = New System.Drawing.Size(37, 16)
		Me.optU2.TabIndex = 11
		Me.optU2.TabStop = True
		Me.optU2.Text = "Co"
		Me.optU2.UseVisualStyleBackColor = False
		Me.optU2.Visible = False
		Me.optU1.BackColor = System.Drawing.SystemColors.Control
		Me.optU1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU1.Enabled = False
		Me.optU1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU1.Location = New System.Drawing.Point(14, 35)
		Me.optU1.Name = "optU1"
		Me.optU1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU1.Size = New System.Drawing.Size(37, 16)
		Me.optU1.TabIndex = 10
		Me.optU1.TabStop = True
		Me.optU1.Text = "Fe"
		Me.optU1.UseVisualStyleBackColor = False
		Me.optU1.Visible = False
		Me.optU0.BackColor = System.Drawing.SystemColors.Control
		Me.optU0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU0.Enabled = False
		Me.optU0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU0.Location = New System.Drawing.Point(14, 18)
		Me.optU0.Name = "optU0"
		Me.optU0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU0.Size = New System.Drawing.Size(37, 16)
		Me.optU0.TabIndex = 9
		Me.optU0.TabStop = True
		Me.optU0.Text = "Cr"
		Me.optU0.UseVisualStyleBackColor = False
		Me.optU0.Visible = False
		Me.optU5.BackColor = System.Drawing.SystemColors.Control
		Me.optU5.Cursor = System.Windows.Forms.Cursors.Default
		Me.optU5.Enabled = False
		Me.optU5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optU5.Location = New System.Drawing.Point(79, 52)
		Me.optU5.Name = "optU5"
		Me.optU5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optU5.Size = New System.Drawing.Size(37, 16)
		Me.optU5.TabIndex = 8
		Me.optU5.TabStop = True
		Me.optU5.Text = "Cu"
		Me.optU5.UseVisualStyleBackColor = False
		Me.optU5.Visible = False
		Me.lblU07.BackColor = System.Drawing.SystemColors.Control
		Me.lblU07.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU07.Enabled = False
		Me.lblU07.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU07.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU07.Location = New System.Drawing.Point(288, 35)
		Me.lblU07.Name = "lblU07"
		Me.lblU07.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU07.Size = New System.Drawing.Size(28, 16)
		Me.lblU07.TabIndex = 25
		Me.lblU07.Text = "Ka1"
		Me.lblU07.Visible = False
		Me.lblU06.BackColor = System.Drawing.SystemColors.Control
		Me.lblU06.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU06.Enabled = False
		Me.lblU06.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU06.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU06.Location = New System.Drawing.Point(288, 18)
		Me.lblU06.Name = "lblU06"
		Me.lblU06.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU06.Size = New System.Drawing.Size(28, 16)
		Me.lblU06.TabIndex = 24
		Me.lblU06.Text = "Ka1"
		Me.lblU06.Visible = False
		Me.lblU04.BackColor = System.Drawing.SystemColors.Control
		Me.lblU04.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU04.Enabled = False
		Me.lblU04.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU04.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU04.Location = New System.Drawing.Point(113, 35)
		Me.lblU04.Name = "lblU04"
		Me.lblU04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU04.Size = New System.Drawing.Size(22, 16)
		Me.lblU04.TabIndex = 23
		Me.lblU04.Text = "Ka"
		Me.lblU04.Visible = False
		Me.lblU01.BackColor = System.Drawing.SystemColors.Control
		Me.lblU01.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU01.Enabled = False
		Me.lblU01.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU01.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU01.Location = New System.Drawing.Point(48, 35)
		Me.lblU01.Name = "lblU01"
		Me.lblU01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU01.Size = New System.Drawing.Size(28, 16)
		Me.lblU01.TabIndex = 22
		Me.lblU01.Text = "Ka1"
		Me.lblU01.Visible = False
		Me.lblU02.BackColor = System.Drawing.SystemColors.Control
		Me.lblU02.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU02.Enabled = False
		Me.lblU02.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU02.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU02.Location = New System.Drawing.Point(48, 52)
		Me.lblU02.Name = "lblU02"
		Me.lblU02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU02.Size = New System.Drawing.Size(28, 16)
		Me.lblU02.TabIndex = 21
		Me.lblU02.Text = "Ka1"
		Me.lblU02.Visible = False
		Me.lblU03.BackColor = System.Drawing.SystemColors.Control
		Me.lblU03.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU03.Enabled = False
		Me.lblU03.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU03.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU03.Location = New System.Drawing.Point(113, 18)
		Me.lblU03.Name = "lblU03"
		Me.lblU03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU03.Size = New System.Drawing.Size(28, 16)
		Me.lblU03.TabIndex = 20
		Me.lblU03.Text = "Ka1"
		Me.lblU03.Visible = False
		Me.lblU00.BackColor = System.Drawing.SystemColors.Control
		Me.lblU00.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU00.Enabled = False
		Me.lblU00.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU00.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU00.Location = New System.Drawing.Point(48, 18)
		Me.lblU00.Name = "lblU00"
		Me.lblU00.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU00.Size = New System.Drawing.Size(28, 16)
		Me.lblU00.TabIndex = 19
		Me.lblU00.Text = "Ka1"
		Me.lblU00.Visible = False
		Me.lblU05.BackColor = System.Drawing.SystemColors.Control
		Me.lblU05.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU05.Enabled = False
		Me.lblU05.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.lblU05.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU05.Location = New System.Drawing.Point(113, 52)
		Me.lblU05.Name = "lblU05"
		Me.lblU05.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU05.Size = New System.Drawing.Size(22, 16)
		Me.lblU05.TabIndex = 18
		Me.lblU05.Text = "Ka"
		Me.lblU05.Visible = False
		Me.lblU08.BackColor = System.Drawing.SystemColors.Control
		Me.lblU08.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU08.Enabled = False
		Me.lblU08.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU08.Location = New System.Drawing.Point(136, 35)
		Me.lblU08.Name = "lblU08"
		Me.lblU08.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU08.Size = New System.Drawing.Size(117, 16)
		Me.lblU08.TabIndex = 17
		Me.lblU08.Text = "( Weighted averaged )"
		Me.lblU08.Visible = False
		Me.lblU09.BackColor = System.Drawing.SystemColors.Control
		Me.lblU09.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblU09.Enabled = False
		Me.lblU09.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblU09.Location = New System.Drawing.Point(136, 52)
		Me.lblU09.Name = "lblU09"
		Me.lblU09.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblU09.Size = New System.Drawing.Size(91, 16)
		Me.lblU09.TabIndex = 16
		Me.lblU09.Text = "( Unaveraged )"
		Me.lblU09.Visible = False
		Me.txtUlambda.AcceptsReturn = True
		Me.txtUlambda.BackColor = System.Drawing.SystemColors.Window
		Me.txtUlambda.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUlambda.Enabled = False
		Me.txtUlambda.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUlambda.Location = New System.Drawing.Point(136, 27)
		Me.txtUlambda.MaxLength = 0
		Me.txtUlambda.Name = "txtUlambda"
		Me.txtUlambda.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUlambda.Size = New System.Drawing.Size(111, 19)
		Me.txtUlambda.TabIndex = 56
		Me.txtUlambda.Visible = False
		Me.optUlambda0.BackColor = System.Drawing.SystemColors.Control
		Me.optUlambda0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUlambda0.Enabled = False
		Me.optUlambda0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUlambda0.Location = New System.Drawing.Point(88, 31)
		Me.optUlambda0.Name = "optUlambda0"
		Me.optUlambda0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUlambda0.Size = New System.Drawing.Size(48, 16)
		Me.optUlambda0.TabIndex = 55
		Me.optUlambda0.TabStop = True
		Me.optUlambda0.Text = "Input"
		Me.optUlambda0.UseVisualStyleBackColor = False
		Me.optUlambda0.Visible = False
		Me.lbl4.BackColor = System.Drawing.SystemColors.Control
		Me.lbl4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl4.Location = New System.Drawing.Point(20, 31)
		Me.lbl4.Name = "lbl4"
		Me.lbl4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl4.Size = New System.Drawing.Size(69, 16)
		Me.lbl4.TabIndex = 53
		Me.lbl4.Text = "Wavelength : "
		Me.lbl4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl4.Visible = False
		Me.fraPrefer4.BackColor = System.Drawing.SystemColors.Control
		Me.fraPrefer4.Controls.Add(Me.optBoolean0)
		Me.fraPrefer4.Controls.Add(Me.optBoolean1)
		Me.fraPrefer4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPrefer4.Location = New System.Drawing.Point(251, 20)
		Me.fraPrefer4.Name = "fraPrefer4"
		Me.fraPrefer4.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPrefer4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPrefer4.Size = New System.Drawing.Size(113, 28)
		Me.fraPrefer4.TabIndex = 52
		Me.fraPrefer4.TabStop = False
		Me.fraPrefer4.Visible = False
		Me.optBoolean0.BackColor = System.Drawing.SystemColors.Control
		Me.optBoolean0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBoolean0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBoolean0.Location = New System.Drawing.Point(12, 9)
		Me.optBoolean0.Name = "optBoolean0"
		Me.optBoolean0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBoolean0.Size = New System.Drawing.Size(39, 16)
		Me.optBoolean0.TabIndex = 25
		Me.optBoolean0.Text = "OR"
		Me.optBoolean0.UseVisualStyleBackColor = False
		Me.optBoolean0.Visible = False
		Me.optBoolean1.BackColor = System.Drawing.SystemColors.Control
		Me.optBoolean1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBoolean1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBoolean1.Location = New System.Drawing.Point(60, 9)
		Me.optBoolean1.Name = "optBoolean1"
		Me.optBoolean1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBoolean1.Size = New System.Drawing.Size(47, 16)
		Me.optBoolean1.TabIndex = 24
		Me.optBoolean1.Text = "AND"
		Me.optBoolean1.UseVisualStyleBackColor = False
		Me.optBoolean1.Visible = False
		Me.picChart.BackColor = System.Drawing.SystemColors.Control
		Me.picChart.Cursor = System.Windows.Forms.Cursors.Default
		Me.picChart.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picChart.Image = CType(resources.GetObject("picChart.Image"), System.Drawing.Image)
		Me.picChart.Location = New System.Drawing.Point(145, 42)
		Me.picChart.Name = "picChart"
		Me.picChart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picChart.Size = New System.Drawing.Size(17, 13)
		Me.picChart.TabIndex = 46
		Me.picChart.TabStop = False
		Me.chkWeightD.BackColor = System.Drawing.SystemColors.Control
		Me.chkWeightD.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWeightD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWeightD.Location = New System.Drawing.Point(244, 70)
		Me.chkWeightD.Name = "chkWeightD"
		Me.chkWeightD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWeightD.Size = New System.Drawing.Size(120, 18)
		Me.chkWeightD.TabIndex = 40
		Me.chkWeightD.Text = "Weight d-Spacings"
		Me.chkWeightD.UseVisualStyleBackColor = False
		Me.fraPrefer3.BackColor = System.Drawing.SystemColors.Control
		Me.fraPrefer3.Controls.Add(Me.optPrefer1)
		Me.fraPrefer3.Controls.Add(Me.optPrefer0)
		Me.fraPrefer3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPrefer3.Location = New System.Drawing.Point(102, 6)
		Me.fraPrefer3.Name = "fraPrefer3"
		Me.fraPrefer3.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPrefer3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPrefer3.Size = New System.Drawing.Size(167, 28)
		Me.fraPrefer3.TabIndex = 39
		Me.fraPrefer3.TabStop = False
		Me.cmbRotation.BackColor = System.Drawing.SystemColors.Window
		Me.cmbRotation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbRotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbRotation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbRotation.Location = New System.Drawing.Point(102, 70)
		Me.cmbRotation.Name = "cmbRotation"
		Me.cmbRotation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbRotation.Size = New System.Drawing.Size(45, 20)
		Me.cmbRotation.TabIndex = 37
		Me.lbl2.BackColor = System.Drawing.SystemColors.Control
		Me.lbl2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl2.Location = New System.Drawing.Point(186, 46)
		Me.lbl2.Name = "lbl2"
		Me.lbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl2.Size = New System.Drawing.Size(133, 16)
		Me.lbl2.TabIndex = 45
		Me.lbl2.Text = "Lowest Allowable Score : "
		Me.lbl2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl3.BackColor = System.Drawing.SystemColors.Control
		Me.lbl3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl3.Location = New System.Drawing.Point(14, 74)
		Me.lbl3.Name = "lbl3"
		Me.lbl3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl3.Size = New System.Drawing.Size(89, 16)
		Me.lbl3.TabIndex = 44
		Me.lbl3.Text = "Max Rotations : "
		Me.lbl3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl1.BackColor = System.Drawing.SystemColors.Control
		Me.lbl1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl1.Location = New System.Drawing.Point(14, 46)
		Me.lbl1.Name = "lbl1"
		Me.lbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl1.Size = New System.Drawing.Size(89, 16)
		Me.lbl1.TabIndex = 43
		Me.lbl1.Text = "Search Window : "
		Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl0.BackColor = System.Drawing.SystemColors.Control
		Me.lbl0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl0.Location = New System.Drawing.Point(14, 18)
		Me.lbl0.Name = "lbl0"
		Me.lbl0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl0.Size = New System.Drawing.Size(89, 16)
		Me.lbl0.TabIndex = 42
		Me.lbl0.Text = "Search Method : "
		Me.lbl0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.stStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblText})
		Me.stStrip.Location = New System.Drawing.Point(0, 350)
		Me.stStrip.Name = "stStrip"
		Me.stStrip.Size = New System.Drawing.Size(494, 22)
		Me.stStrip.TabIndex = 49
		Me.lblText.Name = "lblText"
		Me.lblText.Size = New System.Drawing.Size(0, 17)
		Me.tabSearch.Controls.Add(Me.Tab1)
		Me.tabSearch.Controls.Add(Me.Tab2)
		Me.tabSearch.Location = New System.Drawing.Point(8, 28)
		Me.tabSearch.Multiline = True
		Me.tabSearch.Name = "tabSearch"
		Me.tabSearch.SelectedIndex = 0
		Me.tabSearch.Size = New System.Drawing.Size(450, 276)
		Me.tabSearch.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.tabSearch.TabIndex = 50
		Me.Tab1.Controls.Add(Me.fraTab0)
		Me.Tab1.Location = New System.Drawing.Point(4, 22)
		Me.Tab1.Name = "Tab1"
		Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
		Me.Tab1.Size = New System.Drawing.Size(442, 250)
		Me.Tab1.TabIndex = 0
		Me.Tab1.Text = "Parameters"
		Me.Tab1.UseVisualStyleBackColor = True
		Me.Tab2.Controls.Add(Me.fraTab1)
		Me.Tab2.Location = New System.Drawing.Point(4, 22)
		Me.Tab2.Name = "Tab2"
		Me.Tab2.Padding = New System.Windows.Forms.Padding(3)
		Me.Tab2.Size = New System.Drawing.Size(442, 250)
		Me.Tab2.TabIndex = 1
		Me.Tab2.Text = "Subfiles"
		Me.Tab2.UseVisualStyleBackColor = True
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(494, 372)
		Me.Controls.Add(Me.tabSearch)
		Me.Controls.Add(Me.stStrip)
		Me.Controls.Add(Me.cmdSrchDel)
		Me.Controls.Add(Me.cmdSrchDelAll)
		Me.Controls.Add(Me.fraBool)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(171, 100)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPreferences"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Preferences"
		Me.fraBool.ResumeLayout(False)
		Me.fraTab1.ResumeLayout(False)
		Me.fraPrefer0.ResumeLayout(False)
		Me.ContextMS1.ResumeLayout(False)
		Me.fraTab0.ResumeLayout(False)
		Me.fraTab0.PerformLayout()
		Me.fraPrefer1.ResumeLayout(False)
		Me.fraPrefer1.PerformLayout()
		Me.fraPrefer2.ResumeLayout(False)
		Me.fraPrefer4.ResumeLayout(False)
		CType(Me.picChart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraPrefer3.ResumeLayout(False)
		Me.stStrip.ResumeLayout(False)
		Me.stStrip.PerformLayout()
		Me.tabSearch.ResumeLayout(False)
		Me.Tab1.ResumeLayout(False)
		Me.Tab2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents stStrip As System.Windows.Forms.StatusStrip
	Friend WithEvents tabSearch As System.Windows.Forms.TabControl
	Friend WithEvents Tab1 As System.Windows.Forms.TabPage
	Friend WithEvents Tab2 As System.Windows.Forms.TabPage
	Friend WithEvents lblText As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents fraTab1 As System.Windows.Forms.Panel
	Public WithEvents fraPrefer0 As System.Windows.Forms.GroupBox
	Public WithEvents cmdSubOK As System.Windows.Forms.Button
	Public WithEvents chkSubFile5 As System.Windows.Forms.CheckBox
	Public WithEvents chkSubFile4 As System.Windows.Forms.CheckBox
	Public WithEvents chkSubFile3 As System.Windows.Forms.CheckBox
	Public WithEvents chkSubFile2 As System.Windows.Forms.CheckBox
	Public WithEvents chkSubFile1 As System.Windows.Forms.CheckBox
	Public WithEvents chkSubFile0 As System.Windows.Forms.CheckBox
	Public WithEvents lstSubFile As System.Windows.Forms.CheckedListBox
	Public WithEvents lstSrch As System.Windows.Forms.ListBox
	Public WithEvents lblSrchBool0 As System.Windows.Forms.Label
	Public WithEvents lblSrchBool1 As System.Windows.Forms.Label
	Public WithEvents lblSrchBool2 As System.Windows.Forms.Label
	Friend WithEvents fraTab0 As System.Windows.Forms.Panel
	Public WithEvents picChart As System.Windows.Forms.PictureBox
	Public WithEvents txtPrefer1 As System.Windows.Forms.TextBox
	Public WithEvents chkWeightD As System.Windows.Forms.CheckBox
	Public WithEvents fraPrefer3 As System.Windows.Forms.GroupBox
	Public WithEvents optPrefer1 As System.Windows.Forms.RadioButton
	Public WithEvents optPrefer0 As System.Windows.Forms.RadioButton
	Public WithEvents cmbRotation As System.Windows.Forms.ComboBox
	Public WithEvents txtPrefer0 As System.Windows.Forms.TextBox
	Public WithEvents lbl2 As System.Windows.Forms.Label
	Public WithEvents lbl3 As System.Windows.Forms.Label
	Public WithEvents lbl1 As System.Windows.Forms.Label
	Public WithEvents lbl0 As System.Windows.Forms.Label
	Friend WithEvents ContextMS1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents ANDToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ORToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents NOTToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents fraPrefer1 As System.Windows.Forms.GroupBox
	Public WithEvents optUlambda1 As System.Windows.Forms.RadioButton
	Public WithEvents fraPrefer2 As System.Windows.Forms.GroupBox
	Public WithEvents optU7 As System.Windows.Forms.RadioButton
	Public WithEvents optU6 As System.Windows.Forms.RadioButton
	Public WithEvents optU4 As System.Windows.Forms.RadioButton
	Public WithEvents optU3 As System.Windows.Forms.RadioButton
	Public WithEvents optU2 As System.Windows.Forms.RadioButton
	Public WithEvents optU1 As System.Windows.Forms.RadioButton
	Public WithEvents optU0 As System.Windows.Forms.RadioButton
	Public WithEvents optU5 As System.Windows.Forms.RadioButton
	Public WithEvents lblU07 As System.Windows.Forms.Label
	Public WithEvents lblU06 As System.Windows.Forms.Label
	Public WithEvents lblU04 As System.Windows.Forms.Label
	Public WithEvents lblU01 As System.Windows.Forms.Label
	Public WithEvents lblU02 As System.Windows.Forms.Label
	Public WithEvents lblU03 As System.Windows.Forms.Label
	Public WithEvents lblU00 As System.Windows.Forms.Label
	Public WithEvents lblU05 As System.Windows.Forms.Label
	Public WithEvents lblU08 As System.Windows.Forms.Label
	Public WithEvents lblU09 As System.Windows.Forms.Label
	Public WithEvents txtUlambda As System.Windows.Forms.TextBox
	Public WithEvents optUlambda0 As System.Windows.Forms.RadioButton
	Public WithEvents lbl4 As System.Windows.Forms.Label
	Public WithEvents fraPrefer4 As System.Windows.Forms.GroupBox
	Public WithEvents optBoolean0 As System.Windows.Forms.RadioButton
	Public WithEvents optBoolean1 As System.Windows.Forms.RadioButton
#End Region
End Class
