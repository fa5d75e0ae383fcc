<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPdfNo
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームは コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
    Public WithEvents cmdPdfNoCancel As System.Windows.Forms.Button
    Public WithEvents cmdPdfNoOK As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblTo2 As System.Windows.Forms.Label
    Public WithEvents lblTo1 As System.Windows.Forms.Label
    Public WithEvents lblFr2 As System.Windows.Forms.Label
    Public WithEvents lblFr1 As System.Windows.Forms.Label
    '注: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPdfNoCancel = New System.Windows.Forms.Button
        Me.cmdPdfNoOK = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTo2 = New System.Windows.Forms.Label
        Me.lblTo1 = New System.Windows.Forms.Label
        Me.lblFr2 = New System.Windows.Forms.Label
        Me.lblFr1 = New System.Windows.Forms.Label
        Me.CmbPdfNoF = New System.Windows.Forms.ComboBox
        Me.lblTo0 = New System.Windows.Forms.Label
        Me.lblFr0 = New System.Windows.Forms.Label
        Me.txtPdfNoF2 = New System.Windows.Forms.TextBox
        Me.txtPdfNoF1 = New System.Windows.Forms.TextBox
        Me.txtPdfNoF0 = New System.Windows.Forms.TextBox
        Me.txtPdfNoT2 = New System.Windows.Forms.TextBox
        Me.txtPdfNoT0 = New System.Windows.Forms.TextBox
        Me.txtPdfNoT1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'cmdPdfNoCancel
        '
        Me.cmdPdfNoCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPdfNoCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPdfNoCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPdfNoCancel.Location = New System.Drawing.Point(180, 111)
        Me.cmdPdfNoCancel.Name = "cmdPdfNoCancel"
        Me.cmdPdfNoCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPdfNoCancel.Size = New System.Drawing.Size(51, 22)
        Me.cmdPdfNoCancel.TabIndex = 7
        Me.cmdPdfNoCancel.Text = "Cancel"
        Me.cmdPdfNoCancel.UseVisualStyleBackColor = False
        '
        'cmdPdfNoOK
        '
        Me.cmdPdfNoOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPdfNoOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPdfNoOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPdfNoOK.Location = New System.Drawing.Point(236, 111)
        Me.cmdPdfNoOK.Name = "cmdPdfNoOK"
        Me.cmdPdfNoOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPdfNoOK.Size = New System.Drawing.Size(51, 22)
        Me.cmdPdfNoOK.TabIndex = 6
        Me.cmdPdfNoOK.Text = "OK"
        Me.cmdPdfNoOK.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(273, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "[  Ex.  00 - 060 - 0001  for  previous  60 - 0001  ]"
        '
        'lblTo2
        '
        Me.lblTo2.BackColor = System.Drawing.SystemColors.Control
        Me.lblTo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo2.Location = New System.Drawing.Point(150, 46)
        Me.lblTo2.Name = "lblTo2"
        Me.lblTo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo2.Size = New System.Drawing.Size(16, 22)
        Me.lblTo2.TabIndex = 13
        Me.lblTo2.Text = "-"
        Me.lblTo2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTo1
        '
        Me.lblTo1.BackColor = System.Drawing.SystemColors.Control
        Me.lblTo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo1.Location = New System.Drawing.Point(94, 46)
        Me.lblTo1.Name = "lblTo1"
        Me.lblTo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo1.Size = New System.Drawing.Size(16, 22)
        Me.lblTo1.TabIndex = 12
        Me.lblTo1.Text = "-"
        Me.lblTo1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFr2
        '
        Me.lblFr2.BackColor = System.Drawing.SystemColors.Control
        Me.lblFr2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFr2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFr2.Location = New System.Drawing.Point(150, 13)
        Me.lblFr2.Name = "lblFr2"
        Me.lblFr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFr2.Size = New System.Drawing.Size(16, 22)
        Me.lblFr2.TabIndex = 11
        Me.lblFr2.Text = "-"
        Me.lblFr2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFr1
        '
        Me.lblFr1.BackColor = System.Drawing.SystemColors.Control
        Me.lblFr1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFr1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFr1.Location = New System.Drawing.Point(94, 13)
        Me.lblFr1.Name = "lblFr1"
        Me.lblFr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFr1.Size = New System.Drawing.Size(16, 22)
        Me.lblFr1.TabIndex = 10
        Me.lblFr1.Text = "-"
        Me.lblFr1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CmbPdfNoF
        '
        Me.CmbPdfNoF.FormattingEnabled = True
        Me.CmbPdfNoF.Location = New System.Drawing.Point(43, 9)
        Me.CmbPdfNoF.Name = "CmbPdfNoF"
        Me.CmbPdfNoF.Size = New System.Drawing.Size(45, 20)
        Me.CmbPdfNoF.TabIndex = 15
        '
        'lblTo0
        '
        Me.lblTo0.BackColor = System.Drawing.SystemColors.Control
        Me.lblTo0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo0.Location = New System.Drawing.Point(9, 45)
        Me.lblTo0.Name = "lblTo0"
        Me.lblTo0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo0.Size = New System.Drawing.Size(34, 16)
        Me.lblTo0.TabIndex = 17
        Me.lblTo0.Text = "To :"
        Me.lblTo0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFr0
        '
        Me.lblFr0.BackColor = System.Drawing.SystemColors.Control
        Me.lblFr0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFr0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFr0.Location = New System.Drawing.Point(9, 12)
        Me.lblFr0.Name = "lblFr0"
        Me.lblFr0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFr0.Size = New System.Drawing.Size(34, 16)
        Me.lblFr0.TabIndex = 16
        Me.lblFr0.Text = "From :"
        Me.lblFr0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPdfNoF2
        '
        Me.txtPdfNoF2.AcceptsReturn = True
        Me.txtPdfNoF2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPdfNoF2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPdfNoF2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPdfNoF2.Location = New System.Drawing.Point(166, 9)
        Me.txtPdfNoF2.MaxLength = 4
        Me.txtPdfNoF2.Name = "txtPdfNoF2"
        Me.txtPdfNoF2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPdfNoF2.Size = New System.Drawing.Size(46, 19)
        Me.txtPdfNoF2.TabIndex = 20
        '
        'txtPdfNoF1
        '
        Me.txtPdfNoF1.AcceptsReturn = True
        Me.txtPdfNoF1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPdfNoF1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPdfNoF1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPdfNoF1.Location = New System.Drawing.Point(112, 9)
        Me.txtPdfNoF1.MaxLength = 3
        Me.txtPdfNoF1.Name = "txtPdfNoF1"
        Me.txtPdfNoF1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPdfNoF1.Size = New System.Drawing.Size(34, 19)
        Me.txtPdfNoF1.TabIndex = 19
        '
        'txtPdfNoF0
        '
        Me.txtPdfNoF0.AcceptsReturn = True
        Me.txtPdfNoF0.BackColor = System.Drawing.SystemColors.Window
        Me.txtPdfNoF0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPdfNoF0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPdfNoF0.Location = New System.Drawing.Point(259, 12)
        Me.txtPdfNoF0.MaxLength = 2
        Me.txtPdfNoF0.Name = "txtPdfNoF0"
        Me.txtPdfNoF0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPdfNoF0.Size = New System.Drawing.Size(28, 19)
        Me.txtPdfNoF0.TabIndex = 18
        Me.txtPdfNoF0.Visible = False
        '
        'txtPdfNoT2
        '
        Me.txtPdfNoT2.AcceptsReturn = True
        Me.txtPdfNoT2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPdfNoT2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPdfNoT2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPdfNoT2.Location = New System.Drawing.Point(166, 42)
        Me.txtPdfNoT2.MaxLength = 4
        Me.txtPdfNoT2.Name = "txtPdfNoT2"
        Me.txtPdfNoT2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPdfNoT2.Size = New System.Drawing.Size(46, 19)
        Me.txtPdfNoT2.TabIndex = 23
        '
        'txtPdfNoT0
        '
        Me.txtPdfNoT0.AcceptsReturn = True
        Me.txtPdfNoT0.BackColor = System.Drawing.SystemColors.Window
        Me.txtPdfNoT0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPdfNoT0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPdfNoT0.Location = New System.Drawing.Point(45, 42)
        Me.txtPdfNoT0.MaxLength = 2
        Me.txtPdfNoT0.Name = "txtPdfNoT0"
        Me.txtPdfNoT0.ReadOnly = True
        Me.txtPdfNoT0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPdfNoT0.Size = New System.Drawing.Size(28, 19)
        Me.txtPdfNoT0.TabIndex = 21
        Me.txtPdfNoT0.TabStop = False
        '
        'txtPdfNoT1
        '
        Me.txtPdfNoT1.AcceptsReturn = True
        Me.txtPdfNoT1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPdfNoT1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPdfNoT1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPdfNoT1.Location = New System.Drawing.Point(112, 42)
        Me.txtPdfNoT1.MaxLength = 3
        Me.txtPdfNoT1.Name = "txtPdfNoT1"
        Me.txtPdfNoT1.ReadOnly = True
        Me.txtPdfNoT1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPdfNoT1.Size = New System.Drawing.Size(34, 19)
        Me.txtPdfNoT1.TabIndex = 22
        Me.txtPdfNoT1.TabStop = False
        '
        'frmPdfNo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(294, 142)
        Me.Controls.Add(Me.txtPdfNoT2)
        Me.Controls.Add(Me.txtPdfNoT0)
        Me.Controls.Add(Me.txtPdfNoT1)
        Me.Controls.Add(Me.txtPdfNoF2)
        Me.Controls.Add(Me.txtPdfNoF1)
        Me.Controls.Add(Me.txtPdfNoF0)
        Me.Controls.Add(Me.lblTo0)
        Me.Controls.Add(Me.lblFr0)
        Me.Controls.Add(Me.CmbPdfNoF)
        Me.Controls.Add(Me.cmdPdfNoCancel)
        Me.Controls.Add(Me.cmdPdfNoOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTo2)
        Me.Controls.Add(Me.lblTo1)
        Me.Controls.Add(Me.lblFr2)
        Me.Controls.Add(Me.lblFr1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPdfNo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " PDF Number"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmbPdfNoF As System.Windows.Forms.ComboBox
    Public WithEvents lblTo0 As System.Windows.Forms.Label
    Public WithEvents lblFr0 As System.Windows.Forms.Label
    Public WithEvents txtPdfNoF2 As System.Windows.Forms.TextBox
    Public WithEvents txtPdfNoF1 As System.Windows.Forms.TextBox
    Public WithEvents txtPdfNoF0 As System.Windows.Forms.TextBox
    Public WithEvents txtPdfNoT2 As System.Windows.Forms.TextBox
    Public WithEvents txtPdfNoT0 As System.Windows.Forms.TextBox
    Public WithEvents txtPdfNoT1 As System.Windows.Forms.TextBox
#End Region
End Class
