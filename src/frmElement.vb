' The designer half of a dialog whose buttons, labels and group box are exposed as fields, and
' whose Dispose override releases the designer's component container before handing off to the
' base form. The control arrays and flag declared at the end get no values here, so they start as
' Nothing or False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmElement
	Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so the component container is
        ' released only then and not during finalization.
        If Disposing Then
            ' components is Nothing until the designer creates a container, so this check keeps
            ' Dispose from throwing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form's cleanup runs on both paths, whatever Disposing is.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses; ToolTip1 above
    ''' lacks it, so its events cannot be handled that way.
    ''' </summary>
    Public WithEvents cmdElement0 As System.Windows.Forms.Button
    Public WithEvents cmdElement1 As System.Windows.Forms.Button
    Public WithEvents cmdElement2 As System.Windows.Forms.Button
    Public WithEvents cmdE086 As System.Windows.Forms.Button
    Public WithEvents cmdE085 As System.Windows.Forms.Button
    Public WithEvents cmdE084 As System.Windows.Forms.Button
    Public WithEvents cmdE083 As System.Windows.Forms.Button
    Public WithEvents cmdE082 As System.Windows.Forms.Button
    Public WithEvents cmdE081 As System.Windows.Forms.Button
    Public WithEvents cmdE080 As System.Windows.Forms.Button
    Public WithEvents cmdE079 As System.Windows.Forms.Button
    Public WithEvents cmdE078 As System.Windows.Forms.Button
    Public WithEvents cmdE077 As System.Windows.Forms.Button
    Public WithEvents cmdE076 As System.Windows.Forms.Button
    Public WithEvents cmdE075 As System.Windows.Forms.Button
    Public WithEvents cmdE074 As System.Windows.Forms.Button
    Public WithEvents cmdE073 As System.Windows.Forms.Button
    Public WithEvents cmdE072 As System.Windows.Forms.Button
    Public WithEvents cmdE120 As System.Windows.Forms.Button
    Public WithEvents cmdE119 As System.Windows.Forms.Button
    Public WithEvents lblMass As System.Windows.Forms.Label
    Public WithEvents lblNo As System.Windows.Forms.Label
    Public WithEvents lblHead As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdE103 As System.Windows.Forms.Button

	''' <summary>
	''' Starts False; nothing in this part of the class reads or changes it.
	''' </summary>
	Dim myCmdButton As Boolean = False
	
	'**************************************************
	'Input member variables
	'**************************************************
	Private myOptElementBool() As System.Windows.Forms.RadioButton
	''' <summary>
	''' These arrays have no size yet, so indexing them before a ReDim or assignment throws.
	''' </summary>
	Private myCmdElement() As System.Windows.Forms.Button
	Private myCmdEGroup() As System.Windows.Forms.Button
	Private myCmdE() As System.Windows.Forms.Button
#Region "鉄道ver3変更(遷移MOD)"
    ''' <summary>
    ''' These are Friend, not Public like the controls above, so only code in the same assembly can
    ''' reach them.
    ''' </summary>
    Friend WithEvents cmdE002 As System.Windows.Forms.Button
    Friend WithEvents cmdE001 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region
End Class
