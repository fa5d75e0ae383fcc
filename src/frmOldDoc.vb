' Draws a data card for the product in pPIDNum onto a Graphics surface on every paint. It reads
' one row each from Tbl_Cellpar and Tbl_CFORM_Search over the connection aCn, then runs a chain of
' Card* helpers and draws their results. The local strings pCardHead, pCardXDm, pCC, Pdummy and
' TmpDsp are reused as the inputs and results of those calls, so each value must be drawn before
' the next helper call replaces it. All positions are given in twips and turned into pixels by
' dividing by pTWPerPXX and pTWPerPXY, and text is drawn with the shared pFont and pBrush. While
' the form is active, the parent's menus and five toolbars are disabled; losing focus closes the
' form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.Odbc

Friend Class frmOldDoc

    ''' <summary>
    ''' FormClosed later turns the five toolbars back on, but it does not turn these menu items back
    ''' on.
    ''' </summary>
    Private Sub frmOldDoc_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        '親フォームのMenuを無効にする
        mnuCard.Enabled = False
        mnuEdit.Enabled = False
        mnuSearchDlg.Enabled = False
        mnuConv.Enabled = False
        mnuOption.Enabled = False
        mnuWindow.Enabled = False
        mnuHelp.Enabled = False
        '親フォームのToolBarを無効にする
        frmMain.tls1.Enabled = False
        frmMain.tls2.Enabled = False
        frmMain.tls3.Enabled = False
        frmMain.tls4.Enabled = False
        frmMain.tls5.Enabled = False
    End Sub

    Private Sub frmOldDoc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub frmOldDoc_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '親フォームのToolBarを有効にする
        frmMain.tls1.Enabled = True
        frmMain.tls2.Enabled = True
        frmMain.tls3.Enabled = True
        frmMain.tls4.Enabled = True
        frmMain.tls5.Enabled = True

    End Sub

    ''' <summary>
    ''' Any switch to another window closes the form, which raises FormClosed and re-enables the
    ''' parent toolbars.
    ''' </summary>
    Private Sub frmOldDoc_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
    
        Me.Close()

    End Sub
    ''' <summary>
    ''' Runs two queries, then places text at fixed twip positions on wGRP. It also sets the form
    ''' title, the reference labels, the comment box and the pattern picture.
    ''' </summary>
    Private Sub CardMakeMainOld(ByVal wGRP As System.Drawing.Graphics)
        'カードを生成する
        Dim pCommand As New OdbcCommand
        pCommand.Connection = aCn
        Dim pReader As OdbcDataReader

        Dim SQL As String
        Dim pFtop As Short
        Dim pDsp As Single

        Dim pFontName As String
        Dim pFontSize As Single

        'カード作成関連のWork変数
        Dim TmpDsp As String = ""
        Dim pCardHead As String
        Dim pCardXDm As String
        Dim pCC As String
        Dim PDFNUM As String
        Dim Pdummy As String = ""
        Dim wPrintStr As String


        '表示の座標
        Dim PP As Point

        pCardHead = ""
        pCardXDm = ""
        pCC = ""
        Pdummy = ""

        'PDF Number取得
        PDFNUM = Mid(pPIDNum, 1, 2) & "-" & Mid(pPIDNum, 3, 3) & "-" & Mid(pPIDNum, 6, 4)

        'CX軸対称表取得
        SQL = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"

        pCommand.CommandText = SQL
        pCommand.Parameters.Clear()
        pCommand.Parameters.AddWithValue("@ProductID", pPIDNum)
        ' ODBC binds "?" markers by position, so only the order of the parameters matters, not the
        ' name "@ProductID".
        pReader = pCommand.ExecuteReader()

        ' Clearing the shared codes first means a product with no row gets empty codes instead of
        ' the previous product's codes.
        pSTCode = ""
        pDBCode = ""
        pCSCode = ""
        If pReader.HasRows Then
            pReader.Read()
            ' Only the first matching row is read, and a NULL column becomes an empty string.
            pSTCode = Trim(IIf(IsDBNull(pReader.Item("StatusCode")), "", pReader.Item("StatusCode")))
            pDBCode = Trim(IIf(IsDBNull(pReader.Item("DBCODE")), "", pReader.Item("DBCODE")))
            pCSCode = Trim(IIf(IsDBNull(pReader.Item("XTSLSYS")), "", pReader.Item("XTSLSYS")))
        End If
        ' The reader must be closed before the same command and connection run the next query.
        pReader.Close()
        '非対称情報Formula取得
        SQL = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
        pCommand.CommandText = SQL
        pCommand.Parameters.Clear()
        pCommand.Parameters.AddWithValue("@ProductID", pPIDNum)
        pReader = pCommand.ExecuteReader()

        pCardHead = ""

        If pReader.HasRows Then
            pReader.Read()
            pCardHead = Trim(IIf(IsDBNull(pReader.Item("QualFinal")), "", pReader.Item("QualFinal")))
        End If

        pReader.Close()
        '書式
        pFontName = "Microsoft Sans Serif"
        pFont = New System.Drawing.Font(pFontName, 10, System.Drawing.FontStyle.Bold)
        pFontSize = 10

        'Print Star(*) & "Quality = "
        PP.X = 120 : PP.Y = 375
        ' For "S", only a 12-point "*" is drawn at (1100, 415), and then the 10-point font is
        ' restored. For any value not listed, wPrintStr is not assigned.
        Select Case pCardHead
            Case "S"
                wPrintStr = "Quality ="
                pFont.Dispose()
                pFont = New System.Drawing.Font(pFontName, 12, System.Drawing.FontStyle.Bold)
                pFontSize = 12
                PP.X = 1100
                PP.Y = 415
                wPrintStr = "*"
                Sub_DrawString(wGRP, wPrintStr, PP.X, PP.Y)
                pFont.Dispose()
                pFont = New System.Drawing.Font(pFontName, 10, System.Drawing.FontStyle.Bold)
                pFontSize = 10
            Case "I"
                wPrintStr = "Quality = i"
            Case "B"
                wPrintStr = ""
            Case "O"
                wPrintStr = "Quality = O"
            Case "C"
                wPrintStr = "Quality = C"
            Case "R"
                wPrintStr = "Quality = R"
            Case "H"
                wPrintStr = "Quality = H"
            Case "P"
                wPrintStr = "Quality = P"
            Case "G"
                wPrintStr = "Quality = G"
            Case "M"
                wPrintStr = "Quality = M"
        End Select

        'Font設定
        pFont.Dispose()
        pFont = New System.Drawing.Font(pFontName, 8.25, System.Drawing.FontStyle.Regular)
        pFontSize = 8.25

        'カード作成用文字列生成
        CardFmlaMak(pCardHead, pCardXDm, pCC, Pdummy)

        'Quality,A,B,C
        Call CnvPicode(2, 0, pCardHead)
        ' Coordinates are in twips, so (120, 735) ends up at about (8, 49) pixels when both ratios
        ' are 15.
        Call CardFmlaSet(wGRP, pCardHead, "Microsoft Sans Serif", 120, 735)

        'Print Dx
        Call CdRefPicode(wGRP, pFontName, pFontSize, pCardXDm, 120, 1155, 6510)

        'Print CC
        Call CdRefPicode(wGRP, pFontName, pFontSize, pCC, 120, 1335, 6510)

        'CardRad(Rad, Filter)取得
        PP.X = 650
        PP.Y = 1635
        CardRad(pCardHead, pCardXDm, pCC)
        'Print Uppercase
        Call CnvPicode(2, 0, pCardHead)
        Call PrintPicode(wGRP, pCardHead, "", pFontSize, PP.X, PP.Y)
        PP.X = 1890
        sub_DrawString(wGRP, pCardXDm, PP.X, PP.Y)

        pDsp = pWlength

        ' When the row is not marked "D", blanks take the place of " [Deleted]".
        Me.Text = "PDF Number: " & PDFNUM & IIf(pDBCode = "D", " [Deleted]", "          ") & "  Wavelength:" & pDsp

        'CardFilter文字列取得
        PP.X = 3825
        CardFilter(pCardHead)
        sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)

        'CardDsp文字列取得
        PP.X = 5630
        CardDsp(pCardHead, pCardXDm)
        sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)

        'Cardint文字列取得
        PP.X = 840 : PP.Y = 1875
        sub_DrawString(wGRP, pCC, PP.X, PP.Y)

        PP.X = 2280
        CardInt(pCardHead)
        sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)

        PP.X = 4740
        CardIIcor(pCardHead)
        sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)

        'Reference Number,UC
        pCardHead = "  "
        CardRefeMak(pCardHead, pCC)
        lblCardRef1.Text = pCC

        PP.X = 600 : PP.Y = 2595
        CardSystem(pCardHead)
        sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)

        PP.X = 3720 : PP.Y = 2595
        Call CardSGGet(1, pCardHead, pCC)
        CardSGSet(wGRP, pCardHead, pCC, PP.X, PP.Y)

        PP.Y = 2835
        CardABCAC(0, TmpDsp, pCardHead, pCardXDm, pCC, Pdummy)

        PP.X = 360 : sub_DrawString(wGRP, TmpDsp, PP.X, PP.Y)

        PP.X = 1680 : sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)

        PP.X = 3000 : sub_DrawString(wGRP, pCardXDm, PP.X, PP.Y)

        PP.X = 4440
        ' Val gives 0 for text that is not a number. The format keeps up to four decimals, so
        ' 3.14159 is shown as "3.1416" and 12 as "12".
        sub_DrawString(wGRP, String.Format("{0:####.####}", Val(pCC)), PP.X, PP.Y)

        PP.X = 5760
        sub_DrawString(wGRP, String.Format("{0:####.####}", Val(Pdummy)), PP.X, PP.Y)

        'UC
        PP.Y = 3075
        CardABCZ(0, TmpDsp, pCardHead, pCardXDm, pCC)
        PP.X = 360 : sub_DrawString(wGRP, TmpDsp, PP.X, PP.Y)
        PP.X = 1680 : sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)
        PP.X = 3000 : sub_DrawString(wGRP, pCardXDm, PP.X, PP.Y)
        PP.X = 4440 : sub_DrawString(wGRP, pCC, PP.X, PP.Y)

        pCardHead = "UC"
        CardRefeMak(pCardHead, pCC)
        ' An empty reference shows "Ibid.". The exception is when pCSCode is "X", where the label
        ' keeps its current text.
        If Len(pCC) Then lblCardRef2.Text = pCC Else If pCSCode = "X" Then Else lblCardRef2.Text = "Ibid."
        PP.X = 540 : PP.Y = 3910
        Call CardDxDm(pCardHead, pCC)
        sub_DrawString(wGRP, pCardHead, PP.X, PP.Y)

        PP.X = 1860
        sub_DrawString(wGRP, pCC, PP.X, PP.Y)

        PP.X = 3600
        Call CardSSFOMGet(TmpDsp, pCardHead, pCardXDm, pCC)
        Call CardSSFOMSet(wGRP, PP.X, PP.Y, TmpDsp, pCardHead, pCardXDm, pCC)
        Call CardOpticalGet(TmpDsp, pCardHead, pCardXDm, pCC, Pdummy)

        'Optical Dataがある場合のみ出力する()2007/2/6
        If (Trim(pCardHead) <> "" Or Trim(pCardXDm) <> "" Or Trim(pCC) <> "" Or Trim(Pdummy) <> "" Or Trim(TmpDsp) <> "") Then

            ' Converts twips to pixels: 5000 twips with pTWPerPXY at 15 gives a Top of 333.
            ' Without optical data, these controls keep their designer positions.
            txtCardComment.Top = 5000 / pTWPerPXY
            txtCardComment.Height = 2195 / pTWPerPXY
            pnl10.Left = 60 / pTWPerPXX
            pnl10.Width = 6660 / pTWPerPXX

            'Optical Dataがある場合のみ出力する

            'optical data
            PP.Y = 4210
            Call CnvPicode(2, 0, TmpDsp)
            PP.X = 480
            Call PrintPicode(wGRP, TmpDsp, "", pFontSize, PP.X, PP.Y)
            Call CnvPicode(2, 0, pCardHead)
            PP.X = 1920
            Call PrintPicode(wGRP, pCardHead, "", pFontSize, PP.X, PP.Y)
            Call CnvPicode(2, 0, pCardXDm)
            PP.X = 3120
            Call PrintPicode(wGRP, pCardXDm, "", pFontSize, PP.X, PP.Y)
            Call CnvPicode(2, 0, pCC)
            PP.X = 4680
            Call PrintPicode(wGRP, pCC, "", pFontSize, PP.X, PP.Y)
            Call CnvPicode(2, 0, Pdummy)
            PP.X = 5760
            Call PrintPicode(wGRP, Pdummy, "", pFontSize, PP.X, PP.Y)

            pCardHead = "OP"
            CardRefeMak(pCardHead, pCC)
            If Len(pCC) Then lblCardRef3.Text = pCC Else lblCardRef3.Text = "Ibid."
        End If
        'Comment

        CardComments(pCardHead)

        Call CnvPicode(2, 0, pCardHead)
        Call PrinterPicture(2, pCardHead, pCC)

        ' The leading line break leaves an empty first line above the comment text.
        txtCardComment.Text = vbCrLf + pCC

        Dim tFont As System.Drawing.Font
        Dim tRich As System.Windows.Forms.RichTextBox

        tFont = New System.Drawing.Font("Symbol", 8)

        'use Symbol font in blank space
        tRich = txtCardComment

        ' RtextPicode receives the RichTextBox together with the 8-point Symbol font.
        Call RtextPicode(tRich, tFont)


        'CardDsp
        Select Case pLblDsp
            Case "2q"
                lblDsp.Font = New System.Drawing.Font("Symbol", 10, System.Drawing.FontStyle.Bold)
                lblDsp.Text = "2q"
                pFtop = CardPatternMake(1, pDsp)
            Case "SS"
                lblDsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold)
                lblDsp.Text = "SS"
                pFtop = CardPatternMake(2, pDsp)
            Case "Q"
                lblDsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold)
                lblDsp.Text = "Q"
                pFtop = CardPatternMake(3, pDsp)
            Case Else
                lblDsp.Text = ""
                pFtop = CardPatternMake(0, pDsp)
        End Select

        PP.Y = 0
        ' PatternSet sizes picCard2 before CardPatternSetPic fills it, using the same pFtop.
        PatternSet(pFtop)
        CardPatternSetPic(picCard2, pFtop, 0, PP.Y)
    End Sub
    ''' <summary>
    ''' Makes picCard2 tall enough for Patns text lines. For example, a line height of 13 pixels and
    ''' Patns of 40 give a height of 520. The scrollbar appears only when picCard2 is taller than
    ''' the viewing picCard1.
    ''' </summary>
    Private Sub PatternSet(ByRef Patns As Short)
        Dim pGrp As System.Drawing.Graphics
        pGrp = Fnc_AutoRedraw(Me.picCard2)

        pFont = New System.Drawing.Font(Me.lblD.Font.Name, 8.25!, System.Drawing.FontStyle.Regular)

        Dim pSZ As System.Drawing.SizeF
        pSZ = pGrp.MeasureString("1", pFont)

        Me.picCard2.Font = pFont
        ' The Single result is rounded when it is assigned to the Integer Height.
        Me.picCard2.Height = pSZ.Height * Patns

        vscrollCard.Visible = CBool(Me.picCard2.Height > Me.picCard1.Height)
        ' The range is the extra height plus one, so when picCard2 is 520 and picCard1 is 400,
        ' Maximum is 121.
        vscrollCard.Maximum = Me.picCard2.Height - Me.picCard1.Height + 1

        Me.picCard2.SetBounds(0, 0, Me.picCard2.Width, Me.picCard2.Height)
        Me.picCard1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.picCard2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.picCard2.Image = Nothing

    End Sub
    ''' <summary>
    ''' Takes twip endpoints, converts them to pixels, and draws with the shared pPen.
    ''' </summary>
    Private Sub sub_DrawLine(ByVal wGRP As System.Drawing.Graphics, ByVal wSX As Integer, ByVal wSY As Integer, ByVal wEX As Integer, ByVal wEY As Integer)

        Dim pxy(1) As Point

        pxy(0).X = wSX
        pxy(0).Y = wSY
        pxy(1).X = wEX
        pxy(1).Y = wEY

        ' Under Option Strict Off, the Double quotient is rounded back into the Integer field:
        ' 1440 twips with pTWPerPXX at 15 gives 96.
        pxy(0).X = pxy(0).X / pTWPerPXX
        pxy(0).Y = pxy(0).Y / pTWPerPXY
        pxy(1).X = pxy(1).X / pTWPerPXX
        pxy(1).Y = pxy(1).Y / pTWPerPXY
        wGRP.DrawLine(pPen, pxy(0).X, pxy(0).Y, pxy(1).X, pxy(1).Y)

    End Sub
    ''' <summary>
    ''' Converts a twip position to pixels the same way as sub_DrawLine. VB names are not
    ''' case-sensitive, so the sub_DrawString calls also reach this method.
    ''' </summary>
    Private Sub Sub_DrawString(ByVal wGRP As System.Drawing.Graphics, ByVal wString As String, ByVal wX As Integer, _
        ByVal wY As Integer)

        Dim PP As Point
        PP.X = wX
        PP.Y = wY

        PP.X = PP.X / pTWPerPXX
        PP.Y = PP.Y / pTWPerPXY
        wGRP.DrawString(wString, pFont, pBrush, PP.X, PP.Y)

    End Sub

    ''' <summary>
    ''' Every paint rebuilds the whole card, including both database queries. It draws on a Graphics
    ''' created from the form, which Using disposes afterwards.
    ''' </summary>
    Private Sub frmOldDoc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Using pPaintGrp As System.Drawing.Graphics = Me.CreateGraphics
            CardMakeMainOld(pPaintGrp)
        End Using

    End Sub
End Class
