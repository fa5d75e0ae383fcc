<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResult
#Region "Windows フォーム デザイナで生成されたコード "
	Inherits System.Windows.Forms.Form
	'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents mnuHfgRange As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHfgRng As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents tim1 As System.Windows.Forms.Timer
    Public WithEvents tim2 As System.Windows.Forms.Timer
    Public WithEvents picRslt0 As System.Windows.Forms.PictureBox
    Public WithEvents cmdRsltSaveR As System.Windows.Forms.Button
    Public WithEvents cmdRsltLink As System.Windows.Forms.Button
    Public WithEvents txtRslt As System.Windows.Forms.TextBox
    Public WithEvents cmbRsltExt As System.Windows.Forms.ComboBox
    Public WithEvents cmdRsltExt As System.Windows.Forms.Button
    Public WithEvents txtRsltExt As System.Windows.Forms.TextBox
    Public WithEvents cmdRsltSaveC As System.Windows.Forms.Button
    Public WithEvents cmdRsltQuery As System.Windows.Forms.Button
    Public WithEvents cmdRsltRow As System.Windows.Forms.Button
    Public WithEvents cmdRsltPrint As System.Windows.Forms.Button
    Public WithEvents cmdRsltCopy As System.Windows.Forms.Button
    Public WithEvents cmbRslt0 As System.Windows.Forms.ComboBox
    Public WithEvents cmdRsltCancel As System.Windows.Forms.Button
    Public sfd1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents lblRslt As System.Windows.Forms.Label
    Public WithEvents lblRsltRec As System.Windows.Forms.Label
    Public WithEvents lblRslt0 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResult))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHfgRng = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHfgRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tim1 = New System.Windows.Forms.Timer(Me.components)
        Me.tim2 = New System.Windows.Forms.Timer(Me.components)
        Me.picRslt0 = New System.Windows.Forms.PictureBox()
        Me.cmdRsltSaveR = New System.Windows.Forms.Button()
        Me.cmdRsltLink = New System.Windows.Forms.Button()
        Me.txtRslt = New System.Windows.Forms.TextBox()
        Me.cmbRsltExt = New System.Windows.Forms.ComboBox()
        Me.cmdRsltExt = New System.Windows.Forms.Button()
        Me.cms1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectRangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtRsltExt = New System.Windows.Forms.TextBox()
        Me.cmdRsltSaveC = New System.Windows.Forms.Button()
        Me.cmdRsltQuery = New System.Windows.Forms.Button()
        Me.cmdRsltRow = New System.Windows.Forms.Button()
        Me.cmdRsltPrint = New System.Windows.Forms.Button()
        Me.cmdRsltCopy = New System.Windows.Forms.Button()
        Me.cmbRslt0 = New System.Windows.Forms.ComboBox()
        Me.cmdRsltCancel = New System.Windows.Forms.Button()
        Me.sfd1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblRslt = New System.Windows.Forms.Label()
        Me.lblRsltRec = New System.Windows.Forms.Label()
        Me.lblRslt0 = New System.Windows.Forms.Label()
        Me.pdc1 = New System.Drawing.Printing.PrintDocument()
        Me.pdg1 = New System.Windows.Forms.PrintDialog()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.dgvD = New System.Windows.Forms.DataGridView()
        Me.cmdRsltBack = New System.Windows.Forms.Button()
        Me.MainMenu1.SuspendLayout()
        CType(Me.picRslt0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Menu
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHfgRng})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(714, 24)
        Me.MainMenu1.TabIndex = 18
        '
        'mnuHfgRng
        '
        Me.mnuHfgRng.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHfgRange})
        Me.mnuHfgRng.Name = "mnuHfgRng"
        Me.mnuHfgRng.Size = New System.Drawing.Size(108, 22)
        Me.mnuHfgRng.Text = "PopupMenuRng"
        Me.mnuHfgRng.Visible = False
        '
        'mnuHfgRange
        '
        Me.mnuHfgRange.Checked = True
        Me.mnuHfgRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuHfgRange.Name = "mnuHfgRange"
        Me.mnuHfgRange.Size = New System.Drawing.Size(164, 22)
        Me.mnuHfgRange.Text = "   Select Range"
        '
        'tim1
        '
        Me.tim1.Interval = 1
        '
        'tim2
        '
        Me.tim2.Interval = 1
        '
        'picRslt0
        '
        Me.picRslt0.BackColor = System.Drawing.SystemColors.Control
        Me.picRslt0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRslt0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRslt0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRslt0.Location = New System.Drawing.Point(447, -1)
        Me.picRslt0.Name = "picRslt0"
        Me.picRslt0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRslt0.Size = New System.Drawing.Size(210, 60)
        Me.picRslt0.TabIndex = 17
        Me.picRslt0.TabStop = False
        '
        'cmdRsltSaveR
        '
        Me.cmdRsltSaveR.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltSaveR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltSaveR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltSaveR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltSaveR.Location = New System.Drawing.Point(289, 13)
        Me.cmdRsltSaveR.Name = "cmdRsltSaveR"
        Me.cmdRsltSaveR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltSaveR.Size = New System.Drawing.Size(82, 20)
        Me.cmdRsltSaveR.TabIndex = 6
        Me.cmdRsltSaveR.TabStop = False
        Me.cmdRsltSaveR.Text = "Save (Range)"
        Me.cmdRsltSaveR.UseVisualStyleBackColor = False
        '
        'cmdRsltLink
        '
        Me.cmdRsltLink.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltLink.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltLink.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltLink.Image = CType(resources.GetObject("cmdRsltLink.Image"), System.Drawing.Image)
        Me.cmdRsltLink.Location = New System.Drawing.Point(463, 0)
        Me.cmdRsltLink.Name = "cmdRsltLink"
        Me.cmdRsltLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltLink.Size = New System.Drawing.Size(39, 40)
        Me.cmdRsltLink.TabIndex = 11
        Me.cmdRsltLink.TabStop = False
        Me.cmdRsltLink.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRsltLink.UseVisualStyleBackColor = False
        Me.cmdRsltLink.Visible = False
        '
        'txtRslt
        '
        Me.txtRslt.AcceptsReturn = True
        Me.txtRslt.BackColor = System.Drawing.SystemColors.Control
        Me.txtRslt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRslt.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRslt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRslt.Location = New System.Drawing.Point(503, 41)
        Me.txtRslt.MaxLength = 0
        Me.txtRslt.Name = "txtRslt"
        Me.txtRslt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRslt.Size = New System.Drawing.Size(217, 18)
        Me.txtRslt.TabIndex = 13
        Me.txtRslt.TabStop = False
        Me.txtRslt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbRsltExt
        '
        Me.cmbRsltExt.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRsltExt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRsltExt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRsltExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRsltExt.Location = New System.Drawing.Point(9, 40)
        Me.cmbRsltExt.Name = "cmbRsltExt"
        Me.cmbRsltExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRsltExt.Size = New System.Drawing.Size(107, 20)
        Me.cmbRsltExt.TabIndex = 8
        Me.cmbRsltExt.TabStop = False
        '
        'cmdRsltExt
        '
        Me.cmdRsltExt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltExt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltExt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltExt.Location = New System.Drawing.Point(389, 40)
        Me.cmdRsltExt.Name = "cmdRsltExt"
        Me.cmdRsltExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltExt.Size = New System.Drawing.Size(52, 20)
        Me.cmdRsltExt.TabIndex = 10
        Me.cmdRsltExt.TabStop = False
        Me.cmdRsltExt.Text = "Extract"
        Me.cmdRsltExt.UseVisualStyleBackColor = False
        '
        'cms1
        '
        Me.cms1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectRangeToolStripMenuItem})
        Me.cms1.Name = "cms1"
        Me.cms1.Size = New System.Drawing.Size(153, 26)
        '
        'SelectRangeToolStripMenuItem
        '
        Me.SelectRangeToolStripMenuItem.Name = "SelectRangeToolStripMenuItem"
        Me.SelectRangeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SelectRangeToolStripMenuItem.Text = "Select Range"
        '
        'txtRsltExt
        '
        Me.txtRsltExt.AcceptsReturn = True
        Me.txtRsltExt.BackColor = System.Drawing.SystemColors.Window
        Me.txtRsltExt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRsltExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRsltExt.Location = New System.Drawing.Point(121, 40)
        Me.txtRsltExt.MaxLength = 0
        Me.txtRsltExt.Name = "txtRsltExt"
        Me.txtRsltExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRsltExt.Size = New System.Drawing.Size(265, 19)
        Me.txtRsltExt.TabIndex = 9
        Me.txtRsltExt.TabStop = False
        '
        'cmdRsltSaveC
        '
        Me.cmdRsltSaveC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltSaveC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltSaveC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltSaveC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltSaveC.Location = New System.Drawing.Point(375, 13)
        Me.cmdRsltSaveC.Name = "cmdRsltSaveC"
        Me.cmdRsltSaveC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltSaveC.Size = New System.Drawing.Size(82, 20)
        Me.cmdRsltSaveC.TabIndex = 7
        Me.cmdRsltSaveC.TabStop = False
        Me.cmdRsltSaveC.Text = "Save (Card)   "
        Me.cmdRsltSaveC.UseVisualStyleBackColor = False
        '
        'cmdRsltQuery
        '
        Me.cmdRsltQuery.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltQuery.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltQuery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltQuery.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltQuery.Location = New System.Drawing.Point(65, 13)
        Me.cmdRsltQuery.Name = "cmdRsltQuery"
        Me.cmdRsltQuery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltQuery.Size = New System.Drawing.Size(52, 20)
        Me.cmdRsltQuery.TabIndex = 2
        Me.cmdRsltQuery.TabStop = False
        Me.cmdRsltQuery.Text = "Query"
        Me.cmdRsltQuery.UseVisualStyleBackColor = False
        '
        'cmdRsltRow
        '
        Me.cmdRsltRow.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltRow.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltRow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltRow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltRow.Location = New System.Drawing.Point(663, 13)
        Me.cmdRsltRow.Name = "cmdRsltRow"
        Me.cmdRsltRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltRow.Size = New System.Drawing.Size(52, 20)
        Me.cmdRsltRow.TabIndex = 3
        Me.cmdRsltRow.TabStop = False
        Me.cmdRsltRow.Text = "Align"
        Me.cmdRsltRow.UseVisualStyleBackColor = False
        Me.cmdRsltRow.Visible = False
        '
        'cmdRsltPrint
        '
        Me.cmdRsltPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltPrint.Location = New System.Drawing.Point(121, 13)
        Me.cmdRsltPrint.Name = "cmdRsltPrint"
        Me.cmdRsltPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltPrint.Size = New System.Drawing.Size(52, 20)
        Me.cmdRsltPrint.TabIndex = 4
        Me.cmdRsltPrint.TabStop = False
        Me.cmdRsltPrint.Text = "Print"
        Me.cmdRsltPrint.UseVisualStyleBackColor = False
        '
        'cmdRsltCopy
        '
        Me.cmdRsltCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltCopy.Location = New System.Drawing.Point(233, 13)
        Me.cmdRsltCopy.Name = "cmdRsltCopy"
        Me.cmdRsltCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltCopy.Size = New System.Drawing.Size(52, 20)
        Me.cmdRsltCopy.TabIndex = 5
        Me.cmdRsltCopy.TabStop = False
        Me.cmdRsltCopy.Text = "Copy"
        Me.cmdRsltCopy.UseVisualStyleBackColor = False
        '
        'cmbRslt0
        '
        Me.cmbRslt0.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRslt0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRslt0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRslt0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRslt0.Location = New System.Drawing.Point(80, 411)
        Me.cmbRslt0.Name = "cmbRslt0"
        Me.cmbRslt0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRslt0.Size = New System.Drawing.Size(57, 20)
        Me.cmbRslt0.TabIndex = 12
        Me.cmbRslt0.TabStop = False
        Me.cmbRslt0.Visible = False
        '
        'cmdRsltCancel
        '
        Me.cmdRsltCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltCancel.Location = New System.Drawing.Point(9, 13)
        Me.cmdRsltCancel.Name = "cmdRsltCancel"
        Me.cmdRsltCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltCancel.Size = New System.Drawing.Size(52, 20)
        Me.cmdRsltCancel.TabIndex = 1
        Me.cmdRsltCancel.TabStop = False
        Me.cmdRsltCancel.Text = "Cancel"
        Me.cmdRsltCancel.UseVisualStyleBackColor = False
        '
        'lblRslt
        '
        Me.lblRslt.BackColor = System.Drawing.SystemColors.Control
        Me.lblRslt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRslt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRslt.Location = New System.Drawing.Point(497, 44)
        Me.lblRslt.Name = "lblRslt"
        Me.lblRslt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRslt.Size = New System.Drawing.Size(223, 16)
        Me.lblRslt.TabIndex = 16
        Me.lblRslt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRsltRec
        '
        Me.lblRsltRec.BackColor = System.Drawing.SystemColors.Control
        Me.lblRsltRec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRsltRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRsltRec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRsltRec.Location = New System.Drawing.Point(492, 21)
        Me.lblRsltRec.Name = "lblRsltRec"
        Me.lblRsltRec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRsltRec.Size = New System.Drawing.Size(224, 17)
        Me.lblRsltRec.TabIndex = 15
        Me.lblRsltRec.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRslt0
        '
        Me.lblRslt0.BackColor = System.Drawing.SystemColors.Control
        Me.lblRslt0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRslt0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRslt0.Location = New System.Drawing.Point(47, 414)
        Me.lblRslt0.Name = "lblRslt0"
        Me.lblRslt0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRslt0.Size = New System.Drawing.Size(33, 17)
        Me.lblRslt0.TabIndex = 14
        Me.lblRslt0.Text = "Page :"
        Me.lblRslt0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRslt0.Visible = False
        '
        'pdg1
        '
        Me.pdg1.UseEXDialog = True
        '
        'dgv1
        '
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(9, 68)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.RowHeadersWidth = 75
        Me.dgv1.RowTemplate.Height = 21
        Me.dgv1.Size = New System.Drawing.Size(714, 336)
        Me.dgv1.TabIndex = 19
        '
        'dgvD
        '
        Me.dgvD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvD.Location = New System.Drawing.Point(9, 68)
        Me.dgvD.Name = "dgvD"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvD.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvD.RowTemplate.Height = 21
        Me.dgvD.Size = New System.Drawing.Size(714, 336)
        Me.dgvD.TabIndex = 20
        '
        'cmdRsltBack
        '
        Me.cmdRsltBack.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRsltBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRsltBack.Enabled = False
        Me.cmdRsltBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRsltBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRsltBack.Location = New System.Drawing.Point(177, 13)
        Me.cmdRsltBack.Name = "cmdRsltBack"
        Me.cmdRsltBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRsltBack.Size = New System.Drawing.Size(52, 20)
        Me.cmdRsltBack.TabIndex = 21
        Me.cmdRsltBack.TabStop = False
        Me.cmdRsltBack.Text = "Back"
        Me.cmdRsltBack.UseVisualStyleBackColor = False
        '
        'frmResult
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(714, 462)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdRsltLink)
        Me.Controls.Add(Me.cmdRsltSaveC)
        Me.Controls.Add(Me.dgvD)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.cmdRsltBack)
        Me.Controls.Add(Me.txtRslt)
        Me.Controls.Add(Me.cmdRsltSaveR)
        Me.Controls.Add(Me.cmbRsltExt)
        Me.Controls.Add(Me.cmdRsltExt)
        Me.Controls.Add(Me.txtRsltExt)
        Me.Controls.Add(Me.picRslt0)
        Me.Controls.Add(Me.cmdRsltQuery)
        Me.Controls.Add(Me.cmdRsltRow)
        Me.Controls.Add(Me.cmbRslt0)
        Me.Controls.Add(Me.cmdRsltPrint)
        Me.Controls.Add(Me.cmdRsltCopy)
        Me.Controls.Add(Me.cmdRsltCancel)
        Me.Controls.Add(Me.lblRslt)
        Me.Controls.Add(Me.lblRslt0)
        Me.Controls.Add(Me.lblRsltRec)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmResult"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Results:"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.picRslt0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms1.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pdc1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents pdg1 As System.Windows.Forms.PrintDialog
    Friend WithEvents cms1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectRangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgvD As System.Windows.Forms.DataGridView
    Public WithEvents cmdRsltBack As System.Windows.Forms.Button
#End Region
End Class
