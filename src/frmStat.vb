' Loads item names and single, pair and triple counts from four shift_jis CSV files in the startup
' folder and shows them as color maps. pic1 is a 118×118 grid of 5-pixel cells: the upper triangle
' holds pair counts from myElementTBL2, and each column from the diagonal down holds that item's
' single count from myElementTBL1. pic2 shows triple counts for the pair held in myFixedRow and
' myFixedCol as 118 horizontal bars. Names and the first two tables load in Form1_Load before the
' first draw, while the large triple table loads only when pic2 is first drawn. Hovering over pic1
' updates the labels until a click freezes the pair and hands hovering to pic2, with myMouseMove2
' and myMouseMove3 deciding which picture reacts; the combo boxes pick the same pair by name.
Imports System.Text
Imports System.IO


Public Class frmStat

    '***********************************************************************
    '-----------------------------------------------------------------------
    'モジュールレベル変数
    '-----------------------------------------------------------------------
    'パスファイル変数
    Dim myPath As String = Application.StartupPath & "\"
    ''' <summary>
    ''' Line formats as parsed below: the name file has one name per line, TBL1 lines are
    ''' "index,count", TBL2 lines are "index,index,count" and TBL3 lines are
    ''' "index,index,index,count"; all are read from myPath.
    ''' </summary>
    Dim myENFile As String = "ElementName.csv"
    Dim myET1File As String = "ElementTBL1.csv"
    Dim myET2File As String = "ElementTBL2.csv"
    Dim myET3File As String = "ElementTBL3.csv"
    'パターンデータ管理変数
    Dim myNameArray As ArrayList = New ArrayList
    ''' <summary>
    ''' Indices in all three tables are positions in the name file, 0 to 117, matching entries of
    ''' myNameArray.
    ''' </summary>
    Dim myElementTBL1(117) As Integer
    Dim myElementTBL2(117, 117) As Integer
    ''' <summary>
    ''' 118 × 118 × 118 = 1,643,032 Integers, about 6.6 MB, so it is filled lazily by
    ''' sub_LoadElementTBL3File.
    ''' </summary>
    Dim myElementTBL3(117, 117, 117) As Integer
    ''' <summary>
    ''' Largest single count, starting at the field default 0; it is the top of the color scale in
    ''' sub_ShowElementCombine1.
    ''' </summary>
    Dim myMax1 As Integer
    ''' <summary>
    ''' Largest pair count, set by sub_LoadElementTBL2File; it is the default upper bound in txtMax
    ''' and the top of the highest band in the multi view.
    ''' </summary>
    Dim myMax2 As Integer
    'マウス管理
    Dim myMouseMove2 As Boolean = False
    ''' <summary>
    ''' myMouseMove2 lets pic1 hover update the selection and myMouseMove3 lets pic2 hover update
    ''' the third item; a click on pic1 swaps them.
    ''' </summary>
    Dim myMouseMove3 As Boolean = False
    Dim myTBL3Load As Boolean
    ''' <summary>
    ''' 255 means nothing chosen yet; as Bytes these cannot hold -1, and a mouse cell index is at
    ''' most 117 inside the 590-pixel picture.
    ''' </summary>
    Dim myFixedCol As Byte = 255
    Dim myFixedRow As Byte = 255
    ''' <summary>
    ''' Set once the triple table has been read, so the file is parsed at most once per form
    ''' instance.
    ''' </summary>
    Dim myLoadTBL3 As Boolean
    'その他
    Dim myColor As System.Drawing.Color

    ''' <summary>
    ''' Puts back the pBrush color saved in Form1_Load, because every draw routine here overwrites
    ''' that brush's color.
    ''' </summary>
    Private Sub frmStat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '本モジュールを戻す
        pBrush.Color = myColor
    End Sub

    ''' <summary>
    ''' Saves the pBrush color, sizes the pictures, loads names and the single and pair tables, then
    ''' draws the multi-band map as the first view.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '本フォームの基本データ表示
        myColor = pBrush.Color
        ' 590 = 118 cells × 5 pixels, so each table index maps to one 5-pixel cell and the mouse
        ' handlers can use e.X \ 5.
        pic1.Left = 55
        pic1.Top = 25
        pic1.Width = 590
        pic1.Height = 590

        pic2.Top = pic1.Top

        lblRow.Left = pic1.Left - lblRow.Width
        ' This gives a negative Top (25 − 590 − height), out of view until a hover or selection
        ' moves it beside a row.
        lblRow.Top = pic1.Top - pic1.Height - lblRow.Height

        lblRow3.Left = pic2.Left + pic2.Width

        Me.Top = 0
        ' Names must load before the tables so labels can index myNameArray; myMax2 is known only
        ' after TBL2 loads, so txtMax is set afterwards.
        Call sub_LoadElementNameFile()
        Call sub_LoadElementTBL1File()
        Call sub_LoadElementTBL2File()

        txtMax.Text = myMax2.ToString
        txtMin.Text = 0

        rdb1.Checked = False
        rdb2.Checked = True
        grb1.Visible = False

        lblAnd2.Visible = False
        lblAnd3.Visible = False

        ' Draws explicitly, so the map appears whether or not setting rdb2 above raised its
        ' CheckedChanged handler.
        Call sub_ShowElementCombine2Multi()

    End Sub

    '***********************************************************************
    '-----------------------------------------------------------------------
    'データ分布グラフ処理
    '-----------------------------------------------------------------------
    Private Sub sub_ShowElementCombine2Single()
        Dim i As Byte
        Dim j As Byte
        Dim wAllMax As Integer
        Dim wMax As Integer
        Dim wAllMin As Integer
        Dim wMin As Integer

        Dim ka As Double
        Dim kb As Double
        Dim c As Byte
        Dim wColor As Integer
        Dim wByte As Integer
        Dim wGRP As System.Drawing.Graphics

        ' Val reads a leading number and yields 0 for text without one, so a blank box acts as 0.
        wMax = Val(txtMax.Text)
        wMin = Val(txtMin.Text)
        wAllMax = myMax1
        wAllMin = 1
        wGRP = Fnc_AutoRedraw(pic1)
        '全体表示
        wColor = RGB(255, 255, 255)
        Dim wFRow As Byte = myFixedRow
        Dim wFCol As Byte = myFixedCol
        Try
            myMouseMove2 = False
            wGRP.Clear(pic1.BackColor)
            ' Rejects an empty or inverted range before the scale divides by wMax − wMin; Exit Sub
            ' still runs the Finally block.
            If wMin >= wMax Then
                MsgBox("Invalid range")
                Exit Sub
            End If

            ' i is the x cell and j the y cell, so myElementTBL2(i, j) appears at column i, row j.
            For i = 0 To 117
                For j = 0 To 117
                    wByte = myElementTBL2(i, j)

                    ' Zero counts take the user-chosen lblZero color; values outside
                    ' txtMin..txtMax are white, so only the chosen range is shaded.
                    If wByte = 0 Then
                        pBrush.Color = lblZero.BackColor
                    ElseIf wByte > wMax Or wByte < wMin Then
                        pBrush.Color = Color.White
                    Else
                        ' Linear map of wMin..wMax onto 0..255, e.g. wMin 0, wMax 1000, value 500:
                        ' ka 0.255, kb 0, c = CByte(127.5) = 128, color RGB(255,127,255); larger
                        ' counts give a deeper magenta.
                        ka = CDbl((255 - 0) / (wMax - wMin))
                        kb = CDbl((0 - wMin) * ka)
                        c = CByte(wByte * ka + kb)
                        wColor = RGB(255, 255 - c, 255)
                        pBrush.Color = System.Drawing.ColorTranslator.FromOle(wColor)
                    End If
                    Sub_FillRectangleStat(wGRP, i * 5, j * 5, 5, 5, pBrush)
                Next
            Next
            ' Draws the single counts last so they cover the lower triangle and diagonal of the
            ' grid just painted.
            Call sub_ShowElementCombine1(wGRP)

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "ShowElementsCombine2Single")
        Finally
            ' Runs on every path, including the invalid-range exit, so pic1 is repainted and
            ' hovering is enabled again.
            pic1.Refresh()
            myMouseMove2 = True
        End Try

    End Sub
    '-----------------------------------------------------------------------
    Private Sub sub_ShowElementCombine1(ByVal wGRP As System.Drawing.Graphics)
        Dim i As Byte
        Dim ka As Double
        Dim kb As Double
        Dim c As Byte
        Dim wData As Integer
        Dim wMax As Integer
        Dim wMin As Integer
        Dim wColor As Integer

        wColor = RGB(255, 255, 255)
        wMax = myMax1
        wMin = 1

        ' Shades from white to cyan over 1..myMax1, e.g. myMax1 201 and count 101: ka 1.275, kb
        ' −1.275, c = CByte(127.5) = 128, color RGB(127,255,255).
        For i = 0 To 117
            wData = myElementTBL1(i)

            If wData = 0 Then
                pBrush.Color = lblZero.BackColor
            ElseIf wData > wMax Or wData < wMin Then
                pBrush.Color = Color.White
            Else
                ka = CDbl((255 - 0) / (wMax - wMin))
                kb = CDbl((0 - wMin) * ka)
                c = CByte(wData * ka + kb)
                wColor = RGB(255 - c, 255, 255)
                pBrush.Color = System.Drawing.ColorTranslator.FromOle(wColor)
            End If
            ' A 5-pixel-wide bar from the diagonal cell (i, i) down to the bottom edge: height 590
            ' − i×5, so column i below the diagonal shows item i's single count.
            Sub_FillRectangleStat(wGRP, i * 5, i * 5, 5, 118 * 5 - i * 5, pBrush)
            pBrush.Color = lblAtom1.ForeColor
            ' Repaints the diagonal cell in lblAtom1's fore color so the diagonal stands out from
            ' both triangles.
            Sub_FillRectangleStat(wGRP, i * 5, i * 5, 5, 5, pBrush)
        Next

    End Sub
    '-----------------------------------------------------------------------
    Private Sub sub_ShowElementCombine2Multi()
        Dim i As Byte
        Dim j As Byte
        Dim wData As Integer
        Dim k As Byte
        Dim wGRP As System.Drawing.Graphics

        wGRP = Fnc_AutoRedraw(pic1)
        '全体表示
        Dim wColor As Integer
        wColor = RGB(255, 255, 255)
        Dim wFRow As Byte = myFixedRow
        Dim wFCol As Byte = myFixedCol
        Dim wMax As Integer
        Dim wMin As Integer
        wMax = myMax1
        wMin = 1
        Try
            myMouseMove2 = False
            wGRP.Clear(pic1.BackColor)

            For i = 0 To 117
                For j = 0 To 117
                    wData = myElementTBL2(i, j)

                    ' Four bands each with their own scale: 1–99 blue to cyan, 100–1000 cyan to
                    ' green, 1001–10000 green to yellow, above 10000 yellow to red up to myMax2.
                    ' Negative counts match no case and keep the previous cell's color.
                    Select Case wData
                        Case Is >= 10001
                            k = CByte((255 * wData) / myMax2)
                            wColor = RGB(255, 255 - k, 0)
                        Case Is >= 1001
                            k = 255 * wData / 10000
                            wColor = RGB(k, 255, 0)
                        ' E.g. 500: k = 255 × 500 / 1000 = 127.5, which rounds to 128 on
                        ' assignment to the Byte, giving RGB(0,255,127).
                        Case Is >= 100
                            k = 255 * wData / 1000
                            wColor = RGB(0, 255, 255 - k)
                        Case Is >= 1
                            k = 255 * wData / 100
                            wColor = RGB(0, k, 255)
                        Case Is = 0
                            ' Zero uses the lblZero color, rebuilt as an RGB value so that it goes
                            ' through the same FromOle conversion as the other bands.
                            wColor = RGB(CType(lblZero.BackColor.R, Byte), CType(lblZero.BackColor.G, Byte), CType(lblZero.BackColor.B, Byte))
                    End Select
                    pBrush.Color = System.Drawing.ColorTranslator.FromOle(wColor)
                    Sub_FillRectangleStat(wGRP, i * 5, j * 5, 5, 5, pBrush)
                Next
            Next
            Call sub_ShowElementCombine1(wGRP)

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "ShowElementsCombine2Multi")
        Finally
            pic1.Refresh()
            myMouseMove2 = True
        End Try

    End Sub
    '---------------------------------
    Private Sub sub_ShowElementCombine3Single()
        Dim i As Byte
        Dim wMax As Integer = 0

        Dim wData As Integer
        Dim wColor As Integer
        Dim wByte As Byte
        Dim wGRP As System.Drawing.Graphics

        wGRP = Fnc_AutoRedraw(pic2)
        '全体表示
        wColor = RGB(255, 255, 255)

        Try
            ' The first call shows grb1 while the triple file is read, then hides it; later calls
            ' reuse the loaded table.
            If myLoadTBL3 = False Then
                grb1.Visible = True
                Call sub_LoadElementTBL3File()
                myLoadTBL3 = True
                grb1.Visible = False
            End If

            myMouseMove3 = False
            wGRP.Clear(pic2.BackColor)

            ' Finds the largest triple count for the fixed pair so the bars scale to the pair's
            ' own maximum.
            For i = 0 To 117
                If myElementTBL3(myFixedRow, myFixedCol, i) > wMax Then wMax = myElementTBL3(myFixedRow, myFixedCol, i)
            Next
            For i = 0 To 117
                wData = myElementTBL3(myFixedRow, myFixedCol, i)

                ' If every count is zero, wMax stays 0 but this branch catches each value, so the
                ' division below is never reached.
                If wData = 0 Then
                    pBrush.Color = lblZero.BackColor
                Else
                    ' E.g. wMax 40, value 10: 255 × 10 / 40 = 63.75, which becomes 64, giving
                    ' RGB(191,255,191), a pale green.
                    wByte = CByte(255 * wData / wMax)
                    wColor = RGB(255 - wByte, 255, 255 - wByte)
                    pBrush.Color = System.Drawing.ColorTranslator.FromOle(wColor)
                End If
                ' Bar k is a full-width strip at y = k × 5, so pic2 rows line up with pic1 rows
                ' because both pictures share the same Top.
                Sub_FillRectangleStat(wGRP, 0, i * 5, pic2.Width, 5, pBrush)
            Next

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "ShowElementsCombine3Single")
        Finally
            pic2.Refresh()
            myMouseMove3 = True
        End Try

    End Sub

    '***********************************************************************
    '-----------------------------------------------------------------------
    '初期読み込みファイル処理
    '-----------------------------------------------------------------------
    Private Sub sub_LoadElementNameFile()
        'AtomName配列に期待ラインを読込む

        Dim myFile As String = myPath & myENFile
        ' The reader is built before the Try, so a missing file throws out of this method to its
        ' caller rather than to the message box below.
        Dim myReader As IO.StreamReader = New IO.StreamReader(myFile, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim myName As String

        Try
            ' A blank first entry lets each combo show no choice; it sorts ahead of the names,
            ' which all start with two spaces.
            cmbRow.Items.Add("")
            cmbCol.Items.Add("")
            cmbRow3.Items.Add("")
            Do While myReader.Peek() > -1
                ' myNameArray keeps file order, so its index is the table index; the combos are
                ' sorted, so their indices differ and fnc_AtomNum maps names back.
                myName = "  " & myReader.ReadLine()
                myNameArray.Add(myName)
                cmbRow.Items.Add(myName)
                cmbCol.Items.Add(myName)
                cmbRow3.Items.Add(myName)
            Loop
            cmbRow.Sorted = True
            cmbCol.Sorted = True
            cmbRow3.Sorted = True

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "LoadElementNameFile")
        Finally
            myReader.Close()
        End Try

    End Sub
    '-----------------------------------------------------------------------
    Private Sub sub_LoadElementTBL1File()
        'Tbl1配列に期待ラインを読込む

        Dim myPos As Integer
        Dim myData As String
        Dim myReader As IO.StreamReader = New IO.StreamReader(myPath & myET1File, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim myLine1 As Integer

        Try
            myMax2 = 0
            ' A line without a comma stops the load with the rows already read kept; a non-numeric
            ' field or an index above 117 throws and is reported by the Catch.
            Do While myReader.Peek() > -1
                myData = myReader.ReadLine()
                myPos = InStr(myData, ",")
                If myPos = 0 Then
                    MsgBox("CSV Invalid")
                    Exit Sub
                End If
                ' Text before the first comma is the index and the rest is the count, e.g. "5,42"
                ' sets myElementTBL1(5) = 42.
                myLine1 = CInt(Mid(myData, 1, myPos - 1))
                myElementTBL1(myLine1) = CInt(Mid(myData, myPos + 1))
                If myElementTBL1(myLine1) > myMax1 Then
                    myMax1 = myElementTBL1(myLine1)
                End If
            Loop

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "LoadElementTBL1File")
        Finally
            myReader.Close()
        End Try

    End Sub
    '-----------------------------------------------------------------------
    Private Sub sub_LoadElementTBL2File()
        'Tbl2配列に期待ラインを読込む

        Dim myPos(1) As Integer
        Dim myData As String
        Dim myReader As IO.StreamReader = New IO.StreamReader(myPath & myET2File, System.Text.Encoding.GetEncoding("shift_jis"))
        Dim myLine1 As Integer
        Dim myLine2 As Integer

        Try
            myMax2 = 0
            Do While myReader.Peek() > -1
                myData = myReader.ReadLine()
                myPos(0) = InStr(myData, ",")
                If myPos(0) = 0 Then
                    MsgBox("CSV Invalid")
                    Exit Sub
                End If
                ' Searches for the second comma starting just past the first one.
                myPos(1) = InStr(CInt(myPos(0) + 1), myData, ",")
                If myPos(1) = 0 Then
                    MsgBox("CSV Invalid")
                    Exit Sub
                End If
                ' E.g. "3,7,120": commas at 2 and 4, so myLine1 = "3", myLine2 = Mid(data, 3, 1) =
                ' "7", and the count is Mid(data, 5) = "120".
                myLine1 = CInt(Mid(myData, 1, myPos(0) - 1))
                myLine2 = CInt(Mid(myData, myPos(0) + 1, myPos(1) - myPos(0) - 1))
                myElementTBL2(myLine1, myLine2) = CInt(Mid(myData, myPos(1) + 1))
                If myElementTBL2(myLine1, myLine2) > myMax2 Then
                    myMax2 = myElementTBL2(myLine1, myLine2)
                End If
            Loop

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "LoadElementTBL2File")
        Finally
            myReader.Close()
        End Try

    End Sub
    '-----------------------------------------------------------------------
    Private Sub sub_LoadElementTBL3File()
        'Tbl3配列に期待ラインを読込む

        Dim myFile As String
        Dim myPos(2) As Integer
        Dim myData As String
        Dim myReader As IO.StreamReader
        Dim myLine1 As Integer
        Dim myLine2 As Integer
        Dim myLine3 As Integer

        myFile = myPath & myET3File
        myReader = New StreamReader(myFile, System.Text.Encoding.GetEncoding("shift_jis"))

        Try
            ' Same parsing as the pair file, with one more index field before the count.
            Do While myReader.Peek() > -1
                myData = myReader.ReadLine()
                myPos(0) = InStr(myData, ",")
                If myPos(0) = 0 Then
                    MsgBox("CSV Invalid")
                    Exit Sub
                End If
                myPos(1) = InStr(myPos(0) + 1, myData, ",")
                If myPos(1) = 0 Then
                    MsgBox("CSV Invalid")
                    Exit Sub
                End If
                myPos(2) = InStr(myPos(1) + 1, myData, ",")
                If myPos(2) = 0 Then
                    MsgBox("CSV Invalid")
                    Exit Sub
                End If

                myLine1 = CInt(Mid(myData, 1, myPos(0) - 1))
                myLine2 = CInt(Mid(myData, myPos(0) + 1, myPos(1) - myPos(0) - 1))
                myLine3 = CInt(Mid(myData, myPos(1) + 1, myPos(2) - myPos(1) - 1))
                myElementTBL3(myLine1, myLine2, myLine3) = CInt(Mid(myData, myPos(2) + 1))
                ' The progress bar follows the first index, so it advances steadily when the file
                ' is ordered by that index.
                prg1.Value = myLine1

            Loop

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "LoadElementTBL3File")
        Finally
            myReader.Close()

        End Try


    End Sub
    '-----------------------------------------------------------------------
    Private Sub sub_CountElementsCombine()
        Dim myRowNum As Short
        Dim myColNum As Short
        Dim my3rdNum As Short

        '入力元グラフィックスコントロールを宣言
        Dim wGRP As System.Drawing.Graphics = pic2.CreateGraphics

        Try
            myColNum = 0
            myRowNum = 0
            my3rdNum = 0
            lblCol.Visible = True
            lblRow.Visible = True
            lblRow3.Visible = True
            lblAnd2.Visible = True
            lblAnd3.Visible = True
            ' The combo's item text is matched to a table index; the blank item matches no name,
            ' so fnc_AtomNum returns 0 for it rather than −1.
            If cmbCol.SelectedIndex > -1 Then
                myColNum = fnc_AtomNum(cmbCol.Items(cmbCol.SelectedIndex), 1)
            Else
                myColNum = -1
            End If
            If cmbRow.SelectedIndex > -1 Then
                myRowNum = fnc_AtomNum(cmbRow.Items(cmbRow.SelectedIndex), 1)
            Else
                myRowNum = -1
            End If
            If cmbRow3.SelectedIndex > -1 Then
                my3rdNum = fnc_AtomNum(cmbRow3.Items(cmbRow3.SelectedIndex), 1)
            Else
                my3rdNum = -1
            End If

            ' Repaints pic2 first so the marker drawn later on its direct Graphics lands on a
            ' fresh image.
            pic2.Refresh()

            ' Handles three cases: all three chosen, column and row chosen, or column only; with
            ' no column chosen no labels change.
            If myColNum >= 0 And myRowNum >= 0 And my3rdNum >= 0 Then

                lblCount1.Text = myElementTBL1(myColNum)
                lblCount2.Text = myElementTBL2(myColNum, myRowNum)
                ' The triple table is indexed row, column, third, which matches how
                ' sub_ShowElementCombine3Single and pic2_MouseMove read it.
                lblCount3.Text = myElementTBL3(myRowNum, myColNum, my3rdNum)

                lblAtom1.Text = myNameArray(myColNum)
                lblAtom2.Text = myNameArray(myRowNum)
                lblAtom3.Text = myNameArray(my3rdNum)

                lblCol.Text = myNameArray(myColNum)
                lblRow.Text = myNameArray(myRowNum)
                lblRow3.Text = myNameArray(my3rdNum)

                ' Stores the pair so pic2 hovering and sub_DrawSelectedMark use it.
                myFixedRow = myRowNum
                myFixedCol = myColNum

                pBrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 0))
                ' A 30-pixel dark-red stub at the third item's bar marks it on pic2.
                Sub_FillRectangleStat(wGRP, 0, my3rdNum * 5, 30, 5, pBrush)
            ElseIf myColNum >= 0 And myRowNum >= 0 Then

                lblCount1.Text = myElementTBL1(myColNum)
                lblCount2.Text = myElementTBL2(myColNum, myRowNum)
                lblCount3.Text = ""

                lblAtom1.Text = myNameArray(myColNum)
                lblAtom2.Text = myNameArray(myRowNum)
                lblAtom3.Text = ""

                lblCol.Text = myNameArray(myColNum)
                lblRow.Text = myNameArray(myRowNum)
                lblRow3.Text = ""
                lblRow3.Visible = False
                lblAnd3.Visible = False

                myFixedRow = myRowNum
                myFixedCol = myColNum

            ElseIf myColNum >= 0 Then

                lblCount1.Text = myElementTBL1(myColNum)
                lblCount2.Text = ""
                lblCount3.Text = ""

                lblAtom1.Text = myNameArray(myColNum)
                lblAtom2.Text = ""
                lblAtom3.Text = ""

                lblCol.Text = myNameArray(myColNum)
                lblRow.Text = ""
                lblRow.Visible = False
                lblAnd2.Visible = False
                lblRow3.Text = ""
                lblRow3.Visible = False
                lblAnd3.Visible = False

                ' With only a column chosen, row 0 becomes the fixed row so the marker still has a
                ' valid cell.
                myFixedRow = 0
                myFixedCol = myColNum

            End If

            '選択項目位置表示
            lblCol.Left = pic1.Left + myColNum * 5 + 2.5 - (lblCol.Width / 2)
            ' Centers each label on its cell: pic1.Top + index × 5 + 2.5 minus half the label's
            ' height, e.g. row 10 with height 20 gives 25 + 50 + 2.5 − 10 = 67.5.
            lblRow.Top = pic1.Top + myRowNum * 5 + 2.5 - (lblRow.Height / 2)
            lblRow3.Top = pic1.Top + my3rdNum * 5 + 2.5 - (lblRow3.Height / 2)
            Call sub_DrawSelectedMark()

            ' Turns off hover on both pictures so the chosen pair stays on screen; the next click
            ' on pic1 turns pic1 hover back on.
            myMouseMove2 = False
            myMouseMove3 = False

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "CountElementsCombine")
        End Try

    End Sub
    '-----------------------------------------------------------------------
    Private Function fnc_AtomNum(ByVal wName As String, ByVal wItem As Byte) As Short
        Dim myNum As Byte
        'wItemが１ならcmbRow、２ならcmbCol。それ以外はcmbRow3
        fnc_AtomNum = 0
        ' Compares names with spaces trimmed, so the two-space padding does not matter; the first
        ' match wins and no match leaves 0. wItem values 1, 2 and 3 behave the same, and any other
        ' value returns 0.
        For myNum = 0 To myNameArray.Count - 1
            If wItem = 1 And Trim(wName) = Trim(myNameArray(myNum)) Then
                fnc_AtomNum = myNum
                Exit For
            ElseIf wItem = 2 And Trim(wName) = Trim(myNameArray(myNum)) Then
                fnc_AtomNum = myNum
                Exit For
            ElseIf wItem = 3 And Trim(wName) = Trim(myNameArray(myNum)) Then
                fnc_AtomNum = myNum
                Exit For
            End If
        Next
    End Function
    '-----------------------------------------------------------------------
    Private Sub sub_DrawSelectedMark()

        ' Draws directly on the control, so the marker lasts only until pic1 is next repainted.
        Dim wGRP As System.Drawing.Graphics = pic1.CreateGraphics
        Dim myWidth(1) As Short
        Dim myHeight(1) As Short
        Dim i As Byte

        Try
            ' Marks up to three cells each way around the fixed cell, clamped to 0..117 so the
            ' Byte loops below stay in range, e.g. row 0 gives rows 0 to 1.
            myWidth(0) = myFixedRow - 1
            myWidth(1) = myFixedRow + 1
            myHeight(0) = myFixedCol - 1
            myHeight(1) = myFixedCol + 1
            If myWidth(0) < 0 Then myWidth(0) = 0
            If myWidth(1) > 117 Then myWidth(1) = 117
            If myHeight(0) < 0 Then myHeight(0) = 0
            If myHeight(1) > 117 Then myHeight(1) = 117
            ' Repaints first so the previous marker is cleared before the new cross is drawn.
            pic1.Refresh()
            If rdb1.Checked = True Then
                pBrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 0))
            Else
                pBrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 0))
            End If
            '縦線
            For i = CByte(myWidth(0)) To CByte(myWidth(1))
                ' Vertical arm: the fixed column's x, rows myFixedRow−1 to myFixedRow+1.
                Sub_FillRectangleStat(wGRP, myFixedCol * 5, i * 5, 5, 5, pBrush)
            Next
            '横線
            For i = CByte(myHeight(0)) To CType(myHeight(1), Byte)
                ' Horizontal arm: the fixed row's y, columns myFixedCol−1 to myFixedCol+1; the
                ' center cell is painted by both loops.
                Sub_FillRectangleStat(wGRP, i * 5, myFixedRow * 5, 5, 5, pBrush)
            Next

        Catch ex As Exception
            MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "DrawSelectedMark")
        End Try

    End Sub

    '***********************************************************************
    '-----------------------------------------------------------------------
    'パターン描画
    '-----------------------------------------------------------------------
    Public Sub Sub_FillRectangleStat(ByVal wGRP As System.Drawing.Graphics, ByVal wSX As Integer, ByVal wSY As Integer, _
ByVal wEX As Integer, ByVal wEY As Integer, ByVal wBrush As System.Drawing.SolidBrush)     '表示関数（指定HDCに指定座標で矩形を書く）
        ' The last two values are passed to FillRectangle as width and height, not end points,
        ' which is how every caller here uses them.
        Dim myDP(1) As System.Drawing.Point
        myDP(0).X = wSX
        myDP(0).Y = wSY
        myDP(1).X = wEX
        myDP(1).Y = wEY
        wGRP.FillRectangle(wBrush, myDP(0).X, myDP(0).Y, myDP(1).X, myDP(1).Y)
    End Sub

    '***********************************************************************
    '-----------------------------------------------------------------------
    'コントロールイベント
    '-----------------------------------------------------------------------


    Private Sub lblZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblZero.Click
        Dim winColor As New ColorDialog

        ' The dialog opens on the color of txtMin, not the current zero color.
        winColor.Color = txtMin.BackColor

        If winColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblZero.BackColor = winColor.Color
        End If
        ' Redraws in the current mode even if the dialog was cancelled.
        If rdb1.Checked = True Then
            Call sub_ShowElementCombine2Single()
        ElseIf rdb2.Checked = True Then
            Call sub_ShowElementCombine2Multi()
        End If

    End Sub
    '-----------------------------------------------------------------------
    Private Sub rdb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb2.CheckedChanged
        ' CheckedChanged fires on uncheck as well, so this redraws only when rdb2 becomes checked.
        If rdb2.Checked = True Then
            Call sub_ShowElementCombine2Multi()
        End If

    End Sub

    '-----------------------------------------------------------------------
    Private Sub rdb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb1.CheckedChanged
        If rdb1.Checked = True Then
            ' Resets the range to 1..myMax2 before drawing, so the single view starts with the
            ' full range of nonzero pair counts.
            txtMin.Text = "1"
            txtMax.Text = myMax2.ToString
            Call sub_ShowElementCombine2Single()
        End If

    End Sub

    '-----------------------------------------------------------------------
    Private Sub pic1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic1.MouseDown
        If e.Button = MouseButtons.Left Then
            ' A click while hovering freezes the pointed cell; a click while frozen resumes
            ' hovering and redraws pic1, which also clears the marker.
            If myMouseMove2 = True Then
                myFixedCol = e.X \ 5
                myFixedRow = e.Y \ 5
                ' A cell below the diagonal holds a single count, so nothing is frozen there,
                ' though the fixed cell has already moved.
                If myFixedRow > myFixedCol Then Exit Sub
                ' Freezing hands hover to pic2 so the pointer can then pick the third item there.
                myMouseMove2 = False
                myMouseMove3 = True
                Call sub_DrawSelectedMark()
                Call sub_ShowElementCombine3Single()
            Else
                myMouseMove2 = True
                myMouseMove3 = False
                If rdb1.Checked = True Then
                    Call sub_ShowElementCombine2Single()
                Else
                    Call sub_ShowElementCombine2Multi()
                End If
            End If
        End If

    End Sub
    '-----------------------------------------------------------------------
    Private Sub pic1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic1.MouseMove

        If myMouseMove2 = False Or Not pic1.ClientRectangle.Contains(e.Location) Then Exit Sub

        ' 5 pixels per cell, e.g. x 52 → 52 \ 5 = 10.
        myFixedCol = e.X \ 5
        myFixedRow = e.Y \ 5


        ' Setting the index from code does not raise SelectionChangeCommitted, so this clears the
        ' combos without running sub_CountElementsCombine.
        cmbCol.SelectedIndex = -1
        cmbRow.SelectedIndex = -1
        cmbRow3.SelectedIndex = -1

        ' Lets pending paints and input run between moves so the labels keep up with the pointer.
        Application.DoEvents()
        ' Below the diagonal only the column item and its single count apply; on or above it the
        ' pair count is shown and pic2 is redrawn for that pair, which loads the triple file on
        ' the first such hover.
        If myFixedRow > myFixedCol Then
            lblCol.Text = myNameArray(myFixedCol)
            lblCount1.Text = myElementTBL1(myFixedCol)
            lblCount2.Text = ""
            lblAtom1.Text = myNameArray(myFixedCol)
            lblAtom2.Text = ""
            lblCol.Left = e.X - Int(lblCol.Width / 2) + pic1.Left
            lblCol.Top = 5
            lblCol.Visible = True
            lblRow.Visible = False
            lblAnd2.Visible = False
            lblRow3.Visible = False
            lblAnd3.Visible = False
        Else
            lblRow.Text = myNameArray(myFixedRow)
            lblCol.Text = myNameArray(myFixedCol)
            lblCount1.Text = myElementTBL1(myFixedCol)
            lblCount2.Text = myElementTBL2(myFixedCol, myFixedRow)
            lblAtom1.Text = myNameArray(myFixedCol)
            lblAtom2.Text = myNameArray(myFixedRow)
            lblRow.Left = 5
            lblRow.Top = e.Y - Int(lblRow.Height / 2) + pic1.Top
            lblCol.Left = e.X - Int(lblCol.Width / 2) + pic1.Left
            lblCol.Top = 5
            lblRow.Visible = True
            lblAnd2.Visible = True
            lblCol.Visible = True
            Call sub_ShowElementCombine3Single()
        End If
        ' Hides and parks the third-item label at pic2's right edge, since a new pair invalidates
        ' any earlier third item.
        lblRow3.Top = pic2.Top
        lblRow3.Left = pic2.Left + pic2.Width
        lblRow3.Text = ""
        lblCount3.Text = ""
        lblAtom3.Text = ""
        lblRow3.Visible = False
        lblAnd3.Visible = False
        ' Shows the hovered names in the combos as text only; their selected index stays −1.
        cmbCol.Text = lblCol.Text
        cmbRow.Text = lblRow.Text

        pic2.Refresh()
        lblCount1.Refresh()
        lblCount2.Refresh()

    End Sub
    '-----------------------------------------------------------------------
    Private Sub pic2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic2.MouseMove
        ' Row in pic2 equals the third item's index because bars are 5 pixels tall and start at y
        ' 0.
        Dim wFRow As Integer = e.Y \ 5

        'マウス移動中は実施しない
        If myMouseMove3 = False Or Not pic2.ClientRectangle.Contains(e.Location) Then Exit Sub

        Application.DoEvents()
        ' Reads the triple count for the pair fixed by the last click on pic1.
        lblCount3.Text = myElementTBL3(myFixedRow, myFixedCol, wFRow)
        lblAtom3.Text = myNameArray(wFRow)
        lblRow3.Visible = True
        lblAnd3.Visible = True
        ' Aligns the label with the pointer in form coordinates; pic1.Top serves because pic2.Top
        ' was set equal to it.
        lblRow3.Top = e.Y - Int(lblRow.Height / 2) + pic1.Top
        lblRow3.Left = pic2.Left + pic2.Width
        lblRow3.Text = myNameArray(wFRow)
        cmbRow3.Text = lblRow3.Text

    End Sub
    '-----------------------------------------------------------------------
    Private Sub txtMax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMax.KeyDown
        ' Enter switches to the single-range mode and redraws pic1; other keys do nothing here.
        If e.KeyCode = Keys.Enter Then
            rdb1.Checked = True
            Call sub_ShowElementCombine2Single()
        End If

    End Sub
    '-----------------------------------------------------------------------
    Private Sub txtMin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMin.KeyDown
        If e.KeyCode = Keys.Enter Then
            rdb1.Checked = True
            Call sub_ShowElementCombine2Single()
        End If

    End Sub
    '-----------------------------------------------------------------------
    Private Sub cmbRow_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRow.SelectionChangeCommitted
        ' Each commit recomputes labels and moves focus to the next picker in the order row,
        ' column, third, then pic1.
        Call sub_CountElementsCombine()
        cmbCol.Focus()

    End Sub
    '-----------------------------------------------------------------------
    Private Sub cmbCol_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCol.SelectionChangeCommitted
        Call sub_CountElementsCombine()
        cmbRow3.Focus()

    End Sub

    '-----------------------------------------------------------------------
    Private Sub cmbRow3_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRow3.SelectionChangeCommitted
        Call sub_CountElementsCombine()
        pic1.Focus()

    End Sub

End Class
