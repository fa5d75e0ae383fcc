<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOldDoc
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuCardClose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCardBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuCardSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCardBar2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuCardPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCardBar3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuCardExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRecentFile0 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _mnuRecentFile_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuRecentFile_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuRecentFile_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuRecentFile_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuRecentFile_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuRecentFile_5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCard As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEditBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuEditGOM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSearchDlg As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConvDsp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConv2Theta As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConvSin As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConvQ As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConvBar As System.Windows.Forms.ToolStripSeparator
	Public WithEvents _mnuConvSub_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuConvSub_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuConvSub_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuConvSub_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuConvSub_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuConvSub_5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuConvSub_6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConvSub1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConvSub2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConvWave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuConv As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionToolbar As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionStatusbar As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuOptionFormat As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptionD2Conv As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOption As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowCascade As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowTileHorizontal As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindowTileVertical As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents txtCardComment As System.Windows.Forms.RichTextBox
	Public WithEvents vscrollCard As System.Windows.Forms.VScrollBar
	Public WithEvents picCard2 As System.Windows.Forms.PictureBox
	Public WithEvents picCard1 As System.Windows.Forms.Panel
	Public WithEvents lblDsp As System.Windows.Forms.Label
	Public WithEvents lblK As System.Windows.Forms.Label
	Public WithEvents lblH As System.Windows.Forms.Label
	Public WithEvents lblL As System.Windows.Forms.Label
	Public WithEvents lblInt As System.Windows.Forms.Label
	Public WithEvents lblD As System.Windows.Forms.Label
	Public WithEvents lblCardRef3 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label27 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents lblCardRef2 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents lblCardRef1 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'注意: 以下のプロシージャは Windows フォーム デザイナで必要です
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuCard = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCardClose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCardBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCardSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCardBar2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCardPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCardBar3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCardExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecentFile0 = New System.Windows.Forms.ToolStripSeparator
        Me._mnuRecentFile_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecentFile_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecentFile_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecentFile_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecentFile_4 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRecentFile_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditGOM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSearchDlg = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvDsp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConv2Theta = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvSin = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvQ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvBar = New System.Windows.Forms.ToolStripSeparator
        Me.mnuConvWave = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuConvSub_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuConvSub_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuConvSub_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuConvSub_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuConvSub_4 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuConvSub_5 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuConvSub_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvSub1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvSub2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOption = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionToolbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionStatusbar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOptionFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptionD2Conv = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowCascade = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowTileHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWindowTileVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.txtCardComment = New System.Windows.Forms.RichTextBox
        Me.picCard1 = New System.Windows.Forms.Panel
        Me.vscrollCard = New System.Windows.Forms.VScrollBar
        Me.picCard2 = New System.Windows.Forms.PictureBox
        Me.lblDsp = New System.Windows.Forms.Label
        Me.lblK = New System.Windows.Forms.Label
        Me.lblH = New System.Windows.Forms.Label
        Me.lblL = New System.Windows.Forms.Label
        Me.lblInt = New System.Windows.Forms.Label
        Me.lblD = New System.Windows.Forms.Label
        Me.lblCardRef3 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblCardRef2 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblCardRef1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnl1 = New System.Windows.Forms.Panel
        Me.pnl4 = New System.Windows.Forms.Panel
        Me.pnl3 = New System.Windows.Forms.Panel
        Me.pnl2 = New System.Windows.Forms.Panel
        Me.pnl5 = New System.Windows.Forms.Panel
        Me.pnl6 = New System.Windows.Forms.Panel
        Me.pnl7 = New System.Windows.Forms.Panel
        Me.pnl8 = New System.Windows.Forms.Panel
        Me.pnl9 = New System.Windows.Forms.Panel
        Me.pnl10 = New System.Windows.Forms.Panel
        Me.MainMenu1.SuspendLayout()
        Me.picCard1.SuspendLayout()
        CType(Me.picCard2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCard, Me.mnuEdit, Me.mnuSearchDlg, Me.mnuConv, Me.mnuOption, Me.mnuWindow, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MainMenu1.Size = New System.Drawing.Size(694, 26)
        Me.MainMenu1.TabIndex = 44
        '
        'mnuCard
        '
        Me.mnuCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCardClose, Me.mnuCardBar1, Me.mnuCardSave, Me.mnuCardBar2, Me.mnuCardPrint, Me.mnuCardBar3, Me.mnuCardExit, Me.mnuRecentFile0, Me._mnuRecentFile_0, Me._mnuRecentFile_1, Me._mnuRecentFile_2, Me._mnuRecentFile_3, Me._mnuRecentFile_4, Me._mnuRecentFile_5})
        Me.mnuCard.Name = "mnuCard"
        Me.mnuCard.Size = New System.Drawing.Size(47, 22)
        Me.mnuCard.Text = "Card"
        '
        'mnuCardClose
        '
        Me.mnuCardClose.Name = "mnuCardClose"
        Me.mnuCardClose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuCardClose.Size = New System.Drawing.Size(205, 22)
        Me.mnuCardClose.Text = "Close (&Q)"
        '
        'mnuCardBar1
        '
        Me.mnuCardBar1.Name = "mnuCardBar1"
        Me.mnuCardBar1.Size = New System.Drawing.Size(202, 6)
        '
        'mnuCardSave
        '
        Me.mnuCardSave.Name = "mnuCardSave"
        Me.mnuCardSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuCardSave.Size = New System.Drawing.Size(205, 22)
        Me.mnuCardSave.Text = "Save Card (&S)"
        '
        'mnuCardBar2
        '
        Me.mnuCardBar2.Name = "mnuCardBar2"
        Me.mnuCardBar2.Size = New System.Drawing.Size(202, 6)
        '
        'mnuCardPrint
        '
        Me.mnuCardPrint.Name = "mnuCardPrint"
        Me.mnuCardPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuCardPrint.Size = New System.Drawing.Size(205, 22)
        Me.mnuCardPrint.Text = "Print Card (&P)"
        '
        'mnuCardBar3
        '
        Me.mnuCardBar3.Name = "mnuCardBar3"
        Me.mnuCardBar3.Size = New System.Drawing.Size(202, 6)
        '
        'mnuCardExit
        '
        Me.mnuCardExit.Name = "mnuCardExit"
        Me.mnuCardExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCardExit.Size = New System.Drawing.Size(205, 22)
        Me.mnuCardExit.Text = "Exit (&X)"
        '
        'mnuRecentFile0
        '
        Me.mnuRecentFile0.Name = "mnuRecentFile0"
        Me.mnuRecentFile0.Size = New System.Drawing.Size(202, 6)
        Me.mnuRecentFile0.Visible = False
        '
        '_mnuRecentFile_0
        '
        Me._mnuRecentFile_0.Name = "_mnuRecentFile_0"
        Me._mnuRecentFile_0.Size = New System.Drawing.Size(205, 22)
        Me._mnuRecentFile_0.Text = "RecentFile1"
        Me._mnuRecentFile_0.Visible = False
        '
        '_mnuRecentFile_1
        '
        Me._mnuRecentFile_1.Name = "_mnuRecentFile_1"
        Me._mnuRecentFile_1.Size = New System.Drawing.Size(205, 22)
        Me._mnuRecentFile_1.Text = "RecentFile2"
        Me._mnuRecentFile_1.Visible = False
        '
        '_mnuRecentFile_2
        '
        Me._mnuRecentFile_2.Name = "_mnuRecentFile_2"
        Me._mnuRecentFile_2.Size = New System.Drawing.Size(205, 22)
        Me._mnuRecentFile_2.Text = "RecentFile3"
        Me._mnuRecentFile_2.Visible = False
        '
        '_mnuRecentFile_3
        '
        Me._mnuRecentFile_3.Name = "_mnuRecentFile_3"
        Me._mnuRecentFile_3.Size = New System.Drawing.Size(205, 22)
        Me._mnuRecentFile_3.Text = "RecentFile4"
        Me._mnuRecentFile_3.Visible = False
        '
        '_mnuRecentFile_4
        '
        Me._mnuRecentFile_4.Name = "_mnuRecentFile_4"
        Me._mnuRecentFile_4.Size = New System.Drawing.Size(205, 22)
        Me._mnuRecentFile_4.Text = "RecentFile5"
        Me._mnuRecentFile_4.Visible = False
        '
        '_mnuRecentFile_5
        '
        Me._mnuRecentFile_5.Name = "_mnuRecentFile_5"
        Me._mnuRecentFile_5.Size = New System.Drawing.Size(205, 22)
        Me._mnuRecentFile_5.Text = "RecentFile6"
        Me._mnuRecentFile_5.Visible = False
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCopy, Me.mnuEditBar1, Me.mnuEditGOM})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(42, 22)
        Me.mnuEdit.Text = "Edit"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(219, 22)
        Me.mnuEditCopy.Text = "Copy (&C)"
        '
        'mnuEditBar1
        '
        Me.mnuEditBar1.Name = "mnuEditBar1"
        Me.mnuEditBar1.Size = New System.Drawing.Size(216, 6)
        '
        'mnuEditGOM
        '
        Me.mnuEditGOM.Name = "mnuEditGOM"
        Me.mnuEditGOM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuEditGOM.Size = New System.Drawing.Size(219, 22)
        Me.mnuEditGOM.Text = "ICDD's GOM (&G)"
        '
        'mnuSearchDlg
        '
        Me.mnuSearchDlg.Name = "mnuSearchDlg"
        Me.mnuSearchDlg.Size = New System.Drawing.Size(60, 22)
        Me.mnuSearchDlg.Text = "Search"
        '
        'mnuConv
        '
        Me.mnuConv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConvDsp, Me.mnuConv2Theta, Me.mnuConvSin, Me.mnuConvQ, Me.mnuConvBar, Me.mnuConvWave})
        Me.mnuConv.Name = "mnuConv"
        Me.mnuConv.Size = New System.Drawing.Size(66, 22)
        Me.mnuConv.Text = "Convert"
        '
        'mnuConvDsp
        '
        Me.mnuConvDsp.Name = "mnuConvDsp"
        Me.mnuConvDsp.Size = New System.Drawing.Size(214, 22)
        Me.mnuConvDsp.Text = "&Dspacing"
        '
        'mnuConv2Theta
        '
        Me.mnuConv2Theta.Name = "mnuConv2Theta"
        Me.mnuConv2Theta.Size = New System.Drawing.Size(214, 22)
        Me.mnuConv2Theta.Text = "&2Theta"
        '
        'mnuConvSin
        '
        Me.mnuConvSin.Name = "mnuConvSin"
        Me.mnuConvSin.Size = New System.Drawing.Size(214, 22)
        Me.mnuConvSin.Text = "&Sin Squared Theta(SS)"
        '
        'mnuConvQ
        '
        Me.mnuConvQ.Name = "mnuConvQ"
        Me.mnuConvQ.Size = New System.Drawing.Size(214, 22)
        Me.mnuConvQ.Text = "&Momentum Transfer(Q)"
        '
        'mnuConvBar
        '
        Me.mnuConvBar.Name = "mnuConvBar"
        Me.mnuConvBar.Size = New System.Drawing.Size(211, 6)
        '
        'mnuConvWave
        '
        Me.mnuConvWave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuConvSub_0, Me._mnuConvSub_1, Me._mnuConvSub_2, Me._mnuConvSub_3, Me._mnuConvSub_4, Me._mnuConvSub_5, Me._mnuConvSub_6, Me.mnuConvSub1, Me.mnuConvSub2})
        Me.mnuConvWave.Name = "mnuConvWave"
        Me.mnuConvWave.Size = New System.Drawing.Size(214, 22)
        Me.mnuConvWave.Text = "&WaveLength"
        '
        '_mnuConvSub_0
        '
        Me._mnuConvSub_0.Name = "_mnuConvSub_0"
        Me._mnuConvSub_0.Size = New System.Drawing.Size(185, 22)
        Me._mnuConvSub_0.Text = "1.54056.....Cu Ka1"
        '
        '_mnuConvSub_1
        '
        Me._mnuConvSub_1.Name = "_mnuConvSub_1"
        Me._mnuConvSub_1.Size = New System.Drawing.Size(185, 22)
        Me._mnuConvSub_1.Text = "1.54184.....Cu Ka"
        '
        '_mnuConvSub_2
        '
        Me._mnuConvSub_2.Name = "_mnuConvSub_2"
        Me._mnuConvSub_2.Size = New System.Drawing.Size(185, 22)
        Me._mnuConvSub_2.Text = "2.28970.....Cr Ka1"
        '
        '_mnuConvSub_3
        '
        Me._mnuConvSub_3.Name = "_mnuConvSub_3"
        Me._mnuConvSub_3.Size = New System.Drawing.Size(185, 22)
        Me._mnuConvSub_3.Text = "1.93604.....Fe Ka1"
        '
        '_mnuConvSub_4
        '
        Me._mnuConvSub_4.Name = "_mnuConvSub_4"
        Me._mnuConvSub_4.Size = New System.Drawing.Size(185, 22)
        Me._mnuConvSub_4.Text = "1.78897.....Co Ka1"
        '
        '_mnuConvSub_5
        '
        Me._mnuConvSub_5.Name = "_mnuConvSub_5"
        Me._mnuConvSub_5.Size = New System.Drawing.Size(185, 22)
        Me._mnuConvSub_5.Text = "0.70930.....Mo Ka1"
        '
        '_mnuConvSub_6
        '
        Me._mnuConvSub_6.Name = "_mnuConvSub_6"
        Me._mnuConvSub_6.Size = New System.Drawing.Size(185, 22)
        Me._mnuConvSub_6.Text = "0.55941.....Ag Ka1"
        '
        'mnuConvSub1
        '
        Me.mnuConvSub1.Name = "mnuConvSub1"
        Me.mnuConvSub1.Size = New System.Drawing.Size(185, 22)
        Me.mnuConvSub1.Text = "Author's"
        '
        'mnuConvSub2
        '
        Me.mnuConvSub2.Name = "mnuConvSub2"
        Me.mnuConvSub2.Size = New System.Drawing.Size(185, 22)
        Me.mnuConvSub2.Text = "Input wavelength"
        '
        'mnuOption
        '
        Me.mnuOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionToolbar, Me.mnuOptionStatusbar, Me.mnuOptionBar1, Me.mnuOptionFormat, Me.mnuOptionD2Conv})
        Me.mnuOption.Name = "mnuOption"
        Me.mnuOption.Size = New System.Drawing.Size(58, 22)
        Me.mnuOption.Text = "Option"
        '
        'mnuOptionToolbar
        '
        Me.mnuOptionToolbar.Checked = True
        Me.mnuOptionToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuOptionToolbar.Name = "mnuOptionToolbar"
        Me.mnuOptionToolbar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuOptionToolbar.Size = New System.Drawing.Size(207, 22)
        Me.mnuOptionToolbar.Text = "Tool Bar (&T)"
        '
        'mnuOptionStatusbar
        '
        Me.mnuOptionStatusbar.Checked = True
        Me.mnuOptionStatusbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuOptionStatusbar.Name = "mnuOptionStatusbar"
        Me.mnuOptionStatusbar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuOptionStatusbar.Size = New System.Drawing.Size(207, 22)
        Me.mnuOptionStatusbar.Text = "Status Bar (&B)"
        '
        'mnuOptionBar1
        '
        Me.mnuOptionBar1.Name = "mnuOptionBar1"
        Me.mnuOptionBar1.Size = New System.Drawing.Size(204, 6)
        '
        'mnuOptionFormat
        '
        Me.mnuOptionFormat.Name = "mnuOptionFormat"
        Me.mnuOptionFormat.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuOptionFormat.Size = New System.Drawing.Size(207, 22)
        Me.mnuOptionFormat.Text = "Format (&F)"
        '
        'mnuOptionD2Conv
        '
        Me.mnuOptionD2Conv.Name = "mnuOptionD2Conv"
        Me.mnuOptionD2Conv.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuOptionD2Conv.Size = New System.Drawing.Size(207, 22)
        Me.mnuOptionD2Conv.Text = "Utility (&I)"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowCascade, Me.mnuWindowTileHorizontal, Me.mnuWindowTileVertical})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(66, 22)
        Me.mnuWindow.Text = "Window"
        '
        'mnuWindowCascade
        '
        Me.mnuWindowCascade.Name = "mnuWindowCascade"
        Me.mnuWindowCascade.Size = New System.Drawing.Size(124, 22)
        Me.mnuWindowCascade.Text = "Cascade"
        '
        'mnuWindowTileHorizontal
        '
        Me.mnuWindowTileHorizontal.Name = "mnuWindowTileHorizontal"
        Me.mnuWindowTileHorizontal.Size = New System.Drawing.Size(124, 22)
        Me.mnuWindowTileHorizontal.Text = "Horizon"
        '
        'mnuWindowTileVertical
        '
        Me.mnuWindowTileVertical.Name = "mnuWindowTileVertical"
        Me.mnuWindowTileVertical.Size = New System.Drawing.Size(124, 22)
        Me.mnuWindowTileVertical.Text = "Vertical"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(46, 22)
        Me.mnuHelp.Text = "Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuHelpAbout.Size = New System.Drawing.Size(248, 22)
        Me.mnuHelpAbout.Text = "About PDF2plus... (&A)"
        '
        'txtCardComment
        '
        Me.txtCardComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtCardComment.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCardComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardComment.Location = New System.Drawing.Point(9, 278)
        Me.txtCardComment.Name = "txtCardComment"
        Me.txtCardComment.ReadOnly = True
        Me.txtCardComment.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtCardComment.Size = New System.Drawing.Size(436, 199)
        Me.txtCardComment.TabIndex = 42
        Me.txtCardComment.TabStop = False
        Me.txtCardComment.Text = ""
        '
        'picCard1
        '
        Me.picCard1.BackColor = System.Drawing.SystemColors.Window
        Me.picCard1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCard1.Controls.Add(Me.vscrollCard)
        Me.picCard1.Controls.Add(Me.picCard2)
        Me.picCard1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCard1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCard1.Location = New System.Drawing.Point(450, 69)
        Me.picCard1.Name = "picCard1"
        Me.picCard1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCard1.Size = New System.Drawing.Size(235, 401)
        Me.picCard1.TabIndex = 36
        Me.picCard1.TabStop = True
        '
        'vscrollCard
        '
        Me.vscrollCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.vscrollCard.LargeChange = 5
        Me.vscrollCard.Location = New System.Drawing.Point(215, 6)
        Me.vscrollCard.Maximum = 32771
        Me.vscrollCard.Name = "vscrollCard"
        Me.vscrollCard.Size = New System.Drawing.Size(17, 391)
        Me.vscrollCard.TabIndex = 38
        '
        'picCard2
        '
        Me.picCard2.BackColor = System.Drawing.SystemColors.Window
        Me.picCard2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCard2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCard2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picCard2.Location = New System.Drawing.Point(-2, 0)
        Me.picCard2.Name = "picCard2"
        Me.picCard2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picCard2.Size = New System.Drawing.Size(217, 400)
        Me.picCard2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCard2.TabIndex = 37
        Me.picCard2.TabStop = False
        '
        'lblDsp
        '
        Me.lblDsp.BackColor = System.Drawing.SystemColors.Window
        Me.lblDsp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDsp.Location = New System.Drawing.Point(516, 47)
        Me.lblDsp.Name = "lblDsp"
        Me.lblDsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDsp.Size = New System.Drawing.Size(36, 18)
        Me.lblDsp.TabIndex = 41
        Me.lblDsp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblK
        '
        Me.lblK.BackColor = System.Drawing.SystemColors.Window
        Me.lblK.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblK.Location = New System.Drawing.Point(609, 49)
        Me.lblK.Name = "lblK"
        Me.lblK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblK.Size = New System.Drawing.Size(10, 18)
        Me.lblK.TabIndex = 40
        Me.lblK.Text = "k"
        '
        'lblH
        '
        Me.lblH.BackColor = System.Drawing.SystemColors.Window
        Me.lblH.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblH.Location = New System.Drawing.Point(594, 49)
        Me.lblH.Name = "lblH"
        Me.lblH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH.Size = New System.Drawing.Size(10, 18)
        Me.lblH.TabIndex = 39
        Me.lblH.Text = "h"
        '
        'lblL
        '
        Me.lblL.BackColor = System.Drawing.SystemColors.Window
        Me.lblL.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblL.Location = New System.Drawing.Point(624, 49)
        Me.lblL.Name = "lblL"
        Me.lblL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblL.Size = New System.Drawing.Size(10, 18)
        Me.lblL.TabIndex = 35
        Me.lblL.Text = "l"
        '
        'lblInt
        '
        Me.lblInt.BackColor = System.Drawing.SystemColors.Window
        Me.lblInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInt.Location = New System.Drawing.Point(558, 49)
        Me.lblInt.Name = "lblInt"
        Me.lblInt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInt.Size = New System.Drawing.Size(36, 18)
        Me.lblInt.TabIndex = 34
        Me.lblInt.Text = "Int"
        Me.lblInt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblD
        '
        Me.lblD.BackColor = System.Drawing.SystemColors.Window
        Me.lblD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblD.Location = New System.Drawing.Point(468, 49)
        Me.lblD.Name = "lblD"
        Me.lblD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblD.Size = New System.Drawing.Size(24, 18)
        Me.lblD.TabIndex = 33
        Me.lblD.Text = "dÅ"
        Me.lblD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCardRef3
        '
        Me.lblCardRef3.BackColor = System.Drawing.SystemColors.Window
        Me.lblCardRef3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCardRef3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardRef3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCardRef3.Location = New System.Drawing.Point(47, 298)
        Me.lblCardRef3.Name = "lblCardRef3"
        Me.lblCardRef3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCardRef3.Size = New System.Drawing.Size(398, 27)
        Me.lblCardRef3.TabIndex = 32
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Window
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(8, 298)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(29, 18)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "Ref."
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Window
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(360, 280)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(24, 18)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "2V"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Window
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(272, 280)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(32, 18)
        Me.Label30.TabIndex = 29
        Me.Label30.Text = "Sign"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Window
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(184, 280)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(20, 18)
        Me.Label29.TabIndex = 28
        Me.Label29.Text = "eg"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Window
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(96, 280)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(29, 18)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "hwb"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Window
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 280)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(20, 18)
        Me.Label27.TabIndex = 26
        Me.Label27.Text = "ea"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Window
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(184, 261)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(57, 16)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "SS/FOM"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(96, 261)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(29, 16)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "Dm"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Window
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 261)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(29, 16)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Dx"
        '
        'lblCardRef2
        '
        Me.lblCardRef2.BackColor = System.Drawing.SystemColors.Window
        Me.lblCardRef2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCardRef2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardRef2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCardRef2.Location = New System.Drawing.Point(47, 235)
        Me.lblCardRef2.Name = "lblCardRef2"
        Me.lblCardRef2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCardRef2.Size = New System.Drawing.Size(398, 26)
        Me.lblCardRef2.TabIndex = 22
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Window
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 235)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(29, 18)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Ref."
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Window
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 220)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(29, 15)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "mp"
        Me.Label22.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Window
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(272, 205)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(10, 18)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "Z"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Window
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(184, 205)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(10, 18)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "g"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Window
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(96, 205)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(10, 18)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "b"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Window
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 205)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(10, 18)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "a"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Window
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(360, 189)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(20, 18)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "C"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Window
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(272, 189)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(20, 18)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "A"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(184, 189)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(10, 18)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "c"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Window
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(96, 189)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(10, 18)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "b"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Window
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 189)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(10, 18)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "a"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Window
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(216, 173)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(29, 18)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "S.G."
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Window
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 173)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(29, 18)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Sys."
        '
        'lblCardRef1
        '
        Me.lblCardRef1.BackColor = System.Drawing.SystemColors.Window
        Me.lblCardRef1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCardRef1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardRef1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCardRef1.Location = New System.Drawing.Point(47, 141)
        Me.lblCardRef1.Name = "lblCardRef1"
        Me.lblCardRef1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCardRef1.Size = New System.Drawing.Size(398, 27)
        Me.lblCardRef1.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Window
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(48, 27)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Ref."
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(272, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(45, 18)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "I/Icor."
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(128, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(27, 18)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Int."
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 125)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(48, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Cut off"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(336, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(33, 18)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "d-sp"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(216, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(39, 18)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Filter"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(109, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(16, 18)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "l"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(37, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Rad."
        '
        'pnl1
        '
        Me.pnl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl1.Location = New System.Drawing.Point(4, 45)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(684, 1)
        Me.pnl1.TabIndex = 45
        '
        'pnl4
        '
        Me.pnl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl4.Location = New System.Drawing.Point(4, 45)
        Me.pnl4.Name = "pnl4"
        Me.pnl4.Size = New System.Drawing.Size(1, 432)
        Me.pnl4.TabIndex = 46
        '
        'pnl3
        '
        Me.pnl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl3.Location = New System.Drawing.Point(4, 105)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(444, 1)
        Me.pnl3.TabIndex = 47
        '
        'pnl2
        '
        Me.pnl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl2.Location = New System.Drawing.Point(4, 169)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(444, 1)
        Me.pnl2.TabIndex = 48
        '
        'pnl5
        '
        Me.pnl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl5.Location = New System.Drawing.Point(4, 277)
        Me.pnl5.Name = "pnl5"
        Me.pnl5.Size = New System.Drawing.Size(444, 1)
        Me.pnl5.TabIndex = 49
        '
        'pnl6
        '
        Me.pnl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl6.Location = New System.Drawing.Point(4, 477)
        Me.pnl6.Name = "pnl6"
        Me.pnl6.Size = New System.Drawing.Size(684, 1)
        Me.pnl6.TabIndex = 50
        '
        'pnl7
        '
        Me.pnl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl7.Location = New System.Drawing.Point(448, 45)
        Me.pnl7.Name = "pnl7"
        Me.pnl7.Size = New System.Drawing.Size(1, 432)
        Me.pnl7.TabIndex = 51
        '
        'pnl8
        '
        Me.pnl8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl8.Location = New System.Drawing.Point(688, 45)
        Me.pnl8.Name = "pnl8"
        Me.pnl8.Size = New System.Drawing.Size(1, 432)
        Me.pnl8.TabIndex = 52
        '
        'pnl9
        '
        Me.pnl9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl9.Location = New System.Drawing.Point(448, 67)
        Me.pnl9.Name = "pnl9"
        Me.pnl9.Size = New System.Drawing.Size(240, 1)
        Me.pnl9.TabIndex = 53
        '
        'pnl10
        '
        Me.pnl10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl10.Location = New System.Drawing.Point(8, 328)
        Me.pnl10.Name = "pnl10"
        Me.pnl10.Size = New System.Drawing.Size(436, 1)
        Me.pnl10.TabIndex = 54
        '
        'frmOldDoc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(694, 485)
        Me.Controls.Add(Me.pnl9)
        Me.Controls.Add(Me.pnl8)
        Me.Controls.Add(Me.pnl7)
        Me.Controls.Add(Me.pnl6)
        Me.Controls.Add(Me.pnl5)
        Me.Controls.Add(Me.pnl2)
        Me.Controls.Add(Me.pnl3)
        Me.Controls.Add(Me.pnl4)
        Me.Controls.Add(Me.pnl1)
        Me.Controls.Add(Me.txtCardComment)
        Me.Controls.Add(Me.picCard1)
        Me.Controls.Add(Me.lblDsp)
        Me.Controls.Add(Me.lblK)
        Me.Controls.Add(Me.lblH)
        Me.Controls.Add(Me.lblL)
        Me.Controls.Add(Me.lblInt)
        Me.Controls.Add(Me.lblD)
        Me.Controls.Add(Me.lblCardRef3)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.lblCardRef2)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblCardRef1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pnl10)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(10, 60)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOldDoc"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Document"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.picCard1.ResumeLayout(False)
        Me.picCard1.PerformLayout()
        CType(Me.picCard2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents pnl4 As System.Windows.Forms.Panel
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents pnl5 As System.Windows.Forms.Panel
    Friend WithEvents pnl6 As System.Windows.Forms.Panel
    Friend WithEvents pnl7 As System.Windows.Forms.Panel
    Friend WithEvents pnl8 As System.Windows.Forms.Panel
    Friend WithEvents pnl9 As System.Windows.Forms.Panel
    Friend WithEvents pnl10 As System.Windows.Forms.Panel
End Class
