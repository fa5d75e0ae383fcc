Partial Friend Class frmDocument

    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picChart = New System.Windows.Forms.PictureBox()
        Me.cms1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPPopPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPPopSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPPopCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPPopZmOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.sfd1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblD = New System.Windows.Forms.Label()
        Me.lblInt = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.lblH = New System.Windows.Forms.Label()
        Me.lblK = New System.Windows.Forms.Label()
        Me.lblDsp = New System.Windows.Forms.Label()
        Me.tabCard5 = New System.Windows.Forms.PictureBox()
        Me.tabCard2 = New System.Windows.Forms.PictureBox()
        Me.pdg1 = New System.Windows.Forms.PrintDialog()
        Me.pdc1 = New System.Drawing.Printing.PrintDocument()
        Me.tabCard1 = New System.Windows.Forms.PictureBox()
        Me.pdc2 = New System.Drawing.Printing.PrintDocument()
        Me.tabCard3 = New System.Windows.Forms.PictureBox()
        Me.tabCard4 = New System.Windows.Forms.PictureBox()
        Me.tabCard6 = New System.Windows.Forms.PictureBox()
        Me.txtCardComment = New System.Windows.Forms.RichTextBox()
        Me.picCard1 = New System.Windows.Forms.Panel()
        Me.vscrollCard = New System.Windows.Forms.VScrollBar()
        Me.picCard2 = New System.Windows.Forms.PictureBox()
        Me.tabCard0 = New System.Windows.Forms.PictureBox()
        Me.tabStrip1 = New System.Windows.Forms.TabControl()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.txtChemicalName = New System.Windows.Forms.RichTextBox()
        Me.txtAlsoCalled = New System.Windows.Forms.RichTextBox()
        Me.Tab2 = New System.Windows.Forms.TabPage()
        Me.Tab3 = New System.Windows.Forms.TabPage()
        Me.Tab4 = New System.Windows.Forms.TabPage()
        Me.cmdBravais = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Tab5 = New System.Windows.Forms.TabPage()
        Me.Tab6 = New System.Windows.Forms.TabPage()
        Me.dgvCrossRef = New System.Windows.Forms.DataGridView()
        Me.Tab7 = New System.Windows.Forms.TabPage()
        Me.pnl1 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnl3 = New System.Windows.Forms.Panel()
        Me.pnl4 = New System.Windows.Forms.Panel()
        Me.pnl5 = New System.Windows.Forms.Panel()
        Me.picChartXML = New System.Windows.Forms.PictureBox()
        Me.cmbPD3 = New System.Windows.Forms.ComboBox()
        Me.cmdPD3 = New System.Windows.Forms.Button()
        CType(Me.picChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms1.SuspendLayout()
        CType(Me.tabCard5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCard2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCard1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCard3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCard4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCard6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picCard1.SuspendLayout()
        CType(Me.picCard2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabCard0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStrip1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.Tab3.SuspendLayout()
        Me.Tab4.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab5.SuspendLayout()
        Me.Tab6.SuspendLayout()
        CType(Me.dgvCrossRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab7.SuspendLayout()
        CType(Me.picChartXML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picChart
        '
        Me.picChart.BackColor = System.Drawing.SystemColors.Window
        Me.picChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picChart.ContextMenuStrip = Me.cms1
        Me.picChart.Cursor = System.Windows.Forms.Cursors.Default
        Me.picChart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picChart.Location = New System.Drawing.Point(7, 34)
        Me.picChart.Name = "picChart"
        Me.picChart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picChart.Size = New System.Drawing.Size(450, 250)
        Me.picChart.TabIndex = 21
        Me.picChart.TabStop = False
        '
        'cms1
        '
        Me.cms1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPPopPrint, Me.mnuPPopSave, Me.mnuPPopCopy, Me.ToolStripMenuItem1, Me.mnuPPopZmOut})
        Me.cms1.Name = "cms1"
        Me.cms1.Size = New System.Drawing.Size(137, 98)
        '
        'mnuPPopPrint
        '
        Me.mnuPPopPrint.Name = "mnuPPopPrint"
        Me.mnuPPopPrint.Size = New System.Drawing.Size(136, 22)
        Me.mnuPPopPrint.Text = "Print Graph"
        '
        'mnuPPopSave
        '
        Me.mnuPPopSave.Name = "mnuPPopSave"
        Me.mnuPPopSave.Size = New System.Drawing.Size(136, 22)
        Me.mnuPPopSave.Text = "Save Graph"
        '
        'mnuPPopCopy
        '
        Me.mnuPPopCopy.Name = "mnuPPopCopy"
        Me.mnuPPopCopy.Size = New System.Drawing.Size(136, 22)
        Me.mnuPPopCopy.Text = "Copy Graph"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 6)
        '
        'mnuPPopZmOut
        '
        Me.mnuPPopZmOut.Name = "mnuPPopZmOut"
        Me.mnuPPopZmOut.Size = New System.Drawing.Size(136, 22)
        Me.mnuPPopZmOut.Text = "Zoom Out"
        '
        'lblD
        '
        Me.lblD.BackColor = System.Drawing.SystemColors.Window
        Me.lblD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblD.Location = New System.Drawing.Point(474, 31)
        Me.lblD.Name = "lblD"
        Me.lblD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblD.Size = New System.Drawing.Size(31, 17)
        Me.lblD.TabIndex = 20
        Me.lblD.Text = "dÅ"
        Me.lblD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInt
        '
        Me.lblInt.BackColor = System.Drawing.SystemColors.Window
        Me.lblInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInt.Location = New System.Drawing.Point(574, 31)
        Me.lblInt.Name = "lblInt"
        Me.lblInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInt.Size = New System.Drawing.Size(30, 17)
        Me.lblInt.TabIndex = 19
        Me.lblInt.Text = "Int"
        Me.lblInt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblL
        '
        Me.lblL.BackColor = System.Drawing.SystemColors.Window
        Me.lblL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL.Location = New System.Drawing.Point(648, 31)
        Me.lblL.Name = "lblL"
        Me.lblL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblL.Size = New System.Drawing.Size(9, 17)
        Me.lblL.TabIndex = 18
        Me.lblL.Text = "l"
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.SystemColors.Window
        Me.lblH.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblH.Location = New System.Drawing.Point(614, 31)
        Me.lblH.Name = "lblH"
        Me.lblH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH.Size = New System.Drawing.Size(9, 17)
        Me.lblH.TabIndex = 17
        Me.lblH.Text = "h"
        '
        'lblK
        '
        Me.lblK.BackColor = System.Drawing.SystemColors.Window
        Me.lblK.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblK.Location = New System.Drawing.Point(631, 31)
        Me.lblK.Name = "lblK"
        Me.lblK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblK.Size = New System.Drawing.Size(9, 17)
        Me.lblK.TabIndex = 16
        Me.lblK.Text = "k"
        '
        'lblDsp
        '
        Me.lblDsp.BackColor = System.Drawing.SystemColors.Window
        Me.lblDsp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDsp.Location = New System.Drawing.Point(525, 30)
        Me.lblDsp.Name = "lblDsp"
        Me.lblDsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDsp.Size = New System.Drawing.Size(36, 17)
        Me.lblDsp.TabIndex = 15
        Me.lblDsp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tabCard5
        '
        Me.tabCard5.BackColor = System.Drawing.SystemColors.Window
        Me.tabCard5.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabCard5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCard5.Location = New System.Drawing.Point(0, 0)
        Me.tabCard5.Name = "tabCard5"
        Me.tabCard5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabCard5.Size = New System.Drawing.Size(443, 195)
        Me.tabCard5.TabIndex = 28
        Me.tabCard5.TabStop = False
        '
        'tabCard2
        '
        Me.tabCard2.BackColor = System.Drawing.SystemColors.Window
        Me.tabCard2.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabCard2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCard2.Location = New System.Drawing.Point(0, 0)
        Me.tabCard2.Name = "tabCard2"
        Me.tabCard2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabCard2.Size = New System.Drawing.Size(443, 195)
        Me.tabCard2.TabIndex = 31
        Me.tabCard2.TabStop = False
        '
        'pdg1
        '
        Me.pdg1.UseEXDialog = True
        '
        'tabCard1
        '
        Me.tabCard1.BackColor = System.Drawing.SystemColors.Window
        Me.tabCard1.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabCard1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCard1.Location = New System.Drawing.Point(0, 0)
        Me.tabCard1.Name = "tabCard1"
        Me.tabCard1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabCard1.Size = New System.Drawing.Size(443, 195)
        Me.tabCard1.TabIndex = 2
        Me.tabCard1.TabStop = False
        '
        'tabCard3
        '
        Me.tabCard3.BackColor = System.Drawing.SystemColors.Window
        Me.tabCard3.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabCard3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCard3.Location = New System.Drawing.Point(0, 0)
        Me.tabCard3.Name = "tabCard3"
        Me.tabCard3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabCard3.Size = New System.Drawing.Size(443, 195)
        Me.tabCard3.TabIndex = 37
        Me.tabCard3.TabStop = False
        '
        'tabCard4
        '
        Me.tabCard4.BackColor = System.Drawing.SystemColors.Window
        Me.tabCard4.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabCard4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCard4.Location = New System.Drawing.Point(0, 0)
        Me.tabCard4.Name = "tabCard4"
        Me.tabCard4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabCard4.Size = New System.Drawing.Size(443, 195)
        Me.tabCard4.TabIndex = 38
        Me.tabCard4.TabStop = False
        '
        'tabCard6
        '
        Me.tabCard6.BackColor = System.Drawing.SystemColors.Window
        Me.tabCard6.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabCard6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCard6.Location = New System.Drawing.Point(0, 0)
        Me.tabCard6.Name = "tabCard6"
        Me.tabCard6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabCard6.Size = New System.Drawing.Size(443, 195)
        Me.tabCard6.TabIndex = 39
        Me.tabCard6.TabStop = False
        '
        'txtCardComment
        '
        Me.txtCardComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtCardComment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCardComment.Location = New System.Drawing.Point(0, 0)
        Me.txtCardComment.Name = "txtCardComment"
        Me.txtCardComment.ReadOnly = True
        Me.txtCardComment.Size = New System.Drawing.Size(443, 195)
        Me.txtCardComment.TabIndex = 41
        Me.txtCardComment.TabStop = False
        Me.txtCardComment.Text = ""
        '
        'picCard1
        '
        Me.picCard1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCard1.Controls.Add(Me.vscrollCard)
        Me.picCard1.Controls.Add(Me.picCard2)
        Me.picCard1.Location = New System.Drawing.Point(471, 73)
        Me.picCard1.Name = "picCard1"
        Me.picCard1.Size = New System.Drawing.Size(218, 440)
        Me.picCard1.TabIndex = 42
        '
        'vscrollCard
        '
        Me.vscrollCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.vscrollCard.LargeChange = 5
        Me.vscrollCard.Location = New System.Drawing.Point(199, 0)
        Me.vscrollCard.Maximum = 32771
        Me.vscrollCard.Name = "vscrollCard"
        Me.vscrollCard.Size = New System.Drawing.Size(17, 438)
        Me.vscrollCard.TabIndex = 14
        '
        'picCard2
        '
        Me.picCard2.BackColor = System.Drawing.SystemColors.Window
        Me.picCard2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCard2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCard2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCard2.Location = New System.Drawing.Point(0, 0)
        Me.picCard2.Name = "picCard2"
        Me.picCard2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCard2.Size = New System.Drawing.Size(217, 439)
        Me.picCard2.TabIndex = 13
        Me.picCard2.TabStop = False
        '
        'tabCard0
        '
        Me.tabCard0.BackColor = System.Drawing.SystemColors.Window
        Me.tabCard0.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabCard0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCard0.Location = New System.Drawing.Point(3, 24)
        Me.tabCard0.Name = "tabCard0"
        Me.tabCard0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tabCard0.Size = New System.Drawing.Size(450, 23)
        Me.tabCard0.TabIndex = 43
        Me.tabCard0.TabStop = False
        '
        'tabStrip1
        '
        Me.tabStrip1.Controls.Add(Me.Tab1)
        Me.tabStrip1.Controls.Add(Me.Tab2)
        Me.tabStrip1.Controls.Add(Me.Tab3)
        Me.tabStrip1.Controls.Add(Me.Tab4)
        Me.tabStrip1.Controls.Add(Me.Tab5)
        Me.tabStrip1.Controls.Add(Me.Tab6)
        Me.tabStrip1.Controls.Add(Me.Tab7)
        Me.tabStrip1.Location = New System.Drawing.Point(3, 300)
        Me.tabStrip1.Multiline = True
        Me.tabStrip1.Name = "tabStrip1"
        Me.tabStrip1.SelectedIndex = 0
        Me.tabStrip1.Size = New System.Drawing.Size(451, 239)
        Me.tabStrip1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabStrip1.TabIndex = 44
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.txtChemicalName)
        Me.Tab1.Controls.Add(Me.txtAlsoCalled)
        Me.Tab1.Controls.Add(Me.tabCard1)
        Me.Tab1.Location = New System.Drawing.Point(4, 40)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(443, 195)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "Name and Formula"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'txtChemicalName
        '
        Me.txtChemicalName.BackColor = System.Drawing.SystemColors.Window
        Me.txtChemicalName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtChemicalName.Location = New System.Drawing.Point(68, 60)
        Me.txtChemicalName.Name = "txtChemicalName"
        Me.txtChemicalName.ReadOnly = True
        Me.txtChemicalName.Size = New System.Drawing.Size(370, 54)
        Me.txtChemicalName.TabIndex = 5
        Me.txtChemicalName.TabStop = False
        Me.txtChemicalName.Text = ""
        '
        'txtAlsoCalled
        '
        Me.txtAlsoCalled.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlsoCalled.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAlsoCalled.Location = New System.Drawing.Point(68, 142)
        Me.txtAlsoCalled.Name = "txtAlsoCalled"
        Me.txtAlsoCalled.ReadOnly = True
        Me.txtAlsoCalled.Size = New System.Drawing.Size(370, 54)
        Me.txtAlsoCalled.TabIndex = 4
        Me.txtAlsoCalled.TabStop = False
        Me.txtAlsoCalled.Text = ""
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.tabCard2)
        Me.Tab2.Location = New System.Drawing.Point(4, 40)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab2.Size = New System.Drawing.Size(443, 195)
        Me.Tab2.TabIndex = 1
        Me.Tab2.Text = "Exp. Conditions"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.tabCard3)
        Me.Tab3.Location = New System.Drawing.Point(4, 40)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Size = New System.Drawing.Size(443, 195)
        Me.Tab3.TabIndex = 2
        Me.Tab3.Text = "Author's Parameters"
        Me.Tab3.UseVisualStyleBackColor = True
        '
        'Tab4
        '
        Me.Tab4.Controls.Add(Me.cmdBravais)
        Me.Tab4.Controls.Add(Me.tabCard4)
        Me.Tab4.Controls.Add(Me.PictureBox4)
        Me.Tab4.Location = New System.Drawing.Point(4, 40)
        Me.Tab4.Name = "Tab4"
        Me.Tab4.Size = New System.Drawing.Size(443, 195)
        Me.Tab4.TabIndex = 3
        Me.Tab4.Text = "Calculated Parameters"
        Me.Tab4.UseVisualStyleBackColor = True
        '
        'cmdBravais
        '
        Me.cmdBravais.Location = New System.Drawing.Point(378, 156)
        Me.cmdBravais.Name = "cmdBravais"
        Me.cmdBravais.Size = New System.Drawing.Size(52, 26)
        Me.cmdBravais.TabIndex = 39
        Me.cmdBravais.Text = "Bravais"
        Me.cmdBravais.UseVisualStyleBackColor = True
        Me.cmdBravais.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(442, 195)
        Me.PictureBox4.TabIndex = 2
        Me.PictureBox4.TabStop = False
        '
        'Tab5
        '
        Me.Tab5.Controls.Add(Me.tabCard5)
        Me.Tab5.Location = New System.Drawing.Point(4, 40)
        Me.Tab5.Name = "Tab5"
        Me.Tab5.Size = New System.Drawing.Size(443, 195)
        Me.Tab5.TabIndex = 4
        Me.Tab5.Text = "Optical"
        Me.Tab5.UseVisualStyleBackColor = True
        '
        'Tab6
        '
        Me.Tab6.Controls.Add(Me.dgvCrossRef)
        Me.Tab6.Controls.Add(Me.tabCard6)
        Me.Tab6.Location = New System.Drawing.Point(4, 40)
        Me.Tab6.Name = "Tab6"
        Me.Tab6.Size = New System.Drawing.Size(443, 195)
        Me.Tab6.TabIndex = 5
        Me.Tab6.Text = "Misc."
        Me.Tab6.UseVisualStyleBackColor = True
        '
        'dgvCrossRef
        '
        Me.dgvCrossRef.AllowUserToResizeColumns = False
        Me.dgvCrossRef.AllowUserToResizeRows = False
        Me.dgvCrossRef.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvCrossRef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvCrossRef.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCrossRef.Location = New System.Drawing.Point(320, 24)
        Me.dgvCrossRef.MultiSelect = False
        Me.dgvCrossRef.Name = "dgvCrossRef"
        Me.dgvCrossRef.ReadOnly = True
        Me.dgvCrossRef.RowTemplate.Height = 21
        Me.dgvCrossRef.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvCrossRef.Size = New System.Drawing.Size(100, 54)
        Me.dgvCrossRef.TabIndex = 0
        '
        'Tab7
        '
        Me.Tab7.Controls.Add(Me.txtCardComment)
        Me.Tab7.Location = New System.Drawing.Point(4, 40)
        Me.Tab7.Name = "Tab7"
        Me.Tab7.Size = New System.Drawing.Size(443, 195)
        Me.Tab7.TabIndex = 6
        Me.Tab7.Text = "Comments"
        Me.Tab7.UseVisualStyleBackColor = True
        '
        'pnl1
        '
        Me.pnl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl1.Location = New System.Drawing.Point(456, 27)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(1, 509)
        Me.pnl1.TabIndex = 45
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(696, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 509)
        Me.Panel1.TabIndex = 46
        '
        'pnl3
        '
        Me.pnl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl3.Location = New System.Drawing.Point(456, 27)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(240, 1)
        Me.pnl3.TabIndex = 47
        '
        'pnl4
        '
        Me.pnl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl4.Location = New System.Drawing.Point(456, 48)
        Me.pnl4.Name = "pnl4"
        Me.pnl4.Size = New System.Drawing.Size(240, 1)
        Me.pnl4.TabIndex = 48
        '
        'pnl5
        '
        Me.pnl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl5.Location = New System.Drawing.Point(456, 536)
        Me.pnl5.Name = "pnl5"
        Me.pnl5.Size = New System.Drawing.Size(240, 1)
        Me.pnl5.TabIndex = 49
        '
        'picChartXML
        '
        Me.picChartXML.BackColor = System.Drawing.Color.White
        Me.picChartXML.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picChartXML.ContextMenuStrip = Me.cms1
        Me.picChartXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.picChartXML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picChartXML.Location = New System.Drawing.Point(10, 10)
        Me.picChartXML.Name = "picChartXML"
        Me.picChartXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picChartXML.Size = New System.Drawing.Size(470, 270)
        Me.picChartXML.TabIndex = 50
        Me.picChartXML.TabStop = False
        Me.picChartXML.Visible = False
        '
        'cmbPD3
        '
        Me.cmbPD3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPD3.FormattingEnabled = True
        Me.cmbPD3.Location = New System.Drawing.Point(260, 60)
        Me.cmbPD3.Name = "cmbPD3"
        Me.cmbPD3.Size = New System.Drawing.Size(120, 20)
        Me.cmbPD3.TabIndex = 57
        Me.cmbPD3.Visible = False
        '
        'cmdPD3
        '
        Me.cmdPD3.Location = New System.Drawing.Point(386, 58)
        Me.cmdPD3.Name = "cmdPD3"
        Me.cmdPD3.Size = New System.Drawing.Size(60, 22)
        Me.cmdPD3.TabIndex = 56
        Me.cmdPD3.Text = "PD3 On"
        Me.cmdPD3.UseVisualStyleBackColor = True
        Me.cmdPD3.Visible = False
        '
        'frmDocument
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(704, 549)
        Me.Controls.Add(Me.cmbPD3)
        Me.Controls.Add(Me.cmdPD3)
        Me.Controls.Add(Me.pnl5)
        Me.Controls.Add(Me.pnl4)
        Me.Controls.Add(Me.pnl3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnl1)
        Me.Controls.Add(Me.tabStrip1)
        Me.Controls.Add(Me.picChart)
        Me.Controls.Add(Me.tabCard0)
        Me.Controls.Add(Me.picCard1)
        Me.Controls.Add(Me.lblD)
        Me.Controls.Add(Me.lblInt)
        Me.Controls.Add(Me.lblL)
        Me.Controls.Add(Me.lblH)
        Me.Controls.Add(Me.lblK)
        Me.Controls.Add(Me.lblDsp)
        Me.Controls.Add(Me.picChartXML)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDocument"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Document"
        CType(Me.picChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms1.ResumeLayout(False)
        CType(Me.tabCard5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCard2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCard1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCard3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCard4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCard6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picCard1.ResumeLayout(False)
        CType(Me.picCard2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabCard0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStrip1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.Tab2.ResumeLayout(False)
        Me.Tab3.ResumeLayout(False)
        Me.Tab4.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab5.ResumeLayout(False)
        Me.Tab6.ResumeLayout(False)
        CType(Me.dgvCrossRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab7.ResumeLayout(False)
        CType(Me.picChartXML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
