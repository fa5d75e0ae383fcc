<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPbarOpt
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
    Public WithEvents txtPbar1 As System.Windows.Forms.TextBox
    Public WithEvents cmdPbarStop As System.Windows.Forms.Button
    Public WithEvents cmdPbarOK As System.Windows.Forms.Button
    Public WithEvents cmdPbarCancel As System.Windows.Forms.Button
    Public WithEvents txtPbar0 As System.Windows.Forms.Label
    Public WithEvents lblPbar1 As System.Windows.Forms.Label
    Public WithEvents lblPbar As System.Windows.Forms.Label
    Public WithEvents lblPbar0 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtPbar1 = New System.Windows.Forms.TextBox
        Me.cmdPbarStop = New System.Windows.Forms.Button
        Me.cmdPbarOK = New System.Windows.Forms.Button
        Me.cmdPbarCancel = New System.Windows.Forms.Button
        Me.txtPbar0 = New System.Windows.Forms.Label
        Me.lblPbar1 = New System.Windows.Forms.Label
        Me.lblPbar = New System.Windows.Forms.Label
        Me.lblPbar0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtPbar1
        '
        Me.txtPbar1.AcceptsReturn = True
        Me.txtPbar1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPbar1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPbar1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPbar1.Location = New System.Drawing.Point(168, 51)
        Me.txtPbar1.MaxLength = 0
        Me.txtPbar1.Multiline = True
        Me.txtPbar1.Name = "txtPbar1"
        Me.txtPbar1.ReadOnly = True
        Me.txtPbar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPbar1.Size = New System.Drawing.Size(70, 18)
        Me.txtPbar1.TabIndex = 0
        Me.txtPbar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPbarStop
        '
        Me.cmdPbarStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPbarStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPbarStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPbarStop.Location = New System.Drawing.Point(136, 180)
        Me.cmdPbarStop.Name = "cmdPbarStop"
        Me.cmdPbarStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPbarStop.Size = New System.Drawing.Size(58, 22)
        Me.cmdPbarStop.TabIndex = 1
        Me.cmdPbarStop.Text = "Cancel"
        Me.cmdPbarStop.UseVisualStyleBackColor = False
        '
        'cmdPbarOK
        '
        Me.cmdPbarOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPbarOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPbarOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPbarOK.Location = New System.Drawing.Point(198, 180)
        Me.cmdPbarOK.Name = "cmdPbarOK"
        Me.cmdPbarOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPbarOK.Size = New System.Drawing.Size(58, 22)
        Me.cmdPbarOK.TabIndex = 2
        Me.cmdPbarOK.Text = "O K"
        Me.cmdPbarOK.UseVisualStyleBackColor = False
        '
        'cmdPbarCancel
        '
        Me.cmdPbarCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPbarCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPbarCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPbarCancel.Location = New System.Drawing.Point(261, 180)
        Me.cmdPbarCancel.Name = "cmdPbarCancel"
        Me.cmdPbarCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPbarCancel.Size = New System.Drawing.Size(58, 22)
        Me.cmdPbarCancel.TabIndex = 3
        Me.cmdPbarCancel.Text = "Cancel"
        Me.cmdPbarCancel.UseVisualStyleBackColor = False
        '
        'txtPbar0
        '
        Me.txtPbar0.BackColor = System.Drawing.Color.Transparent
        Me.txtPbar0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPbar0.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPbar0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPbar0.Location = New System.Drawing.Point(168, 18)
        Me.txtPbar0.Name = "txtPbar0"
        Me.txtPbar0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPbar0.Size = New System.Drawing.Size(70, 18)
        Me.txtPbar0.TabIndex = 8
        Me.txtPbar0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPbar1
        '
        Me.lblPbar1.BackColor = System.Drawing.Color.Transparent
        Me.lblPbar1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPbar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPbar1.Location = New System.Drawing.Point(15, 54)
        Me.lblPbar1.Name = "lblPbar1"
        Me.lblPbar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPbar1.Size = New System.Drawing.Size(148, 15)
        Me.lblPbar1.TabIndex = 7
        Me.lblPbar1.Text = "How many ? "
        Me.lblPbar1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPbar1.Visible = False
        '
        'lblPbar
        '
        Me.lblPbar.BackColor = System.Drawing.Color.Transparent
        Me.lblPbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPbar.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPbar.Location = New System.Drawing.Point(15, 150)
        Me.lblPbar.Name = "lblPbar"
        Me.lblPbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPbar.Size = New System.Drawing.Size(295, 15)
        Me.lblPbar.TabIndex = 6
        Me.lblPbar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPbar0
        '
        Me.lblPbar0.BackColor = System.Drawing.Color.Transparent
        Me.lblPbar0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPbar0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPbar0.Location = New System.Drawing.Point(15, 21)
        Me.lblPbar0.Name = "lblPbar0"
        Me.lblPbar0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPbar0.Size = New System.Drawing.Size(148, 15)
        Me.lblPbar0.TabIndex = 4
        Me.lblPbar0.Text = "Total counts of hit results : "
        Me.lblPbar0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmPbarOpt
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(327, 213)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtPbar1)
        Me.Controls.Add(Me.cmdPbarStop)
        Me.Controls.Add(Me.cmdPbarOK)
        Me.Controls.Add(Me.cmdPbarCancel)
        Me.Controls.Add(Me.txtPbar0)
        Me.Controls.Add(Me.lblPbar1)
        Me.Controls.Add(Me.lblPbar)
        Me.Controls.Add(Me.lblPbar0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(18, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPbarOpt"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Progress"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
