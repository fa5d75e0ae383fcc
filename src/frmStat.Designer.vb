<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStat
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStat))
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblZero = New System.Windows.Forms.Label()
        Me.rdb2 = New System.Windows.Forms.RadioButton()
        Me.txtMax = New System.Windows.Forms.TextBox()
        Me.txtMin = New System.Windows.Forms.TextBox()
        Me.rdb1 = New System.Windows.Forms.RadioButton()
        Me.pic2 = New System.Windows.Forms.PictureBox()
        Me.cmbCol = New System.Windows.Forms.ComboBox()
        Me.cmbRow = New System.Windows.Forms.ComboBox()
        Me.cmbRow3 = New System.Windows.Forms.ComboBox()
        Me.grb1 = New System.Windows.Forms.GroupBox()
        Me.prg1 = New System.Windows.Forms.ProgressBar()
        Me.lblCount1 = New System.Windows.Forms.Label()
        Me.lblCount2 = New System.Windows.Forms.Label()
        Me.lblCount3 = New System.Windows.Forms.Label()
        Me.lblAtom1 = New System.Windows.Forms.Label()
        Me.lblAtom2 = New System.Windows.Forms.Label()
        Me.lblAtom3 = New System.Windows.Forms.Label()
        Me.lblCol = New System.Windows.Forms.Label()
        Me.lblRow = New System.Windows.Forms.Label()
        Me.lblRow3 = New System.Windows.Forms.Label()
        Me.lblAnd2 = New System.Windows.Forms.Label()
        Me.lblAnd3 = New System.Windows.Forms.Label()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grb1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pic1
        '
        Me.pic1.Location = New System.Drawing.Point(55, 12)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(590, 590)
        Me.pic1.TabIndex = 0
        Me.pic1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblZero)
        Me.GroupBox1.Controls.Add(Me.rdb2)
        Me.GroupBox1.Controls.Add(Me.txtMax)
        Me.GroupBox1.Controls.Add(Me.txtMin)
        Me.GroupBox1.Controls.Add(Me.rdb1)
        Me.GroupBox1.Location = New System.Drawing.Point(402, 621)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(312, 71)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(166, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Max"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(246, 44)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(132, 17)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 20)
        Me.PictureBox3.TabIndex = 14
        Me.PictureBox3.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(153, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "～"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblZero
        '
        Me.lblZero.BackColor = System.Drawing.Color.Silver
        Me.lblZero.Font = New System.Drawing.Font("Century Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZero.ForeColor = System.Drawing.Color.White
        Me.lblZero.Location = New System.Drawing.Point(100, 17)
        Me.lblZero.Name = "lblZero"
        Me.lblZero.Size = New System.Drawing.Size(30, 20)
        Me.lblZero.TabIndex = 9
        Me.lblZero.Text = "0"
        Me.lblZero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdb2
        '
        Me.rdb2.AutoSize = True
        Me.rdb2.Checked = True
        Me.rdb2.Location = New System.Drawing.Point(13, 20)
        Me.rdb2.Name = "rdb2"
        Me.rdb2.Size = New System.Drawing.Size(79, 16)
        Me.rdb2.TabIndex = 3
        Me.rdb2.TabStop = True
        Me.rdb2.Text = "Multi Color"
        Me.rdb2.UseVisualStyleBackColor = True
        '
        'txtMax
        '
        Me.txtMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtMax.Location = New System.Drawing.Point(180, 44)
        Me.txtMax.Name = "txtMax"
        Me.txtMax.Size = New System.Drawing.Size(60, 19)
        Me.txtMax.TabIndex = 2
        Me.txtMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMin
        '
        Me.txtMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtMin.Location = New System.Drawing.Point(100, 46)
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Size = New System.Drawing.Size(60, 19)
        Me.txtMin.TabIndex = 1
        Me.txtMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdb1
        '
        Me.rdb1.AutoSize = True
        Me.rdb1.Location = New System.Drawing.Point(13, 49)
        Me.rdb1.Name = "rdb1"
        Me.rdb1.Size = New System.Drawing.Size(85, 16)
        Me.rdb1.TabIndex = 0
        Me.rdb1.Text = "Single Color"
        Me.rdb1.UseVisualStyleBackColor = True
        '
        'pic2
        '
        Me.pic2.BackColor = System.Drawing.SystemColors.Control
        Me.pic2.Location = New System.Drawing.Point(647, 12)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(30, 590)
        Me.pic2.TabIndex = 5
        Me.pic2.TabStop = False
        '
        'cmbCol
        '
        Me.cmbCol.BackColor = System.Drawing.Color.Cyan
        Me.cmbCol.FormattingEnabled = True
        Me.cmbCol.Location = New System.Drawing.Point(298, 618)
        Me.cmbCol.Name = "cmbCol"
        Me.cmbCol.Size = New System.Drawing.Size(50, 20)
        Me.cmbCol.TabIndex = 11
        '
        'cmbRow
        '
        Me.cmbRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbRow.FormattingEnabled = True
        Me.cmbRow.Location = New System.Drawing.Point(298, 641)
        Me.cmbRow.Name = "cmbRow"
        Me.cmbRow.Size = New System.Drawing.Size(50, 20)
        Me.cmbRow.TabIndex = 10
        '
        'cmbRow3
        '
        Me.cmbRow3.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.cmbRow3.FormattingEnabled = True
        Me.cmbRow3.Location = New System.Drawing.Point(298, 664)
        Me.cmbRow3.Name = "cmbRow3"
        Me.cmbRow3.Size = New System.Drawing.Size(50, 20)
        Me.cmbRow3.TabIndex = 12
        '
        'grb1
        '
        Me.grb1.Controls.Add(Me.prg1)
        Me.grb1.Location = New System.Drawing.Point(203, 538)
        Me.grb1.Name = "grb1"
        Me.grb1.Size = New System.Drawing.Size(312, 35)
        Me.grb1.TabIndex = 13
        Me.grb1.TabStop = False
        '
        'prg1
        '
        Me.prg1.Location = New System.Drawing.Point(13, 9)
        Me.prg1.Maximum = 117
        Me.prg1.Name = "prg1"
        Me.prg1.Size = New System.Drawing.Size(285, 16)
        Me.prg1.TabIndex = 15
        '
        'lblCount1
        '
        Me.lblCount1.BackColor = System.Drawing.Color.Aqua
        Me.lblCount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCount1.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount1.Location = New System.Drawing.Point(21, 638)
        Me.lblCount1.Name = "lblCount1"
        Me.lblCount1.Size = New System.Drawing.Size(85, 35)
        Me.lblCount1.TabIndex = 20
        Me.lblCount1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount2
        '
        Me.lblCount2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCount2.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount2.Location = New System.Drawing.Point(114, 638)
        Me.lblCount2.Name = "lblCount2"
        Me.lblCount2.Size = New System.Drawing.Size(85, 35)
        Me.lblCount2.TabIndex = 16
        Me.lblCount2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount3
        '
        Me.lblCount3.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.lblCount3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCount3.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount3.Location = New System.Drawing.Point(205, 638)
        Me.lblCount3.Name = "lblCount3"
        Me.lblCount3.Size = New System.Drawing.Size(85, 35)
        Me.lblCount3.TabIndex = 17
        Me.lblCount3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAtom1
        '
        Me.lblAtom1.BackColor = System.Drawing.Color.Transparent
        Me.lblAtom1.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtom1.ForeColor = System.Drawing.Color.Purple
        Me.lblAtom1.Location = New System.Drawing.Point(19, 617)
        Me.lblAtom1.Name = "lblAtom1"
        Me.lblAtom1.Size = New System.Drawing.Size(87, 20)
        Me.lblAtom1.TabIndex = 21
        Me.lblAtom1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblAtom2
        '
        Me.lblAtom2.BackColor = System.Drawing.Color.Transparent
        Me.lblAtom2.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtom2.ForeColor = System.Drawing.Color.Purple
        Me.lblAtom2.Location = New System.Drawing.Point(112, 618)
        Me.lblAtom2.Name = "lblAtom2"
        Me.lblAtom2.Size = New System.Drawing.Size(87, 20)
        Me.lblAtom2.TabIndex = 22
        Me.lblAtom2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblAtom3
        '
        Me.lblAtom3.BackColor = System.Drawing.Color.Transparent
        Me.lblAtom3.Font = New System.Drawing.Font("Century Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtom3.ForeColor = System.Drawing.Color.Purple
        Me.lblAtom3.Location = New System.Drawing.Point(205, 618)
        Me.lblAtom3.Name = "lblAtom3"
        Me.lblAtom3.Size = New System.Drawing.Size(87, 20)
        Me.lblAtom3.TabIndex = 23
        Me.lblAtom3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblCol
        '
        Me.lblCol.BackColor = System.Drawing.Color.Aqua
        Me.lblCol.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCol.Location = New System.Drawing.Point(262, 9)
        Me.lblCol.Name = "lblCol"
        Me.lblCol.Size = New System.Drawing.Size(50, 20)
        Me.lblCol.TabIndex = 24
        Me.lblCol.Text = "0"
        Me.lblCol.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRow
        '
        Me.lblRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblRow.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRow.Location = New System.Drawing.Point(-1, 338)
        Me.lblRow.Name = "lblRow"
        Me.lblRow.Size = New System.Drawing.Size(50, 20)
        Me.lblRow.TabIndex = 25
        Me.lblRow.Text = "0"
        Me.lblRow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRow3
        '
        Me.lblRow3.BackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.lblRow3.Font = New System.Drawing.Font("Century Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRow3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRow3.Location = New System.Drawing.Point(683, 338)
        Me.lblRow3.Name = "lblRow3"
        Me.lblRow3.Size = New System.Drawing.Size(50, 20)
        Me.lblRow3.TabIndex = 26
        Me.lblRow3.Text = "0"
        Me.lblRow3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAnd2
        '
        Me.lblAnd2.BackColor = System.Drawing.Color.Transparent
        Me.lblAnd2.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnd2.ForeColor = System.Drawing.Color.Purple
        Me.lblAnd2.Location = New System.Drawing.Point(84, 617)
        Me.lblAnd2.Name = "lblAnd2"
        Me.lblAnd2.Size = New System.Drawing.Size(55, 20)
        Me.lblAnd2.TabIndex = 27
        Me.lblAnd2.Text = "×"
        Me.lblAnd2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblAnd3
        '
        Me.lblAnd3.BackColor = System.Drawing.Color.Transparent
        Me.lblAnd3.Font = New System.Drawing.Font("Century Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnd3.ForeColor = System.Drawing.Color.Purple
        Me.lblAnd3.Location = New System.Drawing.Point(176, 617)
        Me.lblAnd3.Name = "lblAnd3"
        Me.lblAnd3.Size = New System.Drawing.Size(55, 20)
        Me.lblAnd3.TabIndex = 28
        Me.lblAnd3.Text = "×"
        Me.lblAnd3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'frmStat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 704)
        Me.Controls.Add(Me.lblAnd3)
        Me.Controls.Add(Me.lblAnd2)
        Me.Controls.Add(Me.lblRow3)
        Me.Controls.Add(Me.lblRow)
        Me.Controls.Add(Me.lblCol)
        Me.Controls.Add(Me.lblAtom3)
        Me.Controls.Add(Me.lblAtom2)
        Me.Controls.Add(Me.lblAtom1)
        Me.Controls.Add(Me.lblCount1)
        Me.Controls.Add(Me.lblCount2)
        Me.Controls.Add(Me.lblCount3)
        Me.Controls.Add(Me.grb1)
        Me.Controls.Add(Me.cmbCol)
        Me.Controls.Add(Me.cmbRow3)
        Me.Controls.Add(Me.cmbRow)
        Me.Controls.Add(Me.pic2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pic1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStat"
        Me.Text = "Statistics"
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grb1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdb1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblZero As System.Windows.Forms.Label
    Friend WithEvents rdb2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtMax As System.Windows.Forms.TextBox
    Friend WithEvents txtMin As System.Windows.Forms.TextBox
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents cmbRow3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCol As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRow As System.Windows.Forms.ComboBox
    Friend WithEvents grb1 As System.Windows.Forms.GroupBox
    Friend WithEvents prg1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCount1 As System.Windows.Forms.Label
    Friend WithEvents lblCount2 As System.Windows.Forms.Label
    Friend WithEvents lblCount3 As System.Windows.Forms.Label
    Friend WithEvents lblAtom1 As System.Windows.Forms.Label
    Friend WithEvents lblAtom2 As System.Windows.Forms.Label
    Friend WithEvents lblAtom3 As System.Windows.Forms.Label
    Friend WithEvents lblCol As System.Windows.Forms.Label
    Friend WithEvents lblRow As System.Windows.Forms.Label
    Friend WithEvents lblRow3 As System.Windows.Forms.Label
    Friend WithEvents lblAnd2 As System.Windows.Forms.Label
    Friend WithEvents lblAnd3 As System.Windows.Forms.Label
End Class
