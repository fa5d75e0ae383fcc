<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogIn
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
	Public WithEvents cmdStartOK As System.Windows.Forms.Button
	Public WithEvents txtStart As System.Windows.Forms.TextBox
	Public WithEvents lblStart As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdStartOK = New System.Windows.Forms.Button
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.lblStart = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdStartOK
        '
        Me.cmdStartOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartOK.Location = New System.Drawing.Point(141, 75)
        Me.cmdStartOK.Name = "cmdStartOK"
        Me.cmdStartOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartOK.Size = New System.Drawing.Size(64, 22)
        Me.cmdStartOK.TabIndex = 1
        Me.cmdStartOK.Text = "O K"
        Me.cmdStartOK.UseVisualStyleBackColor = False
        '
        'txtStart
        '
        Me.txtStart.AcceptsReturn = True
        Me.txtStart.BackColor = System.Drawing.SystemColors.Window
        Me.txtStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStart.Location = New System.Drawing.Point(81, 33)
        Me.txtStart.MaxLength = 0
        Me.txtStart.Name = "txtStart"
        Me.txtStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStart.Size = New System.Drawing.Size(118, 19)
        Me.txtStart.TabIndex = 0
        '
        'lblStart
        '
        Me.lblStart.BackColor = System.Drawing.Color.Transparent
        Me.lblStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStart.Location = New System.Drawing.Point(9, 36)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStart.Size = New System.Drawing.Size(67, 15)
        Me.lblStart.TabIndex = 2
        Me.lblStart.Text = "User Name : "
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmLogIn
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(216, 108)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdStartOK)
        Me.Controls.Add(Me.txtStart)
        Me.Controls.Add(Me.lblStart)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogIn"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Start"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
