' Prepares the application's environment at startup and then opens either the main form or the
' splash screen. Main reads ConfigPDF2.txt and a pending ConfigPDF2New.txt, settles the current
' and new folders for UserPDF2.mdb, registers two ODBC data sources and rewrites the config file
' when its recorded state has changed. It then loads AtomWork.txt and License.txt, measures the
' screen and normalises the margin. Each stage installs its own error label, and every label shows
' a message box and ends the program, so any failure stops startup.
Imports PDF2plus.Module3
Imports PDF2plus.Module1
Imports System.IO


Module Module2
    Sub Main()
        ' Errors in this stage go to ErrOpBack. When the code jumps to a label itself, Err.Number
        ' is 0, so the handler shows the text held in Open instead.
        On Error GoTo ErrOpBack
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        pFilDirA = IIf(Right(My.Application.Info.DirectoryPath, 1) = "\", _
            My.Application.Info.DirectoryPath, My.Application.Info.DirectoryPath & "\")
        Dim RegPos As Short
        Dim FH As Integer
        Dim Open As String
        ' The working folder sits beside the application folder, one level up. For example,
        ' "C:\Apps\Tool" gives RegPos 8, so the path becomes "C:\Apps\PDF2plusWorking". gSavePath
        ' and the saved setting are written only when that folder is first created.
        RegPos = Math.Max(InStrRev(My.Application.Info.DirectoryPath, "\"), InStrRev(My.Application.Info.DirectoryPath, "/"))
        cSavePath = Mid(My.Application.Info.DirectoryPath, 1, RegPos - 1) & "\PDF2plusWorking"
        If Not My.Computer.FileSystem.DirectoryExists(cSavePath) Then
            My.Computer.FileSystem.CreateDirectory(cSavePath)
            gSavePath = cSavePath

            SaveSetting("PDF2plus", "Save Path", "SavePath", gSavePath)
        End If
        pUDefWlength = 0
        ' Keys are matched on the first 8 characters of the trimmed line, so "#MARGIN " needs its
        ' trailing space to make 8 characters. Values are taken from fixed columns, so a line in a
        ' different layout yields shifted values.
        If My.Computer.FileSystem.FileExists(pFilDirA & "ConfigPDF2.txt") Then
            FH = FreeFile()
            FileOpen(FH, pFilDirA & "ConfigPDF2.txt", OpenMode.Input)

            While Not EOF(FH)
                Dim txt As String = LineInput(FH)
                Select Case UCase(Left(Trim(txt), 8))
                    Case "#USERPDF"
                        txtConfig(0) = Trim(txt)
                    Case "#USERDSN"
                        txtConfig(1) = Trim(txt)
                    Case "#PRODUCT"
                        txtConfig(2) = Trim(txt)
                        p_Product_Name = Trim(UCase(Mid(txtConfig(2), 11, 4)))
                        p_Product_Year = Trim(UCase(Mid(txtConfig(2), 15, 4)))
                        p_Product_SetN = Trim(UCase(Mid(txtConfig(2), 20)))
                    Case "#MARGIN "
                        txtConfig(3) = Trim(txt)
                    Case "#WLENGTH"
                        txtConfig(4) = Trim(txt)
                        pUDefWlength = Val(Trim(Mid(txtConfig(4), 11)))
                    Case "#UPDFCUR"
                        txtConfig(5) = Trim(txt)
                    Case "#UPDFNEW"
                        txtConfig(6) = Trim(txt)
                End Select
            End While
            FileClose(FH)
        End If

        ' A pending ConfigPDF2New.txt always overrides the user, DSN and product lines. Margin,
        ' word length and both folder lines are taken from it only where the current file left
        ' them blank. Afterwards it is deleted if ConfigPDF2.txt exists, or renamed to become it.
        If My.Computer.FileSystem.FileExists(pFilDirA & "ConfigPDF2New.txt") Then
            FH = FreeFile()
            FileOpen(FH, pFilDirA & "ConfigPDF2New.txt", OpenMode.Input)
            While Not EOF(FH)
                Dim txt As String = LineInput(FH)
                Select Case UCase(Left(Trim(txt), 8))
                    Case "#USERPDF"
                        txtConfig(0) = Trim(txt)
                    Case "#USERDSN"
                        txtConfig(1) = Trim(txt)
                    Case "#PRODUCT"
                        txtConfig(2) = Trim(txt)
                        p_Product_Name = Trim(UCase(Mid(txtConfig(2), 11, 4)))
                        p_Product_Year = Trim(UCase(Mid(txtConfig(2), 15, 4)))
                        p_Product_SetN = Trim(UCase(Mid(txtConfig(2), 20)))
                    Case "#MARGIN "
                        If Trim(txtConfig(3)) = "" Then
                            txtConfig(3) = Trim(txt)
                        End If
                    Case "#WLENGTH"
                        If Trim(txtConfig(4)) = "" Then
                            txtConfig(4) = Trim(txt)
                        End If
                    Case "#UPDFCUR"
                        If Trim(txtConfig(5)) = "" Then
                            txtConfig(5) = Trim(txt)
                        End If
                    Case "#UPDFNEW"
                        If Trim(txtConfig(6)) = "" Then
                            txtConfig(6) = Trim(txt)
                        End If
                End Select
            End While
            FileClose(FH)
            If My.Computer.FileSystem.FileExists(pFilDirA & "ConfigPDF2.txt") Then
                File.Delete(pFilDirA & "ConfigPDF2New.txt")
            Else
                My.Computer.FileSystem.RenameFile(pFilDirA & "ConfigPDF2New.txt", "ConfigPDF2.txt")
            End If
        End If

        ' "#UPDFCur = " is 11 characters, so the value starts at column 12. A blank line or
        ' "My.App" means the application folder. Otherwise a trailing backslash is ensured, so
        ' "#UPDFCur = D:\Data" gives "D:\Data\".
        If UCase(Trim(Mid(txtConfig(5), 12))) = "MY.APP" Or Trim(txtConfig(5)) = "" Then
            txtConfig(5) = "#UPDFCur = My.App"
            pFilDirC = IIf(Right(My.Application.Info.DirectoryPath, 1) = "\", _
                   My.Application.Info.DirectoryPath, My.Application.Info.DirectoryPath & "\")
        Else
            pFilDirC = IIf(Right(Trim(Mid(txtConfig(5), 12)), 1) = "\", _
           Trim(Mid(txtConfig(5), 12)), Trim(Mid(txtConfig(5), 12)) & "\")
        End If
        If UCase(Trim(Mid(txtConfig(6), 12))) = "MY.APP" Or Trim(txtConfig(6)) = "" Then
            txtConfig(6) = "#UPDFNew = My.App"
            pFilDirN = IIf(Right(My.Application.Info.DirectoryPath, 1) = "\", _
                   My.Application.Info.DirectoryPath, My.Application.Info.DirectoryPath & "\")
        Else
            pFilDirN = IIf(Right(Trim(Mid(txtConfig(6), 12)), 1) = "\", _
           Trim(Mid(txtConfig(6), 12)), Trim(Mid(txtConfig(6), 12)) & "\")
        End If
        On Error GoTo 0

        On Error GoTo ErrOpMdb
        ' A pending UserPDF2New.mdb replaces nothing. It is moved into pFilDirC as UserPDF2.mdb only
        ' when pFilDirC has no UserPDF2.mdb; otherwise it is discarded.
        If My.Computer.FileSystem.FileExists(pFilDirA & "UserPDF2New.mdb") Then
            If Not My.Computer.FileSystem.FileExists(pFilDirC & "UserPDF2.mdb") Then
                My.Computer.FileSystem.MoveFile(pFilDirA & "UserPDF2New.mdb", pFilDirC & "UserPDF2.mdb")
            Else
                My.Computer.FileSystem.DeleteFile(pFilDirA & "UserPDF2New.mdb")
            End If
        Else
            If Not My.Computer.FileSystem.FileExists(pFilDirC & "UserPDF2.mdb") Then
                Open = "UserPDF2.mdb File Error"
                GoTo ErrOpMdb
            End If
        End If

        ' When the configured new folder differs from the current one, the database is copied
        ' there, overwriting any existing copy, and then removed from the old folder. pFilDirC
        ' then follows pFilDirN, so later code sees a single location.
        If UCase(Trim(pFilDirC)) <> UCase(Trim(pFilDirN)) Then
            If My.Computer.FileSystem.FileExists(pFilDirC & "UserPDF2.mdb") Then
                File.Copy(pFilDirC & "UserPDF2.mdb", pFilDirN & "UserPDF2.mdb", True)
                File.Delete(pFilDirC & "UserPDF2.mdb")
            Else
                Open = "UserPDF2.mdb File Error"
                GoTo ErrOpMdb
            End If
            pFilDirC = pFilDirN
        End If

        'MDB
        Dim Sfile, Sharedfile As String
        Sfile = "WinPDF2.mdb"
        Sharedfile = pFilDirA & Sfile
        If My.Computer.FileSystem.FileExists(Sharedfile) = False Then
            Open = Sfile & " File Error"
            GoTo ErrOpMdb
        End If
        '
        Dim DSN, attr, ret As String
        DSN = "Microsoft Access Driver (*.mdb)"
        ' Each attribute is key=value ending in a NUL character. ODBC_ADD_DSN adds a data source, and
        ' window handle 0 suppresses any dialog.
        attr = "DSN=WinPDF2" & Chr(0) & _
                  "Uid=" & Chr(0) & _
                  "pwd=" & Chr(0) & _
                  "DBQ=" & pFilDirA & Sfile & Chr(0)
        ' This starts at 0, so when the first registration fails the check after the config
        ' rewrite still reports failure even though the second call never ran.
        Dim SQLConfigDataSource_exit2 As Integer = 0
        Dim SQLConfigDataSource_exit1 As Integer = SQLConfigDataSource(0, ODBC_ADD_DSN,
                                                                        DSN, attr)
        ' A result of 0 counts as failure. In that case the UserPDF2 source is not attempted.
        If SQLConfigDataSource_exit1 = 0 Then

            ret = "#UserDSN = NO"
        Else
            '
            DSN = "Microsoft Access Driver (*.mdb)"
            attr = "DSN=UserPDF2" & Chr(0) & _
                      "Uid=" & Chr(0) & _
                      "pwd=" & Chr(0) & _
                      "DBQ=" & pFilDirN & "UserPDF2.mdb" & Chr(0)
            SQLConfigDataSource_exit2 = SQLConfigDataSource(0, ODBC_ADD_DSN,
                                                            DSN, attr)
            If SQLConfigDataSource_exit2 = 0 Then

                ret = "#UserDSN = NO"
            Else
                ret = "#UserDSN = YES"
            End If
            '
        End If
        On Error GoTo 0

        On Error GoTo ErrOpCng
        ' "#UserDSN = YES" is exactly 14 characters. The file is rewritten only when the DSN
        ' result changed or the current and new folders differ. Writing the new folder into
        ' UPDFCur makes both match on the next start, so the folder move runs once.
        If UCase(Trim(Left(txtConfig(1), 14))) = UCase(Trim(ret)) And
            UCase(Trim(Mid(txtConfig(5), 12))) = UCase(Trim(Mid(txtConfig(6), 12))) Then

        Else
            txtConfig(1) = ret
            txtConfig(5) = "#UPDFCur = " & Trim(Mid(txtConfig(6), 12))
            Dim FileCng As String = "ConfigPDFW"
            Dim tmp As String
            ' Dir returns an empty string when no file matches, so this finds the first unused
            ' name among ConfigPDFW.txt, ConfigPDFWW.txt and so on. The file being written cannot
            ' clash with a leftover one.
            Do
                tmp = Dir(pFilDirA & FileCng & ".txt")
                If UCase(tmp) <> UCase(FileCng & ".txt") Then
                    Exit Do
                Else
                    FileCng = FileCng & "W"
                End If
            Loop
            FH = FreeFile()
            FileOpen(FH, pFilDirA & FileCng & ".txt", OpenMode.Output)
            Dim lin5 As Short = 0
            While lin5 <= maxConfig
                PrintLine(FH, txtConfig(lin5))
                lin5 = lin5 + 1
            End While
            FileClose(FH)
            ' The new content is complete before the old file is removed. If ConfigPDF2.txt does
            ' not exist, there is nothing to remove.
            If My.Computer.FileSystem.FileExists(pFilDirA & "ConfigPDF2.txt") Then
                Kill(pFilDirA & "ConfigPDF2.txt")
            End If
            Rename(pFilDirA & FileCng & ".txt", pFilDirA & "ConfigPDF2.txt")
        End If
        ' This check comes after the config is saved, so the "#UserDSN = NO" result is recorded
        ' before startup is aborted.
        If SQLConfigDataSource_exit1 = 0 Or _
            SQLConfigDataSource_exit2 = 0 Then

            Open = "ODBC registration failed."
            GoTo ErrOpMdb
        End If

        On Error GoTo 0

        On Error GoTo ErrOpAtom
        Sfile = "AtomWork.txt"
        Sharedfile = pFilDirA & Sfile
        If My.Computer.FileSystem.FileExists(Sharedfile) = False Then
            Open = Sfile & " File Error"
            GoTo ErrOpAtom
        End If

        FH = FreeFile()
        FileOpen(FH, pFilDirA & Sfile, OpenMode.Input)
        While Not EOF(FH)
            Dim txt As String = LineInput(FH)
            ' Keys are matched on 11 characters. The first three values start after "#KEYWORD =",
            ' and the parameter values start at column 14 and are trimmed.
            Select Case UCase(Left(Trim(txt), 11))
                Case "#PATH_EXE ="
                    txtAtomWork(0) = Trim(Mid(txt, 12))
                Case "#MAILADDR ="
                    txtAtomWork(1) = Trim(Mid(txt, 12))
                Case "#PASSWORD ="
                    txtAtomWork(2) = Trim(Mid(txt, 12))
                Case "#PARAMETER1"
                    txtAtomWork(3) = Trim(Mid(txt, 14))
                Case "#PARAMETER2"
                    txtAtomWork(4) = Trim(Mid(txt, 14))
                Case "#PARAMETER3"
                    txtAtomWork(5) = Trim(Mid(txt, 14))
            End Select
        End While
        FileClose(FH)
        On Error GoTo 0

        On Error GoTo ErrOpLic
        Sfile = "License.txt"
        If My.Computer.FileSystem.FileExists(pFilDirA & Sfile) = False Then
            Open = Sfile & " File Error"
            GoTo ErrOpLic
        End If

        Dim txtLic As String
        FH = FreeFile()
        FileOpen(FH, pFilDirA & Sfile, OpenMode.Input)
        ' Only the first line of License.txt is read into pLicense.
        txtLic = LineInput(FH)
        pLicense = txtLic
        FileClose(FH)
        On Error GoTo 0

        On Error GoTo ErrOpInit
        Dim xdc As Integer
        Dim pScaleX, pScaleY As Single
        ' A DC for window 0 is the whole screen. HORZSIZE and VERTSIZE give its physical size in
        ' millimetres, and HORZRES and VERTRES give its size in pixels. The handle is released
        ' right after the four queries.
        xdc = GetDC(0)
        p_HORZSIZE = GetDeviceCaps(xdc, HORZSIZE)
        p_VERTSIZE = GetDeviceCaps(xdc, VERTSIZE)
        p_HORZRES = GetDeviceCaps(xdc, HORZRES)
        p_VERTRES = GetDeviceCaps(xdc, VERTRES)
        ReleaseDC(0, xdc)
        cnvScaleMode(0, "mm", p_HORZSIZE, p_VERTSIZE, pScaleX, pScaleY)
        ' The pixel resolution is divided by the scale values filled in by cnvScaleMode to give
        ' the conversion factors for each axis.
        p_cnvDPISX = p_HORZRES / pScaleX
        p_cnvDPISY = p_VERTRES / pScaleY

        ' A missing, malformed, empty or negative margin becomes 0. For example, "#MARGIN = 10"
        ' gives 10, and 10 × 56.7 = 567 twips. 1417.5 is 25 × 56.7, so any value above 25 is
        ' clamped. The line is then written back as "#Margin = <value>".
        If UCase(Left(txtConfig(3), 9)) = "#MARGIN =" Then
            txtConfig(3) = Val(IIf(Trim(Mid(txtConfig(3), 11, Len(txtConfig(3)) - 9)) = "", "0",
                                Trim(Mid(txtConfig(3), 11, Len(txtConfig(3)) - 9))))
            If Val(txtConfig(3)) < 0 Then
                txtConfig(3) = 0
            End If
        Else
            txtConfig(3) = 0
        End If
        pMargin = Val(txtConfig(3)) * 56.7
        If Val(pMargin) > 1417.5 Then
            pMargin = 1417.5
        End If
        txtConfig(3) = "#Margin = " & txtConfig(3)
        'XSearch
        If UCase(Right(Dir(pFilDirA & "XSearch\XSearch.EXE"), 11)) = "XSEARCH.EXE" Then
            pXSearchFlg = True
        Else
            pXSearchFlg = False
        End If

        'PostScript
        pTWPerPXX = 15
        pTWPerPXY = 15
        pMRGLeft = 0
        pMRGTop = 0
        pRatio = 1
        'Application Load
        pCommand = Command()
        ' A command line ending in ".RAW," skips the splash screen. It clears the first config
        ' line and opens the main form and the menu, with item 45 preset to 5.
        If Right(Trim(pCommand), 5) = ".RAW," Then
            txtConfig(0) = ""
            frmMain.Show()
            gFInfo(45).sel = 5
            frmMenu.Show()
        Else
            frmSplash.Show()
            frmSplash.Refresh()
            JustWait()
            frmSplash.Close()
        End If
        ' Leaves before the handler labels below, which would otherwise run on the success path.
        Exit Sub

' Each handler reports either the runtime error or the message set before a manual jump. End then
' terminates the whole application rather than returning.
ErrOpBack:
        If Err.Number Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Open Error")
        Else
            MsgBox(Open, MsgBoxStyle.Exclamation, "Open Error")
        End If
        End
ErrOpMdb:
        If Err.Number Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "MDB Error")
        Else
            MsgBox(Open, MsgBoxStyle.Exclamation, "MDB Error")
        End If
        End
ErrOpCng:
        If Err.Number Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Config Error")
        Else
            MsgBox(Open, MsgBoxStyle.Exclamation, "Config Error")
        End If
        End
ErrOpAtom:
        If Err.Number Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "AtomWork Error")
        Else
            MsgBox(Open, MsgBoxStyle.Exclamation, "AtomWork Error")
        End If
        End
ErrOpLic:
        If Err.Number Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "License Error")
        Else
            MsgBox(Open, MsgBoxStyle.Exclamation, "License Error")
        End If
        End
ErrOpInit:
        If Err.Number Then
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Initial Error")
        Else
            MsgBox(Open, MsgBoxStyle.Exclamation, "Initial Error")
        End If

        End

    End Sub

End Module
