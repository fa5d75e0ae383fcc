<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSave
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents cmdSaveCancel As System.Windows.Forms.Button
    Public WithEvents cmdSaveOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button

    Public WithEvents lblSave As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSave))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSaveCancel = New System.Windows.Forms.Button()
        Me.cmdSaveOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.fraSave = New System.Windows.Forms.GroupBox()
        Me.cmdSaveBrowser = New System.Windows.Forms.Button()
        Me.RtxtSave = New System.Windows.Forms.RichTextBox()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.fraSave.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSaveCancel
        '
        Me.cmdSaveCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveCancel.Location = New System.Drawing.Point(338, 136)
        Me.cmdSaveCancel.Name = "cmdSaveCancel"
        Me.cmdSaveCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveCancel.Size = New System.Drawing.Size(60, 25)
        Me.cmdSaveCancel.TabIndex = 0
        Me.cmdSaveCancel.Text = "Cancel"
        Me.cmdSaveCancel.UseVisualStyleBackColor = False
        '
        'cmdSaveOK
        '
        Me.cmdSaveOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveOK.Location = New System.Drawing.Point(272, 136)
        Me.cmdSaveOK.Name = "cmdSaveOK"
        Me.cmdSaveOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveOK.Size = New System.Drawing.Size(60, 25)
        Me.cmdSaveOK.TabIndex = 1
        Me.cmdSaveOK.Text = "OK"
        Me.cmdSaveOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(160, 136)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(60, 25)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblSave
        '
        Me.lblSave.BackColor = System.Drawing.SystemColors.Control
        Me.lblSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSave.Location = New System.Drawing.Point(4, 8)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSave.Size = New System.Drawing.Size(397, 17)
        Me.lblSave.TabIndex = 3
        Me.lblSave.Text = "Label1"
        Me.lblSave.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraSave
        '
        Me.fraSave.BackColor = System.Drawing.SystemColors.Control
        Me.fraSave.Controls.Add(Me.cmdSaveBrowser)
        Me.fraSave.Controls.Add(Me.RtxtSave)
        Me.fraSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSave.Location = New System.Drawing.Point(6, 28)
        Me.fraSave.Name = "fraSave"
        Me.fraSave.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSave.Size = New System.Drawing.Size(397, 102)
        Me.fraSave.TabIndex = 19
        Me.fraSave.TabStop = False
        Me.fraSave.Text = "Destination Folder :"
        '
        'cmdSaveBrowser
        '
        Me.cmdSaveBrowser.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveBrowser.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveBrowser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveBrowser.Location = New System.Drawing.Point(311, 67)
        Me.cmdSaveBrowser.Name = "cmdSaveBrowser"
        Me.cmdSaveBrowser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveBrowser.Size = New System.Drawing.Size(66, 25)
        Me.cmdSaveBrowser.TabIndex = 0
        Me.cmdSaveBrowser.Text = "Browser"
        Me.cmdSaveBrowser.UseVisualStyleBackColor = False
        '
        'RtxtSave
        '
        Me.RtxtSave.Location = New System.Drawing.Point(12, 20)
        Me.RtxtSave.Name = "RtxtSave"
        Me.RtxtSave.Size = New System.Drawing.Size(365, 41)
        Me.RtxtSave.TabIndex = 20
        Me.RtxtSave.Text = ""
        '
        'frmSave
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(410, 164)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraSave)
        Me.Controls.Add(Me.cmdSaveCancel)
        Me.Controls.Add(Me.cmdSaveOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSave"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save Cards List"
        Me.fraSave.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraSave As System.Windows.Forms.GroupBox
    Public WithEvents cmdSaveBrowser As System.Windows.Forms.Button
    Public WithEvents RtxtSave As System.Windows.Forms.RichTextBox
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
End Class
