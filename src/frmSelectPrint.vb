''' <summary>
''' Lets the user choose which open windows whose caption begins with "PDF Number:" to print as
''' cards. On load it scans the open forms and builds the shared 1-based gSPrint array in step with
''' the checked list, so list item gx maps to gSPrint(gx + 1). Each entry stores the text after the
''' caption prefix and that window's lblDsp label, and the active MDI child is pre-checked. OK
''' copies the checks into gSPrint, shows the print dialog, then prints each checked entry by
''' setting gSPIdx and the shared page counters before pdc1.Print. The PrintPage handler reads
''' gSPIdx to pass that entry to CardPrint, and both exits of OK shrink gSPrint back to a single
''' empty slot.
''' </summary>
Friend Class frmSelectPrint
    Inherits System.Windows.Forms.Form
    ' Show Select card to Print
    Private Sub cmdSPrintCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSPrintCancel.Click

        ' Cancel clicked, just exit
        Me.Close()

    End Sub

    ''' <summary>
    ''' Keeps the gSPrint flags in step with the list checks; the index is offset by one because
    ''' gSPrint slot 0 is never filled.
    ''' </summary>
    Private Sub cmdSPrintClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSPrintClear.Click
        Dim gx As Short


        'Clear all checkbox
        For gx = 0 To (Me.lstSelectPrint.Items.Count - 1)
            gSPrint(gx + 1).gSPChk = 0
            Me.lstSelectPrint.SetItemChecked((gx), False)
        Next
        Me.lstSelectPrint.SelectedIndex = -1
    End Sub

    Private Sub cmdSPrintAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSPrintAll.Click
        Dim gx As Short
        'Select All
        For gx = 0 To (Me.lstSelectPrint.Items.Count - 1)
            gSPrint(gx + 1).gSPChk = 1
            Me.lstSelectPrint.SetItemChecked((gx), True)
        Next
        Me.lstSelectPrint.SelectedIndex = -1
    End Sub

    Private Sub frmSelectPrint_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim gx, gy As Short


        ' The pTWPerPXX factors multiply and divide out, leaving (frmMain.Width - Me.Width) / 2;
        ' for example, 800 and 300 give 250.
        Me.Left = ((pTWPerPXX * frmMain.Width) - (pTWPerPXX * Me.Width)) / 2 / pTWPerPXX
        Me.Top = ((pTWPerPXY * frmMain.Height) - (pTWPerPXY * Me.Height)) / 2 / pTWPerPXY

        ' Entries start at slot 1, so gSPCnt is both the entry count and the last index.
        gSPCnt = 0
        ReDim gSPrint(gSPCnt)
        Me.lstSelectPrint.Items.Clear()

            'Create new List for Selection
            '************************************************
            For gx = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
                If Microsoft.VisualBasic.Left(System.Windows.Forms.Application.OpenForms.Item(gx).Text, 11) = "PDF Number:" Then
                    gSPCnt = gSPCnt + 1
                    ReDim Preserve gSPrint(gSPCnt)
                ' Characters from position 13 on follow the 11-character prefix and one separator;
                ' the list shows only the first 11 of them.
                gSPrint(gSPCnt).gSPPdf = Trim(Mid(System.Windows.Forms.Application.OpenForms.Item(gx).Text, 13))
                With System.Windows.Forms.Application.OpenForms.Item(gx)
                    Dim objctrls As Windows.Forms.Control() = _
                    .Controls.Find("lblDsp", True)
                    ' A window without an lblDsp control gets an empty label instead of raising an
                    ' error.
                    If objctrls.Length > 0 Then
                        Dim lblDsp As Windows.Forms.Label = DirectCast( _
                        objctrls(0), Windows.Forms.Label)
                        gSPrint(gSPCnt).gSPLbl = lblDsp.Text
                    Else
                        gSPrint(gSPCnt).gSPLbl = ""
                    End If
                End With


                Me.lstSelectPrint.Items.Add(Mid(System.Windows.Forms.Application.OpenForms.Item(gx).Text, 13, 11))
                End If
            Next

            'Highlight Current Printing Pdf
            '************************************************
            For gy = 0 To (Me.lstSelectPrint.Items.Count - 1)
                ' Compares the active child's 11 characters with each list entry; only the first
                ' match is checked and selected.
                If Mid(frmMain.ActiveMdiChild.Text, 13, 11) = Me.lstSelectPrint.Items.Item(gy).ToString Then
                    gSPrint(gy + 1).gSPChk = 1
                    Me.lstSelectPrint.SetItemChecked((gy), True)
                    Me.lstSelectPrint.SelectedIndex = gy
                    Exit For
                End If
            Next

    End Sub

    Private Sub cmdSPrintOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSPrintOK.Click
        Dim gx, gSPChk As Short
        Dim gCaption As String = ""
        Dim gMessage As String = ""
        Dim gResponse As String = ""
        Dim DiagRes As DialogResult

        ' gSPChk records whether any item is checked, while the loop rewrites every flag from the
        ' list.
        gSPChk = 0
        For gx = 0 To (Me.lstSelectPrint.Items.Count - 1)
            If Me.lstSelectPrint.GetItemChecked(gx) Then
                gSPChk = 1
                gSPrint(gx + 1).gSPChk = 1
            Else
                gSPrint(gx + 1).gSPChk = 0
            End If
        Next

        If gSPChk = 0 Then
            MsgBox("Select PDF Number to Print the card.", MsgBoxStyle.Exclamation, "Card  Error")
            Exit Sub
        End If

        ' From here on, any runtime error jumps to the handler, which reports it, resets gSPrint
        ' and closes the form.
        On Error GoTo PrintOK_CancelClick
        pdg1.Document = pdc1

        DiagRes = pdg1.ShowDialog()

        ' Check if actually canceled on Printer Setup Dialog
        If DiagRes <> DialogResult.OK Then
            Exit Sub
        Else
            ' At 600 dpi this gives 1000/3600, about 0.278. Below 167 dpi the ratio would exceed
            ' 1, so it is set to 1.
            pWDPerDT = 1000 / (6 * Me.pdc1.DefaultPageSettings.PrinterResolution.X)
            If Me.pdc1.DefaultPageSettings.PrinterResolution.X < 167 Then
                pWDPerDT = 1
            End If
        End If

        ' Global for Printing Routine
        For gx = 1 To gSPCnt
            If gSPrint(gx).gSPChk = 1 Then
                gSPIdx = gx
                ' Takes characters 1–2, 4–6 and 8–11, skipping positions 3 and 7; "AB-123-4567"
                ' becomes "AB1234567".
                pPIDNum = Microsoft.VisualBasic.Left(gSPrint(gSPIdx).gSPPdf, 2) & Mid(gSPrint(gSPIdx).gSPPdf, 4, 3) & Mid(gSPrint(gSPIdx).gSPPdf, 8, 4)
                ' The page and row counters are shared with the printing routine, so they are
                ' reset before each card's print job.
                pPageCNT = 1
                pCurrentRow = 0
                Me.pdc1.Print()
            End If
        Next
        gSPCnt = 0
        ReDim gSPrint(gSPCnt)
        Me.Close()
        frmMain.ActiveMdiChild.Show()

        Exit Sub

PrintOK_CancelClick:
        MsgBox("Card printing failed: " & Err.Description, MsgBoxStyle.Exclamation, "Card  Error")
        gSPCnt = 0
        ReDim gSPrint(gSPCnt)
        Me.Close()
        frmMain.ActiveMdiChild.Show()

    End Sub

    Private Sub pdc1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdc1.PrintPage
        Dim gpgGraphics As System.Drawing.Graphics = e.Graphics
        Dim gpgCurFile As String
        Dim gpgCurFMag As Single

        ' Val returns 0 when the text from position 35 on does not start with a number.
        gpgCurFile = Mid(gSPrint(gSPIdx).gSPPdf, 1, 11)
        gpgCurFMag = Val(Mid(gSPrint(gSPIdx).gSPPdf, 35))
        Call CardPrint(e, gpgCurFile, gpgCurFMag, gSPrint(gSPIdx).gSPLbl)

    End Sub
End Class
