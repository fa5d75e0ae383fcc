<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCurve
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
	Public WithEvents cmdBack As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Public sfd1 As System.Windows.Forms.SaveFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCurve))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.picChart = New System.Windows.Forms.PictureBox()
Me.cmdBack = New System.Windows.Forms.Button()
Me.cmdPrint = New System.Windows.Forms.Button()
Me.cmdSave = New System.Windows.Forms.Button()
Me.cmdCopy = New System.Windows.Forms.Button()
Me.cmdClose = New System.Windows.Forms.Button()
Me.cmdExport = New System.Windows.Forms.Button()
Me.sfd1 = New System.Windows.Forms.SaveFileDialog()
Me.pdc1 = New System.Drawing.Printing.PrintDocument()
Me.pdg1 = New System.Windows.Forms.PrintDialog()
CType(Me.picChart, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'picChart
'
Me.picChart.BackColor = System.Drawing.SystemColors.Window
Me.picChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.picChart.Cursor = System.Windows.Forms.Cursors.Default
Me.picChart.ForeColor = System.Drawing.SystemColors.ControlText
Me.picChart.Location = New System.Drawing.Point(12, 37)
Me.picChart.Name = "picChart"
Me.picChart.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.picChart.Size = New System.Drawing.Size(660, 365)
Me.picChart.TabIndex = 14
Me.picChart.TabStop = False
'
'cmdBack
'
Me.cmdBack.BackColor = System.Drawing.SystemColors.Control
Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdBack.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdBack.Location = New System.Drawing.Point(279, 9)
Me.cmdBack.Name = "cmdBack"
Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdBack.Size = New System.Drawing.Size(46, 22)
Me.cmdBack.TabIndex = 5
Me.cmdBack.Text = "Back"
Me.cmdBack.UseVisualStyleBackColor = False
'
'cmdPrint
'
Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPrint.Location = New System.Drawing.Point(126, 9)
Me.cmdPrint.Name = "cmdPrint"
Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdPrint.Size = New System.Drawing.Size(46, 22)
Me.cmdPrint.TabIndex = 4
Me.cmdPrint.Text = "Print"
Me.cmdPrint.UseVisualStyleBackColor = False
'
'cmdSave
'
Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdSave.Location = New System.Drawing.Point(177, 9)
Me.cmdSave.Name = "cmdSave"
Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdSave.Size = New System.Drawing.Size(46, 22)
Me.cmdSave.TabIndex = 3
Me.cmdSave.Text = "Save"
Me.cmdSave.UseVisualStyleBackColor = False
'
'cmdCopy
'
Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCopy.Location = New System.Drawing.Point(228, 9)
Me.cmdCopy.Name = "cmdCopy"
Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCopy.Size = New System.Drawing.Size(46, 22)
Me.cmdCopy.TabIndex = 2
Me.cmdCopy.Text = "Copy"
Me.cmdCopy.UseVisualStyleBackColor = False
'
'cmdClose
'
Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdClose.Location = New System.Drawing.Point(24, 9)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdClose.Size = New System.Drawing.Size(46, 22)
Me.cmdClose.TabIndex = 0
Me.cmdClose.Text = "Close"
Me.cmdClose.UseVisualStyleBackColor = False
'
'cmdExport
'
Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdExport.Location = New System.Drawing.Point(75, 9)
Me.cmdExport.Name = "cmdExport"
Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdExport.Size = New System.Drawing.Size(46, 22)
Me.cmdExport.TabIndex = 1
Me.cmdExport.Text = "Export"
Me.cmdExport.UseVisualStyleBackColor = False
'
'pdg1
'
Me.pdg1.UseEXDialog = True
'
'frmCurve
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(724, 440)
Me.Controls.Add(Me.picChart)
Me.Controls.Add(Me.cmdBack)
Me.Controls.Add(Me.cmdPrint)
Me.Controls.Add(Me.cmdSave)
Me.Controls.Add(Me.cmdCopy)
Me.Controls.Add(Me.cmdClose)
Me.Controls.Add(Me.cmdExport)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(3, 22)
Me.MaximizeBox = False
Me.Name = "frmCurve"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Fake Diffractgram"
CType(Me.picChart, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
	Friend WithEvents pdc1 As System.Drawing.Printing.PrintDocument
	Friend WithEvents pdg1 As System.Windows.Forms.PrintDialog
#End Region 
End Class
