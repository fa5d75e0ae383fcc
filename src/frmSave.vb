''' <summary>
''' Lets the user choose an existing destination folder, prefilled from the stored "Save Path"
''' setting. Load centres the form and restores the path, Browse fills the text box, and OK
''' validates it before storing it in gSavePath and the registry.
''' </summary>
Friend Class frmSave
    Inherits System.Windows.Forms.Form
    Dim wCnt As Integer
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        wCnt = -1
    End Sub
    Private Sub cmdSaveCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveCancel.Click
        Close()
    End Sub
    Private Sub frmSave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The twips-per-pixel factors cancel out, so with frmMain at 800 and this form at 400
        ' wide, Left becomes 200.
        Me.Left = (pTWPerPXX * frmMain.Width - pTWPerPXX * Me.Width) / 2 / pTWPerPXX
        Me.Top = (pTWPerPXY * frmMain.Height - pTWPerPXY * Me.Height) / 2 / pTWPerPXY
        cmdSaveOK.Visible = True
        cmdSaveCancel.Visible = True
        cmdCancel.Visible = False
        lblSave.Top = 120 / pTWPerPXY
        lblSave.Text = "Select Destination Folder"
        fraSave.Visible = True
        ' When no path has been saved yet, the default cSavePath is used.
        If GetSetting("PDF2plus", "Save Path", "SavePath", "") = "" Then gSavePath = cSavePath Else gSavePath = GetSetting("PDF2plus", "Save Path", "SavePath", "")
        Dim TempString = gSavePath
        ' A path containing a dot is treated as a file path and cut back to its folder, e.g.
        ' "C:\out\a.pdf" becomes "C:\out".
        If InStr(1, TempString, ".") > 0 Then TempString = Mid(TempString, 1, Math.Max(InStrRev(TempString, "\"), InStrRev(TempString, "/")) - 1)
        If TempString <> "" Then FolderBrowserDialog.SelectedPath = TempString
        RtxtSave.Text = FolderBrowserDialog.SelectedPath

    End Sub

    Private Sub cmdSaveOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveOK.Click
        Cursor.Current = Cursors.Default
        ' Only an existing folder is accepted; otherwise the form stays open after the message.
        If My.Computer.FileSystem.DirectoryExists(RtxtSave.Text) Then
            gSavePath = RtxtSave.Text
            SaveSetting("PDF2plus", "Save Path", "SavePath", gSavePath)
            Me.Close()
           Else
            MsgBox("Invalid Error : " & RtxtSave.Text, MsgBoxStyle.Exclamation, "Folder  Error")
        End If


    End Sub

    Private Sub cmdSaveBrowser_Click(sender As Object, e As EventArgs) Handles cmdSaveBrowser.Click
        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            RtxtSave.Text = FolderBrowserDialog.SelectedPath
        End If

    End Sub


End Class
