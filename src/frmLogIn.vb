' Asks for a user name at startup. OK or Enter stores today's date and the time in pDate and
' pTime. When the first config line starts with the USERPDF flag, it then adds a row to the
' USERPDF table over uCn, and finally closes the form.
Imports System.IO.Path
Imports System.Xml.XPath
Imports System.Data.OleDb
Friend Class frmLogIn
    Inherits System.Windows.Forms.Form

    Private Sub cmdStartOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartOK.Click
        ' An empty name keeps the form open and puts focus back in the box.
        If txtStart.Text = "" Then
            MsgBox("Enter a correct 'User Name'", MsgBoxStyle.Exclamation, Me.Text & "  Error")
            txtStart.Focus()
            Exit Sub
        End If
        pDate = FixSTR(Today, 10)
        pTime = FixSTR(TimeOfDay.ToString("HH:mm:ss"), 8)
        ' Case-insensitive, and only the first 14 characters of txtConfig(0) are compared.
        If UCase(Microsoft.VisualBasic.Strings.Left(txtConfig(0), 14)) = "#USERPDF = YES" Then
            If Not (Trim(pDate) = "") And Not (Trim(pTime) = "") Then
                sub_AddNewRecord()
            End If
        End If
        Me.Close()
    End Sub

    Private Sub txtStart_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtStart.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Return Then
            ' Enter runs the OK handler, so both paths do the same checks.
            cmdStartOK_Click(cmdStartOK, New System.EventArgs())
        End If
    End Sub

    Private Sub sub_AddNewRecord()
        Dim oCmd As New System.Data.OleDb.OleDbCommand
        oCmd.Connection = uCn
        oCmd.CommandText = "SELECT * FROM USERPDF"
        Dim oDA As New System.Data.OleDb.OleDbDataAdapter
        oDA.SelectCommand = oCmd
        Dim oDS As New DataSet
        oDA.Fill(oDS, "USER")
        Dim oTbl As DataTable
        oTbl = oDS.Tables("USER")
        Dim oRow As DataRow
        ' Columns are set by position: date, user name, then pTime twice.
        oRow = oDS.Tables(0).NewRow
        oRow.Item(0) = pDate
        oRow.Item(1) = txtStart.Text
        oRow.Item(2) = pTime
        oRow.Item(3) = pTime
        oDS.Tables(0).Rows.Add(oRow)
        ' The builder derives an INSERT from the SELECT, which Update needs to write the new row.
        Dim cb As New System.Data.OleDb.OleDbCommandBuilder(oDA)
        oDA.Update(oDS, "USER")
    End Sub
End Class
