' Declares the options form's controls and its form-level state. The constructor builds the
' controls through InitializeComponent. Dispose releases the designer's component container before
' disposing the base form. The fields hold binding sources, a database connection, query text, and
' control arrays shared across the form's members.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on explicit disposal; when Disposing is False, only
        ' the base form's cleanup runs.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdSrchOK As System.Windows.Forms.Button
    Public WithEvents lstSrch As System.Windows.Forms.ListBox
    Public WithEvents cmdSrchDel As System.Windows.Forms.Button
    Public WithEvents cmdSrchDelAll As System.Windows.Forms.Button
    Public WithEvents cmdSrchCancel As System.Windows.Forms.Button
    Public WithEvents lblOptions3 As System.Windows.Forms.Label
    Public WithEvents lblOptions2 As System.Windows.Forms.Label
    Public WithEvents lblOptions1 As System.Windows.Forms.Label
    Friend WithEvents udnFrom As System.Windows.Forms.NumericUpDown
    Friend WithEvents udnSG As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvCName As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCFormula As System.Windows.Forms.DataGridView
    Friend WithEvents lblCNTC As System.Windows.Forms.Label
    Friend WithEvents lblCNTF As System.Windows.Forms.Label

    ''' <summary>
    ''' These constants name slots 3 and 4 of myBDS, which holds five BindingSources at indices 0 to
    ''' 4.
    ''' </summary>
    Const myBDSCName As Short = 3, myBDSCFormula As Short = 4
    Dim myBDS(4) As BindingSource
    ''' <summary>
    ''' The connection is created along with the form, with no connection string set here.
    ''' </summary>
    Dim myCon As New OleDbConnection
    Dim myFilter As String = ""
    Dim myConSTR, mySQL As String
    Dim myVAL As String
    Dim myNo As Integer

    Const wcMenuMaxTab As Short = 11

    ''' <summary>
    ''' VB array bounds are inclusive, so each of these Integer arrays has seven elements, indices 0
    ''' to 6.
    ''' </summary>
    Dim wSGfrom(6), wSGto(6) As Integer
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until they are ReDim'd, so indexing them earlier
    ''' throws NullReferenceException.
    ''' </summary>
    Dim wSubIdx() As Short
    Dim wSubCnt, wLstIdx As Short
    Dim myChkSubFile() As CheckBox
    Dim myOptComment() As RadioButton
    Dim myOptCrystal0() As RadioButton
    Dim myOptCrystal1() As RadioButton
    Dim myOptElements() As RadioButton
    Dim myOptName() As RadioButton
    Dim myOptNumeric() As RadioButton
    Dim myOptRef() As RadioButton
    Dim myOptSGroup() As RadioButton
    Dim myOptSpacings() As RadioButton
    Dim myOptSrchBool() As RadioButton
End Class
