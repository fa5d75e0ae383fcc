Option Explicit On

Partial Friend Class frmElement
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdElement0 = New System.Windows.Forms.Button()
        Me.cmdElement1 = New System.Windows.Forms.Button()
        Me.cmdElement2 = New System.Windows.Forms.Button()
        Me.cmdE086 = New System.Windows.Forms.Button()
        Me.cmdE085 = New System.Windows.Forms.Button()
        Me.cmdE084 = New System.Windows.Forms.Button()
        Me.cmdE083 = New System.Windows.Forms.Button()
        Me.cmdE082 = New System.Windows.Forms.Button()
        Me.cmdE081 = New System.Windows.Forms.Button()
        Me.cmdE080 = New System.Windows.Forms.Button()
        Me.cmdE079 = New System.Windows.Forms.Button()
        Me.cmdE078 = New System.Windows.Forms.Button()
        Me.cmdE077 = New System.Windows.Forms.Button()
        Me.cmdE076 = New System.Windows.Forms.Button()
        Me.cmdE075 = New System.Windows.Forms.Button()
        Me.cmdE074 = New System.Windows.Forms.Button()
        Me.cmdE073 = New System.Windows.Forms.Button()
        Me.cmdE072 = New System.Windows.Forms.Button()
        Me.cmdE120 = New System.Windows.Forms.Button()
        Me.cmdE119 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblMass = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.lblHead = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.cmdE103 = New System.Windows.Forms.Button()
        Me.cmdE102 = New System.Windows.Forms.Button()
        Me.cmdE101 = New System.Windows.Forms.Button()
        Me.cmdE100 = New System.Windows.Forms.Button()
        Me.cmdE099 = New System.Windows.Forms.Button()
        Me.cmdE098 = New System.Windows.Forms.Button()
        Me.cmdE097 = New System.Windows.Forms.Button()
        Me.cmdE096 = New System.Windows.Forms.Button()
        Me.cmdE095 = New System.Windows.Forms.Button()
        Me.cmdE094 = New System.Windows.Forms.Button()
        Me.cmdE093 = New System.Windows.Forms.Button()
        Me.cmdE092 = New System.Windows.Forms.Button()
        Me.cmdE091 = New System.Windows.Forms.Button()
        Me.cmdE090 = New System.Windows.Forms.Button()
        Me.cmdE089 = New System.Windows.Forms.Button()
        Me.cmdE071 = New System.Windows.Forms.Button()
        Me.cmdE070 = New System.Windows.Forms.Button()
        Me.cmdE069 = New System.Windows.Forms.Button()
        Me.cmdE068 = New System.Windows.Forms.Button()
        Me.cmdE067 = New System.Windows.Forms.Button()
        Me.cmdE066 = New System.Windows.Forms.Button()
        Me.cmdE065 = New System.Windows.Forms.Button()
        Me.cmdE064 = New System.Windows.Forms.Button()
        Me.cmdE063 = New System.Windows.Forms.Button()
        Me.cmdE062 = New System.Windows.Forms.Button()
        Me.cmdE061 = New System.Windows.Forms.Button()
        Me.cmdE060 = New System.Windows.Forms.Button()
        Me.cmdE059 = New System.Windows.Forms.Button()
        Me.cmdE058 = New System.Windows.Forms.Button()
        Me.cmdE057 = New System.Windows.Forms.Button()
        Me.cmdE088 = New System.Windows.Forms.Button()
        Me.cmdE087 = New System.Windows.Forms.Button()
        Me.cmdE056 = New System.Windows.Forms.Button()
        Me.cmdE055 = New System.Windows.Forms.Button()
        Me.cmdE054 = New System.Windows.Forms.Button()
        Me.cmdE053 = New System.Windows.Forms.Button()
        Me.cmdE052 = New System.Windows.Forms.Button()
        Me.cmdE051 = New System.Windows.Forms.Button()
        Me.cmdE050 = New System.Windows.Forms.Button()
        Me.cmdE049 = New System.Windows.Forms.Button()
        Me.cmdE048 = New System.Windows.Forms.Button()
        Me.cmdE047 = New System.Windows.Forms.Button()
        Me.cmdE046 = New System.Windows.Forms.Button()
        Me.cmdE045 = New System.Windows.Forms.Button()
        Me.cmdE044 = New System.Windows.Forms.Button()
        Me.cmdE043 = New System.Windows.Forms.Button()
        Me.cmdE042 = New System.Windows.Forms.Button()
        Me.cmdE041 = New System.Windows.Forms.Button()
        Me.cmdE040 = New System.Windows.Forms.Button()
        Me.cmdE039 = New System.Windows.Forms.Button()
        Me.cmdE038 = New System.Windows.Forms.Button()
        Me.cmdE037 = New System.Windows.Forms.Button()
        Me.cmdE036 = New System.Windows.Forms.Button()
        Me.cmdE035 = New System.Windows.Forms.Button()
        Me.cmdE034 = New System.Windows.Forms.Button()
        Me.cmdE033 = New System.Windows.Forms.Button()
        Me.cmdE032 = New System.Windows.Forms.Button()
        Me.cmdE031 = New System.Windows.Forms.Button()
        Me.cmdE030 = New System.Windows.Forms.Button()
        Me.cmdE029 = New System.Windows.Forms.Button()
        Me.cmdE028 = New System.Windows.Forms.Button()
        Me.cmdE027 = New System.Windows.Forms.Button()
        Me.cmdE026 = New System.Windows.Forms.Button()
        Me.cmdE025 = New System.Windows.Forms.Button()
        Me.cmdE024 = New System.Windows.Forms.Button()
        Me.cmdE023 = New System.Windows.Forms.Button()
        Me.cmdE022 = New System.Windows.Forms.Button()
        Me.cmdE021 = New System.Windows.Forms.Button()
        Me.cmdE020 = New System.Windows.Forms.Button()
        Me.cmdE019 = New System.Windows.Forms.Button()
        Me.cmdE018 = New System.Windows.Forms.Button()
        Me.cmdE017 = New System.Windows.Forms.Button()
        Me.cmdE016 = New System.Windows.Forms.Button()
        Me.cmdE015 = New System.Windows.Forms.Button()
        Me.cmdE014 = New System.Windows.Forms.Button()
        Me.cmdE013 = New System.Windows.Forms.Button()
        Me.cmdE012 = New System.Windows.Forms.Button()
        Me.cmdE011 = New System.Windows.Forms.Button()
        Me.cmdE010 = New System.Windows.Forms.Button()
        Me.cmdE009 = New System.Windows.Forms.Button()
        Me.cmdE008 = New System.Windows.Forms.Button()
        Me.cmdE007 = New System.Windows.Forms.Button()
        Me.cmdE006 = New System.Windows.Forms.Button()
        Me.cmdE005 = New System.Windows.Forms.Button()
        Me.cmdE004 = New System.Windows.Forms.Button()
        Me.cmdE003 = New System.Windows.Forms.Button()
        Me.cmdE002 = New System.Windows.Forms.Button()
        Me.cmdE001 = New System.Windows.Forms.Button()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optElementBool0 = New System.Windows.Forms.RadioButton()
        Me.optElementBool1 = New System.Windows.Forms.RadioButton()
        Me.optElementBool2 = New System.Windows.Forms.RadioButton()
        Me.cmdEGroup0 = New System.Windows.Forms.Button()
        Me.cmdEGroup1 = New System.Windows.Forms.Button()
        Me.cmdEGroup3 = New System.Windows.Forms.Button()
        Me.cmdEGroup4 = New System.Windows.Forms.Button()
        Me.cmdEGroup5 = New System.Windows.Forms.Button()
        Me.cmdEGroup2 = New System.Windows.Forms.Button()
        Me.cmdEGroup6 = New System.Windows.Forms.Button()
        Me.cmdEGroup7 = New System.Windows.Forms.Button()
        Me.cmdE118 = New System.Windows.Forms.Button()
        Me.cmdE117 = New System.Windows.Forms.Button()
        Me.cmdE116 = New System.Windows.Forms.Button()
        Me.cmdE115 = New System.Windows.Forms.Button()
        Me.cmdE114 = New System.Windows.Forms.Button()
        Me.cmdE113 = New System.Windows.Forms.Button()
        Me.cmdE112 = New System.Windows.Forms.Button()
        Me.cmdE111 = New System.Windows.Forms.Button()
        Me.cmdE110 = New System.Windows.Forms.Button()
        Me.cmdE109 = New System.Windows.Forms.Button()
        Me.cmdE108 = New System.Windows.Forms.Button()
        Me.cmdE107 = New System.Windows.Forms.Button()
        Me.cmdE106 = New System.Windows.Forms.Button()
        Me.cmdE105 = New System.Windows.Forms.Button()
        Me.cmdE104 = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdElement0
        '
        Me.cmdElement0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdElement0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdElement0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdElement0.Location = New System.Drawing.Point(364, 290)
        Me.cmdElement0.Name = "cmdElement0"
        Me.cmdElement0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdElement0.Size = New System.Drawing.Size(60, 22)
        Me.cmdElement0.TabIndex = 113
        Me.cmdElement0.Text = "Clear"
        Me.cmdElement0.UseVisualStyleBackColor = False
        '
        'cmdElement1
        '
        Me.cmdElement1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdElement1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdElement1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdElement1.Location = New System.Drawing.Point(430, 290)
        Me.cmdElement1.Name = "cmdElement1"
        Me.cmdElement1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdElement1.Size = New System.Drawing.Size(60, 22)
        Me.cmdElement1.TabIndex = 114
        Me.cmdElement1.Text = "OK"
        Me.cmdElement1.UseVisualStyleBackColor = False
        '
        'cmdElement2
        '
        Me.cmdElement2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdElement2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdElement2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdElement2.Location = New System.Drawing.Point(496, 289)
        Me.cmdElement2.Name = "cmdElement2"
        Me.cmdElement2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdElement2.Size = New System.Drawing.Size(60, 22)
        Me.cmdElement2.TabIndex = 115
        Me.cmdElement2.Text = "Cancel"
        Me.cmdElement2.UseVisualStyleBackColor = False
        '
        'cmdE086
        '
        Me.cmdE086.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE086.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE086.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE086.Location = New System.Drawing.Point(525, 140)
        Me.cmdE086.Name = "cmdE086"
        Me.cmdE086.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE086.Size = New System.Drawing.Size(31, 26)
        Me.cmdE086.TabIndex = 86
        Me.cmdE086.Text = "Rn"
        Me.cmdE086.UseVisualStyleBackColor = False
        '
        'cmdE085
        '
        Me.cmdE085.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE085.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE085.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE085.Location = New System.Drawing.Point(495, 140)
        Me.cmdE085.Name = "cmdE085"
        Me.cmdE085.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE085.Size = New System.Drawing.Size(31, 26)
        Me.cmdE085.TabIndex = 85
        Me.cmdE085.Text = "At"
        Me.cmdE085.UseVisualStyleBackColor = False
        '
        'cmdE084
        '
        Me.cmdE084.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE084.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE084.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE084.Location = New System.Drawing.Point(465, 140)
        Me.cmdE084.Name = "cmdE084"
        Me.cmdE084.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE084.Size = New System.Drawing.Size(31, 26)
        Me.cmdE084.TabIndex = 84
        Me.cmdE084.Text = "Po"
        Me.cmdE084.UseVisualStyleBackColor = False
        '
        'cmdE083
        '
        Me.cmdE083.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE083.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE083.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE083.Location = New System.Drawing.Point(435, 140)
        Me.cmdE083.Name = "cmdE083"
        Me.cmdE083.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE083.Size = New System.Drawing.Size(31, 26)
        Me.cmdE083.TabIndex = 83
        Me.cmdE083.Text = "Bi"
        Me.cmdE083.UseVisualStyleBackColor = False
        '
        'cmdE082
        '
        Me.cmdE082.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE082.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE082.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE082.Location = New System.Drawing.Point(405, 140)
        Me.cmdE082.Name = "cmdE082"
        Me.cmdE082.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE082.Size = New System.Drawing.Size(31, 26)
        Me.cmdE082.TabIndex = 82
        Me.cmdE082.Text = "Pb"
        Me.cmdE082.UseVisualStyleBackColor = False
        '
        'cmdE081
        '
        Me.cmdE081.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE081.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE081.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE081.Location = New System.Drawing.Point(375, 140)
        Me.cmdE081.Name = "cmdE081"
        Me.cmdE081.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE081.Size = New System.Drawing.Size(31, 26)
        Me.cmdE081.TabIndex = 81
        Me.cmdE081.Text = "Tl"
        Me.cmdE081.UseVisualStyleBackColor = False
        '
        'cmdE080
        '
        Me.cmdE080.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE080.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE080.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE080.Location = New System.Drawing.Point(345, 140)
        Me.cmdE080.Name = "cmdE080"
        Me.cmdE080.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE080.Size = New System.Drawing.Size(31, 26)
        Me.cmdE080.TabIndex = 80
        Me.cmdE080.Text = "Hg"
        Me.cmdE080.UseVisualStyleBackColor = False
        '
        'cmdE079
        '
        Me.cmdE079.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE079.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE079.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE079.Location = New System.Drawing.Point(315, 140)
        Me.cmdE079.Name = "cmdE079"
        Me.cmdE079.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE079.Size = New System.Drawing.Size(31, 26)
        Me.cmdE079.TabIndex = 79
        Me.cmdE079.Text = "Au"
        Me.cmdE079.UseVisualStyleBackColor = False
        '
        'cmdE078
        '
        Me.cmdE078.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE078.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE078.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE078.Location = New System.Drawing.Point(285, 140)
        Me.cmdE078.Name = "cmdE078"
        Me.cmdE078.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE078.Size = New System.Drawing.Size(31, 26)
        Me.cmdE078.TabIndex = 78
        Me.cmdE078.Text = "Pt"
        Me.cmdE078.UseVisualStyleBackColor = False
        '
        'cmdE077
        '
        Me.cmdE077.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE077.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE077.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE077.Location = New System.Drawing.Point(255, 140)
        Me.cmdE077.Name = "cmdE077"
        Me.cmdE077.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE077.Size = New System.Drawing.Size(31, 26)
        Me.cmdE077.TabIndex = 77
        Me.cmdE077.Text = "Ir"
        Me.cmdE077.UseVisualStyleBackColor = False
        '
        'cmdE076
        '
        Me.cmdE076.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE076.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE076.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE076.Location = New System.Drawing.Point(225, 140)
        Me.cmdE076.Name = "cmdE076"
        Me.cmdE076.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE076.Size = New System.Drawing.Size(31, 26)
        Me.cmdE076.TabIndex = 76
        Me.cmdE076.Text = "Os"
        Me.cmdE076.UseVisualStyleBackColor = False
        '
        'cmdE075
        '
        Me.cmdE075.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE075.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE075.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE075.Location = New System.Drawing.Point(195, 140)
        Me.cmdE075.Name = "cmdE075"
        Me.cmdE075.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE075.Size = New System.Drawing.Size(31, 26)
        Me.cmdE075.TabIndex = 75
        Me.cmdE075.Text = "Re"
        Me.cmdE075.UseVisualStyleBackColor = False
        '
        'cmdE074
        '
        Me.cmdE074.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE074.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE074.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE074.Location = New System.Drawing.Point(165, 140)
        Me.cmdE074.Name = "cmdE074"
        Me.cmdE074.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE074.Size = New System.Drawing.Size(31, 26)
        Me.cmdE074.TabIndex = 74
        Me.cmdE074.Text = "W"
        Me.cmdE074.UseVisualStyleBackColor = False
        '
        'cmdE073
        '
        Me.cmdE073.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE073.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE073.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE073.Location = New System.Drawing.Point(135, 140)
        Me.cmdE073.Name = "cmdE073"
        Me.cmdE073.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE073.Size = New System.Drawing.Size(31, 26)
        Me.cmdE073.TabIndex = 73
        Me.cmdE073.Text = "Ta"
        Me.cmdE073.UseVisualStyleBackColor = False
        '
        'cmdE072
        '
        Me.cmdE072.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE072.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE072.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE072.Location = New System.Drawing.Point(105, 140)
        Me.cmdE072.Name = "cmdE072"
        Me.cmdE072.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE072.Size = New System.Drawing.Size(31, 26)
        Me.cmdE072.TabIndex = 72
        Me.cmdE072.Text = "Hf"
        Me.cmdE072.UseVisualStyleBackColor = False
        '
        'cmdE120
        '
        Me.cmdE120.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE120.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE120.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE120.Location = New System.Drawing.Point(75, 165)
        Me.cmdE120.Name = "cmdE120"
        Me.cmdE120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE120.Size = New System.Drawing.Size(31, 26)
        Me.cmdE120.TabIndex = 89
        Me.cmdE120.Text = "**"
        Me.cmdE120.UseVisualStyleBackColor = False
        '
        'cmdE119
        '
        Me.cmdE119.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE119.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE119.Location = New System.Drawing.Point(75, 140)
        Me.cmdE119.Name = "cmdE119"
        Me.cmdE119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE119.Size = New System.Drawing.Size(31, 26)
        Me.cmdE119.TabIndex = 56
        Me.cmdE119.Text = "*"
        Me.cmdE119.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Window
        Me.Frame1.Controls.Add(Me.lblMass)
        Me.Frame1.Controls.Add(Me.lblNo)
        Me.Frame1.Controls.Add(Me.lblHead)
        Me.Frame1.Controls.Add(Me.lblName)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(195, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(91, 86)
        Me.Frame1.TabIndex = 107
        Me.Frame1.TabStop = False
        '
        'lblMass
        '
        Me.lblMass.BackColor = System.Drawing.SystemColors.Window
        Me.lblMass.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMass.Location = New System.Drawing.Point(5, 56)
        Me.lblMass.Name = "lblMass"
        Me.lblMass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMass.Size = New System.Drawing.Size(81, 12)
        Me.lblMass.TabIndex = 111
        Me.lblMass.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNo
        '
        Me.lblNo.BackColor = System.Drawing.SystemColors.Window
        Me.lblNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNo.Location = New System.Drawing.Point(5, 10)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNo.Size = New System.Drawing.Size(41, 11)
        Me.lblNo.TabIndex = 110
        '
        'lblHead
        '
        Me.lblHead.BackColor = System.Drawing.SystemColors.Window
        Me.lblHead.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHead.Font = New System.Drawing.Font("Times New Roman", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHead.ForeColor = System.Drawing.Color.Blue
        Me.lblHead.Location = New System.Drawing.Point(7, 20)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHead.Size = New System.Drawing.Size(79, 36)
        Me.lblHead.TabIndex = 109
        Me.lblHead.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Window
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(5, 70)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(81, 13)
        Me.lblName.TabIndex = 108
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdE103
        '
        Me.cmdE103.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE103.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE103.Location = New System.Drawing.Point(525, 220)
        Me.cmdE103.Name = "cmdE103"
        Me.cmdE103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE103.Size = New System.Drawing.Size(31, 26)
        Me.cmdE103.TabIndex = 104
        Me.cmdE103.Text = "Lr"
        Me.cmdE103.UseVisualStyleBackColor = False
        '
        'cmdE102
        '
        Me.cmdE102.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE102.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE102.Location = New System.Drawing.Point(495, 220)
        Me.cmdE102.Name = "cmdE102"
        Me.cmdE102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE102.Size = New System.Drawing.Size(31, 26)
        Me.cmdE102.TabIndex = 103
        Me.cmdE102.Text = "No"
        Me.cmdE102.UseVisualStyleBackColor = False
        '
        'cmdE101
        '
        Me.cmdE101.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE101.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE101.Location = New System.Drawing.Point(465, 220)
        Me.cmdE101.Name = "cmdE101"
        Me.cmdE101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE101.Size = New System.Drawing.Size(31, 26)
        Me.cmdE101.TabIndex = 102
        Me.cmdE101.Text = "Md"
        Me.cmdE101.UseVisualStyleBackColor = False
        '
        'cmdE100
        '
        Me.cmdE100.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE100.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE100.Location = New System.Drawing.Point(435, 220)
        Me.cmdE100.Name = "cmdE100"
        Me.cmdE100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE100.Size = New System.Drawing.Size(31, 26)
        Me.cmdE100.TabIndex = 101
        Me.cmdE100.Text = "Fm"
        Me.cmdE100.UseVisualStyleBackColor = False
        '
        'cmdE099
        '
        Me.cmdE099.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE099.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE099.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE099.Location = New System.Drawing.Point(405, 220)
        Me.cmdE099.Name = "cmdE099"
        Me.cmdE099.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE099.Size = New System.Drawing.Size(31, 26)
        Me.cmdE099.TabIndex = 100
        Me.cmdE099.Text = "Es"
        Me.cmdE099.UseVisualStyleBackColor = False
        '
        'cmdE098
        '
        Me.cmdE098.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE098.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE098.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE098.Location = New System.Drawing.Point(375, 220)
        Me.cmdE098.Name = "cmdE098"
        Me.cmdE098.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE098.Size = New System.Drawing.Size(31, 26)
        Me.cmdE098.TabIndex = 99
        Me.cmdE098.Text = "Cf"
        Me.cmdE098.UseVisualStyleBackColor = False
        '
        'cmdE097
        '
        Me.cmdE097.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE097.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE097.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE097.Location = New System.Drawing.Point(345, 220)
        Me.cmdE097.Name = "cmdE097"
        Me.cmdE097.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE097.Size = New System.Drawing.Size(31, 26)
        Me.cmdE097.TabIndex = 98
        Me.cmdE097.Text = "Bk"
        Me.cmdE097.UseVisualStyleBackColor = False
        '
        'cmdE096
        '
        Me.cmdE096.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE096.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE096.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE096.Location = New System.Drawing.Point(315, 220)
        Me.cmdE096.Name = "cmdE096"
        Me.cmdE096.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE096.Size = New System.Drawing.Size(31, 26)
        Me.cmdE096.TabIndex = 97
        Me.cmdE096.Text = "Cm"
        Me.cmdE096.UseVisualStyleBackColor = False
        '
        'cmdE095
        '
        Me.cmdE095.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE095.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE095.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE095.Location = New System.Drawing.Point(285, 220)
        Me.cmdE095.Name = "cmdE095"
        Me.cmdE095.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE095.Size = New System.Drawing.Size(31, 26)
        Me.cmdE095.TabIndex = 96
        Me.cmdE095.Text = "Am"
        Me.cmdE095.UseVisualStyleBackColor = False
        '
        'cmdE094
        '
        Me.cmdE094.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE094.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE094.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE094.Location = New System.Drawing.Point(255, 220)
        Me.cmdE094.Name = "cmdE094"
        Me.cmdE094.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE094.Size = New System.Drawing.Size(31, 26)
        Me.cmdE094.TabIndex = 95
        Me.cmdE094.Text = "Pu"
        Me.cmdE094.UseVisualStyleBackColor = False
        '
        'cmdE093
        '
        Me.cmdE093.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE093.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE093.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE093.Location = New System.Drawing.Point(225, 220)
        Me.cmdE093.Name = "cmdE093"
        Me.cmdE093.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE093.Size = New System.Drawing.Size(31, 26)
        Me.cmdE093.TabIndex = 94
        Me.cmdE093.Text = "Np"
        Me.cmdE093.UseVisualStyleBackColor = False
        '
        'cmdE092
        '
        Me.cmdE092.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE092.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE092.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE092.Location = New System.Drawing.Point(195, 220)
        Me.cmdE092.Name = "cmdE092"
        Me.cmdE092.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE092.Size = New System.Drawing.Size(31, 26)
        Me.cmdE092.TabIndex = 93
        Me.cmdE092.Text = "U"
        Me.cmdE092.UseVisualStyleBackColor = False
        '
        'cmdE091
        '
        Me.cmdE091.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE091.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE091.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE091.Location = New System.Drawing.Point(165, 220)
        Me.cmdE091.Name = "cmdE091"
        Me.cmdE091.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE091.Size = New System.Drawing.Size(31, 26)
        Me.cmdE091.TabIndex = 92
        Me.cmdE091.Text = "Pa"
        Me.cmdE091.UseVisualStyleBackColor = False
        '
        'cmdE090
        '
        Me.cmdE090.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE090.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE090.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE090.Location = New System.Drawing.Point(135, 220)
        Me.cmdE090.Name = "cmdE090"
        Me.cmdE090.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE090.Size = New System.Drawing.Size(31, 26)
        Me.cmdE090.TabIndex = 91
        Me.cmdE090.Text = "Th"
        Me.cmdE090.UseVisualStyleBackColor = False
        '
        'cmdE089
        '
        Me.cmdE089.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE089.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE089.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE089.Location = New System.Drawing.Point(105, 220)
        Me.cmdE089.Name = "cmdE089"
        Me.cmdE089.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE089.Size = New System.Drawing.Size(31, 26)
        Me.cmdE089.TabIndex = 90
        Me.cmdE089.Text = "Ac"
        Me.cmdE089.UseVisualStyleBackColor = False
        '
        'cmdE071
        '
        Me.cmdE071.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE071.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE071.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE071.Location = New System.Drawing.Point(525, 195)
        Me.cmdE071.Name = "cmdE071"
        Me.cmdE071.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE071.Size = New System.Drawing.Size(31, 26)
        Me.cmdE071.TabIndex = 71
        Me.cmdE071.Text = "Lu"
        Me.cmdE071.UseVisualStyleBackColor = False
        '
        'cmdE070
        '
        Me.cmdE070.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE070.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE070.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE070.Location = New System.Drawing.Point(495, 195)
        Me.cmdE070.Name = "cmdE070"
        Me.cmdE070.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE070.Size = New System.Drawing.Size(31, 26)
        Me.cmdE070.TabIndex = 70
        Me.cmdE070.Text = "Yb"
        Me.cmdE070.UseVisualStyleBackColor = False
        '
        'cmdE069
        '
        Me.cmdE069.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE069.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE069.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE069.Location = New System.Drawing.Point(465, 195)
        Me.cmdE069.Name = "cmdE069"
        Me.cmdE069.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE069.Size = New System.Drawing.Size(31, 26)
        Me.cmdE069.TabIndex = 69
        Me.cmdE069.Text = "Tm"
        Me.cmdE069.UseVisualStyleBackColor = False
        '
        'cmdE068
        '
        Me.cmdE068.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE068.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE068.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE068.Location = New System.Drawing.Point(435, 195)
        Me.cmdE068.Name = "cmdE068"
        Me.cmdE068.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE068.Size = New System.Drawing.Size(31, 26)
        Me.cmdE068.TabIndex = 68
        Me.cmdE068.Text = "Er"
        Me.cmdE068.UseVisualStyleBackColor = False
        '
        'cmdE067
        '
        Me.cmdE067.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE067.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE067.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE067.Location = New System.Drawing.Point(405, 195)
        Me.cmdE067.Name = "cmdE067"
        Me.cmdE067.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE067.Size = New System.Drawing.Size(31, 26)
        Me.cmdE067.TabIndex = 67
        Me.cmdE067.Text = "Ho"
        Me.cmdE067.UseVisualStyleBackColor = False
        '
        'cmdE066
        '
        Me.cmdE066.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE066.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE066.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE066.Location = New System.Drawing.Point(375, 195)
        Me.cmdE066.Name = "cmdE066"
        Me.cmdE066.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE066.Size = New System.Drawing.Size(31, 26)
        Me.cmdE066.TabIndex = 66
        Me.cmdE066.Text = "Dy"
        Me.cmdE066.UseVisualStyleBackColor = False
        '
        'cmdE065
        '
        Me.cmdE065.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE065.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE065.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE065.Location = New System.Drawing.Point(345, 195)
        Me.cmdE065.Name = "cmdE065"
        Me.cmdE065.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE065.Size = New System.Drawing.Size(31, 26)
        Me.cmdE065.TabIndex = 65
        Me.cmdE065.Text = "Tb"
        Me.cmdE065.UseVisualStyleBackColor = False
        '
        'cmdE064
        '
        Me.cmdE064.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE064.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE064.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE064.Location = New System.Drawing.Point(315, 195)
        Me.cmdE064.Name = "cmdE064"
        Me.cmdE064.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE064.Size = New System.Drawing.Size(31, 26)
        Me.cmdE064.TabIndex = 64
        Me.cmdE064.Text = "Gd"
        Me.cmdE064.UseVisualStyleBackColor = False
        '
        'cmdE063
        '
        Me.cmdE063.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE063.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE063.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE063.Location = New System.Drawing.Point(285, 195)
        Me.cmdE063.Name = "cmdE063"
        Me.cmdE063.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE063.Size = New System.Drawing.Size(31, 26)
        Me.cmdE063.TabIndex = 63
        Me.cmdE063.Text = "Eu"
        Me.cmdE063.UseVisualStyleBackColor = False
        '
        'cmdE062
        '
        Me.cmdE062.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE062.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE062.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE062.Location = New System.Drawing.Point(255, 195)
        Me.cmdE062.Name = "cmdE062"
        Me.cmdE062.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE062.Size = New System.Drawing.Size(31, 26)
        Me.cmdE062.TabIndex = 62
        Me.cmdE062.Text = "Sm"
        Me.cmdE062.UseVisualStyleBackColor = False
        '
        'cmdE061
        '
        Me.cmdE061.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE061.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE061.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE061.Location = New System.Drawing.Point(225, 195)
        Me.cmdE061.Name = "cmdE061"
        Me.cmdE061.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE061.Size = New System.Drawing.Size(31, 26)
        Me.cmdE061.TabIndex = 61
        Me.cmdE061.Text = "Pm"
        Me.cmdE061.UseVisualStyleBackColor = False
        '
        'cmdE060
        '
        Me.cmdE060.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE060.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE060.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE060.Location = New System.Drawing.Point(195, 195)
        Me.cmdE060.Name = "cmdE060"
        Me.cmdE060.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE060.Size = New System.Drawing.Size(31, 26)
        Me.cmdE060.TabIndex = 60
        Me.cmdE060.Text = "Nd"
        Me.cmdE060.UseVisualStyleBackColor = False
        '
        'cmdE059
        '
        Me.cmdE059.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE059.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE059.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE059.Location = New System.Drawing.Point(165, 195)
        Me.cmdE059.Name = "cmdE059"
        Me.cmdE059.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE059.Size = New System.Drawing.Size(31, 26)
        Me.cmdE059.TabIndex = 59
        Me.cmdE059.Text = "Pr"
        Me.cmdE059.UseVisualStyleBackColor = False
        '
        'cmdE058
        '
        Me.cmdE058.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE058.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE058.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE058.Location = New System.Drawing.Point(135, 195)
        Me.cmdE058.Name = "cmdE058"
        Me.cmdE058.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE058.Size = New System.Drawing.Size(31, 26)
        Me.cmdE058.TabIndex = 58
        Me.cmdE058.Text = "Ce"
        Me.cmdE058.UseVisualStyleBackColor = False
        '
        'cmdE057
        '
        Me.cmdE057.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE057.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE057.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE057.Location = New System.Drawing.Point(105, 195)
        Me.cmdE057.Name = "cmdE057"
        Me.cmdE057.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE057.Size = New System.Drawing.Size(31, 26)
        Me.cmdE057.TabIndex = 57
        Me.cmdE057.Text = "La"
        Me.cmdE057.UseVisualStyleBackColor = False
        '
        'cmdE088
        '
        Me.cmdE088.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE088.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE088.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE088.Location = New System.Drawing.Point(45, 165)
        Me.cmdE088.Name = "cmdE088"
        Me.cmdE088.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE088.Size = New System.Drawing.Size(31, 26)
        Me.cmdE088.TabIndex = 88
        Me.cmdE088.Text = "Ra"
        Me.cmdE088.UseVisualStyleBackColor = False
        '
        'cmdE087
        '
        Me.cmdE087.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE087.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE087.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE087.Location = New System.Drawing.Point(15, 165)
        Me.cmdE087.Name = "cmdE087"
        Me.cmdE087.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE087.Size = New System.Drawing.Size(31, 26)
        Me.cmdE087.TabIndex = 87
        Me.cmdE087.Text = "Fr"
        Me.cmdE087.UseVisualStyleBackColor = False
        '
        'cmdE056
        '
        Me.cmdE056.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE056.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE056.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE056.Location = New System.Drawing.Point(45, 140)
        Me.cmdE056.Name = "cmdE056"
        Me.cmdE056.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE056.Size = New System.Drawing.Size(31, 26)
        Me.cmdE056.TabIndex = 55
        Me.cmdE056.Text = "Ba"
        Me.cmdE056.UseVisualStyleBackColor = False
        '
        'cmdE055
        '
        Me.cmdE055.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE055.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE055.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE055.Location = New System.Drawing.Point(15, 140)
        Me.cmdE055.Name = "cmdE055"
        Me.cmdE055.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE055.Size = New System.Drawing.Size(31, 26)
        Me.cmdE055.TabIndex = 54
        Me.cmdE055.Text = "Cs"
        Me.cmdE055.UseVisualStyleBackColor = False
        '
        'cmdE054
        '
        Me.cmdE054.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE054.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE054.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE054.Location = New System.Drawing.Point(525, 115)
        Me.cmdE054.Name = "cmdE054"
        Me.cmdE054.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE054.Size = New System.Drawing.Size(31, 26)
        Me.cmdE054.TabIndex = 53
        Me.cmdE054.Text = "Xe"
        Me.cmdE054.UseVisualStyleBackColor = False
        '
        'cmdE053
        '
        Me.cmdE053.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE053.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE053.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE053.Location = New System.Drawing.Point(495, 115)
        Me.cmdE053.Name = "cmdE053"
        Me.cmdE053.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE053.Size = New System.Drawing.Size(31, 26)
        Me.cmdE053.TabIndex = 52
        Me.cmdE053.Text = "I"
        Me.cmdE053.UseVisualStyleBackColor = False
        '
        'cmdE052
        '
        Me.cmdE052.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE052.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE052.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE052.Location = New System.Drawing.Point(465, 115)
        Me.cmdE052.Name = "cmdE052"
        Me.cmdE052.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE052.Size = New System.Drawing.Size(31, 26)
        Me.cmdE052.TabIndex = 51
        Me.cmdE052.Text = "Te"
        Me.cmdE052.UseVisualStyleBackColor = False
        '
        'cmdE051
        '
        Me.cmdE051.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE051.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE051.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE051.Location = New System.Drawing.Point(435, 115)
        Me.cmdE051.Name = "cmdE051"
        Me.cmdE051.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE051.Size = New System.Drawing.Size(31, 26)
        Me.cmdE051.TabIndex = 50
        Me.cmdE051.Text = "Sb"
        Me.cmdE051.UseVisualStyleBackColor = False
        '
        'cmdE050
        '
        Me.cmdE050.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE050.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE050.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE050.Location = New System.Drawing.Point(405, 115)
        Me.cmdE050.Name = "cmdE050"
        Me.cmdE050.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE050.Size = New System.Drawing.Size(31, 26)
        Me.cmdE050.TabIndex = 49
        Me.cmdE050.Text = "Sn"
        Me.cmdE050.UseVisualStyleBackColor = False
        '
        'cmdE049
        '
        Me.cmdE049.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE049.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE049.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE049.Location = New System.Drawing.Point(375, 115)
        Me.cmdE049.Name = "cmdE049"
        Me.cmdE049.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE049.Size = New System.Drawing.Size(31, 26)
        Me.cmdE049.TabIndex = 48
        Me.cmdE049.Text = "In"
        Me.cmdE049.UseVisualStyleBackColor = False
        '
        'cmdE048
        '
        Me.cmdE048.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE048.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE048.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE048.Location = New System.Drawing.Point(345, 115)
        Me.cmdE048.Name = "cmdE048"
        Me.cmdE048.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE048.Size = New System.Drawing.Size(31, 26)
        Me.cmdE048.TabIndex = 47
        Me.cmdE048.Text = "Cd"
        Me.cmdE048.UseVisualStyleBackColor = False
        '
        'cmdE047
        '
        Me.cmdE047.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE047.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE047.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE047.Location = New System.Drawing.Point(315, 115)
        Me.cmdE047.Name = "cmdE047"
        Me.cmdE047.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE047.Size = New System.Drawing.Size(31, 26)
        Me.cmdE047.TabIndex = 46
        Me.cmdE047.Text = "Ag"
        Me.cmdE047.UseVisualStyleBackColor = False
        '
        'cmdE046
        '
        Me.cmdE046.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE046.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE046.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE046.Location = New System.Drawing.Point(285, 115)
        Me.cmdE046.Name = "cmdE046"
        Me.cmdE046.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE046.Size = New System.Drawing.Size(31, 26)
        Me.cmdE046.TabIndex = 45
        Me.cmdE046.Text = "Pd"
        Me.cmdE046.UseVisualStyleBackColor = False
        '
        'cmdE045
        '
        Me.cmdE045.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE045.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE045.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE045.Location = New System.Drawing.Point(255, 115)
        Me.cmdE045.Name = "cmdE045"
        Me.cmdE045.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE045.Size = New System.Drawing.Size(31, 26)
        Me.cmdE045.TabIndex = 44
        Me.cmdE045.Text = "Rh"
        Me.cmdE045.UseVisualStyleBackColor = False
        '
        'cmdE044
        '
        Me.cmdE044.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE044.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE044.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE044.Location = New System.Drawing.Point(225, 115)
        Me.cmdE044.Name = "cmdE044"
        Me.cmdE044.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE044.Size = New System.Drawing.Size(31, 26)
        Me.cmdE044.TabIndex = 43
        Me.cmdE044.Text = "Ru"
        Me.cmdE044.UseVisualStyleBackColor = False
        '
        'cmdE043
        '
        Me.cmdE043.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE043.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE043.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE043.Location = New System.Drawing.Point(195, 115)
        Me.cmdE043.Name = "cmdE043"
        Me.cmdE043.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE043.Size = New System.Drawing.Size(31, 26)
        Me.cmdE043.TabIndex = 42
        Me.cmdE043.Text = "Tc"
        Me.cmdE043.UseVisualStyleBackColor = False
        '
        'cmdE042
        '
        Me.cmdE042.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE042.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE042.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE042.Location = New System.Drawing.Point(165, 115)
        Me.cmdE042.Name = "cmdE042"
        Me.cmdE042.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE042.Size = New System.Drawing.Size(31, 26)
        Me.cmdE042.TabIndex = 41
        Me.cmdE042.Text = "Mo"
        Me.cmdE042.UseVisualStyleBackColor = False
        '
        'cmdE041
        '
        Me.cmdE041.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE041.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE041.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE041.Location = New System.Drawing.Point(135, 115)
        Me.cmdE041.Name = "cmdE041"
        Me.cmdE041.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE041.Size = New System.Drawing.Size(31, 26)
        Me.cmdE041.TabIndex = 40
        Me.cmdE041.Text = "Nb"
        Me.cmdE041.UseVisualStyleBackColor = False
        '
        'cmdE040
        '
        Me.cmdE040.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE040.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE040.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE040.Location = New System.Drawing.Point(105, 115)
        Me.cmdE040.Name = "cmdE040"
        Me.cmdE040.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE040.Size = New System.Drawing.Size(31, 26)
        Me.cmdE040.TabIndex = 39
        Me.cmdE040.Text = "Zr"
        Me.cmdE040.UseVisualStyleBackColor = False
        '
        'cmdE039
        '
        Me.cmdE039.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE039.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE039.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE039.Location = New System.Drawing.Point(75, 115)
        Me.cmdE039.Name = "cmdE039"
        Me.cmdE039.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE039.Size = New System.Drawing.Size(31, 26)
        Me.cmdE039.TabIndex = 38
        Me.cmdE039.Text = "Y"
        Me.cmdE039.UseVisualStyleBackColor = False
        '
        'cmdE038
        '
        Me.cmdE038.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE038.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE038.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE038.Location = New System.Drawing.Point(45, 115)
        Me.cmdE038.Name = "cmdE038"
        Me.cmdE038.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE038.Size = New System.Drawing.Size(31, 26)
        Me.cmdE038.TabIndex = 37
        Me.cmdE038.Text = "Sr"
        Me.cmdE038.UseVisualStyleBackColor = False
        '
        'cmdE037
        '
        Me.cmdE037.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE037.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE037.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE037.Location = New System.Drawing.Point(15, 115)
        Me.cmdE037.Name = "cmdE037"
        Me.cmdE037.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE037.Size = New System.Drawing.Size(31, 26)
        Me.cmdE037.TabIndex = 36
        Me.cmdE037.Text = "Rb"
        Me.cmdE037.UseVisualStyleBackColor = False
        '
        'cmdE036
        '
        Me.cmdE036.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE036.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE036.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE036.Location = New System.Drawing.Point(525, 90)
        Me.cmdE036.Name = "cmdE036"
        Me.cmdE036.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE036.Size = New System.Drawing.Size(31, 26)
        Me.cmdE036.TabIndex = 35
        Me.cmdE036.Text = "Kr"
        Me.cmdE036.UseVisualStyleBackColor = False
        '
        'cmdE035
        '
        Me.cmdE035.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE035.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE035.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE035.Location = New System.Drawing.Point(495, 90)
        Me.cmdE035.Name = "cmdE035"
        Me.cmdE035.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE035.Size = New System.Drawing.Size(31, 26)
        Me.cmdE035.TabIndex = 34
        Me.cmdE035.Text = "Br"
        Me.cmdE035.UseVisualStyleBackColor = False
        '
        'cmdE034
        '
        Me.cmdE034.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE034.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE034.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE034.Location = New System.Drawing.Point(465, 90)
        Me.cmdE034.Name = "cmdE034"
        Me.cmdE034.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE034.Size = New System.Drawing.Size(31, 26)
        Me.cmdE034.TabIndex = 33
        Me.cmdE034.Text = "Se"
        Me.cmdE034.UseVisualStyleBackColor = False
        '
        'cmdE033
        '
        Me.cmdE033.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE033.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE033.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE033.Location = New System.Drawing.Point(435, 90)
        Me.cmdE033.Name = "cmdE033"
        Me.cmdE033.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE033.Size = New System.Drawing.Size(31, 26)
        Me.cmdE033.TabIndex = 32
        Me.cmdE033.Text = "As"
        Me.cmdE033.UseVisualStyleBackColor = False
        '
        'cmdE032
        '
        Me.cmdE032.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE032.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE032.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE032.Location = New System.Drawing.Point(405, 90)
        Me.cmdE032.Name = "cmdE032"
        Me.cmdE032.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE032.Size = New System.Drawing.Size(31, 26)
        Me.cmdE032.TabIndex = 31
        Me.cmdE032.Text = "Ge"
        Me.cmdE032.UseVisualStyleBackColor = False
        '
        'cmdE031
        '
        Me.cmdE031.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE031.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE031.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE031.Location = New System.Drawing.Point(375, 90)
        Me.cmdE031.Name = "cmdE031"
        Me.cmdE031.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE031.Size = New System.Drawing.Size(31, 26)
        Me.cmdE031.TabIndex = 30
        Me.cmdE031.Text = "Ga"
        Me.cmdE031.UseVisualStyleBackColor = False
        '
        'cmdE030
        '
        Me.cmdE030.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE030.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE030.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE030.Location = New System.Drawing.Point(345, 90)
        Me.cmdE030.Name = "cmdE030"
        Me.cmdE030.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE030.Size = New System.Drawing.Size(31, 26)
        Me.cmdE030.TabIndex = 29
        Me.cmdE030.Text = "Zn"
        Me.cmdE030.UseVisualStyleBackColor = False
        '
        'cmdE029
        '
        Me.cmdE029.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE029.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE029.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE029.Location = New System.Drawing.Point(315, 90)
        Me.cmdE029.Name = "cmdE029"
        Me.cmdE029.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE029.Size = New System.Drawing.Size(31, 26)
        Me.cmdE029.TabIndex = 28
        Me.cmdE029.Text = "Cu"
        Me.cmdE029.UseVisualStyleBackColor = False
        '
        'cmdE028
        '
        Me.cmdE028.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE028.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE028.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE028.Location = New System.Drawing.Point(285, 90)
        Me.cmdE028.Name = "cmdE028"
        Me.cmdE028.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE028.Size = New System.Drawing.Size(31, 26)
        Me.cmdE028.TabIndex = 27
        Me.cmdE028.Text = "Ni"
        Me.cmdE028.UseVisualStyleBackColor = False
        '
        'cmdE027
        '
        Me.cmdE027.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE027.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE027.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE027.Location = New System.Drawing.Point(255, 90)
        Me.cmdE027.Name = "cmdE027"
        Me.cmdE027.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE027.Size = New System.Drawing.Size(31, 26)
        Me.cmdE027.TabIndex = 26
        Me.cmdE027.Text = "Co"
        Me.cmdE027.UseVisualStyleBackColor = False
        '
        'cmdE026
        '
        Me.cmdE026.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE026.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE026.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE026.Location = New System.Drawing.Point(225, 90)
        Me.cmdE026.Name = "cmdE026"
        Me.cmdE026.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE026.Size = New System.Drawing.Size(31, 26)
        Me.cmdE026.TabIndex = 25
        Me.cmdE026.Text = "Fe"
        Me.cmdE026.UseVisualStyleBackColor = False
        '
        'cmdE025
        '
        Me.cmdE025.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE025.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE025.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE025.Location = New System.Drawing.Point(195, 90)
        Me.cmdE025.Name = "cmdE025"
        Me.cmdE025.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE025.Size = New System.Drawing.Size(31, 26)
        Me.cmdE025.TabIndex = 24
        Me.cmdE025.Text = "Mn"
        Me.cmdE025.UseVisualStyleBackColor = False
        '
        'cmdE024
        '
        Me.cmdE024.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE024.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE024.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE024.Location = New System.Drawing.Point(165, 90)
        Me.cmdE024.Name = "cmdE024"
        Me.cmdE024.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE024.Size = New System.Drawing.Size(31, 26)
        Me.cmdE024.TabIndex = 23
        Me.cmdE024.Text = "Cr"
        Me.cmdE024.UseVisualStyleBackColor = False
        '
        'cmdE023
        '
        Me.cmdE023.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE023.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE023.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE023.Location = New System.Drawing.Point(135, 90)
        Me.cmdE023.Name = "cmdE023"
        Me.cmdE023.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE023.Size = New System.Drawing.Size(31, 26)
        Me.cmdE023.TabIndex = 22
        Me.cmdE023.Text = "V"
        Me.cmdE023.UseVisualStyleBackColor = False
        '
        'cmdE022
        '
        Me.cmdE022.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE022.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE022.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE022.Location = New System.Drawing.Point(105, 90)
        Me.cmdE022.Name = "cmdE022"
        Me.cmdE022.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE022.Size = New System.Drawing.Size(31, 26)
        Me.cmdE022.TabIndex = 21
        Me.cmdE022.Text = "Ti"
        Me.cmdE022.UseVisualStyleBackColor = False
        '
        'cmdE021
        '
        Me.cmdE021.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE021.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE021.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE021.Location = New System.Drawing.Point(75, 90)
        Me.cmdE021.Name = "cmdE021"
        Me.cmdE021.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE021.Size = New System.Drawing.Size(31, 26)
        Me.cmdE021.TabIndex = 20
        Me.cmdE021.Text = "Sc"
        Me.cmdE021.UseVisualStyleBackColor = False
        '
        'cmdE020
        '
        Me.cmdE020.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE020.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE020.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE020.Location = New System.Drawing.Point(45, 90)
        Me.cmdE020.Name = "cmdE020"
        Me.cmdE020.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE020.Size = New System.Drawing.Size(31, 26)
        Me.cmdE020.TabIndex = 19
        Me.cmdE020.Text = "Ca"
        Me.cmdE020.UseVisualStyleBackColor = False
        '
        'cmdE019
        '
        Me.cmdE019.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE019.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE019.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE019.Location = New System.Drawing.Point(15, 90)
        Me.cmdE019.Name = "cmdE019"
        Me.cmdE019.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE019.Size = New System.Drawing.Size(31, 26)
        Me.cmdE019.TabIndex = 18
        Me.cmdE019.Text = "K"
        Me.cmdE019.UseVisualStyleBackColor = False
        '
        'cmdE018
        '
        Me.cmdE018.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE018.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE018.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE018.Location = New System.Drawing.Point(525, 65)
        Me.cmdE018.Name = "cmdE018"
        Me.cmdE018.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE018.Size = New System.Drawing.Size(31, 26)
        Me.cmdE018.TabIndex = 17
        Me.cmdE018.Text = "Ar"
        Me.cmdE018.UseVisualStyleBackColor = False
        '
        'cmdE017
        '
        Me.cmdE017.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE017.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE017.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE017.Location = New System.Drawing.Point(495, 65)
        Me.cmdE017.Name = "cmdE017"
        Me.cmdE017.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE017.Size = New System.Drawing.Size(31, 26)
        Me.cmdE017.TabIndex = 16
        Me.cmdE017.Text = "Cl"
        Me.cmdE017.UseVisualStyleBackColor = False
        '
        'cmdE016
        '
        Me.cmdE016.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE016.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE016.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE016.Location = New System.Drawing.Point(465, 65)
        Me.cmdE016.Name = "cmdE016"
        Me.cmdE016.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE016.Size = New System.Drawing.Size(31, 26)
        Me.cmdE016.TabIndex = 15
        Me.cmdE016.Text = "S"
        Me.cmdE016.UseVisualStyleBackColor = False
        '
        'cmdE015
        '
        Me.cmdE015.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE015.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE015.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE015.Location = New System.Drawing.Point(435, 65)
        Me.cmdE015.Name = "cmdE015"
        Me.cmdE015.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE015.Size = New System.Drawing.Size(31, 26)
        Me.cmdE015.TabIndex = 14
        Me.cmdE015.Text = "P"
        Me.cmdE015.UseVisualStyleBackColor = False
        '
        'cmdE014
        '
        Me.cmdE014.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE014.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE014.Location = New System.Drawing.Point(405, 65)
        Me.cmdE014.Name = "cmdE014"
        Me.cmdE014.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE014.Size = New System.Drawing.Size(31, 26)
        Me.cmdE014.TabIndex = 13
        Me.cmdE014.Text = "Si"
        Me.cmdE014.UseVisualStyleBackColor = False
        '
        'cmdE013
        '
        Me.cmdE013.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE013.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE013.Location = New System.Drawing.Point(375, 65)
        Me.cmdE013.Name = "cmdE013"
        Me.cmdE013.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE013.Size = New System.Drawing.Size(31, 26)
        Me.cmdE013.TabIndex = 12
        Me.cmdE013.Text = "Al"
        Me.cmdE013.UseVisualStyleBackColor = False
        '
        'cmdE012
        '
        Me.cmdE012.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE012.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE012.Location = New System.Drawing.Point(45, 65)
        Me.cmdE012.Name = "cmdE012"
        Me.cmdE012.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE012.Size = New System.Drawing.Size(31, 26)
        Me.cmdE012.TabIndex = 11
        Me.cmdE012.Text = "Mg"
        Me.cmdE012.UseVisualStyleBackColor = False
        '
        'cmdE011
        '
        Me.cmdE011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE011.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE011.Location = New System.Drawing.Point(15, 65)
        Me.cmdE011.Name = "cmdE011"
        Me.cmdE011.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE011.Size = New System.Drawing.Size(31, 26)
        Me.cmdE011.TabIndex = 10
        Me.cmdE011.Text = "Na"
        Me.cmdE011.UseVisualStyleBackColor = False
        '
        'cmdE010
        '
        Me.cmdE010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE010.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE010.Location = New System.Drawing.Point(525, 40)
        Me.cmdE010.Name = "cmdE010"
        Me.cmdE010.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE010.Size = New System.Drawing.Size(31, 26)
        Me.cmdE010.TabIndex = 9
        Me.cmdE010.Text = "Ne"
        Me.cmdE010.UseVisualStyleBackColor = False
        '
        'cmdE009
        '
        Me.cmdE009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE009.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE009.Location = New System.Drawing.Point(495, 40)
        Me.cmdE009.Name = "cmdE009"
        Me.cmdE009.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE009.Size = New System.Drawing.Size(31, 26)
        Me.cmdE009.TabIndex = 8
        Me.cmdE009.Text = "F"
        Me.cmdE009.UseVisualStyleBackColor = False
        '
        'cmdE008
        '
        Me.cmdE008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE008.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE008.Location = New System.Drawing.Point(465, 40)
        Me.cmdE008.Name = "cmdE008"
        Me.cmdE008.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE008.Size = New System.Drawing.Size(31, 26)
        Me.cmdE008.TabIndex = 7
        Me.cmdE008.Text = "O"
        Me.cmdE008.UseVisualStyleBackColor = False
        '
        'cmdE007
        '
        Me.cmdE007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE007.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE007.Location = New System.Drawing.Point(435, 40)
        Me.cmdE007.Name = "cmdE007"
        Me.cmdE007.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE007.Size = New System.Drawing.Size(31, 26)
        Me.cmdE007.TabIndex = 6
        Me.cmdE007.Text = "N"
        Me.cmdE007.UseVisualStyleBackColor = False
        '
        'cmdE006
        '
        Me.cmdE006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE006.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE006.Location = New System.Drawing.Point(405, 40)
        Me.cmdE006.Name = "cmdE006"
        Me.cmdE006.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE006.Size = New System.Drawing.Size(31, 26)
        Me.cmdE006.TabIndex = 5
        Me.cmdE006.Text = "C"
        Me.cmdE006.UseVisualStyleBackColor = False
        '
        'cmdE005
        '
        Me.cmdE005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE005.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE005.Location = New System.Drawing.Point(375, 40)
        Me.cmdE005.Name = "cmdE005"
        Me.cmdE005.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE005.Size = New System.Drawing.Size(31, 26)
        Me.cmdE005.TabIndex = 4
        Me.cmdE005.Text = "B"
        Me.cmdE005.UseVisualStyleBackColor = False
        '
        'cmdE004
        '
        Me.cmdE004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE004.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE004.Location = New System.Drawing.Point(45, 40)
        Me.cmdE004.Name = "cmdE004"
        Me.cmdE004.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE004.Size = New System.Drawing.Size(31, 26)
        Me.cmdE004.TabIndex = 3
        Me.cmdE004.Text = "Be"
        Me.cmdE004.UseVisualStyleBackColor = False
        '
        'cmdE003
        '
        Me.cmdE003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE003.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE003.Location = New System.Drawing.Point(15, 40)
        Me.cmdE003.Name = "cmdE003"
        Me.cmdE003.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE003.Size = New System.Drawing.Size(31, 26)
        Me.cmdE003.TabIndex = 2
        Me.cmdE003.Text = "Li"
        Me.cmdE003.UseVisualStyleBackColor = False
        '
        'cmdE002
        '
        Me.cmdE002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE002.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE002.Location = New System.Drawing.Point(525, 15)
        Me.cmdE002.Name = "cmdE002"
        Me.cmdE002.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE002.Size = New System.Drawing.Size(31, 26)
        Me.cmdE002.TabIndex = 1
        Me.cmdE002.Text = "He"
        Me.cmdE002.UseVisualStyleBackColor = False
        '
        'cmdE001
        '
        Me.cmdE001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE001.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE001.Location = New System.Drawing.Point(15, 15)
        Me.cmdE001.Name = "cmdE001"
        Me.cmdE001.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE001.Size = New System.Drawing.Size(31, 26)
        Me.cmdE001.TabIndex = 0
        Me.cmdE001.Text = "H"
        Me.cmdE001.UseVisualStyleBackColor = False
        '
        'lblSelect
        '
        Me.lblSelect.BackColor = System.Drawing.SystemColors.Window
        Me.lblSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSelect.Location = New System.Drawing.Point(15, 260)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelect.Size = New System.Drawing.Size(630, 21)
        Me.lblSelect.TabIndex = 112
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(40, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "** actinoid"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(40, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "* lanthanoid"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.optElementBool0)
        Me.GroupBox1.Controls.Add(Me.optElementBool1)
        Me.GroupBox1.Controls.Add(Me.optElementBool2)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(15, 284)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(173, 38)
        Me.GroupBox1.TabIndex = 116
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "BOOL"
        '
        'optElementBool0
        '
        Me.optElementBool0.BackColor = System.Drawing.SystemColors.Control
        Me.optElementBool0.Checked = True
        Me.optElementBool0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optElementBool0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optElementBool0.Location = New System.Drawing.Point(10, 15)
        Me.optElementBool0.Name = "optElementBool0"
        Me.optElementBool0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optElementBool0.Size = New System.Drawing.Size(49, 17)
        Me.optElementBool0.TabIndex = 81
        Me.optElementBool0.TabStop = True
        Me.optElementBool0.Text = "AND"
        Me.optElementBool0.UseVisualStyleBackColor = False
        '
        'optElementBool1
        '
        Me.optElementBool1.BackColor = System.Drawing.SystemColors.Control
        Me.optElementBool1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optElementBool1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optElementBool1.Location = New System.Drawing.Point(65, 15)
        Me.optElementBool1.Name = "optElementBool1"
        Me.optElementBool1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optElementBool1.Size = New System.Drawing.Size(49, 17)
        Me.optElementBool1.TabIndex = 80
        Me.optElementBool1.TabStop = True
        Me.optElementBool1.Text = "OR"
        Me.optElementBool1.UseVisualStyleBackColor = False
        '
        'optElementBool2
        '
        Me.optElementBool2.BackColor = System.Drawing.SystemColors.Control
        Me.optElementBool2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optElementBool2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optElementBool2.Location = New System.Drawing.Point(120, 15)
        Me.optElementBool2.Name = "optElementBool2"
        Me.optElementBool2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optElementBool2.Size = New System.Drawing.Size(52, 17)
        Me.optElementBool2.TabIndex = 79
        Me.optElementBool2.TabStop = True
        Me.optElementBool2.Text = "NOT"
        Me.optElementBool2.UseVisualStyleBackColor = False
        '
        'cmdEGroup0
        '
        Me.cmdEGroup0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEGroup0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup0.Location = New System.Drawing.Point(555, 15)
        Me.cmdEGroup0.Name = "cmdEGroup0"
        Me.cmdEGroup0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup0.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup0.TabIndex = 117
        Me.cmdEGroup0.Text = "Alkali Metals"
        Me.cmdEGroup0.UseVisualStyleBackColor = False
        '
        'cmdEGroup1
        '
        Me.cmdEGroup1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdEGroup1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup1.Location = New System.Drawing.Point(555, 40)
        Me.cmdEGroup1.Name = "cmdEGroup1"
        Me.cmdEGroup1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup1.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup1.TabIndex = 118
        Me.cmdEGroup1.Text = "Alkali Earth"
        Me.cmdEGroup1.UseVisualStyleBackColor = False
        '
        'cmdEGroup3
        '
        Me.cmdEGroup3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEGroup3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup3.Location = New System.Drawing.Point(555, 65)
        Me.cmdEGroup3.Name = "cmdEGroup3"
        Me.cmdEGroup3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup3.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup3.TabIndex = 119
        Me.cmdEGroup3.Text = "Base Metals"
        Me.cmdEGroup3.UseVisualStyleBackColor = False
        '
        'cmdEGroup4
        '
        Me.cmdEGroup4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdEGroup4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup4.Location = New System.Drawing.Point(555, 90)
        Me.cmdEGroup4.Name = "cmdEGroup4"
        Me.cmdEGroup4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup4.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup4.TabIndex = 120
        Me.cmdEGroup4.Text = "Metalloid"
        Me.cmdEGroup4.UseVisualStyleBackColor = False
        '
        'cmdEGroup5
        '
        Me.cmdEGroup5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdEGroup5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup5.Location = New System.Drawing.Point(555, 115)
        Me.cmdEGroup5.Name = "cmdEGroup5"
        Me.cmdEGroup5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup5.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup5.TabIndex = 121
        Me.cmdEGroup5.Text = "Nonmetals"
        Me.cmdEGroup5.UseVisualStyleBackColor = False
        '
        'cmdEGroup2
        '
        Me.cmdEGroup2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdEGroup2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup2.Location = New System.Drawing.Point(555, 195)
        Me.cmdEGroup2.Name = "cmdEGroup2"
        Me.cmdEGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup2.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup2.TabIndex = 122
        Me.cmdEGroup2.Text = "Transition"
        Me.cmdEGroup2.UseVisualStyleBackColor = False
        '
        'cmdEGroup6
        '
        Me.cmdEGroup6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdEGroup6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup6.Location = New System.Drawing.Point(555, 140)
        Me.cmdEGroup6.Name = "cmdEGroup6"
        Me.cmdEGroup6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup6.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup6.TabIndex = 123
        Me.cmdEGroup6.Text = "Halogens"
        Me.cmdEGroup6.UseVisualStyleBackColor = False
        '
        'cmdEGroup7
        '
        Me.cmdEGroup7.BackColor = System.Drawing.Color.Fuchsia
        Me.cmdEGroup7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEGroup7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEGroup7.Location = New System.Drawing.Point(555, 165)
        Me.cmdEGroup7.Name = "cmdEGroup7"
        Me.cmdEGroup7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEGroup7.Size = New System.Drawing.Size(90, 26)
        Me.cmdEGroup7.TabIndex = 124
        Me.cmdEGroup7.Text = "Rare Gases"
        Me.cmdEGroup7.UseVisualStyleBackColor = False
        '
        'cmdE118
        '
        Me.cmdE118.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE118.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE118.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdE118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE118.Location = New System.Drawing.Point(525, 165)
        Me.cmdE118.Name = "cmdE118"
        Me.cmdE118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE118.Size = New System.Drawing.Size(31, 26)
        Me.cmdE118.TabIndex = 139
        Me.cmdE118.Text = "Og"
        Me.cmdE118.UseVisualStyleBackColor = False
        '
        'cmdE117
        '
        Me.cmdE117.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE117.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE117.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdE117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE117.Location = New System.Drawing.Point(495, 165)
        Me.cmdE117.Name = "cmdE117"
        Me.cmdE117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE117.Size = New System.Drawing.Size(31, 26)
        Me.cmdE117.TabIndex = 138
        Me.cmdE117.Text = "Ts"
        Me.cmdE117.UseVisualStyleBackColor = False
        '
        'cmdE116
        '
        Me.cmdE116.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE116.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE116.Location = New System.Drawing.Point(465, 165)
        Me.cmdE116.Name = "cmdE116"
        Me.cmdE116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE116.Size = New System.Drawing.Size(31, 26)
        Me.cmdE116.TabIndex = 137
        Me.cmdE116.Text = "Lv"
        Me.cmdE116.UseVisualStyleBackColor = False
        '
        'cmdE115
        '
        Me.cmdE115.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE115.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE115.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdE115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE115.Location = New System.Drawing.Point(435, 165)
        Me.cmdE115.Name = "cmdE115"
        Me.cmdE115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE115.Size = New System.Drawing.Size(31, 26)
        Me.cmdE115.TabIndex = 136
        Me.cmdE115.Text = "Mc"
        Me.cmdE115.UseVisualStyleBackColor = False
        '
        'cmdE114
        '
        Me.cmdE114.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE114.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE114.Location = New System.Drawing.Point(405, 165)
        Me.cmdE114.Name = "cmdE114"
        Me.cmdE114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE114.Size = New System.Drawing.Size(31, 26)
        Me.cmdE114.TabIndex = 135
        Me.cmdE114.Text = "Fl"
        Me.cmdE114.UseVisualStyleBackColor = False
        '
        'cmdE113
        '
        Me.cmdE113.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE113.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE113.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdE113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE113.Location = New System.Drawing.Point(375, 165)
        Me.cmdE113.Name = "cmdE113"
        Me.cmdE113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE113.Size = New System.Drawing.Size(31, 26)
        Me.cmdE113.TabIndex = 134
        Me.cmdE113.Text = "Nh"
        Me.cmdE113.UseVisualStyleBackColor = False
        '
        'cmdE112
        '
        Me.cmdE112.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE112.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE112.Location = New System.Drawing.Point(345, 165)
        Me.cmdE112.Name = "cmdE112"
        Me.cmdE112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE112.Size = New System.Drawing.Size(31, 26)
        Me.cmdE112.TabIndex = 133
        Me.cmdE112.Text = "Cn"
        Me.cmdE112.UseVisualStyleBackColor = False
        '
        'cmdE111
        '
        Me.cmdE111.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE111.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE111.Location = New System.Drawing.Point(315, 165)
        Me.cmdE111.Name = "cmdE111"
        Me.cmdE111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE111.Size = New System.Drawing.Size(31, 26)
        Me.cmdE111.TabIndex = 132
        Me.cmdE111.Text = "Rg"
        Me.cmdE111.UseVisualStyleBackColor = False
        '
        'cmdE110
        '
        Me.cmdE110.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE110.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE110.Location = New System.Drawing.Point(285, 165)
        Me.cmdE110.Name = "cmdE110"
        Me.cmdE110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE110.Size = New System.Drawing.Size(31, 26)
        Me.cmdE110.TabIndex = 131
        Me.cmdE110.Text = "Ds"
        Me.cmdE110.UseVisualStyleBackColor = False
        '
        'cmdE109
        '
        Me.cmdE109.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE109.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE109.Location = New System.Drawing.Point(255, 165)
        Me.cmdE109.Name = "cmdE109"
        Me.cmdE109.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE109.Size = New System.Drawing.Size(31, 26)
        Me.cmdE109.TabIndex = 130
        Me.cmdE109.Text = "Mt"
        Me.cmdE109.UseVisualStyleBackColor = False
        '
        'cmdE108
        '
        Me.cmdE108.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE108.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE108.Location = New System.Drawing.Point(225, 165)
        Me.cmdE108.Name = "cmdE108"
        Me.cmdE108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE108.Size = New System.Drawing.Size(31, 26)
        Me.cmdE108.TabIndex = 129
        Me.cmdE108.Text = "Hs"
        Me.cmdE108.UseVisualStyleBackColor = False
        '
        'cmdE107
        '
        Me.cmdE107.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE107.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE107.Location = New System.Drawing.Point(195, 165)
        Me.cmdE107.Name = "cmdE107"
        Me.cmdE107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE107.Size = New System.Drawing.Size(31, 26)
        Me.cmdE107.TabIndex = 128
        Me.cmdE107.Text = "Bh"
        Me.cmdE107.UseVisualStyleBackColor = False
        '
        'cmdE106
        '
        Me.cmdE106.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE106.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE106.Location = New System.Drawing.Point(165, 165)
        Me.cmdE106.Name = "cmdE106"
        Me.cmdE106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE106.Size = New System.Drawing.Size(31, 26)
        Me.cmdE106.TabIndex = 127
        Me.cmdE106.Text = "Sg"
        Me.cmdE106.UseVisualStyleBackColor = False
        '
        'cmdE105
        '
        Me.cmdE105.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE105.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE105.Location = New System.Drawing.Point(135, 165)
        Me.cmdE105.Name = "cmdE105"
        Me.cmdE105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE105.Size = New System.Drawing.Size(31, 26)
        Me.cmdE105.TabIndex = 126
        Me.cmdE105.Text = "Db"
        Me.cmdE105.UseVisualStyleBackColor = False
        '
        'cmdE104
        '
        Me.cmdE104.BackColor = System.Drawing.SystemColors.Control
        Me.cmdE104.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdE104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdE104.Location = New System.Drawing.Point(105, 165)
        Me.cmdE104.Name = "cmdE104"
        Me.cmdE104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdE104.Size = New System.Drawing.Size(31, 26)
        Me.cmdE104.TabIndex = 125
        Me.cmdE104.Text = "Rf"
        Me.cmdE104.UseVisualStyleBackColor = False
        '
        'frmElement
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(660, 322)
        Me.Controls.Add(Me.cmdE118)
        Me.Controls.Add(Me.cmdE117)
        Me.Controls.Add(Me.cmdE116)
        Me.Controls.Add(Me.cmdE115)
        Me.Controls.Add(Me.cmdE114)
        Me.Controls.Add(Me.cmdE113)
        Me.Controls.Add(Me.cmdE112)
        Me.Controls.Add(Me.cmdE111)
        Me.Controls.Add(Me.cmdE110)
        Me.Controls.Add(Me.cmdE109)
        Me.Controls.Add(Me.cmdE108)
        Me.Controls.Add(Me.cmdE107)
        Me.Controls.Add(Me.cmdE106)
        Me.Controls.Add(Me.cmdE105)
        Me.Controls.Add(Me.cmdE104)
        Me.Controls.Add(Me.cmdEGroup7)
        Me.Controls.Add(Me.cmdEGroup6)
        Me.Controls.Add(Me.cmdEGroup2)
        Me.Controls.Add(Me.cmdEGroup5)
        Me.Controls.Add(Me.cmdEGroup4)
        Me.Controls.Add(Me.cmdEGroup3)
        Me.Controls.Add(Me.cmdEGroup1)
        Me.Controls.Add(Me.cmdEGroup0)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdElement0)
        Me.Controls.Add(Me.cmdElement1)
        Me.Controls.Add(Me.cmdElement2)
        Me.Controls.Add(Me.cmdE086)
        Me.Controls.Add(Me.cmdE085)
        Me.Controls.Add(Me.cmdE084)
        Me.Controls.Add(Me.cmdE083)
        Me.Controls.Add(Me.cmdE082)
        Me.Controls.Add(Me.cmdE081)
        Me.Controls.Add(Me.cmdE080)
        Me.Controls.Add(Me.cmdE079)
        Me.Controls.Add(Me.cmdE078)
        Me.Controls.Add(Me.cmdE077)
        Me.Controls.Add(Me.cmdE076)
        Me.Controls.Add(Me.cmdE075)
        Me.Controls.Add(Me.cmdE074)
        Me.Controls.Add(Me.cmdE073)
        Me.Controls.Add(Me.cmdE072)
        Me.Controls.Add(Me.cmdE120)
        Me.Controls.Add(Me.cmdE119)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdE103)
        Me.Controls.Add(Me.cmdE102)
        Me.Controls.Add(Me.cmdE101)
        Me.Controls.Add(Me.cmdE100)
        Me.Controls.Add(Me.cmdE099)
        Me.Controls.Add(Me.cmdE098)
        Me.Controls.Add(Me.cmdE097)
        Me.Controls.Add(Me.cmdE096)
        Me.Controls.Add(Me.cmdE095)
        Me.Controls.Add(Me.cmdE094)
        Me.Controls.Add(Me.cmdE093)
        Me.Controls.Add(Me.cmdE092)
        Me.Controls.Add(Me.cmdE091)
        Me.Controls.Add(Me.cmdE090)
        Me.Controls.Add(Me.cmdE089)
        Me.Controls.Add(Me.cmdE071)
        Me.Controls.Add(Me.cmdE070)
        Me.Controls.Add(Me.cmdE069)
        Me.Controls.Add(Me.cmdE068)
        Me.Controls.Add(Me.cmdE067)
        Me.Controls.Add(Me.cmdE066)
        Me.Controls.Add(Me.cmdE065)
        Me.Controls.Add(Me.cmdE064)
        Me.Controls.Add(Me.cmdE063)
        Me.Controls.Add(Me.cmdE062)
        Me.Controls.Add(Me.cmdE061)
        Me.Controls.Add(Me.cmdE060)
        Me.Controls.Add(Me.cmdE059)
        Me.Controls.Add(Me.cmdE058)
        Me.Controls.Add(Me.cmdE057)
        Me.Controls.Add(Me.cmdE088)
        Me.Controls.Add(Me.cmdE087)
        Me.Controls.Add(Me.cmdE056)
        Me.Controls.Add(Me.cmdE055)
        Me.Controls.Add(Me.cmdE054)
        Me.Controls.Add(Me.cmdE053)
        Me.Controls.Add(Me.cmdE052)
        Me.Controls.Add(Me.cmdE051)
        Me.Controls.Add(Me.cmdE050)
        Me.Controls.Add(Me.cmdE049)
        Me.Controls.Add(Me.cmdE048)
        Me.Controls.Add(Me.cmdE047)
        Me.Controls.Add(Me.cmdE046)
        Me.Controls.Add(Me.cmdE045)
        Me.Controls.Add(Me.cmdE044)
        Me.Controls.Add(Me.cmdE043)
        Me.Controls.Add(Me.cmdE042)
        Me.Controls.Add(Me.cmdE041)
        Me.Controls.Add(Me.cmdE040)
        Me.Controls.Add(Me.cmdE039)
        Me.Controls.Add(Me.cmdE038)
        Me.Controls.Add(Me.cmdE037)
        Me.Controls.Add(Me.cmdE036)
        Me.Controls.Add(Me.cmdE035)
        Me.Controls.Add(Me.cmdE034)
        Me.Controls.Add(Me.cmdE033)
        Me.Controls.Add(Me.cmdE032)
        Me.Controls.Add(Me.cmdE031)
        Me.Controls.Add(Me.cmdE030)
        Me.Controls.Add(Me.cmdE029)
        Me.Controls.Add(Me.cmdE028)
        Me.Controls.Add(Me.cmdE027)
        Me.Controls.Add(Me.cmdE026)
        Me.Controls.Add(Me.cmdE025)
        Me.Controls.Add(Me.cmdE024)
        Me.Controls.Add(Me.cmdE023)
        Me.Controls.Add(Me.cmdE022)
        Me.Controls.Add(Me.cmdE021)
        Me.Controls.Add(Me.cmdE020)
        Me.Controls.Add(Me.cmdE019)
        Me.Controls.Add(Me.cmdE018)
        Me.Controls.Add(Me.cmdE017)
        Me.Controls.Add(Me.cmdE016)
        Me.Controls.Add(Me.cmdE015)
        Me.Controls.Add(Me.cmdE014)
        Me.Controls.Add(Me.cmdE013)
        Me.Controls.Add(Me.cmdE012)
        Me.Controls.Add(Me.cmdE011)
        Me.Controls.Add(Me.cmdE010)
        Me.Controls.Add(Me.cmdE009)
        Me.Controls.Add(Me.cmdE008)
        Me.Controls.Add(Me.cmdE007)
        Me.Controls.Add(Me.cmdE006)
        Me.Controls.Add(Me.cmdE005)
        Me.Controls.Add(Me.cmdE004)
        Me.Controls.Add(Me.cmdE003)
        Me.Controls.Add(Me.cmdE002)
        Me.Controls.Add(Me.cmdE001)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmElement"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Periodical Table"
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 

End Class
