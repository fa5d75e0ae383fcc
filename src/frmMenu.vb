''' <summary>
''' Floating menu form whose twelve buttons open the program's search and result windows. Load
''' places the form near the right screen edge, keeps it on top of other windows, stores the buttons
''' in the shared p_CmdMenu array at indexes 1 to 12, and routes all their clicks to one handler.
''' That handler finds the clicked button's index in the array, closes other open forms whose titles
''' do not match a kept prefix, and marks the clicked button with the selected color. It then opens
''' the window for that index: results, PDF number, any peaks, or a tab of frmOptions. Closing the
''' form disposes every stored button.
''' </summary>
Friend Class frmMenu
    ' ---------------------   cmdMenu max No
    Const wcMenuMaxCmd As Short = 12
    '
    Private Sub frmMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim wk_i As Short
        For wk_i = 0 To wcMenuMaxCmd
            ' Index 0 is never filled here, so this check also skips that slot.
            If p_CmdMenu(wk_i) Is Nothing Then ' fail safe
            Else
                p_CmdMenu(wk_i).Dispose()
            End If
        Next
        ' Runs after the buttons are disposed, so the form is released last.
        Me.Dispose()
    End Sub
    '
    Private Sub frmMenu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim wk_i As Short
        ' --------------------lmove set shape
        Me.SetBounds(((pTWPerPXX * Screen.PrimaryScreen.Bounds.Width) - (pTWPerPXX * Me.Width) - 100) / pTWPerPXX, (1000 / pTWPerPXY), 0, 0, Windows.Forms.BoundsSpecified.Location)
        'Find the window (return value is the window handle) and position it.
        Dim wcRet As Int32 = SetWindowPos(Me.Handle.ToInt32, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
        '----make an array of menu cmd
        ReDim p_CmdMenu(wcMenuMaxCmd)
        ' Each button's array index is the number that cmdMenu_Click switches on.
        p_CmdMenu(1) = cmdMenu01
        p_CmdMenu(2) = cmdMenu02
        p_CmdMenu(3) = cmdMenu03
        p_CmdMenu(4) = cmdMenu04
        p_CmdMenu(5) = cmdMenu05
        p_CmdMenu(6) = cmdMenu06
        p_CmdMenu(7) = cmdMenu07
        p_CmdMenu(8) = cmdMenu08
        p_CmdMenu(9) = cmdMenu09
        p_CmdMenu(10) = cmdMenu10
        p_CmdMenu(11) = cmdMenu11
        p_CmdMenu(12) = cmdMenu12
        '
        For wk_i = 0 To wcMenuMaxCmd
            If p_CmdMenu(wk_i) Is Nothing Then ' fail safe
            Else
                AddHandler p_CmdMenu(wk_i).Click, AddressOf cmdMenu_Click
            End If
        Next
        '-----------
    End Sub
    '
    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The position in p_CmdMenu decides the action, so the order of the assignments in Load
        ' matters.
        Dim w As Short = Array.IndexOf(p_CmdMenu, (sender))
        Dim wk_wText As String = ""
        Dim wk_i As Short
        Dim wk_j As Short
        ' -----------
        Select Case w
            Case 0
                frmMain.Close()
            Case Else
                ' do nothing
        End Select
        ' ---------close all other form if any
        For wk_j = Application.OpenForms.Count - 2 To 0 Step -1
            If Application.OpenForms(wk_j).IsMdiContainer Then Continue For
            wk_wText = Application.OpenForms(wk_j).Text
            ' The prefix checked depends only on title length. A title of 11 or more characters
            ' stays open only if it starts with "PDF Number:". Titles of 8 to 10 characters and
            ' titles of 6 or 7 characters are checked against their own prefixes. Titles shorter
            ' than 6 characters always stay open.
            If wk_wText.Length >= 11 Then
                If wk_wText.Substring(0, 11) <> "PDF Number:" Then
                    Application.OpenForms(wk_j).Close()
                End If
            ElseIf wk_wText.Length >= 8 Then
                If wk_wText.Substring(0, 8) <> "  Search" And wk_wText.Substring(0, 8) <> "Results:" And wk_wText.Substring(0, 8) <> "PDF2plus" Then
                    Application.OpenForms(wk_j).Close()
                End If
            ElseIf wk_wText.Length >= 6 Then
                If wk_wText.Substring(0, 6) <> "Search" Then
                    Application.OpenForms(wk_j).Close()
                End If
            End If
        Next
        '-------------------- set / reset color
        For wk_i = 2 To wcMenuMaxCmd
            If wk_i = w Then '--- selected
                If ColorTranslator.ToOle(p_CmdMenu(wk_i).BackColor) <> 52377 Then
                    p_CmdMenu(wk_i).BackColor = ColorTranslator.FromOle(52377)
                End If
            Else
                If ColorTranslator.ToOle(p_CmdMenu(wk_i).BackColor) <> 16688726 Then
                    p_CmdMenu(wk_i).BackColor = ColorTranslator.FromOle(16688726)
                End If
            End If
        Next
        '-----------------
        Select Case w
            Case 1 ' cmdmenu(1)  Results
                ' The menu closes and the results form opens only when AnyFormsLeft returns -1.
                If AnyFormsLeft("Results:", 8) = -1 Then
                    Me.Close()
                    frmResult.Show()
                End If
            Case 2 ' cmdmenu(2)
                frmPdfNo.Show()  '  PDF-No'
            Case 12 ' cmdmenu(12)
                frmAnyPeaks.Show()  '  Any Peaks'
            Case Else
                With frmOptions
                    ' Button 3 maps to tab 0. Button 4 maps to tab 1, the name search, and button
                    ' 11 maps to tab 8, the formula search. Those two tabs have their grid and
                    ' text box cleared before the form is shown.
                    .tabSearch.SelectedIndex = w - 3
                    If .tabSearch.SelectedIndex = 1 Then
                        .dgvCName.DataSource = Nothing
                        .dgvCName.Rows.Clear()
                        .dgvCName.Visible = False
                        .optName0.Checked = True
                        .txtCName.Text = ""
                    ElseIf .tabSearch.SelectedIndex = 8 Then
                        'chemical formula
                        .dgvCFormula.DataSource = Nothing
                        .dgvCFormula.Rows.Clear()
                        .dgvCFormula.Visible = False
                        .txtCFormula.Text = ""
                    End If
                    .Show()
                End With
        End Select
    End Sub
End Class
