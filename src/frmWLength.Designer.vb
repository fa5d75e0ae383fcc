<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmWLength
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents label1 As System.Windows.Forms.Label
    Public WithEvents cmdDefault As System.Windows.Forms.Button
    Public WithEvents cmdCurrent As System.Windows.Forms.Button
    Public WithEvents cmdAuthor As System.Windows.Forms.Button
    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.label1 = New System.Windows.Forms.Label()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.cmdCurrent = New System.Windows.Forms.Button()
        Me.cmdAuthor = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.SystemColors.Control
        Me.label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label1.Location = New System.Drawing.Point(12, 18)
        Me.label1.Name = "label1"
        Me.label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.label1.Size = New System.Drawing.Size(313, 17)
        Me.label1.TabIndex = 3
        '
        'cmdDefault
        '
        Me.cmdDefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefault.Location = New System.Drawing.Point(36, 44)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefault.Size = New System.Drawing.Size(88, 25)
        Me.cmdDefault.TabIndex = 1
        Me.cmdDefault.Text = "New Default"
        Me.cmdDefault.UseVisualStyleBackColor = False
        '
        'cmdCurrent
        '
        Me.cmdCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCurrent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCurrent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCurrent.Location = New System.Drawing.Point(224, 44)
        Me.cmdCurrent.Name = "cmdCurrent"
        Me.cmdCurrent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCurrent.Size = New System.Drawing.Size(88, 25)
        Me.cmdCurrent.TabIndex = 0
        Me.cmdCurrent.Text = "Keep Current"
        Me.cmdCurrent.UseVisualStyleBackColor = False
        '
        'cmdAuthor
        '
        Me.cmdAuthor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAuthor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAuthor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAuthor.Location = New System.Drawing.Point(130, 44)
        Me.cmdAuthor.Name = "cmdAuthor"
        Me.cmdAuthor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAuthor.Size = New System.Drawing.Size(88, 25)
        Me.cmdAuthor.TabIndex = 2
        Me.cmdAuthor.Text = "Back Author's"
        Me.cmdAuthor.UseVisualStyleBackColor = False
        '
        'frmWLength
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 81)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdAuthor)
        Me.Controls.Add(Me.cmdCurrent)
        Me.Controls.Add(Me.cmdDefault)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmWLength"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wavelength"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
