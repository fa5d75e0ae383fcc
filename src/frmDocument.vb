' Declares the controls and form-level fields of an MDI child document window, with the designer's
' constructor and Dispose. The constructor builds the controls, then attaches the form to the main
' window as its MDI parent and shows that window. Dispose releases the designer's component
' container before handing off to the base form.
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Media
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Windows.Controls.Ribbon

Imports PDF2plus.General

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers in the class bind to this control's events through Handles clauses;
    ''' the Public fields declared without it, such as ToolTip1, cannot be used that way.
    ''' </summary>
    Public WithEvents picChart As System.Windows.Forms.PictureBox
    Public sfd1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents lblD As System.Windows.Forms.Label
    Public WithEvents lblInt As System.Windows.Forms.Label
    Public WithEvents lblL As System.Windows.Forms.Label
    Public WithEvents lblH As System.Windows.Forms.Label
    Public WithEvents lblK As System.Windows.Forms.Label
    Public WithEvents lblDsp As System.Windows.Forms.Label
    Friend WithEvents pdg1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Two separate PrintDocument fields, so each can have its own PrintPage handlers.
    ''' </summary>
    Friend WithEvents pdc1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents pdc2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents cms1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPPopPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPPopSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPPopCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPPopZmOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtCardComment As System.Windows.Forms.RichTextBox
    Friend WithEvents picCard1 As System.Windows.Forms.Panel
    Friend WithEvents tabStrip1 As System.Windows.Forms.TabControl
    Friend WithEvents Tab1 As System.Windows.Forms.TabPage
    Friend WithEvents Tab2 As System.Windows.Forms.TabPage
    Friend WithEvents Tab3 As System.Windows.Forms.TabPage
    Friend WithEvents Tab4 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Tab5 As System.Windows.Forms.TabPage
    Friend WithEvents Tab6 As System.Windows.Forms.TabPage
    Friend WithEvents Tab7 As System.Windows.Forms.TabPage
    Friend WithEvents cmdBravais As System.Windows.Forms.Button
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    Friend WithEvents pnl4 As System.Windows.Forms.Panel
    Friend WithEvents pnl5 As System.Windows.Forms.Panel
    Friend WithEvents txtAlsoCalled As System.Windows.Forms.RichTextBox
    Friend WithEvents dgvCrossRef As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPD3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPD3 As System.Windows.Forms.Button
    Friend WithEvents txtChemicalName As System.Windows.Forms.RichTextBox

    Private wCurrentX, wCurrentY As Single

    Dim w_CLine As Short
    Dim w_BlnLn As Boolean

    Dim w_SngXS As Single
    Dim w_SngYS As Single
    Dim w_SngXE As Single
    Dim w_SngYE As Single

    Dim mySTPoint As Point

    ''' <summary>
    ''' Both cell styles are Nothing until code assigns them.
    ''' </summary>
    Dim defaultCellStyle As DataGridViewCellStyle
    Dim mouseCellStyle As DataGridViewCellStyle

    ''' <summary>
    ''' The array is Nothing until sized or assigned, so indexing it first throws
    ''' NullReferenceException.
    ''' </summary>
    Dim myConvSub0() As RibbonRadioButton

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' InitializeComponent must run first so every control exists before the form joins its
        ' parent. Reading My.Forms.frmMain creates that form's default instance if none exists,
        ' and setting MdiParent throws ArgumentException unless that form has IsMdiContainer set.
        MdiParent = My.Forms.frmMain
        ' The child only appears inside its parent's client area, so the main window is shown here
        ' as well.
        My.Forms.frmMain.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call; during finalization other managed
        ' objects may already be gone, so they are left alone.
        If Disposing Then
            ' components stays Nothing when the designer created no container-owned components, so
            ' this check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its window handle and controls.
        MyBase.Dispose(Disposing)
    End Sub
End Class
