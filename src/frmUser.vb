' Declares the designer half of a Windows Forms window: the fields for its buttons, radio buttons,
' paired numbered text boxes, a timer, a picture box and a scroll bar, plus a WPF user control
' hosted through an ElementHost. The constructor builds the controls through InitializeComponent.
' Dispose releases the designer component container before the base form. Private constants give a
' print rectangle, and private arrays let the numbered radio buttons, text boxes and labels be
' reached by index.
Imports System.Windows.Forms
Imports System.Windows.Controls.Ribbon
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Math
Imports System.Diagnostics
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any code touches the control fields below, because they
    ''' stay Nothing until it creates them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, not during finalization, so the
        ' managed component container is released only then.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the form's own window resources are always freed.
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets any handler with a Handles clause for these controls attach automatically
    ''' whenever the field is assigned.
    ''' </summary>
    Public WithEvents cmdPaste As System.Windows.Forms.Button
    Public WithEvents cmdCalc As System.Windows.Forms.Button
    Public WithEvents txtUIts15 As System.Windows.Forms.TextBox
    Public WithEvents optSave2 As System.Windows.Forms.RadioButton
    Public WithEvents optSave1 As System.Windows.Forms.RadioButton
    Public WithEvents optSave0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents picTimer0 As System.Windows.Forms.Timer
    Public WithEvents txtUdsp00 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts00 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp03 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts03 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp06 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts06 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp09 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts09 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp12 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts12 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp01 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts01 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp04 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts04 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp07 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts07 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp10 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts10 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp13 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts13 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp02 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts02 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp05 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts05 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp08 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts08 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp11 As System.Windows.Forms.TextBox
    Public WithEvents txtUIts11 As System.Windows.Forms.TextBox
    Public WithEvents txtUdsp14 As System.Windows.Forms.TextBox
    Public ofd1 As System.Windows.Forms.OpenFileDialog
    Public sfd1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents picChart0 As System.Windows.Forms.PictureBox
    Friend WithEvents UpDown1 As System.Windows.Forms.VScrollBar

    ''' <summary>
    ''' Field initializers run before the constructor body, so wClsUser1 already exists when
    ''' InitializeComponent runs, while the ElementHost field starts as Nothing.
    ''' </summary>
    Private wElementHostUser1 As Integration.ElementHost
    Private wClsUser1 As New UserControlUser1

    'Rectangle coordinates for printing page (Unit: GDI+ 1/300 Inch)
    Private Const wwSngX0 As Single = 600     '0.5Inch*300+450
    Private Const wwSngY0 As Single = 400     '0.5Inch*150+325
    Private Const wwSngX1 As Single = 5800
    Private Const wwSngY1 As Single = 7850

    Private wTxtEnd As Short
    Private wTxtNow As Short

    Private wOptSpc As Boolean

    'Common for up down buttons
    Private wUpDnPos As Short
    Private wUpDnVal As Short

    'Option Control Arrangements
    Private myOptSpacings() As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' These arrays are Nothing until assigned, so indexing into them before they are filled throws
    ''' a NullReferenceException.
    ''' </summary>
    Private myOptUlambda() As System.Windows.Forms.RadioButton
    Private myOptU() As System.Windows.Forms.RadioButton
    Private myOptSave() As System.Windows.Forms.RadioButton

    'Text Control Arrangements
    Private myTxtUTitle() As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each numbered text box field above belongs to either the txtUdsp or the txtUIts series, so
    ''' grouping each series in its own array lets code loop over the numbers instead of naming
    ''' every field.
    ''' </summary>
    Private myTxtUDsp() As System.Windows.Forms.TextBox
    Private myTxtUIts() As System.Windows.Forms.TextBox

    'Label Control Arrangements
    Private myLblU() As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other control arrays, these label arrays hold references to existing controls and
    ''' do not own them; disposing the form disposes the labels, not the arrays.
    ''' </summary>
    Private myLblNo() As System.Windows.Forms.Label

End Class
