''' <summary>
''' Asks how the current wavelength relates to the stored default and records the answer in shared p
''' settings. Load words the prompt and enables buttons from pAuthWlength (0 or 1; other values
''' leave the designer state) and pUDefWlength. Each button sets one value and closes the form.
''' </summary>
Public Class frmWLength

    Private Sub frmWLength_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub frmWLength_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim wAutoWleng As Single

        wAutoWleng = pAuthWlength
        If wAutoWleng = 0 Then
            ' For pAuthWlength 0 the prompt offers a return from the stored default, and the
            ' Default button is disabled.
            label1.Text = "Back to Author's from <Default Wavelength:" & pUDefWlength & ">?"
            cmdCurrent.Enabled = True
            cmdDefault.Enabled = False
            cmdAuthor.Enabled = True
            cmdCurrent.Focus()
        ElseIf wAutoWleng = 1 Then
            ' A zero pUDefWlength means no default is stored, so the Author button, which resets
            ' it to zero, is disabled.
            If 0 = pUDefWlength Then
                label1.Text = "Set as new default?"
                cmdAuthor.Enabled = False
            Else
                label1.Text = "Set as new default from <Default Wavelength:" & pUDefWlength & ">?"
                cmdAuthor.Enabled = True
            End If
            cmdCurrent.Enabled = True
            cmdDefault.Enabled = True
            cmdCurrent.Focus()
        End If
    End Sub

    Private Sub cmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault.Click
        pUDefWlength = pWlength
        Me.Close()
    End Sub

    Private Sub cmdCurrent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCurrent.Click
        ' Sets pAuthWlength to 2, which Load does not handle itself; both wavelengths stay
        ' unchanged.
        pAuthWlength = 2
        Me.Close()
    End Sub

    Private Sub cmdAuthor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAuthor.Click
        pUDefWlength = 0
        Me.Close()
    End Sub
End Class
