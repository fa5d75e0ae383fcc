<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label0 As System.Windows.Forms.Label
    Public WithEvents lblLicenseTo As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblCompany As System.Windows.Forms.Label
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents fraMainFrame As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMainFrame = New System.Windows.Forms.Panel
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.lblLicenseTo = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.fraMainFrame.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMainFrame
        '
        Me.fraMainFrame.BackColor = System.Drawing.Color.Silver
        Me.fraMainFrame.Controls.Add(Me.Label51)
        Me.fraMainFrame.Controls.Add(Me.Label1)
        Me.fraMainFrame.Controls.Add(Me.Label0)
        Me.fraMainFrame.Controls.Add(Me.lblLicenseTo)
        Me.fraMainFrame.Controls.Add(Me.lblVersion)
        Me.fraMainFrame.Controls.Add(Me.lblCompany)
        Me.fraMainFrame.Controls.Add(Me.lblCopyright)
        Me.fraMainFrame.Controls.Add(Me.Label5)
        Me.fraMainFrame.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraMainFrame.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraMainFrame.Location = New System.Drawing.Point(5, 10)
        Me.fraMainFrame.Name = "fraMainFrame"
        Me.fraMainFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMainFrame.Size = New System.Drawing.Size(352, 186)
        Me.fraMainFrame.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Century Gothic", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(31, 79)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(271, 59)
        Me.Label51.TabIndex = 7
        Me.Label51.Text = "PDF2Plus"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(36, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(303, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Tag = "LicenseTo"
        Me.Label1.Text = "             for Powder Diffraction Database"
        '
        'Label0
        '
        Me.Label0.BackColor = System.Drawing.Color.Silver
        Me.Label0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label0.ForeColor = System.Drawing.Color.White
        Me.Label0.Location = New System.Drawing.Point(36, 36)
        Me.Label0.Name = "Label0"
        Me.Label0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label0.Size = New System.Drawing.Size(303, 15)
        Me.Label0.TabIndex = 5
        Me.Label0.Tag = "LicenseTo"
        Me.Label0.Text = "Search and Retrieval System"
        '
        'lblLicenseTo
        '
        Me.lblLicenseTo.BackColor = System.Drawing.Color.Silver
        Me.lblLicenseTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseTo.ForeColor = System.Drawing.Color.DarkViolet
        Me.lblLicenseTo.Location = New System.Drawing.Point(12, 3)
        Me.lblLicenseTo.Name = "lblLicenseTo"
        Me.lblLicenseTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseTo.Size = New System.Drawing.Size(327, 33)
        Me.lblLicenseTo.TabIndex = 1
        Me.lblLicenseTo.Tag = "LicenseTo"
        Me.lblLicenseTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Silver
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.ForeColor = System.Drawing.Color.DarkViolet
        Me.lblVersion.Location = New System.Drawing.Point(240, 138)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(44, 12)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Tag = "Version"
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.Silver
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.ForeColor = System.Drawing.Color.DarkViolet
        Me.lblCompany.Location = New System.Drawing.Point(186, 165)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompany.Size = New System.Drawing.Size(162, 17)
        Me.lblCompany.TabIndex = 3
        Me.lblCompany.Tag = "Company"
        Me.lblCompany.Text = "Sample Software Ltd."
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.Color.Silver
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.ForeColor = System.Drawing.Color.DarkViolet
        Me.lblCopyright.Location = New System.Drawing.Point(21, 165)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(147, 17)
        Me.lblCopyright.TabIndex = 2
        Me.lblCopyright.Tag = "Copyright"
        Me.lblCopyright.Text = "Copyright (C)"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Century Gothic", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(76, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(245, 119)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "       X"
        '
        'frmSplash
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(363, 205)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraMainFrame)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.fraMainFrame.ResumeLayout(False)
        Me.fraMainFrame.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
#End Region
End Class
