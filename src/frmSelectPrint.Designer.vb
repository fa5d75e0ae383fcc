<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPrint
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
	Public WithEvents cmdSPrintAll As System.Windows.Forms.Button
	Public WithEvents cmdSPrintClear As System.Windows.Forms.Button
	Public WithEvents cmdSPrintCancel As System.Windows.Forms.Button
	Public WithEvents cmdSPrintOK As System.Windows.Forms.Button
	Public WithEvents lstSelectPrint As System.Windows.Forms.CheckedListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSPrintAll = New System.Windows.Forms.Button
        Me.cmdSPrintClear = New System.Windows.Forms.Button
        Me.cmdSPrintCancel = New System.Windows.Forms.Button
        Me.cmdSPrintOK = New System.Windows.Forms.Button
        Me.lstSelectPrint = New System.Windows.Forms.CheckedListBox
        Me.pdg1 = New System.Windows.Forms.PrintDialog
        Me.pdc1 = New System.Drawing.Printing.PrintDocument
        Me.SuspendLayout()
        '
        'cmdSPrintAll
        '
        Me.cmdSPrintAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSPrintAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSPrintAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSPrintAll.Location = New System.Drawing.Point(276, 124)
        Me.cmdSPrintAll.Name = "cmdSPrintAll"
        Me.cmdSPrintAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSPrintAll.Size = New System.Drawing.Size(81, 25)
        Me.cmdSPrintAll.TabIndex = 3
        Me.cmdSPrintAll.Text = "All Select"
        Me.cmdSPrintAll.UseVisualStyleBackColor = False
        '
        'cmdSPrintClear
        '
        Me.cmdSPrintClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSPrintClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSPrintClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSPrintClear.Location = New System.Drawing.Point(276, 88)
        Me.cmdSPrintClear.Name = "cmdSPrintClear"
        Me.cmdSPrintClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSPrintClear.Size = New System.Drawing.Size(81, 25)
        Me.cmdSPrintClear.TabIndex = 2
        Me.cmdSPrintClear.Text = "All Clear"
        Me.cmdSPrintClear.UseVisualStyleBackColor = False
        '
        'cmdSPrintCancel
        '
        Me.cmdSPrintCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSPrintCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSPrintCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSPrintCancel.Location = New System.Drawing.Point(276, 52)
        Me.cmdSPrintCancel.Name = "cmdSPrintCancel"
        Me.cmdSPrintCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSPrintCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdSPrintCancel.TabIndex = 1
        Me.cmdSPrintCancel.Text = "Cancel"
        Me.cmdSPrintCancel.UseVisualStyleBackColor = False
        '
        'cmdSPrintOK
        '
        Me.cmdSPrintOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSPrintOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSPrintOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSPrintOK.Location = New System.Drawing.Point(276, 16)
        Me.cmdSPrintOK.Name = "cmdSPrintOK"
        Me.cmdSPrintOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSPrintOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdSPrintOK.TabIndex = 0
        Me.cmdSPrintOK.Text = "OK"
        Me.cmdSPrintOK.UseVisualStyleBackColor = False
        '
        'lstSelectPrint
        '
        Me.lstSelectPrint.BackColor = System.Drawing.SystemColors.Window
        Me.lstSelectPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSelectPrint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSelectPrint.Location = New System.Drawing.Point(8, 12)
        Me.lstSelectPrint.Name = "lstSelectPrint"
        Me.lstSelectPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSelectPrint.Size = New System.Drawing.Size(245, 130)
        Me.lstSelectPrint.TabIndex = 4
        Me.lstSelectPrint.TabStop = False
        '
        'pdg1
        '
        Me.pdg1.UseEXDialog = True
        '
        'frmSelectPrint
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(371, 168)
        Me.Controls.Add(Me.cmdSPrintAll)
        Me.Controls.Add(Me.cmdSPrintClear)
        Me.Controls.Add(Me.cmdSPrintCancel)
        Me.Controls.Add(Me.cmdSPrintOK)
        Me.Controls.Add(Me.lstSelectPrint)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectPrint"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Cards to Print"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pdg1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pdc1 As System.Drawing.Printing.PrintDocument
#End Region
End Class
