<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMenu
    Inherits System.Windows.Forms.Form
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
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Frame0 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdMenu01 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdMenu12 = New System.Windows.Forms.Button()
        Me.cmdMenu03 = New System.Windows.Forms.Button()
        Me.cmdMenu10 = New System.Windows.Forms.Button()
        Me.cmdMenu07 = New System.Windows.Forms.Button()
        Me.cmdMenu06 = New System.Windows.Forms.Button()
        Me.cmdMenu05 = New System.Windows.Forms.Button()
        Me.cmdMenu09 = New System.Windows.Forms.Button()
        Me.cmdMenu08 = New System.Windows.Forms.Button()
        Me.cmdMenu04 = New System.Windows.Forms.Button()
        Me.cmdMenu11 = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame0 = New System.Windows.Forms.GroupBox()
        Me.cmdMenu02 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame0.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdMenu01
        '
        Me.cmdMenu01.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu01.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu01.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu01.ImageKey = "Results.ICO"
        Me.cmdMenu01.ImageList = Me.ImageList1
        Me.cmdMenu01.Location = New System.Drawing.Point(7, 0)
        Me.cmdMenu01.Name = "cmdMenu01"
        Me.cmdMenu01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu01.Size = New System.Drawing.Size(153, 51)
        Me.cmdMenu01.TabIndex = 18
        Me.cmdMenu01.TabStop = False
        Me.cmdMenu01.Text = "Results"
        Me.cmdMenu01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdMenu01, "Show Search Results ")
        Me.cmdMenu01.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "AnyPeaks.ICO")
        Me.ImageList1.Images.SetKeyName(1, "Comments.ico")
        Me.ImageList1.Images.SetKeyName(2, "Crystal.ico")
        Me.ImageList1.Images.SetKeyName(3, "Element.ico")
        Me.ImageList1.Images.SetKeyName(4, "Exit.ico")
        Me.ImageList1.Images.SetKeyName(5, "Fomula.ico")
        Me.ImageList1.Images.SetKeyName(6, "Group.ico")
        Me.ImageList1.Images.SetKeyName(7, "Name.ico")
        Me.ImageList1.Images.SetKeyName(8, "Numeric.ico")
        Me.ImageList1.Images.SetKeyName(9, "Reference.ico")
        Me.ImageList1.Images.SetKeyName(10, "Results.ICO")
        Me.ImageList1.Images.SetKeyName(11, "Search.ico")
        Me.ImageList1.Images.SetKeyName(12, "SubFile.ico")
        '
        'cmdMenu12
        '
        Me.cmdMenu12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu12.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu12.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu12.ImageKey = "AnyPeaks.ICO"
        Me.cmdMenu12.ImageList = Me.ImageList1
        Me.cmdMenu12.Location = New System.Drawing.Point(5, 40)
        Me.cmdMenu12.Name = "cmdMenu12"
        Me.cmdMenu12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu12.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu12.TabIndex = 26
        Me.cmdMenu12.TabStop = False
        Me.cmdMenu12.Text = " Peaks"
        Me.cmdMenu12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu12, "Any  Peaks")
        Me.cmdMenu12.UseVisualStyleBackColor = False
        '
        'cmdMenu03
        '
        Me.cmdMenu03.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu03.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu03.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu03.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu03.ImageKey = "SubFile.ico"
        Me.cmdMenu03.ImageList = Me.ImageList1
        Me.cmdMenu03.Location = New System.Drawing.Point(81, 300)
        Me.cmdMenu03.Name = "cmdMenu03"
        Me.cmdMenu03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu03.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu03.TabIndex = 25
        Me.cmdMenu03.TabStop = False
        Me.cmdMenu03.Text = "Subfiles"
        Me.cmdMenu03.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu03, "Subfiles")
        Me.cmdMenu03.UseVisualStyleBackColor = False
        '
        'cmdMenu10
        '
        Me.cmdMenu10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu10.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu10.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu10.ImageKey = "Group.ico"
        Me.cmdMenu10.ImageList = Me.ImageList1
        Me.cmdMenu10.Location = New System.Drawing.Point(4, 300)
        Me.cmdMenu10.Name = "cmdMenu10"
        Me.cmdMenu10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu10.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu10.TabIndex = 24
        Me.cmdMenu10.TabStop = False
        Me.cmdMenu10.Text = "SG. Group "
        Me.cmdMenu10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu10, "Space Group ")
        Me.cmdMenu10.UseVisualStyleBackColor = False
        '
        'cmdMenu07
        '
        Me.cmdMenu07.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu07.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu07.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu07.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu07.ImageKey = "Reference.ico"
        Me.cmdMenu07.ImageList = Me.ImageList1
        Me.cmdMenu07.Location = New System.Drawing.Point(81, 235)
        Me.cmdMenu07.Name = "cmdMenu07"
        Me.cmdMenu07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu07.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu07.TabIndex = 23
        Me.cmdMenu07.TabStop = False
        Me.cmdMenu07.Text = "Reference"
        Me.cmdMenu07.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu07, "Reference")
        Me.cmdMenu07.UseVisualStyleBackColor = False
        '
        'cmdMenu06
        '
        Me.cmdMenu06.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu06.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu06.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu06.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu06.ImageKey = "Numeric.ico"
        Me.cmdMenu06.ImageList = Me.ImageList1
        Me.cmdMenu06.Location = New System.Drawing.Point(4, 235)
        Me.cmdMenu06.Name = "cmdMenu06"
        Me.cmdMenu06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu06.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu06.TabIndex = 22
        Me.cmdMenu06.TabStop = False
        Me.cmdMenu06.Text = "Numeric"
        Me.cmdMenu06.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu06, "Numeric")
        Me.cmdMenu06.UseVisualStyleBackColor = False
        '
        'cmdMenu05
        '
        Me.cmdMenu05.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu05.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu05.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu05.ForeColor = System.Drawing.Color.Navy
        Me.cmdMenu05.ImageKey = "Element.ico"
        Me.cmdMenu05.ImageList = Me.ImageList1
        Me.cmdMenu05.Location = New System.Drawing.Point(81, 170)
        Me.cmdMenu05.Name = "cmdMenu05"
        Me.cmdMenu05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu05.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu05.TabIndex = 21
        Me.cmdMenu05.TabStop = False
        Me.cmdMenu05.Text = "Elements"
        Me.cmdMenu05.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu05, "Elements")
        Me.cmdMenu05.UseVisualStyleBackColor = False
        '
        'cmdMenu09
        '
        Me.cmdMenu09.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu09.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu09.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu09.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu09.ImageKey = "Crystal.ico"
        Me.cmdMenu09.ImageList = Me.ImageList1
        Me.cmdMenu09.Location = New System.Drawing.Point(4, 170)
        Me.cmdMenu09.Name = "cmdMenu09"
        Me.cmdMenu09.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu09.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu09.TabIndex = 20
        Me.cmdMenu09.TabStop = False
        Me.cmdMenu09.Text = "Crystal"
        Me.cmdMenu09.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu09, "Crystal System")
        Me.cmdMenu09.UseVisualStyleBackColor = False
        '
        'cmdMenu08
        '
        Me.cmdMenu08.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu08.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu08.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu08.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu08.ImageKey = "Comments.ico"
        Me.cmdMenu08.ImageList = Me.ImageList1
        Me.cmdMenu08.Location = New System.Drawing.Point(81, 105)
        Me.cmdMenu08.Name = "cmdMenu08"
        Me.cmdMenu08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu08.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu08.TabIndex = 19
        Me.cmdMenu08.TabStop = False
        Me.cmdMenu08.Text = "Comment"
        Me.cmdMenu08.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu08, "Comment")
        Me.cmdMenu08.UseVisualStyleBackColor = False
        '
        'cmdMenu04
        '
        Me.cmdMenu04.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu04.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu04.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu04.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu04.ImageKey = "Name.ico"
        Me.cmdMenu04.ImageList = Me.ImageList1
        Me.cmdMenu04.Location = New System.Drawing.Point(5, 105)
        Me.cmdMenu04.Name = "cmdMenu04"
        Me.cmdMenu04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu04.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu04.TabIndex = 18
        Me.cmdMenu04.TabStop = False
        Me.cmdMenu04.Text = "Name   "
        Me.cmdMenu04.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu04, "Chemical Name      ")
        Me.cmdMenu04.UseVisualStyleBackColor = False
        '
        'cmdMenu11
        '
        Me.cmdMenu11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu11.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu11.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu11.ImageKey = "Fomula.ico"
        Me.cmdMenu11.ImageList = Me.ImageList1
        Me.cmdMenu11.Location = New System.Drawing.Point(81, 40)
        Me.cmdMenu11.Name = "cmdMenu11"
        Me.cmdMenu11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu11.Size = New System.Drawing.Size(76, 65)
        Me.cmdMenu11.TabIndex = 17
        Me.cmdMenu11.TabStop = False
        Me.cmdMenu11.Text = "Formula "
        Me.cmdMenu11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu11, "Chemical Formula  ")
        Me.cmdMenu11.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Controls.Add(Me.Frame1)
        Me.Picture1.Controls.Add(Me.Frame0)
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(169, 482)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Frame1.Controls.Add(Me.cmdMenu01)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(1, 421)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(160, 57)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        '
        'Frame0
        '
        Me.Frame0.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Frame0.Controls.Add(Me.cmdMenu12)
        Me.Frame0.Controls.Add(Me.cmdMenu03)
        Me.Frame0.Controls.Add(Me.cmdMenu10)
        Me.Frame0.Controls.Add(Me.cmdMenu07)
        Me.Frame0.Controls.Add(Me.cmdMenu06)
        Me.Frame0.Controls.Add(Me.cmdMenu05)
        Me.Frame0.Controls.Add(Me.cmdMenu09)
        Me.Frame0.Controls.Add(Me.cmdMenu08)
        Me.Frame0.Controls.Add(Me.cmdMenu04)
        Me.Frame0.Controls.Add(Me.cmdMenu11)
        Me.Frame0.Controls.Add(Me.cmdMenu02)
        Me.Frame0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame0.Location = New System.Drawing.Point(4, 50)
        Me.Frame0.Name = "Frame0"
        Me.Frame0.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame0.Size = New System.Drawing.Size(160, 372)
        Me.Frame0.TabIndex = 3
        Me.Frame0.TabStop = False
        '
        'cmdMenu02
        '
        Me.cmdMenu02.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.cmdMenu02.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMenu02.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMenu02.Location = New System.Drawing.Point(4, 8)
        Me.cmdMenu02.Name = "cmdMenu02"
        Me.cmdMenu02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu02.Size = New System.Drawing.Size(153, 30)
        Me.cmdMenu02.TabIndex = 16
        Me.cmdMenu02.TabStop = False
        Me.cmdMenu02.Text = "PDF-No"
        Me.cmdMenu02.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(164, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "PDF2plusX"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(-2, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(182, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Search navigate....."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmMenu
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(177, 480)
        Me.Controls.Add(Me.Picture1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.Name = "frmMenu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Picture1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdMenu03 As System.Windows.Forms.Button
    Public WithEvents cmdMenu10 As System.Windows.Forms.Button
    Public WithEvents cmdMenu07 As System.Windows.Forms.Button
    Public WithEvents cmdMenu06 As System.Windows.Forms.Button
    Public WithEvents cmdMenu05 As System.Windows.Forms.Button
    Public WithEvents cmdMenu09 As System.Windows.Forms.Button
    Public WithEvents cmdMenu08 As System.Windows.Forms.Button
    Public WithEvents cmdMenu04 As System.Windows.Forms.Button
    Public WithEvents cmdMenu11 As System.Windows.Forms.Button
    Public WithEvents cmdMenu02 As System.Windows.Forms.Button
    Public WithEvents cmdMenu01 As System.Windows.Forms.Button
    Public WithEvents cmdMenu12 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
#End Region
End Class
