Option Strict Off
Option Explicit On

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    Public WithEvents tabCard5 As System.Windows.Forms.PictureBox
    Public WithEvents tabCard2 As System.Windows.Forms.PictureBox
    Public WithEvents tabCard1 As System.Windows.Forms.PictureBox
    Public WithEvents tabCard3 As System.Windows.Forms.PictureBox
    Public WithEvents tabCard4 As System.Windows.Forms.PictureBox
    Public WithEvents tabCard6 As System.Windows.Forms.PictureBox
    Public WithEvents vscrollCard As System.Windows.Forms.VScrollBar
    Public WithEvents picCard2 As System.Windows.Forms.PictureBox
    Public WithEvents tabCard0 As System.Windows.Forms.PictureBox
    Public WithEvents picChartXML As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Fetch filename of bitmap or chart file to save
    ''' Filename is set to the default name for the object
    ''' </summary>
    ''' <param name="Filename">Default name of the file to save</param>
    Private Function GetFilNamBM(ByRef Filename As String, ByRef wkNo As Byte) As String

        ' Select output file
        ' Get default path for save files
        ' ===============================
        On Error GoTo Err_DiagBox_Save

        GetFilNamBM = ""

        ' A missing or empty registry value falls back to cSavePath.
        If GetSetting("PDF2plus", "Save Path", "SavePath", "") = "" Then
            gSavePath = cSavePath
        Else
            gSavePath = GetSetting("PDF2plus", "Save Path", "SavePath", "")
        End If

        ' Set up file save dialog box
        ' ===========================
        sfd1.FileName = Filename
        sfd1.OverwritePrompt = True
        sfd1.InitialDirectory = IIf(System.IO.Directory.Exists(gSavePath), gSavePath, System.IO.Path.GetDirectoryName(gSavePath))

        If wkNo = 1 Then
            sfd1.Filter = "Bitmap File (*.BMP)|*.BMP|" _
                       & "Meta File (*.WMF)|*.WMF|" _
                       & "Extend Meta File (*.EMF)|*.EMF|" _
            & "GIF File (*.GIF)|*.GIF|" _
            & "JPEG File (*.JPG)|*.JPG|" _
            & "All Files (*.*)|*.*"
        Else
            ' Only selector values 0 to 5 set a filter. Any other value leaves sfd1 with the
            ' filter from its previous use, because this dialog is shared between calls.
            Select Case gFInfo(45).sel
                Case 0, 1  'creep tests
                    sfd1.Filter = "Text File (*.TXT)|*.TXT|" _
                        & "All Files (*.*)|*.*"
                Case 2, 3, 4, 5 'databases
                    sfd1.Filter = "Text File (*.TXT)|*.TXT|" _
                        & "CSV File (*.CSV)|*.CSV|" _
                        & "All Files (*.*)|*.*"
            End Select
        End If

        ' FilterIndex is 1-based, so this selects BMP for pictures and TXT for listings.
        sfd1.FilterIndex = 1

        ' Insert file name and path to the return value
        ' =============================================
        If sfd1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Function
        GetFilNamBM = sfd1.FileName

        ' Save Path to Registry for next run of program
        ' =============================================
        If Trim(sfd1.FileName) <> "" Then
            ' The full chosen file name is stored. Its folder is read back as
            ' InitialDirectory on the next call and on later runs.
            gSavePath = sfd1.FileName
            SaveSetting("PDF2plus", "Save Path", "SavePath", gSavePath)
        End If

        Exit Function

Err_DiagBox_Save:

        GetFilNamBM = ""

        ' Error 32755 is the only error that closes silently. Any other error is shown with its
        ' number and text, and the function still returns an empty string.
        If Err.Number <> 32755 Then
            MsgBox(CStr(Err.Number) & ":" & Err.Description, MsgBoxStyle.Exclamation, "Chart / Save")
        End If
    End Function

    Private Function AutoRedraw_pic(ByVal picSource As PictureBox) As Graphics
        If picSource.Image Is Nothing Then
            ' The bitmap is created only once, at the client size of that moment. Later resizes
            ' keep the old size. A zero width or height makes the Bitmap constructor throw
            ' ArgumentException.
            picSource.Image = New Bitmap _
               (picSource.ClientRectangle.Width,
                picSource.ClientRectangle.Height)
        End If

        ' Each call returns a new Graphics that the caller must dispose. The drawing stays in the
        ' Image, so it survives repaints.
        Return Graphics.FromImage(picSource.Image)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The base paint runs first, so the image is drawn over anything the Paint handlers drew.
        ' It is stretched to the client area without keeping its aspect ratio.
        If pImage IsNot Nothing Then
            e.Graphics.DrawImage(pImage, Me.ClientRectangle)
        End If
    End Sub

End Class
