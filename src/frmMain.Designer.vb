<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
	Public WithEvents MainTimer0 As System.Windows.Forms.Timer
	Public sfd1 As System.Windows.Forms.SaveFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainTimer0 = New System.Windows.Forms.Timer(Me.components)
		Me.sfd1 = New System.Windows.Forms.SaveFileDialog()
		Me.pdg1 = New System.Windows.Forms.PrintDialog()
		Me.pdc1 = New System.Drawing.Printing.PrintDocument()
		Me.TStrip1 = New System.Windows.Forms.ToolStrip()
		Me.tls1 = New System.Windows.Forms.ToolStripButton()
		Me.tls2 = New System.Windows.Forms.ToolStripButton()
		Me.tls3 = New System.Windows.Forms.ToolStripButton()
		Me.tls4 = New System.Windows.Forms.ToolStripButton()
		Me.tls5 = New System.Windows.Forms.ToolStripButton()
		Me.stStrip = New System.Windows.Forms.StatusStrip()
		Me.lblText = New System.Windows.Forms.ToolStripStatusLabel()
		Me.lblDateTime = New System.Windows.Forms.ToolStripStatusLabel()
		Me.TStrip1.SuspendLayout()
		Me.stStrip.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainTimer0
		'
		Me.MainTimer0.Interval = 1
		'
		'pdg1
		'
		Me.pdg1.UseEXDialog = True
		'
		'pdc1
		'
		'
		'TStrip1
		'
		Me.TStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tls1, Me.tls2, Me.tls3, Me.tls4, Me.tls5})
		Me.TStrip1.Location = New System.Drawing.Point(0, 0)
		Me.TStrip1.Name = "TStrip1"
		Me.TStrip1.Size = New System.Drawing.Size(691, 25)
		Me.TStrip1.TabIndex = 5
		Me.TStrip1.Text = "ToolStrip1"
		'
		'tls1
		'
		Me.tls1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tls1.Image = CType(resources.GetObject("tls1.Image"), System.Drawing.Image)
		Me.tls1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tls1.Name = "tls1"
		Me.tls1.Size = New System.Drawing.Size(23, 22)
		Me.tls1.Text = "Save"
		'
		'tls2
		'
		Me.tls2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tls2.Image = CType(resources.GetObject("tls2.Image"), System.Drawing.Image)
		Me.tls2.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tls2.Name = "tls2"
		Me.tls2.Size = New System.Drawing.Size(23, 22)
		Me.tls2.Text = "Print"
		'
		'tls3
		'
		Me.tls3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tls3.Image = CType(resources.GetObject("tls3.Image"), System.Drawing.Image)
		Me.tls3.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tls3.Name = "tls3"
		Me.tls3.Size = New System.Drawing.Size(23, 22)
		Me.tls3.Text = "Copy"
		'
		'tls4
		'
		Me.tls4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tls4.Image = CType(resources.GetObject("tls4.Image"), System.Drawing.Image)
		Me.tls4.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tls4.Name = "tls4"
		Me.tls4.Size = New System.Drawing.Size(23, 22)
		Me.tls4.Text = "Search"
		'
		'tls5
		'
		Me.tls5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tls5.Image = CType(resources.GetObject("tls5.Image"), System.Drawing.Image)
		Me.tls5.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tls5.Name = "tls5"
		Me.tls5.Size = New System.Drawing.Size(23, 22)
		Me.tls5.Text = "List"
		'
		'stStrip
		'
		Me.stStrip.BackColor = System.Drawing.SystemColors.Control
		Me.stStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblText, Me.lblDateTime})
		Me.stStrip.Location = New System.Drawing.Point(0, 290)
		Me.stStrip.Name = "stStrip"
		Me.stStrip.Size = New System.Drawing.Size(691, 23)
		Me.stStrip.TabIndex = 9
		Me.stStrip.Text = "StatusStrip1"
		'
		'lblText
		'
		Me.lblText.AutoSize = False
		Me.lblText.BackColor = System.Drawing.SystemColors.Control
		Me.lblText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblText.Name = "lblText"
		Me.lblText.Size = New System.Drawing.Size(460, 18)
		Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblDateTime
		'
		Me.lblDateTime.AutoSize = False
		Me.lblDateTime.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.lblDateTime.Image = CType(resources.GetObject("lblDateTime.Image"), System.Drawing.Image)
		Me.lblDateTime.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.lblDateTime.Name = "lblDateTime"
		Me.lblDateTime.Size = New System.Drawing.Size(200, 18)
		Me.lblDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'frmMain
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.AppWorkspace
		Me.ClientSize = New System.Drawing.Size(691, 313)
		Me.Controls.Add(Me.stStrip)
		Me.Controls.Add(Me.TStrip1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.Location = New System.Drawing.Point(11, 37)
		Me.Name = "frmMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "PDF2plus"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.TStrip1.ResumeLayout(False)
		Me.TStrip1.PerformLayout()
		Me.stStrip.ResumeLayout(False)
		Me.stStrip.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents pdg1 As System.Windows.Forms.PrintDialog
    Friend WithEvents pdc1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents TStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tls1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tls3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tls4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tls5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents stStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents lblText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblDateTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tls2 As System.Windows.Forms.ToolStripButton
#End Region
End Class
