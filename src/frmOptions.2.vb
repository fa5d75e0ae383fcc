' Declares this part of frmOptions: the WithEvents control fields for several option pages, and
' the FormClosing handler that tears the form down. The fields are Public, so other code can reach
' the controls directly, and WithEvents lets handlers in the class bind to their events through
' Handles clauses. On closing, the handler first disposes each element that is set in the per-page
' control arrays. It then closes and disposes the connection in myCon, runs
' sub_SetDTBLToDGrid_Close, and disposes the form itself last, so the arrays and myCon are
' released while the form is still intact.
Imports VB = Microsoft.VisualBasic

#Region "Imports directives"
#End Region

Partial Friend Class frmOptions
    Inherits System.Windows.Forms.Form

    Public WithEvents optRef1 As System.Windows.Forms.RadioButton
    Public WithEvents optRef2 As System.Windows.Forms.RadioButton
    Public WithEvents optRef0 As System.Windows.Forms.RadioButton
    Public WithEvents txtRef As System.Windows.Forms.TextBox
    Public WithEvents lblRef As System.Windows.Forms.Label
    Public WithEvents lblFrom As System.Windows.Forms.Label
    Public WithEvents lblTo As System.Windows.Forms.Label
    ''' <summary>
    ''' fraTab5 through fraTab8 are the Panel fields here, but the close handler disposes page
    ''' panels through the p_fraTab array, not through these names.
    ''' </summary>
    Public WithEvents fraTab5 As System.Windows.Forms.Panel
    Public WithEvents cmdCommentOK As System.Windows.Forms.Button
    Public WithEvents fraComment As System.Windows.Forms.GroupBox
    Public WithEvents optComment2 As System.Windows.Forms.RadioButton
    Public WithEvents optComment1 As System.Windows.Forms.RadioButton
    Public WithEvents optComment0 As System.Windows.Forms.RadioButton
    Public WithEvents cmbComment As System.Windows.Forms.ComboBox
    Public WithEvents txtComment As System.Windows.Forms.TextBox
    Public WithEvents lblComment As System.Windows.Forms.Label
    Public WithEvents fraTab6 As System.Windows.Forms.Panel
    Public WithEvents fraCrystal As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The twelve optCrystal buttons are numbered 00 to 06 and 10 to 14. The labels lbloptCrystal0
    ''' and lbloptCrystal1 share their digits with the arrays myOptCrystal0 and myOptCrystal1, which
    ''' the close handler disposes.
    ''' </summary>
    Public WithEvents optCrystal11 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal12 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal05 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal04 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal10 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal14 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal13 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal03 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal02 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal01 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal00 As System.Windows.Forms.RadioButton
    Public WithEvents optCrystal06 As System.Windows.Forms.RadioButton
    Public WithEvents lbloptCrystal1 As System.Windows.Forms.Label
    Public WithEvents lbloptCrystal0 As System.Windows.Forms.Label
    Public WithEvents CmdCrystalOK As System.Windows.Forms.Button
    Public WithEvents fraTab7 As System.Windows.Forms.Panel
    Public WithEvents cmdSGroupOK As System.Windows.Forms.Button
    Public WithEvents fraSGroup As System.Windows.Forms.GroupBox
    Public WithEvents txtSGlabel As System.Windows.Forms.TextBox
    Public WithEvents optSGroup6 As System.Windows.Forms.RadioButton
    Public WithEvents optSGroup5 As System.Windows.Forms.RadioButton
    Public WithEvents optSGroup4 As System.Windows.Forms.RadioButton
    Public WithEvents optSGroup3 As System.Windows.Forms.RadioButton
    Public WithEvents optSGroup0 As System.Windows.Forms.RadioButton
    Public WithEvents optSGroup2 As System.Windows.Forms.RadioButton
    Public WithEvents optSGroup1 As System.Windows.Forms.RadioButton
    Public WithEvents fraTab8 As System.Windows.Forms.Panel
    Public WithEvents txtCFormula As System.Windows.Forms.TextBox
    Public WithEvents cmdFormulaOK As System.Windows.Forms.Button
    Public WithEvents lblFormula3 As System.Windows.Forms.Label
    Public WithEvents lblFormula2 As System.Windows.Forms.Label
    Public WithEvents lblFormula1 As System.Windows.Forms.Label
    Public WithEvents fraSrchBool As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' There are three optSrchBool buttons, and the close handler walks myOptSrchBool with a fixed
    ''' range of 0 To 2, so that array needs at least three slots.
    ''' </summary>
    Public WithEvents optSrchBool0 As System.Windows.Forms.RadioButton
    Public WithEvents optSrchBool1 As System.Windows.Forms.RadioButton
    Public WithEvents optSrchBool2 As System.Windows.Forms.RadioButton

#Region "Form_FormClosing handler"
  Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim ctlIndex As Short
    ' The upper bound is inclusive, so p_fraTab must hold pcFraTabMax + 1 entries. The Is Nothing
    ' test skips empty slots instead of failing on them.
    For ctlIndex = 0 To pcFraTabMax
      If Not p_fraTab(ctlIndex) Is Nothing Then p_fraTab(ctlIndex).Dispose()
    Next ctlIndex
    ' With Length - 1 as the bound, an empty array runs no iterations, and a four-element array
    ' visits indexes 0 to 3. Each array must itself be set, because reading Length on Nothing
    ' throws NullReferenceException before anything is disposed.
    For ctlIndex = 0 To myChkSubFile.Length - 1
      If Not myChkSubFile(ctlIndex) Is Nothing Then myChkSubFile(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptComment.Length - 1
      If Not myOptComment(ctlIndex) Is Nothing Then myOptComment(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptCrystal0.Length - 1
      If Not myOptCrystal0(ctlIndex) Is Nothing Then myOptCrystal0(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptCrystal1.Length - 1
      If Not myOptCrystal1(ctlIndex) Is Nothing Then myOptCrystal1(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptElements.Length - 1
      If Not myOptElements(ctlIndex) Is Nothing Then myOptElements(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptName.Length - 1
      If Not myOptName(ctlIndex) Is Nothing Then myOptName(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptNumeric.Length - 1
      If Not myOptNumeric(ctlIndex) Is Nothing Then myOptNumeric(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptRef.Length - 1
      If Not myOptRef(ctlIndex) Is Nothing Then myOptRef(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To myOptSGroup.Length - 1
      If Not myOptSGroup(ctlIndex) Is Nothing Then myOptSGroup(ctlIndex).Dispose()
    Next ctlIndex
    ' Unlike the loops above, this loop and the next use fixed bounds. myOptSpacings needs at
    ' least two elements and myOptSrchBool three, or an IndexOutOfRangeException ends the teardown
    ' before the connection is closed.
    For ctlIndex = 0 To 1
      If Not myOptSpacings(ctlIndex) Is Nothing Then myOptSpacings(ctlIndex).Dispose()
    Next ctlIndex
    For ctlIndex = 0 To 2
      If Not myOptSrchBool(ctlIndex) Is Nothing Then myOptSrchBool(ctlIndex).Dispose()
    Next ctlIndex
    ' The connection is closed before it is disposed. Both steps run only after every control loop
    ' has finished, so an exception in any loop leaves myCon open.
    myCon.Close()
    myCon.Dispose()
    sub_SetDTBLToDGrid_Close()
    ' Disposing the form comes last, after each member it holds has been released.
    Me.Dispose()
  End Sub
#End Region

End Class
