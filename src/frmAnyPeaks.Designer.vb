<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnyPeaks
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
        Me.cmdFinal = New System.Windows.Forms.Button()
        Me.dgvResult = New System.Windows.Forms.DataGridView()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtI1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtI0 = New System.Windows.Forms.TextBox()
        Me.txtd1 = New System.Windows.Forms.TextBox()
        Me.txtd0 = New System.Windows.Forms.TextBox()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdHitResult = New System.Windows.Forms.Button()
        Me.dgvSearch = New System.Windows.Forms.DataGridView()
        Me.cmdCurrent = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.picRslt1 = New System.Windows.Forms.PictureBox()
        Me.picRslt2 = New System.Windows.Forms.PictureBox()
        Me.ofd1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdUnknown = New System.Windows.Forms.Button()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRslt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRslt2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFinal
        '
        Me.cmdFinal.Enabled = False
        Me.cmdFinal.Location = New System.Drawing.Point(424, 108)
        Me.cmdFinal.Name = "cmdFinal"
        Me.cmdFinal.Size = New System.Drawing.Size(96, 22)
        Me.cmdFinal.TabIndex = 6
        Me.cmdFinal.Text = "Final"
        Me.cmdFinal.UseVisualStyleBackColor = True
        '
        'dgvResult
        '
        Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResult.Location = New System.Drawing.Point(12, 284)
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.RowTemplate.Height = 21
        Me.dgvResult.Size = New System.Drawing.Size(660, 300)
        Me.dgvResult.TabIndex = 18
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(557, 256)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(138, 22)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "Create Any Peaks Data"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtI1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtI0)
        Me.GroupBox1.Controls.Add(Me.txtd1)
        Me.GroupBox1.Controls.Add(Me.txtd0)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(414, 66)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Narrow down"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(307, 35)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(96, 22)
        Me.cmdAdd.TabIndex = 5
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(193, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 19)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "from"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(249, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 19)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "to"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(83, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 19)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "to"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(27, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 19)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "from"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(127, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 19)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Intensity:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtI1
        '
        Me.txtI1.Location = New System.Drawing.Point(246, 36)
        Me.txtI1.Name = "txtI1"
        Me.txtI1.Size = New System.Drawing.Size(50, 19)
        Me.txtI1.TabIndex = 4
        Me.txtI1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 19)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "d:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtI0
        '
        Me.txtI0.Location = New System.Drawing.Point(190, 36)
        Me.txtI0.Name = "txtI0"
        Me.txtI0.Size = New System.Drawing.Size(50, 19)
        Me.txtI0.TabIndex = 3
        Me.txtI0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtd1
        '
        Me.txtd1.Location = New System.Drawing.Point(80, 36)
        Me.txtd1.Name = "txtd1"
        Me.txtd1.Size = New System.Drawing.Size(50, 19)
        Me.txtd1.TabIndex = 2
        Me.txtd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtd0
        '
        Me.txtd0.Location = New System.Drawing.Point(24, 36)
        Me.txtd0.Name = "txtd0"
        Me.txtd0.Size = New System.Drawing.Size(50, 19)
        Me.txtd0.TabIndex = 1
        Me.txtd0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdClear
        '
        Me.cmdClear.Enabled = False
        Me.cmdClear.Location = New System.Drawing.Point(424, 24)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(96, 22)
        Me.cmdClear.TabIndex = 10
        Me.cmdClear.Text = "Delete All"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdHitResult)
        Me.GroupBox2.Controls.Add(Me.dgvSearch)
        Me.GroupBox2.Controls.Add(Me.cmdClear)
        Me.GroupBox2.Controls.Add(Me.cmdFinal)
        Me.GroupBox2.Controls.Add(Me.cmdCurrent)
        Me.GroupBox2.Controls.Add(Me.cmdDelete)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 130)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(530, 142)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        '
        'cmdHitResult
        '
        Me.cmdHitResult.Enabled = False
        Me.cmdHitResult.Location = New System.Drawing.Point(376, 9)
        Me.cmdHitResult.Name = "cmdHitResult"
        Me.cmdHitResult.Size = New System.Drawing.Size(96, 22)
        Me.cmdHitResult.TabIndex = 8
        Me.cmdHitResult.Text = "Hit Result"
        Me.cmdHitResult.UseVisualStyleBackColor = True
        Me.cmdHitResult.Visible = False
        '
        'dgvSearch
        '
        Me.dgvSearch.BackgroundColor = System.Drawing.Color.White
        Me.dgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearch.Location = New System.Drawing.Point(10, 18)
        Me.dgvSearch.Name = "dgvSearch"
        Me.dgvSearch.RowTemplate.Height = 21
        Me.dgvSearch.Size = New System.Drawing.Size(404, 112)
        Me.dgvSearch.TabIndex = 34
        '
        'cmdCurrent
        '
        Me.cmdCurrent.Enabled = False
        Me.cmdCurrent.Location = New System.Drawing.Point(424, 80)
        Me.cmdCurrent.Name = "cmdCurrent"
        Me.cmdCurrent.Size = New System.Drawing.Size(96, 22)
        Me.cmdCurrent.TabIndex = 7
        Me.cmdCurrent.Text = "Current"
        Me.cmdCurrent.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.Location = New System.Drawing.Point(424, 52)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(96, 22)
        Me.cmdDelete.TabIndex = 9
        Me.cmdDelete.Text = "Delete Row"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(555, 595)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(117, 22)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'picRslt1
        '
        Me.picRslt1.BackColor = System.Drawing.SystemColors.Window
        Me.picRslt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRslt1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picRslt1.Location = New System.Drawing.Point(12, 24)
        Me.picRslt1.Name = "picRslt1"
        Me.picRslt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRslt1.Size = New System.Drawing.Size(412, 32)
        Me.picRslt1.TabIndex = 155
        Me.picRslt1.TabStop = False
        Me.picRslt1.Visible = False
        '
        'picRslt2
        '
        Me.picRslt2.BackColor = System.Drawing.SystemColors.Window
        Me.picRslt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picRslt2.Location = New System.Drawing.Point(11, 7)
        Me.picRslt2.Name = "picRslt2"
        Me.picRslt2.Size = New System.Drawing.Size(414, 50)
        Me.picRslt2.TabIndex = 154
        Me.picRslt2.TabStop = False
        Me.picRslt2.Visible = False
        '
        'cmdUnknown
        '
        Me.cmdUnknown.Enabled = False
        Me.cmdUnknown.Location = New System.Drawing.Point(550, 203)
        Me.cmdUnknown.Name = "cmdUnknown"
        Me.cmdUnknown.Size = New System.Drawing.Size(124, 57)
        Me.cmdUnknown.TabIndex = 158
        Me.cmdUnknown.Text = "Compare Unknown                            (1000 > Candidates)"
        Me.cmdUnknown.UseVisualStyleBackColor = True
        '
        'frmAnyPeaks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 622)
        Me.Controls.Add(Me.cmdUnknown)
        Me.Controls.Add(Me.picRslt1)
        Me.Controls.Add(Me.picRslt2)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.dgvResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmAnyPeaks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Any Peaks "
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRslt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRslt2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdFinal As System.Windows.Forms.Button
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtI1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtI0 As System.Windows.Forms.TextBox
    Friend WithEvents txtd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtd0 As System.Windows.Forms.TextBox
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvSearch As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdCurrent As System.Windows.Forms.Button
    Friend WithEvents cmdHitResult As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents picRslt1 As System.Windows.Forms.PictureBox
    Friend WithEvents picRslt2 As System.Windows.Forms.PictureBox
    Friend WithEvents ofd1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdUnknown As System.Windows.Forms.Button
End Class
