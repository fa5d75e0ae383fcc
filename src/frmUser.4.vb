' Checks and tidies the user's list of reflections held in wUs, and scrolls the grid of text boxes
' that shows it. UserUpdate first reads the wavelength, the titles and the d-value/2theta mode
' from the form into the g globals. It then drops invalid and duplicate entries, sorts the rest,
' rescales intensities to percent of the strongest, and ends with UserClear. subDnClick and
' subUpClick move a window of the list through the text box arrays. UpDown1_ValueChanged chooses
' between them from how far UpDown1 moved since wUpDnPos, and all three share wTxtEnd, wUpDnPos
' and wUpDnVal.
Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form

    Private Sub UserUpdate()

        Dim i As Short
        Dim s As Short
        Dim t As Short
        Dim Vnumer As Short
        Dim p As Single
        Dim p0 As Integer
        Dim t0 As Short
        Dim t1 As Short
        Dim c As String = ""
        Dim chk0 As Boolean
        Dim wCheck4 As Boolean

        ' With the user wavelength option chosen, an empty or non-positive entry stops the update
        ' before anything is stored.
        wCheck4 = myOptUlambda(0).Checked And Val(IIf(Trim(txtUlambda.Text) = "", "0", Trim(txtUlambda.Text))) <= 0
        If wCheck4 Then
            MsgBox("Enter a correct 'wavelength'", MsgBoxStyle.Exclamation, Text & "  Error")
            Exit Sub
        End If

        wUtitle1 = FixSTR(myTxtUTitle(0).Text, 100)
        wUtitle2 = FixSTR(myTxtUTitle(1).Text, 100)
        ' wUdsp2th is 0 for d-values and 1 for 2theta; it sets the column labels, the sort
        ' direction and the conversion at the end.
        wUdsp2th = IIf(myOptSpacings(0).Checked = True, 0, 1)

        wCheck4 = wUdsp2th = 1
        If wCheck4 Then
            lblD0.Text = "2theta"
            lblD1.Text = "2theta"
            lblD2.Text = "2theta"
        Else
            lblD0.Text = "d-value"
            lblD1.Text = "d-value"
            lblD2.Text = "d-value"
        End If
        cmdPaste.Text = IIf(wUdsp2th = 1, "Paste/2th", "Paste/ d")

        wCheck4 = myOptUlambda(0).Checked
        If wCheck4 Then 'ulambdaUser
            wUlambda = CSng(IIf(Val(txtUlambda.Text) <= 0, 1.54056, Val(txtUlambda.Text)))
        Else 'ulambdaUser
            ' Select Case True takes the first checked anode option; if none is checked, wUlambda
            ' keeps whatever it held before.
            chk0 = True
            Select Case chk0
                Case myOptU(0).Checked 'ulambdaCr
                    wUlambda = 2.2897
                Case myOptU(1).Checked 'ulambdaFe
                    wUlambda = 1.93604
                Case myOptU(2).Checked 'ulambdaCo
                    wUlambda = 1.78897
                Case myOptU(3).Checked 'ulambdaCu
                    wUlambda = 1.54056
                Case myOptU(4).Checked 'ulambdaNi
                    wUlambda = 1.54184
                Case myOptU(5).Checked 'ulambdaBa
                    wUlambda = 0.7093
                Case myOptU(6).Checked 'ulambdaMo
                    wUlambda = 0.55941
            End Select
        End If 'ulambdaUser

        gUtitle1 = wUtitle1
        gUtitle2 = wUtitle2
        gUlambda = wUlambda
        gUdsp2th = wUdsp2th

        ' t0 and t1 track the lowest and highest kept intensity; t0 starts at the largest
        ' Short value, so the first kept intensity replaces it.
        t0 = Short.MaxValue
        t1 = 0
        ' Vnumer is the write index for packing kept entries to the front; it never passes s, so
        ' an entry is read before it is overwritten.
        Vnumer = -1
        For s = 0 To wUsNo

            ' i counts invalid entries within each group of three, which is one row of the grid;
            ' when all three entries of a group are invalid the scan stops, and later entries are
            ' dropped.
            wCheck4 = s Mod 3 = 0
            If wCheck4 Then i = 0

            ' In d mode a spacing no larger than half the wavelength cannot diffract, because sin
            ' theta would exceed 1, so it is zeroed. For example, with 1.54056 the limit is
            ' 0.77028, and d = 0.75 is removed.
            wCheck4 = gUdsp2th = 0 And gUlambda / 2 >= wUs(s).wUDsp
            If wCheck4 Then wUs(s).wUDsp = 0
            wCheck4 = wUs(s).wUDsp <= 0 Or wUs(s).wUIts <= 0
            If wCheck4 Then
                wUs(s).wUDsp = 0 : wUs(s).wUIts = 0
                i = i + 1
                If i = 3 Then Exit For
            End If

            wCheck4 = s < wUsNo
            If wCheck4 Then
                ' Equal neighbouring positions are merged: the stronger intensity stays at s and
                ' entry s+1 is zeroed, so the loop skips it when it gets there.
                chk0 = (wUs(s).wUDsp = wUs(s + 1).wUDsp)
                If chk0 Then
                    wCheck4 = (wUs(s).wUIts < wUs(s + 1).wUIts)
                    If wCheck4 Then '.wUIts <
                        wUs(s).wUDsp = wUs(s + 1).wUDsp : wUs(s).wUIts = wUs(s + 1).wUIts
                    End If 'wUIts <
                    wUs(s + 1).wUDsp = 0 : wUs(s + 1).wUIts = 0
                End If
            End If

            wCheck4 = wUs(s).wUDsp > 0 And wUs(s).wUIts > 0
            If wCheck4 Then
                Vnumer = Vnumer + 1 'increase
                wUs(Vnumer).wUDsp = wUs(s).wUDsp : wUs(Vnumer).wUIts = wUs(s).wUIts
                t0 = IIf(t0 > wUs(Vnumer).wUIts, wUs(Vnumer).wUIts, t0)
                t1 = IIf(t1 < wUs(Vnumer).wUIts, wUs(Vnumer).wUIts, t1)
            End If
        Next s

        ' Vnumer is still -1 when nothing survived, so wUsNo becomes -1 and the list is cleared.
        wUsNo = Vnumer   'adjust number of reflections !
        wCheck4 = (wUsNo < 0)
        If wCheck4 Then
            UserClear(wUsNo)
            Exit Sub
        End If

        'sort
        For s = 0 To wUsNo
            ' Selection sort: ascending in 2theta mode and descending in d mode, so in both modes
            ' the first entry has the largest d.
            i = s
            For t = s + 1 To wUsNo
                wCheck4 = gUdsp2th = 1
                If wCheck4 Then
                    chk0 = (wUs(i).wUDsp > wUs(t).wUDsp)
                    If chk0 Then
                        i = t
                    End If
                Else
                    wCheck4 = (wUs(i).wUDsp < wUs(t).wUDsp)
                    If wCheck4 Then
                        i = t
                    End If
                End If
            Next t
            p = wUs(i).wUDsp
            ' Intensity becomes a percent of the maximum t1; for example, 50 with t1 = 200 gives
            ' 25. Each entry is scaled once, when it lands at s, while the entry swapped to i
            ' stays raw. t1 is positive here because at least one entry survived.
            p0 = CShort((wUs(i).wUIts / t1) * 100)
            wUs(i).wUDsp = wUs(s).wUDsp : wUs(i).wUIts = wUs(s).wUIts
            wUs(s).wUDsp = p : wUs(s).wUIts = p0
            ' Entries beyond the number of text boxes are sorted but not shown.
            wCheck4 = s <= myTxtUDsp.Length - 1
            If wCheck4 Then
                'disp
                myTxtUDsp(s).Text = IIf(wUs(s).wUDsp = 0, "", String.Format("{0:#0.00000}", Val(wUs(s).wUDsp)))
                myTxtUIts(s).Text = IIf(wUs(s).wUIts = 0, "", String.Format("{0:#0}", Val(wUs(s).wUIts)))
                myLblNo(s).Text = CStr(s + 1)
                myLblNo(s).Refresh()
            End If 'available row
        Next s

        wCheck4 = wUdsp2th = 1
        If wCheck4 Then
            ' In 2theta mode the first and last entries are converted to d through CarddspCnv into
            ' c, so the lowest angle gives gUDspMax; in d mode they are already the largest and
            ' smallest d.
            CarddspCnv(c, wUs(0).wUDsp, wUlambda)
            gUDspMax = Val(IIf(Trim(c) = "", "0", Trim(c)))
            CarddspCnv(c, wUs(wUsNo).wUDsp, wUlambda)
            gUDspMin = Val(IIf(Trim(c) = "", "0", Trim(c)))
        Else
            gUDspMax = wUs(0).wUDsp
            gUDspMin = wUs(wUsNo).wUDsp
        End If
        ' The weakest kept line as a percent of the strongest, t1, and the background with it, as
        ' UserSort sets them.
        gUItsMin = t0 * 100 / t1
        gUIBkGrd = gUItsMin
        ' Earlier graph data is dropped: the count goes to 0 and both arrays are recreated with
        ' one element.
        gGraphCnt = 0 : ReDim gGraphPDF(gGraphCnt) : ReDim gGraphPer(gGraphCnt)

        'upauto clear
        UserClear(wUsNo)
    End Sub

    Private Sub subDnClick()
        Dim s As Short, r As Short
        Dim bytFirst As Short
        Dim i As Short
        bytFirst = 0
        For i = 0 To myTxtUDsp.Length - 1
            If Not Trim(myTxtUDsp(i).Text) = "" Then
                bytFirst = 1
                Exit For
            End If
        Next i
        ' Scrolling down needs at least one visible d-value box filled in.
        If bytFirst = 0 Then Exit Sub

        Debug.Print("Down / UpDown1.Value : " & UpDown1.Value & " / wUpDnPos : " & wUpDnPos)
        ' Changing Value here raises ValueChanged, which runs this method again through
        ' UpDown1_ValueChanged to do the actual scroll.
        If UpDown1.Value = wUpDnPos Then
            wUpDnVal = 1
            UpDown1.Value = UpDown1.Value + wUpDnVal
            UpDown1.Refresh()
        Else
            ' A one-step move scrolls three entries (one row) and a larger move scrolls fifteen;
            ' either is refused if it would pass wcTpMax.
            If 1 = wUpDnVal Then
                If wTxtEnd > wcTpMax - 3 Then Exit Sub
                wTxtEnd = wTxtEnd + 3 ' means Spin by 3 (numbers in a row)
            Else
                If wTxtEnd > wcTpMax - 15 Then Exit Sub
                wTxtEnd = wTxtEnd + 15
            End If
        End If
        wUpDnPos = UpDown1.Value

        ' Scrolling past the last entry grows wUs with ReDim Preserve; the new entries are zero
        ' and show as blank boxes.
        If wTxtEnd > wUsNo Then
            wUsNo = wTxtEnd
            ReDim Preserve wUs(wUsNo)
        End If
        ' The window starts by counting back from wTxtEnd by the number of boxes; zero values show
        ' as empty text.
        s = wTxtEnd - (myTxtUIts.Length - 1)
        For r = 0 To myTxtUDsp.Length - 1
            s = s + 1 'forward / down system

            myTxtUDsp(r).Text = IIf(wUs(s).wUDsp = 0, "", String.Format("{0:#0.00000}", Val(wUs(s).wUDsp)))
            myTxtUIts(r).Text = IIf(wUs(s).wUIts = 0, "", String.Format("{0:#0}", Val(wUs(s).wUIts)))
            myLblNo(r).Text = CStr(s + 1)
            myLblNo(r).Refresh()
        Next r

    End Sub

    Private Sub subUpClick()
        Dim s As Short, r As Short

        Debug.Print("Up / UpDown1.Value : " & UpDown1.Value & " / wUpDnPos : " & wUpDnPos)
        If UpDown1.Value = wUpDnPos Then
            wUpDnVal = 1
            UpDown1.Value = UpDown1.Value - wUpDnVal
            UpDown1.Refresh()
        Else
            If 1 = wUpDnVal Then
                wTxtEnd = wTxtEnd - 3
            Else
                wTxtEnd = wTxtEnd - 15
            End If
        End If
        ' Scrolling up is clamped so the window never starts before the top of the list.
        If wTxtEnd < myTxtUDsp.Length - 1 Then wTxtEnd = myTxtUDsp.Length - 1
        wUpDnPos = UpDown1.Value

        s = wTxtEnd - (myTxtUIts.Length - 1)
        For r = 0 To myTxtUDsp.Length - 1
            s = s + 1 'forward / down system

            myTxtUDsp(r).Text = IIf(wUs(s).wUDsp = 0, "", String.Format("{0:#0.00000}", Val(wUs(s).wUDsp)))
            myTxtUIts(r).Text = IIf(wUs(s).wUIts = 0, "", String.Format("{0:#0}", Val(wUs(s).wUIts)))
            myLblNo(r).Text = CStr(s + 1)
            myLblNo(r).Refresh()
        Next r
    End Sub

    Private Sub UpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDown1.ValueChanged
        ' wUpDnVal is the size of the move whatever its direction: from 4 to 5 it is 1 (three
        ' entries), and from 4 to 9 it is 5 (fifteen). A move of zero goes to subDnClick.
        wUpDnVal = IIf(UpDown1.Value > wUpDnPos, UpDown1.Value - wUpDnPos, wUpDnPos - UpDown1.Value)
        If UpDown1.Value - wUpDnPos < 0 Then
            subUpClick()
        Else
            subDnClick()
        End If
    End Sub
End Class
