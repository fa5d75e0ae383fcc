<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHanawalt
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents fraHanResult As System.Windows.Forms.GroupBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHanawalt))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.fraHanResult = New System.Windows.Forms.GroupBox()
		Me.dgvResult = New System.Windows.Forms.DataGridView()
		Me.tabSearch = New System.Windows.Forms.TabControl()
		Me.Tab1 = New System.Windows.Forms.TabPage()
		Me.fraTabS0 = New System.Windows.Forms.GroupBox()
		Me.Frame0 = New System.Windows.Forms.GroupBox()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.optBoolean1 = New System.Windows.Forms.RadioButton()
		Me.optBoolean0 = New System.Windows.Forms.RadioButton()
		Me.optUlambda1 = New System.Windows.Forms.RadioButton()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.optUl7 = New System.Windows.Forms.RadioButton()
		Me.optUl6 = New System.Windows.Forms.RadioButton()
		Me.optUl4 = New System.Windows.Forms.RadioButton()
		Me.optUl3 = New System.Windows.Forms.RadioButton()
		Me.optUl2 = New System.Windows.Forms.RadioButton()
		Me.optUl1 = New System.Windows.Forms.RadioButton()
		Me.optUl0 = New System.Windows.Forms.RadioButton()
		Me.optUl5 = New System.Windows.Forms.RadioButton()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label140 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label130 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label150 = New System.Windows.Forms.Label()
		Me.Label141 = New System.Windows.Forms.Label()
		Me.Label151 = New System.Windows.Forms.Label()
		Me.txtUlambda = New System.Windows.Forms.TextBox()
		Me.optUlambda0 = New System.Windows.Forms.RadioButton()
		Me.Label04 = New System.Windows.Forms.Label()
		Me.txtPrefer1 = New System.Windows.Forms.TextBox()
		Me.txtPrefer0 = New System.Windows.Forms.TextBox()
		Me.picChart = New System.Windows.Forms.PictureBox()
		Me.cmbRotation = New System.Windows.Forms.ComboBox()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.optSearch0 = New System.Windows.Forms.RadioButton()
		Me.optSearch1 = New System.Windows.Forms.RadioButton()
		Me.chkWeightD = New System.Windows.Forms.CheckBox()
		Me.Label00 = New System.Windows.Forms.Label()
		Me.Label01 = New System.Windows.Forms.Label()
		Me.Label03 = New System.Windows.Forms.Label()
		Me.Label02 = New System.Windows.Forms.Label()
		Me.Tab2 = New System.Windows.Forms.TabPage()
		Me.fraTabS1 = New System.Windows.Forms.GroupBox()
		Me.lstSrch = New System.Windows.Forms.ListBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.tabReport = New System.Windows.Forms.TabControl()
		Me.tab11 = New System.Windows.Forms.TabPage()
		Me.fraTabR0 = New System.Windows.Forms.GroupBox()
		Me.dgvReport = New System.Windows.Forms.DataGridView()
		Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.CtMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.fraHanResult.SuspendLayout()
		CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabSearch.SuspendLayout()
		Me.Tab1.SuspendLayout()
		Me.fraTabS0.SuspendLayout()
		Me.Frame0.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.picChart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame3.SuspendLayout()
		Me.Tab2.SuspendLayout()
		Me.fraTabS1.SuspendLayout()
		Me.tabReport.SuspendLayout()
		Me.tab11.SuspendLayout()
		Me.fraTabR0.SuspendLayout()
		CType(Me.dgvReport, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(757, 553)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(56, 21)
		Me.cmdClose.TabIndex = 1
		Me.cmdClose.TabStop = False
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'fraHanResult
		'
		Me.fraHanResult.BackColor = System.Drawing.SystemColors.Control
		Me.fraHanResult.Controls.Add(Me.dgvResult)
		Me.fraHanResult.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraHanResult.Location = New System.Drawing.Point(5, 89)
		Me.fraHanResult.Name = "fraHanResult"
		Me.fraHanResult.Padding = New System.Windows.Forms.Padding(0)
		Me.fraHanResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraHanResult.Size = New System.Drawing.Size(809, 205)
		Me.fraHanResult.TabIndex = 41
		Me.fraHanResult.TabStop = False
		'
		'dgvResult
		'
		Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvResult.Location = New System.Drawing.Point(4, 4)
		Me.dgvResult.Name = "dgvResult"
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvResult.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.dgvResult.RowTemplate.Height = 21
		Me.dgvResult.Size = New System.Drawing.Size(802, 198)
		Me.dgvResult.TabIndex = 2
		'
		'tabSearch
		'
		Me.tabSearch.Controls.Add(Me.Tab1)
		Me.tabSearch.Controls.Add(Me.Tab2)
		Me.tabSearch.Location = New System.Drawing.Point(5, 301)
		Me.tabSearch.Multiline = True
		Me.tabSearch.Name = "tabSearch"
		Me.tabSearch.SelectedIndex = 0
		Me.tabSearch.Size = New System.Drawing.Size(450, 240)
		Me.tabSearch.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.tabSearch.TabIndex = 50
		'
		'Tab1
		'
		Me.Tab1.Controls.Add(Me.fraTabS0)
		Me.Tab1.Location = New System.Drawing.Point(4, 22)
		Me.Tab1.Name = "Tab1"
		Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
		Me.Tab1.Size = New System.Drawing.Size(442, 214)
		Me.Tab1.TabIndex = 0
		Me.Tab1.Text = "Parameters"
		Me.Tab1.UseVisualStyleBackColor = True
		'
		'fraTabS0
		'
		Me.fraTabS0.BackColor = System.Drawing.SystemColors.Control
		Me.fraTabS0.Controls.Add(Me.Frame0)
		Me.fraTabS0.Controls.Add(Me.txtPrefer1)
		Me.fraTabS0.Controls.Add(Me.txtPrefer0)
		Me.fraTabS0.Controls.Add(Me.picChart)
		Me.fraTabS0.Controls.Add(Me.cmbRotation)
		Me.fraTabS0.Controls.Add(Me.Frame3)
		Me.fraTabS0.Controls.Add(Me.chkWeightD)
		Me.fraTabS0.Controls.Add(Me.Label00)
		Me.fraTabS0.Controls.Add(Me.Label01)
		Me.fraTabS0.Controls.Add(Me.Label03)
		Me.fraTabS0.Controls.Add(Me.Label02)
		Me.fraTabS0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTabS0.Location = New System.Drawing.Point(0, 0)
		Me.fraTabS0.Name = "fraTabS0"
		Me.fraTabS0.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTabS0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTabS0.Size = New System.Drawing.Size(446, 209)
		Me.fraTabS0.TabIndex = 5
		Me.fraTabS0.TabStop = False
		'
		'Frame0
		'
		Me.Frame0.BackColor = System.Drawing.SystemColors.Control
		Me.Frame0.Controls.Add(Me.Frame2)
		Me.Frame0.Controls.Add(Me.optUlambda1)
		Me.Frame0.Controls.Add(Me.Frame1)
		Me.Frame0.Controls.Add(Me.txtUlambda)
		Me.Frame0.Controls.Add(Me.optUlambda0)
		Me.Frame0.Controls.Add(Me.Label04)
		Me.Frame0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame0.Location = New System.Drawing.Point(6, 96)
		Me.Frame0.Name = "Frame0"
		Me.Frame0.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame0.Size = New System.Drawing.Size(360, 110)
		Me.Frame0.TabIndex = 47
		Me.Frame0.TabStop = False
		Me.Frame0.Visible = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.optBoolean1)
		Me.Frame2.Controls.Add(Me.optBoolean0)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(235, 15)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(113, 28)
		Me.Frame2.TabIndex = 37
		Me.Frame2.TabStop = False
		Me.Frame2.Visible = False
		'
		'optBoolean1
		'
		Me.optBoolean1.BackColor = System.Drawing.SystemColors.Control
		Me.optBoolean1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBoolean1.Enabled = False
		Me.optBoolean1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBoolean1.Location = New System.Drawing.Point(60, 9)
		Me.optBoolean1.Name = "optBoolean1"
		Me.optBoolean1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBoolean1.Size = New System.Drawing.Size(47, 16)
		Me.optBoolean1.TabIndex = 33
		Me.optBoolean1.Text = "AND"
		Me.optBoolean1.UseVisualStyleBackColor = False
		'
		'optBoolean0
		'
		Me.optBoolean0.BackColor = System.Drawing.SystemColors.Control
		Me.optBoolean0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBoolean0.Enabled = False
		Me.optBoolean0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBoolean0.Location = New System.Drawing.Point(12, 9)
		Me.optBoolean0.Name = "optBoolean0"
		Me.optBoolean0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBoolean0.Size = New System.Drawing.Size(39, 16)
		Me.optBoolean0.TabIndex = 32
		Me.optBoolean0.Text = "OR"
		Me.optBoolean0.UseVisualStyleBackColor = False
		'
		'optUlambda1
		'
		Me.optUlambda1.BackColor = System.Drawing.SystemColors.Control
		Me.optUlambda1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUlambda1.Enabled = False
		Me.optUlambda1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUlambda1.Location = New System.Drawing.Point(71, 43)
		Me.optUlambda1.Name = "optUlambda1"
		Me.optUlambda1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUlambda1.Size = New System.Drawing.Size(71, 16)
		Me.optUlambda1.TabIndex = 33
		Me.optUlambda1.Text = "Selection"
		Me.optUlambda1.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optUl7)
		Me.Frame1.Controls.Add(Me.optUl6)
		Me.Frame1.Controls.Add(Me.optUl4)
		Me.Frame1.Controls.Add(Me.optUl3)
		Me.Frame1.Controls.Add(Me.optUl2)
		Me.Frame1.Controls.Add(Me.optUl1)
		Me.Frame1.Controls.Add(Me.optUl0)
		Me.Frame1.Controls.Add(Me.optUl5)
		Me.Frame1.Controls.Add(Me.Label17)
		Me.Frame1.Controls.Add(Me.Label16)
		Me.Frame1.Controls.Add(Me.Label140)
		Me.Frame1.Controls.Add(Me.Label11)
		Me.Frame1.Controls.Add(Me.Label12)
		Me.Frame1.Controls.Add(Me.Label130)
		Me.Frame1.Controls.Add(Me.Label10)
		Me.Frame1.Controls.Add(Me.Label150)
		Me.Frame1.Controls.Add(Me.Label141)
		Me.Frame1.Controls.Add(Me.Label151)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(23, 43)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(324, 77)
		Me.Frame1.TabIndex = 36
		Me.Frame1.TabStop = False
		'
		'optUl7
		'
		Me.optUl7.BackColor = System.Drawing.SystemColors.Control
		Me.optUl7.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl7.Enabled = False
		Me.optUl7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl7.Location = New System.Drawing.Point(252, 35)
		Me.optUl7.Name = "optUl7"
		Me.optUl7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl7.Size = New System.Drawing.Size(38, 16)
		Me.optUl7.TabIndex = 15
		Me.optUl7.Text = "Ag"
		Me.optUl7.UseVisualStyleBackColor = False
		'
		'optUl6
		'
		Me.optUl6.BackColor = System.Drawing.SystemColors.Control
		Me.optUl6.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl6.Enabled = False
		Me.optUl6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl6.Location = New System.Drawing.Point(252, 18)
		Me.optUl6.Name = "optUl6"
		Me.optUl6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl6.Size = New System.Drawing.Size(38, 16)
		Me.optUl6.TabIndex = 14
		Me.optUl6.Text = "Mo"
		Me.optUl6.UseVisualStyleBackColor = False
		'
		'optUl4
		'
		Me.optUl4.BackColor = System.Drawing.SystemColors.Control
		Me.optUl4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl4.Enabled = False
		Me.optUl4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl4.Location = New System.Drawing.Point(79, 35)
		Me.optUl4.Name = "optUl4"
		Me.optUl4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl4.Size = New System.Drawing.Size(37, 16)
		Me.optUl4.TabIndex = 13
		Me.optUl4.Text = "Cu"
		Me.optUl4.UseVisualStyleBackColor = False
		'
		'optUl3
		'
		Me.optUl3.BackColor = System.Drawing.SystemColors.Control
		Me.optUl3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl3.Enabled = False
		Me.optUl3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl3.Location = New System.Drawing.Point(79, 18)
		Me.optUl3.Name = "optUl3"
		Me.optUl3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl3.Size = New System.Drawing.Size(37, 16)
		Me.optUl3.TabIndex = 12
		Me.optUl3.Text = "Cu"
		Me.optUl3.UseVisualStyleBackColor = False
		'
		'optUl2
		'
		Me.optUl2.BackColor = System.Drawing.SystemColors.Control
		Me.optUl2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl2.Enabled = False
		Me.optUl2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl2.Location = New System.Drawing.Point(14, 52)
		Me.optUl2.Name = "optUl2"
		Me.optUl2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl2.Size = New System.Drawing.Size(37, 16)
		Me.optUl2.TabIndex = 11
		Me.optUl2.Text = "Co"
		Me.optUl2.UseVisualStyleBackColor = False
		'
		'optUl1
		'
		Me.optUl1.BackColor = System.Drawing.SystemColors.Control
		Me.optUl1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl1.Enabled = False
		Me.optUl1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl1.Location = New System.Drawing.Point(14, 35)
		Me.optUl1.Name = "optUl1"
		Me.optUl1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl1.Size = New System.Drawing.Size(37, 16)
		Me.optUl1.TabIndex = 10
		Me.optUl1.Text = "Fe"
		Me.optUl1.UseVisualStyleBackColor = False
		'
		'optUl0
		'
		Me.optUl0.BackColor = System.Drawing.SystemColors.Control
		Me.optUl0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl0.Enabled = False
		Me.optUl0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl0.Location = New System.Drawing.Point(14, 18)
		Me.optUl0.Name = "optUl0"
		Me.optUl0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl0.Size = New System.Drawing.Size(37, 16)
		Me.optUl0.TabIndex = 9
		Me.optUl0.Text = "Cr"
		Me.optUl0.UseVisualStyleBackColor = False
		'
		'optUl5
		'
		Me.optUl5.BackColor = System.Drawing.SystemColors.Control
		Me.optUl5.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUl5.Enabled = False
		Me.optUl5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUl5.Location = New System.Drawing.Point(79, 52)
		Me.optUl5.Name = "optUl5"
		Me.optUl5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUl5.Size = New System.Drawing.Size(37, 16)
		Me.optUl5.TabIndex = 8
		Me.optUl5.Text = "Cu"
		Me.optUl5.UseVisualStyleBackColor = False
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Enabled = False
		Me.Label17.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(288, 35)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(28, 16)
		Me.Label17.TabIndex = 25
		Me.Label17.Text = "Ka1"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Enabled = False
		Me.Label16.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(288, 18)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(28, 16)
		Me.Label16.TabIndex = 24
		Me.Label16.Text = "Ka1"
		'
		'Label140
		'
		Me.Label140.BackColor = System.Drawing.SystemColors.Control
		Me.Label140.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label140.Enabled = False
		Me.Label140.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label140.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label140.Location = New System.Drawing.Point(113, 35)
		Me.Label140.Name = "Label140"
		Me.Label140.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label140.Size = New System.Drawing.Size(22, 16)
		Me.Label140.TabIndex = 23
		Me.Label140.Text = "Ka"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Enabled = False
		Me.Label11.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(48, 35)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(28, 16)
		Me.Label11.TabIndex = 22
		Me.Label11.Text = "Ka1"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Enabled = False
		Me.Label12.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(48, 52)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(28, 16)
		Me.Label12.TabIndex = 21
		Me.Label12.Text = "Ka1"
		'
		'Label130
		'
		Me.Label130.BackColor = System.Drawing.SystemColors.Control
		Me.Label130.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label130.Enabled = False
		Me.Label130.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label130.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label130.Location = New System.Drawing.Point(113, 18)
		Me.Label130.Name = "Label130"
		Me.Label130.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label130.Size = New System.Drawing.Size(28, 16)
		Me.Label130.TabIndex = 20
		Me.Label130.Text = "Ka1"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Enabled = False
		Me.Label10.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(48, 18)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(28, 16)
		Me.Label10.TabIndex = 19
		Me.Label10.Text = "Ka1"
		'
		'Label150
		'
		Me.Label150.BackColor = System.Drawing.SystemColors.Control
		Me.Label150.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label150.Enabled = False
		Me.Label150.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
		Me.Label150.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label150.Location = New System.Drawing.Point(113, 52)
		Me.Label150.Name = "Label150"
		Me.Label150.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label150.Size = New System.Drawing.Size(22, 16)
		Me.Label150.TabIndex = 18
		Me.Label150.Text = "Ka"
		'
		'Label141
		'
		Me.Label141.BackColor = System.Drawing.SystemColors.Control
		Me.Label141.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label141.Enabled = False
		Me.Label141.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label141.Location = New System.Drawing.Point(136, 35)
		Me.Label141.Name = "Label141"
		Me.Label141.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label141.Size = New System.Drawing.Size(117, 16)
		Me.Label141.TabIndex = 17
		Me.Label141.Text = "( Weighted averaged )"
		'
		'Label151
		'
		Me.Label151.BackColor = System.Drawing.SystemColors.Control
		Me.Label151.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label151.Enabled = False
		Me.Label151.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label151.Location = New System.Drawing.Point(136, 52)
		Me.Label151.Name = "Label151"
		Me.Label151.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label151.Size = New System.Drawing.Size(91, 16)
		Me.Label151.TabIndex = 16
		Me.Label151.Text = "( Unaveraged )"
		'
		'txtUlambda
		'
		Me.txtUlambda.AcceptsReturn = True
		Me.txtUlambda.BackColor = System.Drawing.SystemColors.Window
		Me.txtUlambda.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtUlambda.Enabled = False
		Me.txtUlambda.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtUlambda.Location = New System.Drawing.Point(119, 19)
		Me.txtUlambda.MaxLength = 0
		Me.txtUlambda.Name = "txtUlambda"
		Me.txtUlambda.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtUlambda.Size = New System.Drawing.Size(111, 19)
		Me.txtUlambda.TabIndex = 35
		'
		'optUlambda0
		'
		Me.optUlambda0.BackColor = System.Drawing.SystemColors.Control
		Me.optUlambda0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optUlambda0.Enabled = False
		Me.optUlambda0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optUlambda0.Location = New System.Drawing.Point(71, 23)
		Me.optUlambda0.Name = "optUlambda0"
		Me.optUlambda0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optUlambda0.Size = New System.Drawing.Size(48, 16)
		Me.optUlambda0.TabIndex = 34
		Me.optUlambda0.Text = "Input"
		Me.optUlambda0.UseVisualStyleBackColor = False
		'
		'Label04
		'
		Me.Label04.BackColor = System.Drawing.SystemColors.Control
		Me.Label04.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label04.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label04.Location = New System.Drawing.Point(3, 23)
		Me.Label04.Name = "Label04"
		Me.Label04.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label04.Size = New System.Drawing.Size(69, 16)
		Me.Label04.TabIndex = 32
		Me.Label04.Text = "Wavelength : "
		Me.Label04.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtPrefer1
		'
		Me.txtPrefer1.AcceptsReturn = True
		Me.txtPrefer1.Enabled = False
		Me.txtPrefer1.Location = New System.Drawing.Point(308, 44)
		Me.txtPrefer1.MaxLength = 0
		Me.txtPrefer1.Name = "txtPrefer1"
		Me.txtPrefer1.Size = New System.Drawing.Size(43, 19)
		Me.txtPrefer1.TabIndex = 46
		Me.txtPrefer1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtPrefer0
		'
		Me.txtPrefer0.AcceptsReturn = True
		Me.txtPrefer0.Enabled = False
		Me.txtPrefer0.Location = New System.Drawing.Point(92, 44)
		Me.txtPrefer0.MaxLength = 0
		Me.txtPrefer0.Name = "txtPrefer0"
		Me.txtPrefer0.Size = New System.Drawing.Size(43, 19)
		Me.txtPrefer0.TabIndex = 45
		Me.txtPrefer0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'picChart
		'
		Me.picChart.BackColor = System.Drawing.SystemColors.Control
		Me.picChart.Cursor = System.Windows.Forms.Cursors.Default
		Me.picChart.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picChart.Image = CType(resources.GetObject("picChart.Image"), System.Drawing.Image)
		Me.picChart.Location = New System.Drawing.Point(136, 44)
		Me.picChart.Name = "picChart"
		Me.picChart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picChart.Size = New System.Drawing.Size(17, 13)
		Me.picChart.TabIndex = 44
		Me.picChart.TabStop = False
		'
		'cmbRotation
		'
		Me.cmbRotation.BackColor = System.Drawing.SystemColors.Window
		Me.cmbRotation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbRotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbRotation.Enabled = False
		Me.cmbRotation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbRotation.Location = New System.Drawing.Point(92, 72)
		Me.cmbRotation.Name = "cmbRotation"
		Me.cmbRotation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbRotation.Size = New System.Drawing.Size(45, 20)
		Me.cmbRotation.TabIndex = 34
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.optSearch0)
		Me.Frame3.Controls.Add(Me.optSearch1)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(92, 8)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(167, 28)
		Me.Frame3.TabIndex = 28
		Me.Frame3.TabStop = False
		'
		'optSearch0
		'
		Me.optSearch0.BackColor = System.Drawing.SystemColors.Control
		Me.optSearch0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearch0.Enabled = False
		Me.optSearch0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearch0.Location = New System.Drawing.Point(12, 9)
		Me.optSearch0.Name = "optSearch0"
		Me.optSearch0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearch0.Size = New System.Drawing.Size(68, 16)
		Me.optSearch0.TabIndex = 30
		Me.optSearch0.Text = "Hanawalt"
		Me.optSearch0.UseVisualStyleBackColor = False
		'
		'optSearch1
		'
		Me.optSearch1.BackColor = System.Drawing.SystemColors.Control
		Me.optSearch1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSearch1.Enabled = False
		Me.optSearch1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSearch1.Location = New System.Drawing.Point(100, 9)
		Me.optSearch1.Name = "optSearch1"
		Me.optSearch1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSearch1.Size = New System.Drawing.Size(47, 16)
		Me.optSearch1.TabIndex = 29
		Me.optSearch1.Text = "Fink"
		Me.optSearch1.UseVisualStyleBackColor = False
		'
		'chkWeightD
		'
		Me.chkWeightD.BackColor = System.Drawing.SystemColors.Control
		Me.chkWeightD.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkWeightD.Enabled = False
		Me.chkWeightD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkWeightD.Location = New System.Drawing.Point(232, 76)
		Me.chkWeightD.Name = "chkWeightD"
		Me.chkWeightD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkWeightD.Size = New System.Drawing.Size(120, 18)
		Me.chkWeightD.TabIndex = 27
		Me.chkWeightD.Text = "Weight d-Spacings"
		Me.chkWeightD.UseVisualStyleBackColor = False
		'
		'Label00
		'
		Me.Label00.BackColor = System.Drawing.SystemColors.Control
		Me.Label00.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label00.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label00.Location = New System.Drawing.Point(4, 20)
		Me.Label00.Name = "Label00"
		Me.Label00.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label00.Size = New System.Drawing.Size(89, 16)
		Me.Label00.TabIndex = 39
		Me.Label00.Text = "Search Method : "
		Me.Label00.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label01
		'
		Me.Label01.BackColor = System.Drawing.SystemColors.Control
		Me.Label01.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label01.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label01.Location = New System.Drawing.Point(4, 48)
		Me.Label01.Name = "Label01"
		Me.Label01.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label01.Size = New System.Drawing.Size(89, 16)
		Me.Label01.TabIndex = 38
		Me.Label01.Text = "Search Window : "
		Me.Label01.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label03
		'
		Me.Label03.BackColor = System.Drawing.SystemColors.Control
		Me.Label03.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label03.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label03.Location = New System.Drawing.Point(4, 76)
		Me.Label03.Name = "Label03"
		Me.Label03.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label03.Size = New System.Drawing.Size(89, 16)
		Me.Label03.TabIndex = 37
		Me.Label03.Text = "Max Rotations : "
		Me.Label03.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label02
		'
		Me.Label02.BackColor = System.Drawing.SystemColors.Control
		Me.Label02.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label02.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label02.Location = New System.Drawing.Point(176, 48)
		Me.Label02.Name = "Label02"
		Me.Label02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label02.Size = New System.Drawing.Size(133, 16)
		Me.Label02.TabIndex = 36
		Me.Label02.Text = "Lowest Allowable Score : "
		Me.Label02.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Tab2
		'
		Me.Tab2.Controls.Add(Me.fraTabS1)
		Me.Tab2.Location = New System.Drawing.Point(4, 22)
		Me.Tab2.Name = "Tab2"
		Me.Tab2.Padding = New System.Windows.Forms.Padding(3)
		Me.Tab2.Size = New System.Drawing.Size(442, 214)
		Me.Tab2.TabIndex = 1
		Me.Tab2.Text = "Subfiles"
		Me.Tab2.UseVisualStyleBackColor = True
		'
		'fraTabS1
		'
		Me.fraTabS1.BackColor = System.Drawing.SystemColors.Control
		Me.fraTabS1.Controls.Add(Me.lstSrch)
		Me.fraTabS1.Controls.Add(Me.Label22)
		Me.fraTabS1.Controls.Add(Me.Label21)
		Me.fraTabS1.Controls.Add(Me.Label20)
		Me.fraTabS1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTabS1.Location = New System.Drawing.Point(0, 0)
		Me.fraTabS1.Name = "fraTabS1"
		Me.fraTabS1.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTabS1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTabS1.Size = New System.Drawing.Size(443, 209)
		Me.fraTabS1.TabIndex = 51
		Me.fraTabS1.TabStop = False
		'
		'lstSrch
		'
		Me.lstSrch.BackColor = System.Drawing.SystemColors.Window
		Me.lstSrch.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstSrch.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstSrch.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstSrch.ItemHeight = 15
		Me.lstSrch.Location = New System.Drawing.Point(0, 24)
		Me.lstSrch.Name = "lstSrch"
		Me.lstSrch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstSrch.Size = New System.Drawing.Size(438, 169)
		Me.lstSrch.TabIndex = 49
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(380, 8)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(57, 17)
		Me.Label22.TabIndex = 52
		Me.Label22.Text = "   Bool"
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(325, 8)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(57, 17)
		Me.Label21.TabIndex = 51
		Me.Label21.Text = "  #HITs"
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(0, 8)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(324, 17)
		Me.Label20.TabIndex = 50
		Me.Label20.Text = "  Search Query"
		'
		'tabReport
		'
		Me.tabReport.Controls.Add(Me.tab11)
		Me.tabReport.Location = New System.Drawing.Point(461, 301)
		Me.tabReport.Multiline = True
		Me.tabReport.Name = "tabReport"
		Me.tabReport.SelectedIndex = 0
		Me.tabReport.Size = New System.Drawing.Size(362, 240)
		Me.tabReport.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.tabReport.TabIndex = 51
		'
		'tab11
		'
		Me.tab11.Controls.Add(Me.fraTabR0)
		Me.tab11.Location = New System.Drawing.Point(4, 22)
		Me.tab11.Name = "tab11"
		Me.tab11.Padding = New System.Windows.Forms.Padding(3)
		Me.tab11.Size = New System.Drawing.Size(354, 214)
		Me.tab11.TabIndex = 0
		Me.tab11.UseVisualStyleBackColor = True
		'
		'fraTabR0
		'
		Me.fraTabR0.BackColor = System.Drawing.SystemColors.Control
		Me.fraTabR0.Controls.Add(Me.dgvReport)
		Me.fraTabR0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTabR0.Location = New System.Drawing.Point(0, 0)
		Me.fraTabR0.Name = "fraTabR0"
		Me.fraTabR0.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTabR0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTabR0.Size = New System.Drawing.Size(345, 209)
		Me.fraTabR0.TabIndex = 45
		Me.fraTabR0.TabStop = False
		'
		'dgvReport
		'
		Me.dgvReport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvReport.ColumnHeadersVisible = False
		Me.dgvReport.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
		Me.dgvReport.Location = New System.Drawing.Point(8, 16)
		Me.dgvReport.Name = "dgvReport"
		Me.dgvReport.RowHeadersVisible = False
		Me.dgvReport.RowTemplate.Height = 21
		Me.dgvReport.Size = New System.Drawing.Size(327, 187)
		Me.dgvReport.TabIndex = 44
		'
		'DataGridViewTextBoxColumn1
		'
		Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
		Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
		'
		'DataGridViewTextBoxColumn2
		'
		Me.DataGridViewTextBoxColumn2.HeaderText = "Column2"
		Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
		'
		'DataGridViewTextBoxColumn3
		'
		Me.DataGridViewTextBoxColumn3.HeaderText = "Column3"
		Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
		'
		'DataGridViewTextBoxColumn4
		'
		Me.DataGridViewTextBoxColumn4.HeaderText = "Column4"
		Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
		'
		'DataGridViewTextBoxColumn5
		'
		Me.DataGridViewTextBoxColumn5.HeaderText = "Column5"
		Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
		'
		'DataGridViewTextBoxColumn6
		'
		Me.DataGridViewTextBoxColumn6.HeaderText = "Column6"
		Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
		'
		'CtMenuStrip1
		'
		Me.CtMenuStrip1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CtMenuStrip1.Name = "CtMenuStrip1"
		Me.CtMenuStrip1.Size = New System.Drawing.Size(61, 4)
		'
		'frmHanawalt
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(826, 591)
		Me.ControlBox = False
		Me.Controls.Add(Me.tabReport)
		Me.Controls.Add(Me.tabSearch)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.fraHanResult)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 42)
		Me.MaximizeBox = False
		Me.Name = "frmHanawalt"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "GOM Results"
		Me.fraHanResult.ResumeLayout(False)
		CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabSearch.ResumeLayout(False)
		Me.Tab1.ResumeLayout(False)
		Me.fraTabS0.ResumeLayout(False)
		Me.fraTabS0.PerformLayout()
		Me.Frame0.ResumeLayout(False)
		Me.Frame0.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		CType(Me.picChart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame3.ResumeLayout(False)
		Me.Tab2.ResumeLayout(False)
		Me.fraTabS1.ResumeLayout(False)
		Me.tabReport.ResumeLayout(False)
		Me.tab11.ResumeLayout(False)
		Me.fraTabR0.ResumeLayout(False)
		CType(Me.dgvReport, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents tabSearch As System.Windows.Forms.TabControl
	Friend WithEvents Tab1 As System.Windows.Forms.TabPage
	Friend WithEvents Tab2 As System.Windows.Forms.TabPage
	Friend WithEvents tabReport As System.Windows.Forms.TabControl
	Friend WithEvents tab11 As System.Windows.Forms.TabPage
	Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Public WithEvents CtMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents fraTabS0 As System.Windows.Forms.GroupBox
	Friend WithEvents txtPrefer1 As System.Windows.Forms.TextBox
	Friend WithEvents txtPrefer0 As System.Windows.Forms.TextBox
	Public WithEvents picChart As System.Windows.Forms.PictureBox
	Public WithEvents cmbRotation As System.Windows.Forms.ComboBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents optSearch0 As System.Windows.Forms.RadioButton
	Public WithEvents optSearch1 As System.Windows.Forms.RadioButton
	Public WithEvents chkWeightD As System.Windows.Forms.CheckBox
	Public WithEvents Label00 As System.Windows.Forms.Label
	Public WithEvents Label01 As System.Windows.Forms.Label
	Public WithEvents Label03 As System.Windows.Forms.Label
	Public WithEvents Label02 As System.Windows.Forms.Label
    Public WithEvents fraTabS1 As System.Windows.Forms.GroupBox
	Public WithEvents lstSrch As System.Windows.Forms.ListBox
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents fraTabR0 As System.Windows.Forms.GroupBox
	Friend WithEvents dgvReport As System.Windows.Forms.DataGridView
	Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Frame0 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents optBoolean1 As System.Windows.Forms.RadioButton
    Public WithEvents optBoolean0 As System.Windows.Forms.RadioButton
    Public WithEvents optUlambda1 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents optUl7 As System.Windows.Forms.RadioButton
    Public WithEvents optUl6 As System.Windows.Forms.RadioButton
    Public WithEvents optUl4 As System.Windows.Forms.RadioButton
    Public WithEvents optUl3 As System.Windows.Forms.RadioButton
    Public WithEvents optUl2 As System.Windows.Forms.RadioButton
    Public WithEvents optUl1 As System.Windows.Forms.RadioButton
    Public WithEvents optUl0 As System.Windows.Forms.RadioButton
    Public WithEvents optUl5 As System.Windows.Forms.RadioButton
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label140 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label130 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label150 As System.Windows.Forms.Label
    Public WithEvents Label141 As System.Windows.Forms.Label
    Public WithEvents Label151 As System.Windows.Forms.Label
    Public WithEvents txtUlambda As System.Windows.Forms.TextBox
    Public WithEvents optUlambda0 As System.Windows.Forms.RadioButton
    Public WithEvents Label04 As System.Windows.Forms.Label
#End Region
End Class
