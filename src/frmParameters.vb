' Sets up and runs a dialog that picks the wavelength and curve parameters before the curve form
' is shown. On load, the option buttons and labels go into index arrays, and CheckedChanged
' handlers are attached to the two lambda options. The first time a diffraction graph runs, the
' radiation line returned by CardRad selects a preset option or a typed wavelength. The two lambda
' options switch between the typed-wavelength box and the preset group. OK validates txt1 and
' hides this form in favour of frmCurve. Closing disposes the arrayed controls and shows
' frmDiffractgram again.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmParameters
    Inherits System.Windows.Forms.Form

    Private myOpt1() As System.Windows.Forms.RadioButton
    Private myLblU() As System.Windows.Forms.Label
    ''' <summary>
    ''' Disposes each control held in the index arrays, checking for Nothing first, and then
    ''' disposes the form itself.
    ''' </summary>
    Private Sub frmParameters_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ii As Short

        'both Diffractogram & Graph
        For ii = 0 To 1
            If Not myOpt1(ii) Is Nothing Then myOpt1(ii).Dispose()
        Next ii
        For ii = 0 To 1
            If Not p_OptUlambda(ii) Is Nothing Then p_OptUlambda(ii).Dispose()
        Next ii
        For ii = 0 To UBound(p_OptU)
            If Not p_OptU(ii) Is Nothing Then p_OptU(ii).Dispose()
        Next ii
        ' With eight options, UBound(p_OptU) + 2 is 9, which covers all ten labels in myLblU.
        For ii = 0 To UBound(p_OptU) + 2
            If Not myLblU(ii) Is Nothing Then myLblU(ii).Dispose()
        Next ii

        'Graph
        Me.Dispose()
    End Sub

    Private Sub frmParameters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim dll0 As Single
        Dim ii As Short

        Dim cline, cLmbd1, cLmbd2 As String
        cLmbd1 = "" : cLmbd2 = ""

        'both Diffractogram & Graph
        'arrange options regarding Cu-Kalpha
        'form load time only

        'used for all Dif. graphs
        ReDim myOpt1(1)
        ' These sizes fix the indexes used elsewhere: options 0 to 7, and labels 0 to 9, where
        ' labels 8 and 9 belong to the whole preset group.
        ReDim p_OptU(7)
        ReDim p_OptUlambda(1)
        ReDim myLblU(9)

        myOpt1(0) = Opt10
        myOpt1(1) = Opt11

        p_OptUlambda(0) = optUlambda0
        p_OptUlambda(1) = optUlambda1

        p_OptU(0) = OptU0
        p_OptU(1) = OptU1
        p_OptU(2) = OptU2
        p_OptU(3) = OptU3
        p_OptU(4) = OptU4
        p_OptU(5) = OptU5
        p_OptU(6) = OptU6
        p_OptU(7) = OptU7

        myLblU(0) = lblU00
        myLblU(1) = lblU01
        myLblU(2) = lblU02
        myLblU(3) = lblU03
        myLblU(4) = lblU04
        myLblU(5) = lblU05
        myLblU(6) = lblU06
        myLblU(7) = lblU07
        myLblU(8) = lblU08
        myLblU(9) = lblU09

        For ii = 0 To 1
            If Not p_OptUlambda(ii) Is Nothing Then AddHandler p_OptUlambda(ii).CheckedChanged, AddressOf optUlambda_CheckedChanged
        Next ii

        'Combo1
        With cmb1
            ' The list is filled only when it is empty, so a reload does not add duplicate
            ' entries.
            If .Items.Count < 1 Then
                .Items.Clear()
                .Items.Add("Gaussian")
                .Items.Add("Lorentzian")
                .SelectedIndex = 0
            End If
        End With

        'initialize at 1st time of running diff. graph
        If gGraphCnt = 1 Then
            p_OptUlambda(1).Checked = True
            cline = ""
            dll0 = 0

            Call CardRad(cline, cLmbd1, cLmbd2)

            'convert PiCode to Integer
            Dim Re_Turn As Short = 0
            Dim LR As Short = 0
            Call CnvPicode(Re_Turn, LR, cline)

            ' Each known line picks a fixed wavelength and its option, with index 3 and index 5
            ' never preset. Any other line switches to the typed-wavelength mode and reads cLmbd1,
            ' where a blank value becomes "0".
            Select Case cline
                Case "CrKa"
                    dll0 = 2.2897
                    p_OptU(0).Checked = True
                Case "FeKa"
                    dll0 = 1.93604
                    p_OptU(1).Checked = True
                Case "CoKa"
                    dll0 = 1.78897
                    p_OptU(2).Checked = True
                Case "CuKa"
                    dll0 = 1.54184
                    p_OptU(4).Checked = True
                Case "MoKa"
                    dll0 = 0.7093
                    p_OptU(6).Checked = True
                Case "AgKa"
                    dll0 = 0.55941
                    p_OptU(7).Checked = True
                Case Else
                    p_OptUlambda(0).Checked = True
                    dll0 = Val(IIf(Trim(cLmbd1) = "", "0", Trim(cLmbd1)))
            End Select

            ' A zero or negative result, for example from a blank cLmbd1, falls back to 1.54056.
            If dll0 <= 0 Then dll0 = 1.54056

            If p_OptUlambda(0).Checked Then
                txtUlambda.Text = (CStr(dll0))
            End If
        End If
    End Sub

    Private Sub frmParameters_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmDiffractgram.Show()
    End Sub

    Private Sub cmdDiffCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDiffCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdDiffOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDiffOk.Click
        ' OrElse stops evaluation early, so CDbl never runs on empty or non-numeric text.
        If Trim(txt1.Text) = "" OrElse Not IsNumeric(txt1.Text) OrElse CDbl(txt1.Text) <= 0 Then
            txt1.Focus()
        Else
            ' Hide is used rather than Close so that FormClosed does not show frmDiffractgram and
            ' the controls stay alive.
            Me.Hide()
            frmCurve.Show()
        End If
    End Sub

    Private Sub txt1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt1.Enter
        With txt1
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    Private Sub txt1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With txt1
            If Len(Trim(.Text)) = 0 Then Exit Sub
            ' Down arrow (40) or Enter (13) moves focus to OK, but only when txt1 is not blank.
            If KeyCode = 40 Or KeyCode = 13 Then
                cmdDiffOk.Focus()
            End If
        End With
    End Sub

    Private Sub txt1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt1.KeyPress
        Dim KeyAscii As Short = VB.Asc(eventArgs.KeyChar)
        ' psubKeyLimit can set KeyAscii to 0, and that suppresses the key.
        Call psubKeyLimit(KeyAscii, 0)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub optUlambda_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.Checked Then
            Dim ii As Short
            ii = Array.IndexOf(p_OptUlambda, sender)
            ' The two options are kept exclusive by hand. Unchecking the other option raises this
            ' handler again, but the Checked test stops that call from doing anything.
            p_OptUlambda(0).Checked = IIf(ii = 0, True, False)
            p_OptUlambda(1).Checked = IIf(ii = 1, True, False)
            txtUlambda.Enabled = p_OptUlambda(0).Checked
            For ii = 0 To UBound(p_OptU)
                p_OptU(ii).Enabled = p_OptUlambda(1).Checked
                myLblU(ii).Enabled = p_OptUlambda(1).Checked
            Next ii
            myLblU(UBound(p_OptU) + 1).Enabled = p_OptUlambda(1).Checked
            myLblU(UBound(p_OptU) + 2).Enabled = p_OptUlambda(1).Checked
        End If
    End Sub
End Class
