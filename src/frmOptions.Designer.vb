Partial Class frmOptions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSrchOK = New System.Windows.Forms.Button
        Me.lstSrch = New System.Windows.Forms.ListBox
        Me.ContextMS1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ANDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ORToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NOTToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdSrchDel = New System.Windows.Forms.Button
        Me.cmdSrchDelAll = New System.Windows.Forms.Button
        Me.cmdSrchCancel = New System.Windows.Forms.Button
        Me.lblOptions3 = New System.Windows.Forms.Label
        Me.lblOptions2 = New System.Windows.Forms.Label
        Me.lblOptions1 = New System.Windows.Forms.Label
        Me.stStrip = New System.Windows.Forms.StatusStrip
        Me.lblText = New System.Windows.Forms.ToolStripStatusLabel
        Me.tabSearch = New System.Windows.Forms.TabControl
        Me.tab1 = New System.Windows.Forms.TabPage
        Me.fraTab0 = New System.Windows.Forms.Panel
        Me.fraSubFile = New System.Windows.Forms.GroupBox
        Me.lstSubFile = New System.Windows.Forms.CheckedListBox
        Me.cmdSubOK = New System.Windows.Forms.Button
        Me.chkSubFile5 = New System.Windows.Forms.CheckBox
        Me.chkSubFile4 = New System.Windows.Forms.CheckBox
        Me.chkSubFile3 = New System.Windows.Forms.CheckBox
        Me.chkSubFile2 = New System.Windows.Forms.CheckBox
        Me.chkSubFile1 = New System.Windows.Forms.CheckBox
        Me.chkSubFile0 = New System.Windows.Forms.CheckBox
        Me.tab2 = New System.Windows.Forms.TabPage
        Me.fraTab1 = New System.Windows.Forms.Panel
        Me.lblCNTC = New System.Windows.Forms.Label
        Me.dgvCName = New System.Windows.Forms.DataGridView
        Me.cmdNameOK = New System.Windows.Forms.Button
        Me.txtCName = New System.Windows.Forms.TextBox
        Me.fraCName = New System.Windows.Forms.GroupBox
        Me.optName3 = New System.Windows.Forms.RadioButton
        Me.optName2 = New System.Windows.Forms.RadioButton
        Me.optName1 = New System.Windows.Forms.RadioButton
        Me.optName0 = New System.Windows.Forms.RadioButton
        Me.tab3 = New System.Windows.Forms.TabPage
        Me.fraTab2 = New System.Windows.Forms.Panel
        Me.cmdElementsDlg = New System.Windows.Forms.Button
        Me.cmdElementsOK = New System.Windows.Forms.Button
        Me.txtElements = New System.Windows.Forms.TextBox
        Me.fraElements = New System.Windows.Forms.GroupBox
        Me.optElements0 = New System.Windows.Forms.RadioButton
        Me.optElements2 = New System.Windows.Forms.RadioButton
        Me.optElements1 = New System.Windows.Forms.RadioButton
        Me.lblElements = New System.Windows.Forms.Label
        Me.tab4 = New System.Windows.Forms.TabPage
        Me.fraTab3 = New System.Windows.Forms.Panel
        Me.fraNumeric0 = New System.Windows.Forms.GroupBox
        Me.cmbSpacing = New System.Windows.Forms.ComboBox
        Me.optSpacings0 = New System.Windows.Forms.RadioButton
        Me.optSpacings1 = New System.Windows.Forms.RadioButton
        Me.lblNumeric0 = New System.Windows.Forms.Label
        Me.txtNumericTo = New System.Windows.Forms.TextBox
        Me.txtNumericFrom = New System.Windows.Forms.TextBox
        Me.cmdNumericOk = New System.Windows.Forms.Button
        Me.fraNumeric1 = New System.Windows.Forms.GroupBox
        Me.optNumeric5 = New System.Windows.Forms.RadioButton
        Me.optNumeric4 = New System.Windows.Forms.RadioButton
        Me.optNumeric3 = New System.Windows.Forms.RadioButton
        Me.optNumeric2 = New System.Windows.Forms.RadioButton
        Me.optNumeric1 = New System.Windows.Forms.RadioButton
        Me.optNumeric0 = New System.Windows.Forms.RadioButton
        Me.lblNumeric1 = New System.Windows.Forms.Label
        Me.lblNumericTo = New System.Windows.Forms.Label
        Me.lblNumericFrom = New System.Windows.Forms.Label
        Me.lblNumericEx = New System.Windows.Forms.Label
        Me.tab5 = New System.Windows.Forms.TabPage
        Me.fraTab4 = New System.Windows.Forms.Panel
        Me.cmdRefOK = New System.Windows.Forms.Button
        Me.fraRef = New System.Windows.Forms.GroupBox
        Me.udnTo = New System.Windows.Forms.NumericUpDown
        Me.udnFrom = New System.Windows.Forms.NumericUpDown
        Me.optRef1 = New System.Windows.Forms.RadioButton
        Me.optRef2 = New System.Windows.Forms.RadioButton
        Me.optRef0 = New System.Windows.Forms.RadioButton
        Me.txtRef = New System.Windows.Forms.TextBox
        Me.lblRef = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.tab6 = New System.Windows.Forms.TabPage
        Me.fraTab5 = New System.Windows.Forms.Panel
        Me.cmdCommentOK = New System.Windows.Forms.Button
        Me.fraComment = New System.Windows.Forms.GroupBox
        Me.optComment2 = New System.Windows.Forms.RadioButton
        Me.optComment1 = New System.Windows.Forms.RadioButton
        Me.optComment0 = New System.Windows.Forms.RadioButton
        Me.cmbComment = New System.Windows.Forms.ComboBox
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.lblComment = New System.Windows.Forms.Label
        Me.tab7 = New System.Windows.Forms.TabPage
        Me.fraTab6 = New System.Windows.Forms.Panel
        Me.fraCrystal = New System.Windows.Forms.GroupBox
        Me.optCrystal11 = New System.Windows.Forms.RadioButton
        Me.optCrystal12 = New System.Windows.Forms.RadioButton
        Me.optCrystal05 = New System.Windows.Forms.RadioButton
        Me.optCrystal04 = New System.Windows.Forms.RadioButton
        Me.optCrystal10 = New System.Windows.Forms.RadioButton
        Me.optCrystal14 = New System.Windows.Forms.RadioButton
        Me.optCrystal13 = New System.Windows.Forms.RadioButton
        Me.optCrystal03 = New System.Windows.Forms.RadioButton
        Me.optCrystal02 = New System.Windows.Forms.RadioButton
        Me.optCrystal01 = New System.Windows.Forms.RadioButton
        Me.optCrystal00 = New System.Windows.Forms.RadioButton
        Me.optCrystal06 = New System.Windows.Forms.RadioButton
        Me.lbloptCrystal1 = New System.Windows.Forms.Label
        Me.lbloptCrystal0 = New System.Windows.Forms.Label
        Me.CmdCrystalOK = New System.Windows.Forms.Button
        Me.tab8 = New System.Windows.Forms.TabPage
        Me.fraTab7 = New System.Windows.Forms.Panel
        Me.cmdSGroupOK = New System.Windows.Forms.Button
        Me.fraSGroup = New System.Windows.Forms.GroupBox
        Me.udnSG = New System.Windows.Forms.NumericUpDown
        Me.txtSGlabel = New System.Windows.Forms.TextBox
        Me.optSGroup6 = New System.Windows.Forms.RadioButton
        Me.optSGroup5 = New System.Windows.Forms.RadioButton
        Me.optSGroup4 = New System.Windows.Forms.RadioButton
        Me.optSGroup3 = New System.Windows.Forms.RadioButton
        Me.optSGroup0 = New System.Windows.Forms.RadioButton
        Me.optSGroup2 = New System.Windows.Forms.RadioButton
        Me.optSGroup1 = New System.Windows.Forms.RadioButton
        Me.tab9 = New System.Windows.Forms.TabPage
        Me.fraTab8 = New System.Windows.Forms.Panel
        Me.dgvCFormula = New System.Windows.Forms.DataGridView
        Me.lblCNTF = New System.Windows.Forms.Label
        Me.txtCFormula = New System.Windows.Forms.TextBox
        Me.cmdFormulaOK = New System.Windows.Forms.Button
        Me.lblFormula3 = New System.Windows.Forms.Label
        Me.lblFormula2 = New System.Windows.Forms.Label
        Me.lblFormula1 = New System.Windows.Forms.Label
        Me.fraSrchBool = New System.Windows.Forms.GroupBox
        Me.optSrchBool0 = New System.Windows.Forms.RadioButton
        Me.optSrchBool1 = New System.Windows.Forms.RadioButton
        Me.optSrchBool2 = New System.Windows.Forms.RadioButton
        Me.ContextMS1.SuspendLayout()
        Me.stStrip.SuspendLayout()
        Me.tabSearch.SuspendLayout()
        Me.tab1.SuspendLayout()
        Me.fraTab0.SuspendLayout()
        Me.fraSubFile.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.fraTab1.SuspendLayout()
        CType(Me.dgvCName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCName.SuspendLayout()
        Me.tab3.SuspendLayout()
        Me.fraTab2.SuspendLayout()
        Me.fraElements.SuspendLayout()
        Me.tab4.SuspendLayout()
        Me.fraTab3.SuspendLayout()
        Me.fraNumeric0.SuspendLayout()
        Me.fraNumeric1.SuspendLayout()
        Me.tab5.SuspendLayout()
        Me.fraTab4.SuspendLayout()
        Me.fraRef.SuspendLayout()
        CType(Me.udnTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udnFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab6.SuspendLayout()
        Me.fraTab5.SuspendLayout()
        Me.fraComment.SuspendLayout()
        Me.tab7.SuspendLayout()
        Me.fraTab6.SuspendLayout()
        Me.fraCrystal.SuspendLayout()
        Me.tab8.SuspendLayout()
        Me.fraTab7.SuspendLayout()
        Me.fraSGroup.SuspendLayout()
        CType(Me.udnSG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab9.SuspendLayout()
        Me.fraTab8.SuspendLayout()
        CType(Me.dgvCFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSrchBool.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSrchOK
        '
        Me.cmdSrchOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSrchOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSrchOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSrchOK.Location = New System.Drawing.Point(323, 341)
        Me.cmdSrchOK.Name = "cmdSrchOK"
        Me.cmdSrchOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSrchOK.Size = New System.Drawing.Size(60, 25)
        Me.cmdSrchOK.TabIndex = 3
        Me.cmdSrchOK.Text = "OK"
        Me.cmdSrchOK.UseVisualStyleBackColor = False
        '
        'lstSrch
        '
        Me.lstSrch.BackColor = System.Drawing.SystemColors.Window
        Me.lstSrch.ContextMenuStrip = Me.ContextMS1
        Me.lstSrch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSrch.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSrch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSrch.ItemHeight = 15
        Me.lstSrch.Location = New System.Drawing.Point(11, 247)
        Me.lstSrch.Name = "lstSrch"
        Me.lstSrch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSrch.Size = New System.Drawing.Size(439, 64)
        Me.lstSrch.TabIndex = 30
        '
        'ContextMS1
        '
        Me.ContextMS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ANDToolStripMenuItem1, Me.ORToolStripMenuItem1, Me.NOTToolStripMenuItem1})
        Me.ContextMS1.Name = "cms1"
        Me.ContextMS1.Size = New System.Drawing.Size(103, 70)
        '
        'ANDToolStripMenuItem1
        '
        Me.ANDToolStripMenuItem1.Name = "ANDToolStripMenuItem1"
        Me.ANDToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
        Me.ANDToolStripMenuItem1.Text = "AND"
        '
        'ORToolStripMenuItem1
        '
        Me.ORToolStripMenuItem1.Name = "ORToolStripMenuItem1"
        Me.ORToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
        Me.ORToolStripMenuItem1.Text = "OR"
        '
        'NOTToolStripMenuItem1
        '
        Me.NOTToolStripMenuItem1.Name = "NOTToolStripMenuItem1"
        Me.NOTToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
        Me.NOTToolStripMenuItem1.Text = "NOT"
        '
        'cmdSrchDel
        '
        Me.cmdSrchDel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSrchDel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSrchDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSrchDel.Location = New System.Drawing.Point(257, 341)
        Me.cmdSrchDel.Name = "cmdSrchDel"
        Me.cmdSrchDel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSrchDel.Size = New System.Drawing.Size(60, 25)
        Me.cmdSrchDel.TabIndex = 4
        Me.cmdSrchDel.Text = "Clear"
        Me.cmdSrchDel.UseVisualStyleBackColor = False
        '
        'cmdSrchDelAll
        '
        Me.cmdSrchDelAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSrchDelAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSrchDelAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSrchDelAll.Location = New System.Drawing.Point(191, 341)
        Me.cmdSrchDelAll.Name = "cmdSrchDelAll"
        Me.cmdSrchDelAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSrchDelAll.Size = New System.Drawing.Size(60, 25)
        Me.cmdSrchDelAll.TabIndex = 5
        Me.cmdSrchDelAll.Text = "All Clear"
        Me.cmdSrchDelAll.UseVisualStyleBackColor = False
        '
        'cmdSrchCancel
        '
        Me.cmdSrchCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSrchCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSrchCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSrchCancel.Location = New System.Drawing.Point(389, 341)
        Me.cmdSrchCancel.Name = "cmdSrchCancel"
        Me.cmdSrchCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSrchCancel.Size = New System.Drawing.Size(60, 25)
        Me.cmdSrchCancel.TabIndex = 2
        Me.cmdSrchCancel.Text = "Cancel"
        Me.cmdSrchCancel.UseVisualStyleBackColor = False
        '
        'lblOptions3
        '
        Me.lblOptions3.BackColor = System.Drawing.SystemColors.Control
        Me.lblOptions3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOptions3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOptions3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions3.Location = New System.Drawing.Point(391, 231)
        Me.lblOptions3.Name = "lblOptions3"
        Me.lblOptions3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOptions3.Size = New System.Drawing.Size(59, 17)
        Me.lblOptions3.TabIndex = 33
        Me.lblOptions3.Text = "   Bool"
        '
        'lblOptions2
        '
        Me.lblOptions2.BackColor = System.Drawing.SystemColors.Control
        Me.lblOptions2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOptions2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOptions2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions2.Location = New System.Drawing.Point(336, 231)
        Me.lblOptions2.Name = "lblOptions2"
        Me.lblOptions2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOptions2.Size = New System.Drawing.Size(57, 17)
        Me.lblOptions2.TabIndex = 32
        Me.lblOptions2.Text = "  #HITs"
        '
        'lblOptions1
        '
        Me.lblOptions1.BackColor = System.Drawing.SystemColors.Control
        Me.lblOptions1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOptions1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOptions1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptions1.Location = New System.Drawing.Point(11, 231)
        Me.lblOptions1.Name = "lblOptions1"
        Me.lblOptions1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOptions1.Size = New System.Drawing.Size(324, 17)
        Me.lblOptions1.TabIndex = 31
        Me.lblOptions1.Text = "  Search Query"
        '
        'stStrip
        '
        Me.stStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblText})
        Me.stStrip.Location = New System.Drawing.Point(0, 410)
        Me.stStrip.Name = "stStrip"
        Me.stStrip.Size = New System.Drawing.Size(464, 22)
        Me.stStrip.TabIndex = 138
        '
        'lblText
        '
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(0, 17)
        '
        'tabSearch
        '
        Me.tabSearch.Controls.Add(Me.tab1)
        Me.tabSearch.Controls.Add(Me.tab2)
        Me.tabSearch.Controls.Add(Me.tab3)
        Me.tabSearch.Controls.Add(Me.tab4)
        Me.tabSearch.Controls.Add(Me.tab5)
        Me.tabSearch.Controls.Add(Me.tab6)
        Me.tabSearch.Controls.Add(Me.tab7)
        Me.tabSearch.Controls.Add(Me.tab8)
        Me.tabSearch.Controls.Add(Me.tab9)
        Me.tabSearch.Location = New System.Drawing.Point(12, 30)
        Me.tabSearch.Multiline = True
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.SelectedIndex = 0
        Me.tabSearch.Size = New System.Drawing.Size(438, 196)
        Me.tabSearch.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabSearch.TabIndex = 139
        '
        'tab1
        '
        Me.tab1.Controls.Add(Me.fraTab0)
        Me.tab1.Location = New System.Drawing.Point(4, 40)
        Me.tab1.Name = "tab1"
        Me.tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.tab1.Size = New System.Drawing.Size(430, 152)
        Me.tab1.TabIndex = 0
        Me.tab1.Text = "Subfiles"
        Me.tab1.UseVisualStyleBackColor = True
        '
        'fraTab0
        '
        Me.fraTab0.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab0.Controls.Add(Me.fraSubFile)
        Me.fraTab0.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab0.Location = New System.Drawing.Point(0, 0)
        Me.fraTab0.Name = "fraTab0"
        Me.fraTab0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab0.Size = New System.Drawing.Size(428, 156)
        Me.fraTab0.TabIndex = 141
        '
        'fraSubFile
        '
        Me.fraSubFile.BackColor = System.Drawing.SystemColors.Control
        Me.fraSubFile.Controls.Add(Me.lstSubFile)
        Me.fraSubFile.Controls.Add(Me.cmdSubOK)
        Me.fraSubFile.Controls.Add(Me.chkSubFile5)
        Me.fraSubFile.Controls.Add(Me.chkSubFile4)
        Me.fraSubFile.Controls.Add(Me.chkSubFile3)
        Me.fraSubFile.Controls.Add(Me.chkSubFile2)
        Me.fraSubFile.Controls.Add(Me.chkSubFile1)
        Me.fraSubFile.Controls.Add(Me.chkSubFile0)
        Me.fraSubFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSubFile.Location = New System.Drawing.Point(-2, -2)
        Me.fraSubFile.Name = "fraSubFile"
        Me.fraSubFile.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSubFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSubFile.Size = New System.Drawing.Size(402, 149)
        Me.fraSubFile.TabIndex = 138
        Me.fraSubFile.TabStop = False
        '
        'lstSubFile
        '
        Me.lstSubFile.BackColor = System.Drawing.SystemColors.Control
        Me.lstSubFile.CheckOnClick = True
        Me.lstSubFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSubFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSubFile.Location = New System.Drawing.Point(150, 20)
        Me.lstSubFile.Name = "lstSubFile"
        Me.lstSubFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSubFile.Size = New System.Drawing.Size(238, 60)
        Me.lstSubFile.TabIndex = 137
        '
        'cmdSubOK
        '
        Me.cmdSubOK.Location = New System.Drawing.Point(328, 120)
        Me.cmdSubOK.Name = "cmdSubOK"
        Me.cmdSubOK.Size = New System.Drawing.Size(60, 18)
        Me.cmdSubOK.TabIndex = 136
        Me.cmdSubOK.Text = "OK"
        Me.cmdSubOK.UseVisualStyleBackColor = True
        '
        'chkSubFile5
        '
        Me.chkSubFile5.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubFile5.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubFile5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubFile5.Location = New System.Drawing.Point(36, 132)
        Me.chkSubFile5.Name = "chkSubFile5"
        Me.chkSubFile5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubFile5.Size = New System.Drawing.Size(97, 17)
        Me.chkSubFile5.TabIndex = 135
        Me.chkSubFile5.UseVisualStyleBackColor = False
        '
        'chkSubFile4
        '
        Me.chkSubFile4.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubFile4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubFile4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubFile4.Location = New System.Drawing.Point(36, 108)
        Me.chkSubFile4.Name = "chkSubFile4"
        Me.chkSubFile4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubFile4.Size = New System.Drawing.Size(97, 17)
        Me.chkSubFile4.TabIndex = 134
        Me.chkSubFile4.UseVisualStyleBackColor = False
        '
        'chkSubFile3
        '
        Me.chkSubFile3.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubFile3.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubFile3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubFile3.Location = New System.Drawing.Point(36, 84)
        Me.chkSubFile3.Name = "chkSubFile3"
        Me.chkSubFile3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubFile3.Size = New System.Drawing.Size(97, 17)
        Me.chkSubFile3.TabIndex = 133
        Me.chkSubFile3.UseVisualStyleBackColor = False
        '
        'chkSubFile2
        '
        Me.chkSubFile2.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubFile2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubFile2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubFile2.Location = New System.Drawing.Point(36, 60)
        Me.chkSubFile2.Name = "chkSubFile2"
        Me.chkSubFile2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubFile2.Size = New System.Drawing.Size(97, 17)
        Me.chkSubFile2.TabIndex = 132
        Me.chkSubFile2.UseVisualStyleBackColor = False
        '
        'chkSubFile1
        '
        Me.chkSubFile1.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubFile1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubFile1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubFile1.Location = New System.Drawing.Point(36, 36)
        Me.chkSubFile1.Name = "chkSubFile1"
        Me.chkSubFile1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubFile1.Size = New System.Drawing.Size(97, 17)
        Me.chkSubFile1.TabIndex = 131
        Me.chkSubFile1.UseVisualStyleBackColor = False
        '
        'chkSubFile0
        '
        Me.chkSubFile0.BackColor = System.Drawing.SystemColors.Control
        Me.chkSubFile0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSubFile0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSubFile0.Location = New System.Drawing.Point(20, 12)
        Me.chkSubFile0.Name = "chkSubFile0"
        Me.chkSubFile0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSubFile0.Size = New System.Drawing.Size(97, 17)
        Me.chkSubFile0.TabIndex = 130
        Me.chkSubFile0.UseVisualStyleBackColor = False
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.fraTab1)
        Me.tab2.Location = New System.Drawing.Point(4, 40)
        Me.tab2.Name = "tab2"
        Me.tab2.Padding = New System.Windows.Forms.Padding(3)
        Me.tab2.Size = New System.Drawing.Size(430, 152)
        Me.tab2.TabIndex = 1
        Me.tab2.Text = "Chemical Name"
        Me.tab2.UseVisualStyleBackColor = True
        '
        'fraTab1
        '
        Me.fraTab1.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab1.Controls.Add(Me.lblCNTC)
        Me.fraTab1.Controls.Add(Me.dgvCName)
        Me.fraTab1.Controls.Add(Me.cmdNameOK)
        Me.fraTab1.Controls.Add(Me.txtCName)
        Me.fraTab1.Controls.Add(Me.fraCName)
        Me.fraTab1.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab1.Location = New System.Drawing.Point(0, 0)
        Me.fraTab1.Name = "fraTab1"
        Me.fraTab1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab1.Size = New System.Drawing.Size(428, 156)
        Me.fraTab1.TabIndex = 141
        '
        'lblCNTC
        '
        Me.lblCNTC.AutoSize = True
        Me.lblCNTC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNTC.Location = New System.Drawing.Point(352, 53)
        Me.lblCNTC.Name = "lblCNTC"
        Me.lblCNTC.Size = New System.Drawing.Size(50, 14)
        Me.lblCNTC.TabIndex = 39
        Me.lblCNTC.Text = "lblCNTC"
        Me.lblCNTC.Visible = False
        '
        'dgvCName
        '
        Me.dgvCName.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvCName.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCName.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvCName.Location = New System.Drawing.Point(6, 66)
        Me.dgvCName.Name = "dgvCName"
        Me.dgvCName.RowTemplate.Height = 21
        Me.dgvCName.Size = New System.Drawing.Size(337, 78)
        Me.dgvCName.TabIndex = 38
        Me.dgvCName.Visible = False
        '
        'cmdNameOK
        '
        Me.cmdNameOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNameOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNameOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNameOK.Location = New System.Drawing.Point(348, 129)
        Me.cmdNameOK.Name = "cmdNameOK"
        Me.cmdNameOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNameOK.Size = New System.Drawing.Size(76, 20)
        Me.cmdNameOK.TabIndex = 8
        Me.cmdNameOK.Text = "OK"
        Me.cmdNameOK.UseVisualStyleBackColor = False
        '
        'txtCName
        '
        Me.txtCName.AcceptsReturn = True
        Me.txtCName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCName.Location = New System.Drawing.Point(6, 46)
        Me.txtCName.MaxLength = 0
        Me.txtCName.Name = "txtCName"
        Me.txtCName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCName.Size = New System.Drawing.Size(340, 19)
        Me.txtCName.TabIndex = 0
        '
        'fraCName
        '
        Me.fraCName.BackColor = System.Drawing.SystemColors.Control
        Me.fraCName.Controls.Add(Me.optName3)
        Me.fraCName.Controls.Add(Me.optName2)
        Me.fraCName.Controls.Add(Me.optName1)
        Me.fraCName.Controls.Add(Me.optName0)
        Me.fraCName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCName.Location = New System.Drawing.Point(5, 5)
        Me.fraCName.Name = "fraCName"
        Me.fraCName.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCName.Size = New System.Drawing.Size(402, myQStrMax)
        Me.fraCName.TabIndex = 37
        Me.fraCName.TabStop = False
        '
        'optName3
        '
        Me.optName3.BackColor = System.Drawing.SystemColors.Control
        Me.optName3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optName3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optName3.Location = New System.Drawing.Point(260, 15)
        Me.optName3.Name = "optName3"
        Me.optName3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optName3.Size = New System.Drawing.Size(127, 17)
        Me.optName3.TabIndex = myQStrMax
        Me.optName3.Text = "Inorganic Fragments"
        Me.optName3.UseVisualStyleBackColor = False
        '
        'optName2
        '
        Me.optName2.BackColor = System.Drawing.SystemColors.Control
        Me.optName2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optName2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optName2.Location = New System.Drawing.Point(180, 15)
        Me.optName2.Name = "optName2"
        Me.optName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optName2.Size = New System.Drawing.Size(65, 17)
        Me.optName2.TabIndex = 40
        Me.optName2.Text = "Mineral"
        Me.optName2.UseVisualStyleBackColor = False
        '
        'optName1
        '
        Me.optName1.BackColor = System.Drawing.SystemColors.Control
        Me.optName1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optName1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optName1.Location = New System.Drawing.Point(100, 15)
        Me.optName1.Name = "optName1"
        Me.optName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optName1.Size = New System.Drawing.Size(65, 17)
        Me.optName1.TabIndex = 39
        Me.optName1.Text = "Organic"
        Me.optName1.UseVisualStyleBackColor = False
        '
        'optName0
        '
        Me.optName0.BackColor = System.Drawing.SystemColors.Control
        Me.optName0.Checked = True
        Me.optName0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optName0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optName0.Location = New System.Drawing.Point(10, 15)
        Me.optName0.Name = "optName0"
        Me.optName0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optName0.Size = New System.Drawing.Size(73, 17)
        Me.optName0.TabIndex = 38
        Me.optName0.TabStop = True
        Me.optName0.Text = "Inorganic"
        Me.optName0.UseVisualStyleBackColor = False
        '
        'tab3
        '
        Me.tab3.Controls.Add(Me.fraTab2)
        Me.tab3.Location = New System.Drawing.Point(4, 40)
        Me.tab3.Name = "tab3"
        Me.tab3.Size = New System.Drawing.Size(430, 152)
        Me.tab3.TabIndex = 2
        Me.tab3.Text = "Elements"
        Me.tab3.UseVisualStyleBackColor = True
        '
        'fraTab2
        '
        Me.fraTab2.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab2.Controls.Add(Me.cmdElementsDlg)
        Me.fraTab2.Controls.Add(Me.cmdElementsOK)
        Me.fraTab2.Controls.Add(Me.txtElements)
        Me.fraTab2.Controls.Add(Me.fraElements)
        Me.fraTab2.Controls.Add(Me.lblElements)
        Me.fraTab2.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab2.Location = New System.Drawing.Point(0, 0)
        Me.fraTab2.Name = "fraTab2"
        Me.fraTab2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab2.Size = New System.Drawing.Size(428, 156)
        Me.fraTab2.TabIndex = 141
        '
        'cmdElementsDlg
        '
        Me.cmdElementsDlg.BackColor = System.Drawing.SystemColors.Control
        Me.cmdElementsDlg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdElementsDlg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdElementsDlg.Location = New System.Drawing.Point(120, 100)
        Me.cmdElementsDlg.Name = "cmdElementsDlg"
        Me.cmdElementsDlg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdElementsDlg.Size = New System.Drawing.Size(86, 21)
        Me.cmdElementsDlg.TabIndex = 12
        Me.cmdElementsDlg.Text = "Reference(&B)..."
        Me.cmdElementsDlg.UseVisualStyleBackColor = False
        '
        'cmdElementsOK
        '
        Me.cmdElementsOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdElementsOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdElementsOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdElementsOK.Location = New System.Drawing.Point(280, 100)
        Me.cmdElementsOK.Name = "cmdElementsOK"
        Me.cmdElementsOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdElementsOK.Size = New System.Drawing.Size(86, 21)
        Me.cmdElementsOK.TabIndex = 11
        Me.cmdElementsOK.Text = "OK"
        Me.cmdElementsOK.UseVisualStyleBackColor = False
        '
        'txtElements
        '
        Me.txtElements.AcceptsReturn = True
        Me.txtElements.BackColor = System.Drawing.SystemColors.Window
        Me.txtElements.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtElements.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtElements.Location = New System.Drawing.Point(230, 20)
        Me.txtElements.MaxLength = 5
        Me.txtElements.Name = "txtElements"
        Me.txtElements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtElements.Size = New System.Drawing.Size(137, 19)
        Me.txtElements.TabIndex = 10
        '
        'fraElements
        '
        Me.fraElements.BackColor = System.Drawing.SystemColors.Control
        Me.fraElements.Controls.Add(Me.optElements0)
        Me.fraElements.Controls.Add(Me.optElements2)
        Me.fraElements.Controls.Add(Me.optElements1)
        Me.fraElements.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraElements.Location = New System.Drawing.Point(5, 5)
        Me.fraElements.Name = "fraElements"
        Me.fraElements.Padding = New System.Windows.Forms.Padding(0)
        Me.fraElements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraElements.Size = New System.Drawing.Size(201, 89)
        Me.fraElements.TabIndex = 43
        Me.fraElements.TabStop = False
        '
        'optElements0
        '
        Me.optElements0.BackColor = System.Drawing.SystemColors.Control
        Me.optElements0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optElements0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optElements0.Location = New System.Drawing.Point(16, 16)
        Me.optElements0.Name = "optElements0"
        Me.optElements0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optElements0.Size = New System.Drawing.Size(161, 17)
        Me.optElements0.TabIndex = 46
        Me.optElements0.Text = "Organic Chemical Elements"
        Me.optElements0.UseVisualStyleBackColor = False
        '
        'optElements2
        '
        Me.optElements2.BackColor = System.Drawing.SystemColors.Control
        Me.optElements2.Checked = True
        Me.optElements2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optElements2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optElements2.Location = New System.Drawing.Point(16, 65)
        Me.optElements2.Name = "optElements2"
        Me.optElements2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optElements2.Size = New System.Drawing.Size(169, 17)
        Me.optElements2.TabIndex = 45
        Me.optElements2.TabStop = True
        Me.optElements2.Text = "Chemical Elements"
        Me.optElements2.UseVisualStyleBackColor = False
        '
        'optElements1
        '
        Me.optElements1.BackColor = System.Drawing.SystemColors.Control
        Me.optElements1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optElements1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optElements1.Location = New System.Drawing.Point(16, 40)
        Me.optElements1.Name = "optElements1"
        Me.optElements1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optElements1.Size = New System.Drawing.Size(161, 17)
        Me.optElements1.TabIndex = 44
        Me.optElements1.Text = "Number of Elements"
        Me.optElements1.UseVisualStyleBackColor = False
        '
        'lblElements
        '
        Me.lblElements.BackColor = System.Drawing.SystemColors.Control
        Me.lblElements.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblElements.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblElements.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblElements.Location = New System.Drawing.Point(230, 45)
        Me.lblElements.Name = "lblElements"
        Me.lblElements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblElements.Size = New System.Drawing.Size(137, 17)
        Me.lblElements.TabIndex = 113
        Me.lblElements.Text = " ( ex. ) C9"
        '
        'tab4
        '
        Me.tab4.Controls.Add(Me.fraTab3)
        Me.tab4.Location = New System.Drawing.Point(4, 40)
        Me.tab4.Name = "tab4"
        Me.tab4.Size = New System.Drawing.Size(430, 152)
        Me.tab4.TabIndex = 3
        Me.tab4.Text = "Numeric"
        Me.tab4.UseVisualStyleBackColor = True
        '
        'fraTab3
        '
        Me.fraTab3.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab3.Controls.Add(Me.fraNumeric0)
        Me.fraTab3.Controls.Add(Me.txtNumericTo)
        Me.fraTab3.Controls.Add(Me.txtNumericFrom)
        Me.fraTab3.Controls.Add(Me.cmdNumericOk)
        Me.fraTab3.Controls.Add(Me.fraNumeric1)
        Me.fraTab3.Controls.Add(Me.lblNumeric1)
        Me.fraTab3.Controls.Add(Me.lblNumericTo)
        Me.fraTab3.Controls.Add(Me.lblNumericFrom)
        Me.fraTab3.Controls.Add(Me.lblNumericEx)
        Me.fraTab3.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab3.Location = New System.Drawing.Point(0, 0)
        Me.fraTab3.Name = "fraTab3"
        Me.fraTab3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab3.Size = New System.Drawing.Size(428, 156)
        Me.fraTab3.TabIndex = 141
        '
        'fraNumeric0
        '
        Me.fraNumeric0.BackColor = System.Drawing.SystemColors.Control
        Me.fraNumeric0.Controls.Add(Me.cmbSpacing)
        Me.fraNumeric0.Controls.Add(Me.optSpacings0)
        Me.fraNumeric0.Controls.Add(Me.optSpacings1)
        Me.fraNumeric0.Controls.Add(Me.lblNumeric0)
        Me.fraNumeric0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNumeric0.Location = New System.Drawing.Point(4, 0)
        Me.fraNumeric0.Name = "fraNumeric0"
        Me.fraNumeric0.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNumeric0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNumeric0.Size = New System.Drawing.Size(372, 30)
        Me.fraNumeric0.TabIndex = 144
        Me.fraNumeric0.TabStop = False
        '
        'cmbSpacing
        '
        Me.cmbSpacing.BackColor = System.Drawing.SystemColors.Control
        Me.cmbSpacing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSpacing.Enabled = False
        Me.cmbSpacing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSpacing.Location = New System.Drawing.Point(252, 7)
        Me.cmbSpacing.Name = "cmbSpacing"
        Me.cmbSpacing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSpacing.Size = New System.Drawing.Size(117, 20)
        Me.cmbSpacing.TabIndex = 147
        '
        'optSpacings0
        '
        Me.optSpacings0.BackColor = System.Drawing.SystemColors.Control
        Me.optSpacings0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSpacings0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSpacings0.Location = New System.Drawing.Point(16, 11)
        Me.optSpacings0.Name = "optSpacings0"
        Me.optSpacings0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSpacings0.Size = New System.Drawing.Size(62, 16)
        Me.optSpacings0.TabIndex = 146
        Me.optSpacings0.Text = "d-value"
        Me.optSpacings0.UseVisualStyleBackColor = False
        '
        'optSpacings1
        '
        Me.optSpacings1.BackColor = System.Drawing.SystemColors.Control
        Me.optSpacings1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSpacings1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSpacings1.Location = New System.Drawing.Point(96, 11)
        Me.optSpacings1.Name = "optSpacings1"
        Me.optSpacings1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSpacings1.Size = New System.Drawing.Size(55, 16)
        Me.optSpacings1.TabIndex = 145
        Me.optSpacings1.Text = "2theta"
        Me.optSpacings1.UseVisualStyleBackColor = False
        '
        'lblNumeric0
        '
        Me.lblNumeric0.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumeric0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumeric0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNumeric0.Location = New System.Drawing.Point(168, 11)
        Me.lblNumeric0.Name = "lblNumeric0"
        Me.lblNumeric0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumeric0.Size = New System.Drawing.Size(81, 17)
        Me.lblNumeric0.TabIndex = 148
        Me.lblNumeric0.Text = "Wavalength : "
        Me.lblNumeric0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNumericTo
        '
        Me.txtNumericTo.AcceptsReturn = True
        Me.txtNumericTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumericTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumericTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumericTo.Location = New System.Drawing.Point(297, 72)
        Me.txtNumericTo.MaxLength = 0
        Me.txtNumericTo.Multiline = True
        Me.txtNumericTo.Name = "txtNumericTo"
        Me.txtNumericTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumericTo.Size = New System.Drawing.Size(77, 18)
        Me.txtNumericTo.TabIndex = 14
        Me.txtNumericTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumericFrom
        '
        Me.txtNumericFrom.AcceptsReturn = True
        Me.txtNumericFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumericFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumericFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumericFrom.Location = New System.Drawing.Point(297, 49)
        Me.txtNumericFrom.MaxLength = 0
        Me.txtNumericFrom.Multiline = True
        Me.txtNumericFrom.Name = "txtNumericFrom"
        Me.txtNumericFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumericFrom.Size = New System.Drawing.Size(77, 18)
        Me.txtNumericFrom.TabIndex = 13
        Me.txtNumericFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdNumericOk
        '
        Me.cmdNumericOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNumericOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNumericOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNumericOk.Location = New System.Drawing.Point(297, 120)
        Me.cmdNumericOk.Name = "cmdNumericOk"
        Me.cmdNumericOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNumericOk.Size = New System.Drawing.Size(77, 21)
        Me.cmdNumericOk.TabIndex = 15
        Me.cmdNumericOk.Text = "OK"
        Me.cmdNumericOk.UseVisualStyleBackColor = False
        '
        'fraNumeric1
        '
        Me.fraNumeric1.BackColor = System.Drawing.SystemColors.Control
        Me.fraNumeric1.Controls.Add(Me.optNumeric5)
        Me.fraNumeric1.Controls.Add(Me.optNumeric4)
        Me.fraNumeric1.Controls.Add(Me.optNumeric3)
        Me.fraNumeric1.Controls.Add(Me.optNumeric2)
        Me.fraNumeric1.Controls.Add(Me.optNumeric1)
        Me.fraNumeric1.Controls.Add(Me.optNumeric0)
        Me.fraNumeric1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNumeric1.Location = New System.Drawing.Point(4, 24)
        Me.fraNumeric1.Name = "fraNumeric1"
        Me.fraNumeric1.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNumeric1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNumeric1.Size = New System.Drawing.Size(217, 120)
        Me.fraNumeric1.TabIndex = 48
        Me.fraNumeric1.TabStop = False
        '
        'optNumeric5
        '
        Me.optNumeric5.BackColor = System.Drawing.SystemColors.Control
        Me.optNumeric5.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNumeric5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNumeric5.Location = New System.Drawing.Point(15, 95)
        Me.optNumeric5.Name = "optNumeric5"
        Me.optNumeric5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNumeric5.Size = New System.Drawing.Size(121, 18)
        Me.optNumeric5.TabIndex = 54
        Me.optNumeric5.Text = "Largest d-spacing"
        Me.optNumeric5.UseVisualStyleBackColor = False
        '
        'optNumeric4
        '
        Me.optNumeric4.BackColor = System.Drawing.SystemColors.Control
        Me.optNumeric4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNumeric4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNumeric4.Location = New System.Drawing.Point(15, 79)
        Me.optNumeric4.Name = "optNumeric4"
        Me.optNumeric4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNumeric4.Size = New System.Drawing.Size(145, 18)
        Me.optNumeric4.TabIndex = 53
        Me.optNumeric4.Text = "Reduced Cell Volume"
        Me.optNumeric4.UseVisualStyleBackColor = False
        '
        'optNumeric3
        '
        Me.optNumeric3.BackColor = System.Drawing.SystemColors.Control
        Me.optNumeric3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNumeric3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNumeric3.Location = New System.Drawing.Point(15, 63)
        Me.optNumeric3.Name = "optNumeric3"
        Me.optNumeric3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNumeric3.Size = New System.Drawing.Size(105, 18)
        Me.optNumeric3.TabIndex = 52
        Me.optNumeric3.Text = "Density"
        Me.optNumeric3.UseVisualStyleBackColor = False
        '
        'optNumeric2
        '
        Me.optNumeric2.BackColor = System.Drawing.SystemColors.Control
        Me.optNumeric2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNumeric2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNumeric2.Location = New System.Drawing.Point(15, 47)
        Me.optNumeric2.Name = "optNumeric2"
        Me.optNumeric2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNumeric2.Size = New System.Drawing.Size(194, 18)
        Me.optNumeric2.TabIndex = 51
        Me.optNumeric2.Text = "Reduced Unit Cell Parameters"
        Me.optNumeric2.UseVisualStyleBackColor = False
        '
        'optNumeric1
        '
        Me.optNumeric1.BackColor = System.Drawing.SystemColors.Control
        Me.optNumeric1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNumeric1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNumeric1.Location = New System.Drawing.Point(15, 31)
        Me.optNumeric1.Name = "optNumeric1"
        Me.optNumeric1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNumeric1.Size = New System.Drawing.Size(194, 18)
        Me.optNumeric1.TabIndex = 50
        Me.optNumeric1.Text = "8 Strongest Lines (Fink Index)"
        Me.optNumeric1.UseVisualStyleBackColor = False
        '
        'optNumeric0
        '
        Me.optNumeric0.BackColor = System.Drawing.SystemColors.Control
        Me.optNumeric0.Checked = True
        Me.optNumeric0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNumeric0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNumeric0.Location = New System.Drawing.Point(15, 15)
        Me.optNumeric0.Name = "optNumeric0"
        Me.optNumeric0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNumeric0.Size = New System.Drawing.Size(194, 18)
        Me.optNumeric0.TabIndex = 49
        Me.optNumeric0.TabStop = True
        Me.optNumeric0.Text = "3 Strongest Lines (Hanawalt Index)"
        Me.optNumeric0.UseVisualStyleBackColor = False
        '
        'lblNumeric1
        '
        Me.lblNumeric1.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumeric1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumeric1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNumeric1.Location = New System.Drawing.Point(297, 36)
        Me.lblNumeric1.Name = "lblNumeric1"
        Me.lblNumeric1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumeric1.Size = New System.Drawing.Size(77, 13)
        Me.lblNumeric1.TabIndex = 149
        Me.lblNumeric1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNumericTo
        '
        Me.lblNumericTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumericTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumericTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumericTo.Location = New System.Drawing.Point(258, 73)
        Me.lblNumericTo.Name = "lblNumericTo"
        Me.lblNumericTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumericTo.Size = New System.Drawing.Size(39, 12)
        Me.lblNumericTo.TabIndex = 57
        Me.lblNumericTo.Text = "To : "
        Me.lblNumericTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNumericFrom
        '
        Me.lblNumericFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumericFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumericFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumericFrom.Location = New System.Drawing.Point(258, 49)
        Me.lblNumericFrom.Name = "lblNumericFrom"
        Me.lblNumericFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumericFrom.Size = New System.Drawing.Size(39, 17)
        Me.lblNumericFrom.TabIndex = 56
        Me.lblNumericFrom.Text = "From : "
        Me.lblNumericFrom.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNumericEx
        '
        Me.lblNumericEx.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumericEx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNumericEx.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumericEx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumericEx.Location = New System.Drawing.Point(272, 94)
        Me.lblNumericEx.Name = "lblNumericEx"
        Me.lblNumericEx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumericEx.Size = New System.Drawing.Size(101, 17)
        Me.lblNumericEx.TabIndex = 55
        Me.lblNumericEx.Text = "(ex.47-1473) 2.35"
        '
        'tab5
        '
        Me.tab5.Controls.Add(Me.fraTab4)
        Me.tab5.Location = New System.Drawing.Point(4, 40)
        Me.tab5.Name = "tab5"
        Me.tab5.Size = New System.Drawing.Size(430, 152)
        Me.tab5.TabIndex = 4
        Me.tab5.Text = "Reference"
        Me.tab5.UseVisualStyleBackColor = True
        '
        'fraTab4
        '
        Me.fraTab4.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab4.Controls.Add(Me.cmdRefOK)
        Me.fraTab4.Controls.Add(Me.fraRef)
        Me.fraTab4.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab4.Location = New System.Drawing.Point(0, 0)
        Me.fraTab4.Name = "fraTab4"
        Me.fraTab4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab4.Size = New System.Drawing.Size(428, 156)
        Me.fraTab4.TabIndex = 141
        '
        'cmdRefOK
        '
        Me.cmdRefOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefOK.Location = New System.Drawing.Point(285, 127)
        Me.cmdRefOK.Name = "cmdRefOK"
        Me.cmdRefOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefOK.Size = New System.Drawing.Size(86, 21)
        Me.cmdRefOK.TabIndex = 17
        Me.cmdRefOK.Text = "OK"
        Me.cmdRefOK.UseVisualStyleBackColor = False
        '
        'fraRef
        '
        Me.fraRef.BackColor = System.Drawing.SystemColors.Control
        Me.fraRef.Controls.Add(Me.udnTo)
        Me.fraRef.Controls.Add(Me.udnFrom)
        Me.fraRef.Controls.Add(Me.optRef1)
        Me.fraRef.Controls.Add(Me.optRef2)
        Me.fraRef.Controls.Add(Me.optRef0)
        Me.fraRef.Controls.Add(Me.txtRef)
        Me.fraRef.Controls.Add(Me.lblRef)
        Me.fraRef.Controls.Add(Me.lblFrom)
        Me.fraRef.Controls.Add(Me.lblTo)
        Me.fraRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRef.Location = New System.Drawing.Point(4, 4)
        Me.fraRef.Name = "fraRef"
        Me.fraRef.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRef.Size = New System.Drawing.Size(364, 121)
        Me.fraRef.TabIndex = 59
        Me.fraRef.TabStop = False
        '
        'udnTo
        '
        Me.udnTo.Location = New System.Drawing.Point(265, 63)
        Me.udnTo.Name = "udnTo"
        Me.udnTo.Size = New System.Drawing.Size(60, 19)
        Me.udnTo.TabIndex = 71
        Me.udnTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'udnFrom
        '
        Me.udnFrom.Location = New System.Drawing.Point(166, 63)
        Me.udnFrom.Name = "udnFrom"
        Me.udnFrom.Size = New System.Drawing.Size(60, 19)
        Me.udnFrom.TabIndex = 70
        Me.udnFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optRef1
        '
        Me.optRef1.BackColor = System.Drawing.SystemColors.Control
        Me.optRef1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRef1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRef1.Location = New System.Drawing.Point(16, 40)
        Me.optRef1.Name = "optRef1"
        Me.optRef1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRef1.Size = New System.Drawing.Size(103, 18)
        Me.optRef1.TabIndex = 66
        Me.optRef1.Text = "Journal CODEN"
        Me.optRef1.UseVisualStyleBackColor = False
        '
        'optRef2
        '
        Me.optRef2.BackColor = System.Drawing.SystemColors.Control
        Me.optRef2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRef2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRef2.Location = New System.Drawing.Point(16, 65)
        Me.optRef2.Name = "optRef2"
        Me.optRef2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRef2.Size = New System.Drawing.Size(105, 18)
        Me.optRef2.TabIndex = 65
        Me.optRef2.Text = "Journal Year"
        Me.optRef2.UseVisualStyleBackColor = False
        '
        'optRef0
        '
        Me.optRef0.BackColor = System.Drawing.SystemColors.Control
        Me.optRef0.Checked = True
        Me.optRef0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRef0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRef0.Location = New System.Drawing.Point(16, 16)
        Me.optRef0.Name = "optRef0"
        Me.optRef0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRef0.Size = New System.Drawing.Size(103, 18)
        Me.optRef0.TabIndex = 64
        Me.optRef0.TabStop = True
        Me.optRef0.Text = "Principal Author"
        Me.optRef0.UseVisualStyleBackColor = False
        '
        'txtRef
        '
        Me.txtRef.AcceptsReturn = True
        Me.txtRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRef.Location = New System.Drawing.Point(130, 16)
        Me.txtRef.MaxLength = 30
        Me.txtRef.Name = "txtRef"
        Me.txtRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRef.Size = New System.Drawing.Size(221, 19)
        Me.txtRef.TabIndex = 16
        '
        'lblRef
        '
        Me.lblRef.BackColor = System.Drawing.SystemColors.Control
        Me.lblRef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRef.Location = New System.Drawing.Point(130, 40)
        Me.lblRef.Name = "lblRef"
        Me.lblRef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRef.Size = New System.Drawing.Size(221, 17)
        Me.lblRef.TabIndex = 69
        Me.lblRef.Text = " ( ex. ) Anderson"
        '
        'lblFrom
        '
        Me.lblFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(130, 64)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(33, 17)
        Me.lblFrom.TabIndex = 68
        Me.lblFrom.Text = "From:"
        '
        'lblTo
        '
        Me.lblTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(240, 65)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(25, 17)
        Me.lblTo.TabIndex = 67
        Me.lblTo.Text = "To:"
        '
        'tab6
        '
        Me.tab6.Controls.Add(Me.fraTab5)
        Me.tab6.Location = New System.Drawing.Point(4, 40)
        Me.tab6.Name = "tab6"
        Me.tab6.Size = New System.Drawing.Size(430, 152)
        Me.tab6.TabIndex = 5
        Me.tab6.Text = "Comment"
        Me.tab6.UseVisualStyleBackColor = True
        '
        'fraTab5
        '
        Me.fraTab5.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab5.Controls.Add(Me.cmdCommentOK)
        Me.fraTab5.Controls.Add(Me.fraComment)
        Me.fraTab5.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab5.Location = New System.Drawing.Point(0, 0)
        Me.fraTab5.Name = "fraTab5"
        Me.fraTab5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab5.Size = New System.Drawing.Size(428, 156)
        Me.fraTab5.TabIndex = 141
        '
        'cmdCommentOK
        '
        Me.cmdCommentOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCommentOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCommentOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCommentOK.Location = New System.Drawing.Point(285, 120)
        Me.cmdCommentOK.Name = "cmdCommentOK"
        Me.cmdCommentOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCommentOK.Size = New System.Drawing.Size(86, 21)
        Me.cmdCommentOK.TabIndex = 19
        Me.cmdCommentOK.Text = "OK"
        Me.cmdCommentOK.UseVisualStyleBackColor = False
        '
        'fraComment
        '
        Me.fraComment.BackColor = System.Drawing.SystemColors.Control
        Me.fraComment.Controls.Add(Me.optComment2)
        Me.fraComment.Controls.Add(Me.optComment1)
        Me.fraComment.Controls.Add(Me.optComment0)
        Me.fraComment.Controls.Add(Me.cmbComment)
        Me.fraComment.Controls.Add(Me.txtComment)
        Me.fraComment.Controls.Add(Me.lblComment)
        Me.fraComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraComment.Location = New System.Drawing.Point(5, 0)
        Me.fraComment.Name = "fraComment"
        Me.fraComment.Padding = New System.Windows.Forms.Padding(0)
        Me.fraComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraComment.Size = New System.Drawing.Size(367, 113)
        Me.fraComment.TabIndex = 71
        Me.fraComment.TabStop = False
        '
        'optComment2
        '
        Me.optComment2.BackColor = System.Drawing.SystemColors.Control
        Me.optComment2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optComment2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optComment2.Location = New System.Drawing.Point(16, 85)
        Me.optComment2.Name = "optComment2"
        Me.optComment2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optComment2.Size = New System.Drawing.Size(128, 20)
        Me.optComment2.TabIndex = 75
        Me.optComment2.Text = "Mineral Group Code"
        Me.optComment2.UseVisualStyleBackColor = False
        '
        'optComment1
        '
        Me.optComment1.BackColor = System.Drawing.SystemColors.Control
        Me.optComment1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optComment1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optComment1.Location = New System.Drawing.Point(16, 64)
        Me.optComment1.Name = "optComment1"
        Me.optComment1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optComment1.Size = New System.Drawing.Size(125, 20)
        Me.optComment1.TabIndex = 74
        Me.optComment1.Text = "CAS Number"
        Me.optComment1.UseVisualStyleBackColor = False
        '
        'optComment0
        '
        Me.optComment0.BackColor = System.Drawing.SystemColors.Control
        Me.optComment0.Checked = True
        Me.optComment0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optComment0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optComment0.Location = New System.Drawing.Point(16, 16)
        Me.optComment0.Name = "optComment0"
        Me.optComment0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optComment0.Size = New System.Drawing.Size(89, 20)
        Me.optComment0.TabIndex = 73
        Me.optComment0.TabStop = True
        Me.optComment0.Text = "Color"
        Me.optComment0.UseVisualStyleBackColor = False
        '
        'cmbComment
        '
        Me.cmbComment.BackColor = System.Drawing.SystemColors.Window
        Me.cmbComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbComment.Location = New System.Drawing.Point(150, 16)
        Me.cmbComment.Name = "cmbComment"
        Me.cmbComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbComment.Size = New System.Drawing.Size(105, 20)
        Me.cmbComment.TabIndex = 72
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.Enabled = False
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(150, 64)
        Me.txtComment.MaxLength = 30
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.Size = New System.Drawing.Size(202, 19)
        Me.txtComment.TabIndex = 18
        '
        'lblComment
        '
        Me.lblComment.BackColor = System.Drawing.SystemColors.Control
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComment.Location = New System.Drawing.Point(150, 88)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComment.Size = New System.Drawing.Size(202, 17)
        Me.lblComment.TabIndex = 76
        '
        'tab7
        '
        Me.tab7.Controls.Add(Me.fraTab6)
        Me.tab7.Location = New System.Drawing.Point(4, 40)
        Me.tab7.Name = "tab7"
        Me.tab7.Size = New System.Drawing.Size(430, 152)
        Me.tab7.TabIndex = 6
        Me.tab7.Text = "Crystal System"
        Me.tab7.UseVisualStyleBackColor = True
        '
        'fraTab6
        '
        Me.fraTab6.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab6.Controls.Add(Me.fraCrystal)
        Me.fraTab6.Controls.Add(Me.CmdCrystalOK)
        Me.fraTab6.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab6.Location = New System.Drawing.Point(0, 0)
        Me.fraTab6.Name = "fraTab6"
        Me.fraTab6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab6.Size = New System.Drawing.Size(428, 156)
        Me.fraTab6.TabIndex = 141
        '
        'fraCrystal
        '
        Me.fraCrystal.BackColor = System.Drawing.SystemColors.Control
        Me.fraCrystal.Controls.Add(Me.optCrystal11)
        Me.fraCrystal.Controls.Add(Me.optCrystal12)
        Me.fraCrystal.Controls.Add(Me.optCrystal05)
        Me.fraCrystal.Controls.Add(Me.optCrystal04)
        Me.fraCrystal.Controls.Add(Me.optCrystal10)
        Me.fraCrystal.Controls.Add(Me.optCrystal14)
        Me.fraCrystal.Controls.Add(Me.optCrystal13)
        Me.fraCrystal.Controls.Add(Me.optCrystal03)
        Me.fraCrystal.Controls.Add(Me.optCrystal02)
        Me.fraCrystal.Controls.Add(Me.optCrystal01)
        Me.fraCrystal.Controls.Add(Me.optCrystal00)
        Me.fraCrystal.Controls.Add(Me.optCrystal06)
        Me.fraCrystal.Controls.Add(Me.lbloptCrystal1)
        Me.fraCrystal.Controls.Add(Me.lbloptCrystal0)
        Me.fraCrystal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCrystal.Location = New System.Drawing.Point(3, 4)
        Me.fraCrystal.Name = "fraCrystal"
        Me.fraCrystal.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCrystal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCrystal.Size = New System.Drawing.Size(300, 147)
        Me.fraCrystal.TabIndex = 83
        Me.fraCrystal.TabStop = False
        '
        'optCrystal11
        '
        Me.optCrystal11.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal11.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal11.Location = New System.Drawing.Point(158, 49)
        Me.optCrystal11.Name = "optCrystal11"
        Me.optCrystal11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal11.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal11.TabIndex = 95
        Me.optCrystal11.Text = "End-centered(C)"
        Me.optCrystal11.UseVisualStyleBackColor = False
        '
        'optCrystal12
        '
        Me.optCrystal12.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal12.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal12.Location = New System.Drawing.Point(158, 64)
        Me.optCrystal12.Name = "optCrystal12"
        Me.optCrystal12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal12.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal12.TabIndex = 94
        Me.optCrystal12.Text = "Face-centered(F)"
        Me.optCrystal12.UseVisualStyleBackColor = False
        '
        'optCrystal05
        '
        Me.optCrystal05.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal05.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal05.Location = New System.Drawing.Point(10, 109)
        Me.optCrystal05.Name = "optCrystal05"
        Me.optCrystal05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal05.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal05.TabIndex = 93
        Me.optCrystal05.Text = "Trigonal"
        Me.optCrystal05.UseVisualStyleBackColor = False
        '
        'optCrystal04
        '
        Me.optCrystal04.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal04.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal04.Location = New System.Drawing.Point(10, 94)
        Me.optCrystal04.Name = "optCrystal04"
        Me.optCrystal04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal04.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal04.TabIndex = 92
        Me.optCrystal04.Text = "Hexagonal"
        Me.optCrystal04.UseVisualStyleBackColor = False
        '
        'optCrystal10
        '
        Me.optCrystal10.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal10.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal10.Location = New System.Drawing.Point(158, 34)
        Me.optCrystal10.Name = "optCrystal10"
        Me.optCrystal10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal10.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal10.TabIndex = 91
        Me.optCrystal10.Text = "Primitive(P)"
        Me.optCrystal10.UseVisualStyleBackColor = False
        '
        'optCrystal14
        '
        Me.optCrystal14.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal14.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal14.Location = New System.Drawing.Point(158, 94)
        Me.optCrystal14.Name = "optCrystal14"
        Me.optCrystal14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal14.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal14.TabIndex = 90
        Me.optCrystal14.Text = "Rhomb-centered(R)"
        Me.optCrystal14.UseVisualStyleBackColor = False
        '
        'optCrystal13
        '
        Me.optCrystal13.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal13.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal13.Location = New System.Drawing.Point(158, 79)
        Me.optCrystal13.Name = "optCrystal13"
        Me.optCrystal13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal13.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal13.TabIndex = 89
        Me.optCrystal13.Text = "Body-centered(I)"
        Me.optCrystal13.UseVisualStyleBackColor = False
        '
        'optCrystal03
        '
        Me.optCrystal03.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal03.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal03.Location = New System.Drawing.Point(10, 79)
        Me.optCrystal03.Name = "optCrystal03"
        Me.optCrystal03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal03.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal03.TabIndex = 88
        Me.optCrystal03.Text = "Tetragonal"
        Me.optCrystal03.UseVisualStyleBackColor = False
        '
        'optCrystal02
        '
        Me.optCrystal02.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal02.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal02.Location = New System.Drawing.Point(10, 64)
        Me.optCrystal02.Name = "optCrystal02"
        Me.optCrystal02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal02.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal02.TabIndex = 87
        Me.optCrystal02.Text = "Orthorhombic"
        Me.optCrystal02.UseVisualStyleBackColor = False
        '
        'optCrystal01
        '
        Me.optCrystal01.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal01.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal01.Location = New System.Drawing.Point(10, 49)
        Me.optCrystal01.Name = "optCrystal01"
        Me.optCrystal01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal01.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal01.TabIndex = 86
        Me.optCrystal01.Text = "Monoclinic"
        Me.optCrystal01.UseVisualStyleBackColor = False
        '
        'optCrystal00
        '
        Me.optCrystal00.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal00.Checked = True
        Me.optCrystal00.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal00.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal00.Location = New System.Drawing.Point(10, 34)
        Me.optCrystal00.Name = "optCrystal00"
        Me.optCrystal00.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal00.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal00.TabIndex = 85
        Me.optCrystal00.TabStop = True
        Me.optCrystal00.Text = "Anorthic(Triclinic)"
        Me.optCrystal00.UseVisualStyleBackColor = False
        '
        'optCrystal06
        '
        Me.optCrystal06.BackColor = System.Drawing.SystemColors.Control
        Me.optCrystal06.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCrystal06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCrystal06.Location = New System.Drawing.Point(10, 124)
        Me.optCrystal06.Name = "optCrystal06"
        Me.optCrystal06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCrystal06.Size = New System.Drawing.Size(127, 18)
        Me.optCrystal06.TabIndex = 84
        Me.optCrystal06.Text = "Cubic"
        Me.optCrystal06.UseVisualStyleBackColor = False
        '
        'lbloptCrystal1
        '
        Me.lbloptCrystal1.BackColor = System.Drawing.SystemColors.Control
        Me.lbloptCrystal1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbloptCrystal1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbloptCrystal1.Location = New System.Drawing.Point(154, 15)
        Me.lbloptCrystal1.Name = "lbloptCrystal1"
        Me.lbloptCrystal1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbloptCrystal1.Size = New System.Drawing.Size(139, 16)
        Me.lbloptCrystal1.TabIndex = 108
        Me.lbloptCrystal1.Text = "- Lattice Centering Code -"
        '
        'lbloptCrystal0
        '
        Me.lbloptCrystal0.BackColor = System.Drawing.SystemColors.Control
        Me.lbloptCrystal0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbloptCrystal0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbloptCrystal0.Location = New System.Drawing.Point(6, 15)
        Me.lbloptCrystal0.Name = "lbloptCrystal0"
        Me.lbloptCrystal0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbloptCrystal0.Size = New System.Drawing.Size(139, 16)
        Me.lbloptCrystal0.TabIndex = 107
        Me.lbloptCrystal0.Text = "- Crystal System Code -"
        '
        'CmdCrystalOK
        '
        Me.CmdCrystalOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCrystalOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCrystalOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCrystalOK.Location = New System.Drawing.Point(320, 125)
        Me.CmdCrystalOK.Name = "CmdCrystalOK"
        Me.CmdCrystalOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCrystalOK.Size = New System.Drawing.Size(102, 21)
        Me.CmdCrystalOK.TabIndex = 9
        Me.CmdCrystalOK.Text = "OK"
        Me.CmdCrystalOK.UseVisualStyleBackColor = False
        '
        'tab8
        '
        Me.tab8.Controls.Add(Me.fraTab7)
        Me.tab8.Location = New System.Drawing.Point(4, 40)
        Me.tab8.Name = "tab8"
        Me.tab8.Size = New System.Drawing.Size(430, 152)
        Me.tab8.TabIndex = 7
        Me.tab8.Text = "Space Group"
        Me.tab8.UseVisualStyleBackColor = True
        '
        'fraTab7
        '
        Me.fraTab7.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab7.Controls.Add(Me.cmdSGroupOK)
        Me.fraTab7.Controls.Add(Me.fraSGroup)
        Me.fraTab7.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab7.Location = New System.Drawing.Point(0, 0)
        Me.fraTab7.Name = "fraTab7"
        Me.fraTab7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab7.Size = New System.Drawing.Size(428, 156)
        Me.fraTab7.TabIndex = 142
        '
        'cmdSGroupOK
        '
        Me.cmdSGroupOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSGroupOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSGroupOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSGroupOK.Location = New System.Drawing.Point(285, 127)
        Me.cmdSGroupOK.Name = "cmdSGroupOK"
        Me.cmdSGroupOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSGroupOK.Size = New System.Drawing.Size(86, 21)
        Me.cmdSGroupOK.TabIndex = 21
        Me.cmdSGroupOK.Text = "OK"
        Me.cmdSGroupOK.UseVisualStyleBackColor = False
        '
        'fraSGroup
        '
        Me.fraSGroup.BackColor = System.Drawing.SystemColors.Control
        Me.fraSGroup.Controls.Add(Me.udnSG)
        Me.fraSGroup.Controls.Add(Me.txtSGlabel)
        Me.fraSGroup.Controls.Add(Me.optSGroup6)
        Me.fraSGroup.Controls.Add(Me.optSGroup5)
        Me.fraSGroup.Controls.Add(Me.optSGroup4)
        Me.fraSGroup.Controls.Add(Me.optSGroup3)
        Me.fraSGroup.Controls.Add(Me.optSGroup0)
        Me.fraSGroup.Controls.Add(Me.optSGroup2)
        Me.fraSGroup.Controls.Add(Me.optSGroup1)
        Me.fraSGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSGroup.Location = New System.Drawing.Point(7, 3)
        Me.fraSGroup.Name = "fraSGroup"
        Me.fraSGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSGroup.Size = New System.Drawing.Size(364, 134)
        Me.fraSGroup.TabIndex = 97
        Me.fraSGroup.TabStop = False
        '
        'udnSG
        '
        Me.udnSG.Location = New System.Drawing.Point(222, 61)
        Me.udnSG.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.udnSG.Name = "udnSG"
        Me.udnSG.Size = New System.Drawing.Size(99, 19)
        Me.udnSG.TabIndex = 107
        Me.udnSG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSGlabel
        '
        Me.txtSGlabel.AcceptsReturn = True
        Me.txtSGlabel.BackColor = System.Drawing.SystemColors.Control
        Me.txtSGlabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSGlabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSGlabel.Location = New System.Drawing.Point(247, 84)
        Me.txtSGlabel.MaxLength = 0
        Me.txtSGlabel.Multiline = True
        Me.txtSGlabel.Name = "txtSGlabel"
        Me.txtSGlabel.ReadOnly = True
        Me.txtSGlabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSGlabel.Size = New System.Drawing.Size(80, 18)
        Me.txtSGlabel.TabIndex = 106
        Me.txtSGlabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optSGroup6
        '
        Me.optSGroup6.BackColor = System.Drawing.SystemColors.Control
        Me.optSGroup6.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSGroup6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSGroup6.Location = New System.Drawing.Point(15, 105)
        Me.optSGroup6.Name = "optSGroup6"
        Me.optSGroup6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSGroup6.Size = New System.Drawing.Size(133, 18)
        Me.optSGroup6.TabIndex = 105
        Me.optSGroup6.Text = "Cubic"
        Me.optSGroup6.UseVisualStyleBackColor = False
        '
        'optSGroup5
        '
        Me.optSGroup5.BackColor = System.Drawing.SystemColors.Control
        Me.optSGroup5.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSGroup5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSGroup5.Location = New System.Drawing.Point(15, 90)
        Me.optSGroup5.Name = "optSGroup5"
        Me.optSGroup5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSGroup5.Size = New System.Drawing.Size(133, 18)
        Me.optSGroup5.TabIndex = 104
        Me.optSGroup5.Text = "Hexagonal"
        Me.optSGroup5.UseVisualStyleBackColor = False
        '
        'optSGroup4
        '
        Me.optSGroup4.BackColor = System.Drawing.SystemColors.Control
        Me.optSGroup4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSGroup4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSGroup4.Location = New System.Drawing.Point(15, 75)
        Me.optSGroup4.Name = "optSGroup4"
        Me.optSGroup4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSGroup4.Size = New System.Drawing.Size(133, 18)
        Me.optSGroup4.TabIndex = 103
        Me.optSGroup4.Text = "Trigonal"
        Me.optSGroup4.UseVisualStyleBackColor = False
        '
        'optSGroup3
        '
        Me.optSGroup3.BackColor = System.Drawing.SystemColors.Control
        Me.optSGroup3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSGroup3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSGroup3.Location = New System.Drawing.Point(15, 60)
        Me.optSGroup3.Name = "optSGroup3"
        Me.optSGroup3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSGroup3.Size = New System.Drawing.Size(133, 18)
        Me.optSGroup3.TabIndex = 102
        Me.optSGroup3.Text = "Tetragonal"
        Me.optSGroup3.UseVisualStyleBackColor = False
        '
        'optSGroup0
        '
        Me.optSGroup0.BackColor = System.Drawing.SystemColors.Control
        Me.optSGroup0.Checked = True
        Me.optSGroup0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSGroup0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSGroup0.Location = New System.Drawing.Point(15, 15)
        Me.optSGroup0.Name = "optSGroup0"
        Me.optSGroup0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSGroup0.Size = New System.Drawing.Size(133, 18)
        Me.optSGroup0.TabIndex = 100
        Me.optSGroup0.TabStop = True
        Me.optSGroup0.Text = "Triclinic"
        Me.optSGroup0.UseVisualStyleBackColor = False
        '
        'optSGroup2
        '
        Me.optSGroup2.BackColor = System.Drawing.SystemColors.Control
        Me.optSGroup2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSGroup2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSGroup2.Location = New System.Drawing.Point(15, 45)
        Me.optSGroup2.Name = "optSGroup2"
        Me.optSGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSGroup2.Size = New System.Drawing.Size(133, 18)
        Me.optSGroup2.TabIndex = 99
        Me.optSGroup2.Text = "Orthorhombic"
        Me.optSGroup2.UseVisualStyleBackColor = False
        '
        'optSGroup1
        '
        Me.optSGroup1.BackColor = System.Drawing.SystemColors.Control
        Me.optSGroup1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSGroup1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSGroup1.Location = New System.Drawing.Point(15, 30)
        Me.optSGroup1.Name = "optSGroup1"
        Me.optSGroup1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSGroup1.Size = New System.Drawing.Size(133, 18)
        Me.optSGroup1.TabIndex = 98
        Me.optSGroup1.Text = "Monoclinic"
        Me.optSGroup1.UseVisualStyleBackColor = False
        '
        'tab9
        '
        Me.tab9.Controls.Add(Me.fraTab8)
        Me.tab9.Location = New System.Drawing.Point(4, 40)
        Me.tab9.Name = "tab9"
        Me.tab9.Size = New System.Drawing.Size(430, 152)
        Me.tab9.TabIndex = 8
        Me.tab9.Text = "Chemical Formula"
        Me.tab9.UseVisualStyleBackColor = True
        '
        'fraTab8
        '
        Me.fraTab8.BackColor = System.Drawing.SystemColors.Control
        Me.fraTab8.Controls.Add(Me.dgvCFormula)
        Me.fraTab8.Controls.Add(Me.lblCNTF)
        Me.fraTab8.Controls.Add(Me.txtCFormula)
        Me.fraTab8.Controls.Add(Me.cmdFormulaOK)
        Me.fraTab8.Controls.Add(Me.lblFormula3)
        Me.fraTab8.Controls.Add(Me.lblFormula2)
        Me.fraTab8.Controls.Add(Me.lblFormula1)
        Me.fraTab8.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraTab8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTab8.Location = New System.Drawing.Point(0, 0)
        Me.fraTab8.Name = "fraTab8"
        Me.fraTab8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTab8.Size = New System.Drawing.Size(428, 156)
        Me.fraTab8.TabIndex = 141
        '
        'dgvCFormula
        '
        Me.dgvCFormula.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvCFormula.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCFormula.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgvCFormula.Location = New System.Drawing.Point(4, 32)
        Me.dgvCFormula.Name = "dgvCFormula"
        Me.dgvCFormula.RowTemplate.Height = 21
        Me.dgvCFormula.Size = New System.Drawing.Size(330, 78)
        Me.dgvCFormula.TabIndex = 113
        Me.dgvCFormula.Visible = False
        '
        'lblCNTF
        '
        Me.lblCNTF.AutoSize = True
        Me.lblCNTF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNTF.Location = New System.Drawing.Point(350, 13)
        Me.lblCNTF.Name = "lblCNTF"
        Me.lblCNTF.Size = New System.Drawing.Size(49, 14)
        Me.lblCNTF.TabIndex = 114
        Me.lblCNTF.Text = "lblCNTF"
        Me.lblCNTF.Visible = False
        '
        'txtCFormula
        '
        Me.txtCFormula.AcceptsReturn = True
        Me.txtCFormula.BackColor = System.Drawing.SystemColors.Window
        Me.txtCFormula.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCFormula.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCFormula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCFormula.Location = New System.Drawing.Point(4, 13)
        Me.txtCFormula.MaxLength = 0
        Me.txtCFormula.Name = "txtCFormula"
        Me.txtCFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCFormula.Size = New System.Drawing.Size(330, 19)
        Me.txtCFormula.TabIndex = 1
        '
        'cmdFormulaOK
        '
        Me.cmdFormulaOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFormulaOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFormulaOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFormulaOK.Location = New System.Drawing.Point(349, 129)
        Me.cmdFormulaOK.Name = "cmdFormulaOK"
        Me.cmdFormulaOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFormulaOK.Size = New System.Drawing.Size(76, 20)
        Me.cmdFormulaOK.TabIndex = 23
        Me.cmdFormulaOK.Text = "OK"
        Me.cmdFormulaOK.UseVisualStyleBackColor = False
        '
        'lblFormula3
        '
        Me.lblFormula3.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormula3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFormula3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormula3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFormula3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormula3.Location = New System.Drawing.Point(4, 132)
        Me.lblFormula3.Name = "lblFormula3"
        Me.lblFormula3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormula3.Size = New System.Drawing.Size(330, 17)
        Me.lblFormula3.TabIndex = 112
        Me.lblFormula3.Text = " ( ex. ) [ Co ( N H3 )6 ] ( Cl O4 )3"
        '
        'lblFormula2
        '
        Me.lblFormula2.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormula2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFormula2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormula2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFormula2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormula2.Location = New System.Drawing.Point(4, 111)
        Me.lblFormula2.Name = "lblFormula2"
        Me.lblFormula2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormula2.Size = New System.Drawing.Size(330, 17)
        Me.lblFormula2.TabIndex = 111
        Me.lblFormula2.Text = " ( ex. ) 10 Mo O3 ･ H3 P O4 ･24 H2 O"
        '
        'lblFormula1
        '
        Me.lblFormula1.BackColor = System.Drawing.SystemColors.Control
        Me.lblFormula1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFormula1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormula1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFormula1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormula1.Location = New System.Drawing.Point(4, 90)
        Me.lblFormula1.Name = "lblFormula1"
        Me.lblFormula1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormula1.Size = New System.Drawing.Size(330, 17)
        Me.lblFormula1.TabIndex = 110
        Me.lblFormula1.Text = " ( ex. ) Na - Ca - Al - Mg - Si - O - H2 O"
        '
        'fraSrchBool
        '
        Me.fraSrchBool.BackColor = System.Drawing.SystemColors.Control
        Me.fraSrchBool.Controls.Add(Me.optSrchBool0)
        Me.fraSrchBool.Controls.Add(Me.optSrchBool1)
        Me.fraSrchBool.Controls.Add(Me.optSrchBool2)
        Me.fraSrchBool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSrchBool.Location = New System.Drawing.Point(10, 328)
        Me.fraSrchBool.Name = "fraSrchBool"
        Me.fraSrchBool.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSrchBool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSrchBool.Size = New System.Drawing.Size(173, 38)
        Me.fraSrchBool.TabIndex = 140
        Me.fraSrchBool.TabStop = False
        Me.fraSrchBool.Text = "BOOL"
        '
        'optSrchBool0
        '
        Me.optSrchBool0.BackColor = System.Drawing.SystemColors.Control
        Me.optSrchBool0.Checked = True
        Me.optSrchBool0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSrchBool0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSrchBool0.Location = New System.Drawing.Point(10, 15)
        Me.optSrchBool0.Name = "optSrchBool0"
        Me.optSrchBool0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSrchBool0.Size = New System.Drawing.Size(49, 17)
        Me.optSrchBool0.TabIndex = 81
        Me.optSrchBool0.TabStop = True
        Me.optSrchBool0.Text = "AND"
        Me.optSrchBool0.UseVisualStyleBackColor = False
        '
        'optSrchBool1
        '
        Me.optSrchBool1.BackColor = System.Drawing.SystemColors.Control
        Me.optSrchBool1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSrchBool1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSrchBool1.Location = New System.Drawing.Point(65, 15)
        Me.optSrchBool1.Name = "optSrchBool1"
        Me.optSrchBool1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSrchBool1.Size = New System.Drawing.Size(49, 17)
        Me.optSrchBool1.TabIndex = 80
        Me.optSrchBool1.TabStop = True
        Me.optSrchBool1.Text = "OR"
        Me.optSrchBool1.UseVisualStyleBackColor = False
        '
        'optSrchBool2
        '
        Me.optSrchBool2.BackColor = System.Drawing.SystemColors.Control
        Me.optSrchBool2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSrchBool2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSrchBool2.Location = New System.Drawing.Point(120, 15)
        Me.optSrchBool2.Name = "optSrchBool2"
        Me.optSrchBool2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSrchBool2.Size = New System.Drawing.Size(52, 17)
        Me.optSrchBool2.TabIndex = 79
        Me.optSrchBool2.TabStop = True
        Me.optSrchBool2.Text = "NOT"
        Me.optSrchBool2.UseVisualStyleBackColor = False
        '
        'frmOptions
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(464, 432)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraSrchBool)
        Me.Controls.Add(Me.tabSearch)
        Me.Controls.Add(Me.stStrip)
        Me.Controls.Add(Me.lstSrch)
        Me.Controls.Add(Me.cmdSrchOK)
        Me.Controls.Add(Me.cmdSrchDel)
        Me.Controls.Add(Me.cmdSrchCancel)
        Me.Controls.Add(Me.lblOptions3)
        Me.Controls.Add(Me.cmdSrchDelAll)
        Me.Controls.Add(Me.lblOptions2)
        Me.Controls.Add(Me.lblOptions1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(171, 100)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Search"
        Me.ContextMS1.ResumeLayout(False)
        Me.stStrip.ResumeLayout(False)
        Me.stStrip.PerformLayout()
        Me.tabSearch.ResumeLayout(False)
        Me.tab1.ResumeLayout(False)
        Me.fraTab0.ResumeLayout(False)
        Me.fraSubFile.ResumeLayout(False)
        Me.tab2.ResumeLayout(False)
        Me.fraTab1.ResumeLayout(False)
        Me.fraTab1.PerformLayout()
        CType(Me.dgvCName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCName.ResumeLayout(False)
        Me.tab3.ResumeLayout(False)
        Me.fraTab2.ResumeLayout(False)
        Me.fraTab2.PerformLayout()
        Me.fraElements.ResumeLayout(False)
        Me.tab4.ResumeLayout(False)
        Me.fraTab3.ResumeLayout(False)
        Me.fraTab3.PerformLayout()
        Me.fraNumeric0.ResumeLayout(False)
        Me.fraNumeric1.ResumeLayout(False)
        Me.tab5.ResumeLayout(False)
        Me.fraTab4.ResumeLayout(False)
        Me.fraRef.ResumeLayout(False)
        Me.fraRef.PerformLayout()
        CType(Me.udnTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udnFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab6.ResumeLayout(False)
        Me.fraTab5.ResumeLayout(False)
        Me.fraComment.ResumeLayout(False)
        Me.fraComment.PerformLayout()
        Me.tab7.ResumeLayout(False)
        Me.fraTab6.ResumeLayout(False)
        Me.fraCrystal.ResumeLayout(False)
        Me.tab8.ResumeLayout(False)
        Me.fraTab7.ResumeLayout(False)
        Me.fraSGroup.ResumeLayout(False)
        Me.fraSGroup.PerformLayout()
        CType(Me.udnSG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab9.ResumeLayout(False)
        Me.fraTab8.ResumeLayout(False)
        Me.fraTab8.PerformLayout()
        CType(Me.dgvCFormula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSrchBool.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
