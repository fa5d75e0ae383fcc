Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents stStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tabSearch As System.Windows.Forms.TabControl
    Friend WithEvents tab1 As System.Windows.Forms.TabPage
    Friend WithEvents tab2 As System.Windows.Forms.TabPage
    Friend WithEvents tab3 As System.Windows.Forms.TabPage
    Friend WithEvents tab4 As System.Windows.Forms.TabPage
    Friend WithEvents tab5 As System.Windows.Forms.TabPage
    Friend WithEvents tab6 As System.Windows.Forms.TabPage
    Friend WithEvents tab7 As System.Windows.Forms.TabPage
    Friend WithEvents tab8 As System.Windows.Forms.TabPage
    Friend WithEvents tab9 As System.Windows.Forms.TabPage
    Friend WithEvents lblText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMS1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ANDToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ORToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents NOTToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents fraTab0 As System.Windows.Forms.Panel
    Public WithEvents fraSubFile As System.Windows.Forms.GroupBox
    Public WithEvents lstSubFile As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdSubOK As System.Windows.Forms.Button
    Public WithEvents chkSubFile5 As System.Windows.Forms.CheckBox
    Public WithEvents chkSubFile4 As System.Windows.Forms.CheckBox
    Public WithEvents chkSubFile3 As System.Windows.Forms.CheckBox
    Public WithEvents chkSubFile2 As System.Windows.Forms.CheckBox
    Public WithEvents chkSubFile1 As System.Windows.Forms.CheckBox
    Public WithEvents chkSubFile0 As System.Windows.Forms.CheckBox
    Public WithEvents fraTab1 As System.Windows.Forms.Panel
    Public WithEvents cmdNameOK As System.Windows.Forms.Button
    Public WithEvents txtCName As System.Windows.Forms.TextBox
    Public WithEvents fraCName As System.Windows.Forms.GroupBox
    Public WithEvents optName3 As System.Windows.Forms.RadioButton
    Public WithEvents optName2 As System.Windows.Forms.RadioButton
    Public WithEvents optName1 As System.Windows.Forms.RadioButton
    Public WithEvents optName0 As System.Windows.Forms.RadioButton
    Public WithEvents fraTab2 As System.Windows.Forms.Panel
    Public WithEvents cmdElementsDlg As System.Windows.Forms.Button
    Public WithEvents cmdElementsOK As System.Windows.Forms.Button
    Public WithEvents txtElements As System.Windows.Forms.TextBox
    Public WithEvents fraElements As System.Windows.Forms.GroupBox
    Public WithEvents optElements0 As System.Windows.Forms.RadioButton
    Public WithEvents optElements2 As System.Windows.Forms.RadioButton
    Public WithEvents optElements1 As System.Windows.Forms.RadioButton
    Public WithEvents lblElements As System.Windows.Forms.Label
    Public WithEvents fraTab3 As System.Windows.Forms.Panel
    Public WithEvents fraNumeric0 As System.Windows.Forms.GroupBox
    Public WithEvents cmbSpacing As System.Windows.Forms.ComboBox
    Public WithEvents optSpacings0 As System.Windows.Forms.RadioButton
    Public WithEvents optSpacings1 As System.Windows.Forms.RadioButton
    Public WithEvents lblNumeric0 As System.Windows.Forms.Label
    Public WithEvents txtNumericTo As System.Windows.Forms.TextBox
    Public WithEvents txtNumericFrom As System.Windows.Forms.TextBox
    Public WithEvents cmdNumericOk As System.Windows.Forms.Button
    Public WithEvents fraNumeric1 As System.Windows.Forms.GroupBox
    Public WithEvents optNumeric5 As System.Windows.Forms.RadioButton
    Public WithEvents optNumeric4 As System.Windows.Forms.RadioButton
    Public WithEvents optNumeric3 As System.Windows.Forms.RadioButton
    Public WithEvents optNumeric2 As System.Windows.Forms.RadioButton
    Public WithEvents optNumeric1 As System.Windows.Forms.RadioButton
    Public WithEvents optNumeric0 As System.Windows.Forms.RadioButton
    Public WithEvents lblNumeric1 As System.Windows.Forms.Label
    Public WithEvents lblNumericTo As System.Windows.Forms.Label
    Public WithEvents lblNumericFrom As System.Windows.Forms.Label
    Public WithEvents lblNumericEx As System.Windows.Forms.Label
    Public WithEvents fraTab4 As System.Windows.Forms.Panel
    Public WithEvents cmdRefOK As System.Windows.Forms.Button
    Public WithEvents fraRef As System.Windows.Forms.GroupBox
    Friend WithEvents udnTo As System.Windows.Forms.NumericUpDown
End Class
