' Draws and wraps text for reference cards on a Graphics surface, and reads card fields from the
' database. PrintPicode, CdRefPicode, RtextPicode and CardFmlaSet share the module-level table
' PIcd with its last index PIcdNo: entries mark character positions that get the Symbol font. Each
' of them resets the table when it finishes, so entries must be prepared again before every call.
' Pixel widths from MeasureString are converted into the caller's position units with pTWPerPXX,
' and the shared pFont is the font used for measuring. The lookup routines query the shared ODBC
' connection aCn, most of them keyed by pPIDNum.
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Reflection
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc


Partial Module Module1

    ''' <summary>
    ''' Walks the PIcd entries in order, drawing the normal text before each entry in wFontName and
    ''' the single character after it in Symbol, then draws whatever text follows the last entry. A
    ''' blank font name falls back to Microsoft Sans Serif, and a size of zero or less falls back to
    ''' 8.
    ''' </summary>
    Public Sub PrintPicode(ByVal wGRP As Graphics, ByRef wbuf As String, ByVal wFontName As String, ByVal wFontSize As Single, ByRef cx As Single, ByRef cy As Single)
        Dim pDP As Point, ix As Short, lx As Integer
        Dim sx As SizeF
        Dim sss As String
        If Trim(wFontName) = "" Then
            wFontName = "Microsoft Sans Serif"
        Else
            wFontName = Trim(wFontName)
        End If
        If wFontSize <= 0.0F Then
            wFontSize = 8.0F
        End If
        ' The running position lives in the local pDP, so the caller's cx and cy are never
        ' advanced.
        pDP.X = cx : pDP.Y = cy
        If PIcdNo > -1 Then
            For ix = 0 To PIcdNo
                '----------------from beginning
                If ix = 0 Then
                    ' A carriage return at 1-based position Sstart means the entry has no Symbol
                    ' character, so only normal text is drawn for it.
                    If Mid(wbuf, PIcd(ix).Sstart, 1) = Chr(13) Then
                        pFont = New Font(wFontName, wFontSize)
                        sss = Mid(wbuf, 1, PIcd(ix).Sstart + 1)
                        Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
                        sx = wGRP.MeasureString(sss, pFont)
                        pDP.X = pDP.X + (sx.Width * pTWPerPXX)
                    Else
                        pFont = New Font(wFontName, wFontSize)
                        sss = Mid(wbuf, 1, PIcd(ix).Sstart)
                        Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
                        sx = wGRP.MeasureString(sss, pFont)
                        ' The width returned by Fnc_AdjustStringWidth is taken off the measured
                        ' width, so pieces sit closer together than MeasureString alone would
                        ' place them.
                        lx = Fnc_AdjustStringWidth(wGRP, sss, pFont)
                        pDP.X = pDP.X + ((sx.Width - lx) * pTWPerPXX)
                        pFont = New Font("Symbol", wFontSize)
                        sss = Mid(wbuf, PIcd(ix).Sstart + 1, 1)
                        Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
                        sx = wGRP.MeasureString(sss, pFont)
                        lx = Fnc_AdjustStringWidth(wGRP, sss, pFont)
                        pDP.X = pDP.X + ((sx.Width - lx) * pTWPerPXX)
                    End If
                Else
                    If Mid(wbuf, PIcd(ix).Sstart, 1) = Chr(13) Then
                        pFont = New Font(wFontName, wFontSize)
                        ' The piece starts just past the previous entry and runs up to this one,
                        ' e.g. previous Sstart 3 and Slength 2 with this Sstart 8 give Mid(wbuf,
                        ' 5, 5).
                        sss = Mid(wbuf, CShort(PIcd(ix - 1).Sstart + PIcd(ix - 1).Slength), CShort(PIcd(ix).Sstart - PIcd(ix - 1).Sstart))
                        Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
                        sx = wGRP.MeasureString(sss, pFont)
                        lx = Fnc_AdjustStringWidth(wGRP, sss, pFont)
                        pDP.X = pDP.X + ((sx.Width - lx) * pTWPerPXX)
                    Else
                        '-----------------between code
                        pFont = New Font(wFontName, wFontSize)
                        ' One character shorter than in the carriage-return case, e.g. previous
                        ' Sstart 3 and Slength 2 with this Sstart 8 give Mid(wbuf, 5, 4), which is
                        ' characters 5 to 8; the Symbol character at 9 follows.
                        sss = Mid(wbuf, CShort(PIcd(ix - 1).Sstart + PIcd(ix - 1).Slength), CShort(PIcd(ix).Sstart - PIcd(ix - 1).Sstart) - 1)
                        Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
                        sx = wGRP.MeasureString(sss, pFont)
                        pDP.X = pDP.X + (sx.Width * pTWPerPXX)
                        'print symbol code
                        pFont = New Font("Symbol", wFontSize)
                        sss = Mid(wbuf, PIcd(ix).Sstart + 1, 1)
                        Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
                        sx = wGRP.MeasureString(sss, pFont)
                        lx = Fnc_AdjustStringWidth(wGRP, sss, pFont)
                        pDP.X = pDP.X + ((sx.Width - lx) * pTWPerPXX)
                    End If
                End If
            Next
            pFont = New Font(wFontName, wFontSize)
            ' The tail is drawn only if text remains after the last Symbol character, e.g. a
            ' length of 10 with the last Sstart 5 and Slength 2 gives Mid(wbuf, 7, 4).
            If Len(wbuf) > PIcd(PIcdNo).Sstart + 1 Then
                sss = Mid(wbuf, CShort(PIcd(PIcdNo).Sstart + PIcd(PIcdNo).Slength), Len(wbuf) - PIcd(PIcdNo).Sstart - 1)
                Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
            End If
        Else
            sss = wbuf
            Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)
        End If
        pFont = New Font(wFontName, wFontSize)
        ' Clearing the table here means every call consumes its entries, and the next string needs
        ' a fresh set.
        ReDim PIcd(0)
        PIcdNo = -1
    End Sub

    ''' <summary>
    ''' Copies wInp into wOut one character at a time, replacing each character whose code is hex B7
    ''' with Chr(165); every other character passes through unchanged.
    ''' </summary>
    Public Sub PrinterPicture(ByRef wNum As Short, ByRef wInp As String, ByRef wOut As String)
        Dim ix As Short

        wOut = ""
        For ix = 1 To CShort(Len(wInp))
            '( angstrom code == chr(165) )
            If Hex(Asc(Mid(wInp, ix, 1))) = "B7" Then
                wOut = wOut & Chr(165)
            Else
                wOut = wOut & Mid(wInp, ix, 1)
            End If
        Next ix
    End Sub

    ''' <summary>
    ''' Wraps buf into lines no wider than wD and draws each line with PrintPicode, moving cy down
    ''' 180 per line. Lines break after a line break, space, ")" or ",", or before "(", "-" or "_".
    ''' Each pass jumps back to SSpaceBig with off1 pointing at the first undrawn character.
    ''' </summary>
    Public Sub CdRefPicode(ByVal wGRP As Graphics, ByVal wFontName As String, ByVal wFontSize As Single, ByRef buf As String, ByRef cx As Single, ByRef cy As Single, ByRef wD As Single)
        Dim pDP As Point, lx As Short, ly As Short
        Dim sx As SizeF
        Dim sss As String
        Dim off1 As Short
        Dim ix As Short

        off1 = 1
SSpaceBig:
        ' The whole remaining text is tried first; if it fits, it is the last line and the routine
        ' ends.
        sss = Mid(buf, off1, Len(buf) + 1 - off1)
        sx = wGRP.MeasureString(sss, pFont)

        ' wD is in the caller's units, so it is divided by pTWPerPXX to compare with pixels, e.g.
        ' wD 1500 with pTWPerPXX 15 allows 100 pixels.
        If sx.Width <= (wD / pTWPerPXX) Then
            pDP.X = cx
            pDP.Y = cy
            lx = 2 : ly = 0
            ' Each piece goes through CnvPicode right before PrintPicode, and PrintPicode clears
            ' PIcd afterwards, so entries never carry over from one line to the next.
            CnvPicode(lx, ly, sss)
            PrintPicode(wGRP, sss, wFontName, wFontSize, pDP.X, pDP.Y)
        Else
            '[ Searching for "space" ]
            For ix = Len(buf) To off1 Step -1
                ' The search runs backwards from the end of buf, so the longest piece ending at a
                ' break that still fits is the one taken; a line break stays with its piece and
                ' off1 skips both of its characters.
                If Mid(buf, ix, 2) = vbCrLf Then
                    sss = Mid(buf, off1, (ix - off1) + 2)
                    sx = wGRP.MeasureString(sss, pFont)
                    If sx.Width <= (wD / pTWPerPXX) Then
                        pDP.X = cx
                        pDP.Y = cy
                        lx = 2 : ly = 0
                        CnvPicode(lx, ly, sss)
                        PrintPicode(wGRP, sss, wFontName, wFontSize, pDP.X, pDP.Y)
                        off1 = ix + 2
                        ' cy is ByRef, so after the call the caller's cy points at the line below
                        ' the last one drawn.
                        cy = cy + 180
                        GoTo SSpaceBig
                    End If
                Else
                    Select Case Mid(buf, ix, 1)
                        ' These characters end the piece they close, e.g. "a, b" breaking at the
                        ' comma draws "a," and resumes at the space.
                        Case " ", ")", ","
                            sss = Mid(buf, off1, (ix - off1) + 1)
                            sx = wGRP.MeasureString(sss, pFont)
                            If sx.Width <= (wD / pTWPerPXX) Then
                                pDP.X = cx
                                pDP.Y = cy
                                lx = 2 : ly = 0
                                CnvPicode(lx, ly, sss)
                                PrintPicode(wGRP, sss, wFontName, wFontSize, pDP.X, pDP.Y)
                                off1 = ix + 1
                                cy = cy + 180
                                GoTo SSpaceBig
                            End If
                        Case "(", "-", "_"
                            sss = Mid(buf, off1, ix - off1)
                            sx = wGRP.MeasureString(sss, pFont)
                            ' Here the break character starts the next line. Requiring ix > off1
                            ' stops an empty piece that would leave off1 unchanged and loop
                            ' forever.
                            If ix > off1 AndAlso sx.Width <= (wD / pTWPerPXX) Then
                                pDP.X = cx
                                pDP.Y = cy
                                lx = 2 : ly = 0
                                CnvPicode(lx, ly, sss)
                                PrintPicode(wGRP, sss, wFontName, wFontSize, pDP.X, pDP.Y)
                                off1 = ix
                                cy = cy + 180
                                GoTo SSpaceBig
                            End If
                    End Select
                End If
            Next ix
            ' No break gives a piece that fits, so the longest piece that fits is drawn, at
            ' least one character, so that the text always moves on.
            For ix = Len(buf) + 1 - off1 To 1 Step -1
                sss = Mid(buf, off1, ix)
                sx = wGRP.MeasureString(sss, pFont)
                If ix = 1 OrElse sx.Width <= (wD / pTWPerPXX) Then Exit For
            Next ix
            pDP.X = cx
            pDP.Y = cy
            lx = 2 : ly = 0
            CnvPicode(lx, ly, sss)
            PrintPicode(wGRP, sss, wFontName, wFontSize, pDP.X, pDP.Y)
            ' ix is the length of the piece just drawn, so off1 moves to the character after it.
            off1 = off1 + ix
            cy = cy + 180
            GoTo SSpaceBig
        End If
        ReDim PIcd(0)
        PIcdNo = -1
    End Sub

    ''' <summary>
    ''' Applies wfnt in the RichTextBox to each PIcd range, then clears the selection and the table.
    ''' </summary>
    Public Sub RtextPicode(ByRef rtxt As RichTextBox, ByRef wfnt As Font)
        Dim ix As Short

        If PIcdNo > -1 Then
            For ix = 0 To PIcdNo
                ' Entries that mark a carriage return get no font change.
                If Mid(rtxt.Text, PIcd(ix).Sstart, 1) = Chr(13) Then
                Else
                    ' SelectionStart is 0-based, so Sstart is used here without the +1 that Mid
                    ' needs.
                    rtxt.SelectionStart = PIcd(ix).Sstart
                    rtxt.SelectionLength = PIcd(ix).Slength
                    rtxt.SelectionFont = wfnt
                End If
            Next
        End If

        ' Collapsing the selection to the start leaves no text highlighted after the font changes.
        rtxt.SelectionStart = 0
        rtxt.SelectionLength = 0
        rtxt.Refresh()
        ReDim PIcd(0)
        PIcdNo = -1
    End Sub

    '=========================================================================
    '= Call Name    ;   CardRef80
    '= Description  ;   Card-Reference Margin : 80 Char Set
    '=
    '= arguments    ;   [Input ]    wRef : Card-Reference
    '=                  [Output]    outstr : Card-Reference
    '= function     ;
    '= Revision~Log ;   (29-Jan-2013)[New]
    '========================================================================
    Public Sub CardRef80(ByRef wRef As String, ByRef outstr As String)
        Dim ix As Short, sp As Short, cms As Short
        Dim ss, as1 As String


        sp = 1
        ' Each output line holds 78 characters of text between two "|" borders, appended to outstr
        ' without clearing it; a reference of at most 78 characters becomes a single padded line.
        If Len(wRef) <= 78 Then
            outstr = outstr & "|" & wRef & Space(78 - Len(wRef)) & "|" & vbCrLf
            Exit Sub
        End If
SSpaceBig:
        ' Scans the 78-character window starting at sp backwards for a space, comma or hyphen,
        ' e.g. with sp 1 and a space at 70, characters 1 to 70 form the line and sp becomes 71.
        For ix = sp + 77 To sp Step -1
            If (Mid(wRef, ix, 1) = " ") Or (Mid(wRef, ix, 1) = ",") Or (Mid(wRef, ix, 1) = "-") Then
                ss = Mid(wRef, sp, (ix - sp) + 1)
                cms = InStr(ss, vbCrLf)
                ' cms is the position of the line break inside the piece, so sp + cms + 1 steps
                ' over both of its characters.
                If cms <> 0 Then
                    as1 = Trim(Left(ss, cms - 1))
                    outstr = outstr & "|" & Trim(as1) & Space(78 - Len(Trim(as1))) & "|" & vbCrLf
                    sp = sp + cms + 1
                Else
                    outstr = outstr & "|" & Trim(ss) & Space(78 - Len(Trim(ss))) & "|" & vbCrLf
                    sp = ix + 1
                End If
                GoTo EndOfLoop2
            End If
        Next
        ' No space, comma or hyphen in the window, so the line is cut after 78 characters.
        ss = Mid(wRef, sp, 78)
        cms = InStr(ss, vbCrLf)
        If cms <> 0 Then
            as1 = Trim(Left(ss, cms - 1))
            outstr = outstr & "|" & Trim(as1) & Space(78 - Len(Trim(as1))) & "|" & vbCrLf
            sp = sp + cms + 1
        Else
            outstr = outstr & "|" & Trim(ss) & Space(78 - Len(Trim(ss))) & "|" & vbCrLf
            sp = sp + 78
        End If
EndOfLoop2:

        ' Once fewer than 78 characters remain after sp, the rest is the final line, unless it
        ' still holds a line break, in which case the text up to the break is emitted and wrapping
        ' continues.
        If (sp + 78) > Len(wRef) Then
            '-----------------------------------------
            ss = Mid(wRef, sp)
            cms = InStr(ss, vbCrLf)
            If cms <> 0 Then
                as1 = Left(ss, cms - 1)
                outstr = outstr & "|" & Trim(as1) & Space(78 - Len(Trim(as1))) & "|" & vbCrLf
                sp = sp + cms + 1
            Else
                outstr = outstr & "|" & Trim(ss) & Space(78 - Len(Trim(ss))) & "|" & vbCrLf
                GoTo OffLoop
            End If
        End If
        GoTo SSpaceBig
OffLoop:
    End Sub

    '=========================================================================
    '= Call Name    ;   CardCodenMak
    '= Description  ;   Card-Coden acquisition
    '= arguments    ;   [Input ]    cbuf : Coden
    '=                  [Output]    cbuf : Card-Coden
    '= function     ;
    '= Revision~Log ;   (9-Jan-2013)[New]
    '========================================================================
    Public Sub CardCodenMak(ByRef cbuf As String)
        Dim pcmd As OdbcCommand
        Dim cSQL As String
        Dim pDR As OdbcDataReader

        pcmd = New OdbcCommand
        pcmd.Connection = aCn

        ' ODBC binds "?" markers by position, so the parameter name does not affect the match.
        cSQL = "SELECT * FROM Tbl_Codens WHERE CODEN = ?"
        pcmd.Parameters.AddWithValue("@CODEN", If(cbuf, ""))

        pcmd.CommandText = cSQL
        pDR = pcmd.ExecuteReader
        ' cbuf is cleared only after the reader has run with its value, so the lookup still uses
        ' the original code; with no matching row it stays empty.
        cbuf = ""

        If pDR.HasRows Then
            pDR.Read()
            ' Only the first matching row is read, and a null Journal becomes an empty string.
            cbuf = Trim(IIf(IsDBNull(pDR("Journal")), "", pDR("Journal")))
        End If

        pDR.Close()
    End Sub

    '=========================================================================
    '= Call Name    ;   CardFmlaMak
    '= Description  ;   Chemical Formula,Compound name,Common name acquisition
    '= arguments    ;   [Input ] PID
    '=                  [Output] wpriFmla,ChemicalFormula,CompoundName,CommonName
    '= function     ;
    '= Revision~Log ;
    '========================================================================
    Public Sub CardFmlaMak(ByRef PriFmla As String, ByRef Cname As String, ByRef Mname As String, ByRef Aname As String)
        Dim pcmd As OdbcCommand
        Dim pcmd2 As OleDbCommand
        Dim cSQL As String
        Dim pDR As OdbcDataReader

        pcmd = New OdbcCommand
        pcmd2 = New OleDbCommand

        pcmd.Connection = aCn
        pcmd2.Connection = pCn
        ' All outputs are cleared first, so a missing row leaves them all empty.
        pCFormula = ""
        PriFmla = ""
        Cname = ""
        Mname = ""
        Aname = ""
        cSQL = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
        pcmd.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        pcmd.CommandText = cSQL
        pDR = pcmd.ExecuteReader

        If pDR.HasRows Then
            pDR.Read()
            ' The shared pCFormula receives the same formula as PriFmla, for use outside this
            ' call.
            pCFormula = Trim(IIf(IsDBNull(pDR("ChemicalFormula")), "", pDR("ChemicalFormula")))
            PriFmla = Trim(IIf(IsDBNull(pDR("ChemicalFormula")), "", pDR("ChemicalFormula")))
            Cname = Trim(IIf(IsDBNull(pDR("CompoundName")), "", pDR("CompoundName")))
            Mname = Trim(IIf(IsDBNull(pDR("MineralName")), "", pDR("MineralName")))
            Aname = Trim(IIf(IsDBNull(pDR("CommonName")), "", pDR("CommonName")))
        End If
        pDR.Close()
    End Sub

    '========================================================================
    '= Call Name    ;   CardFmlaSet
    '= Description  ;   Chemical Formula Setting
    '= arguments    ;   [Input ] wFontName,Fmla
    '=                  [Output] cx,cy
    '= function     ;
    '= Revision~Log ;   (29-Jan-2013)[New]
    '========================================================================
    Public Sub CardFmlaSet(ByVal wGRP As Graphics, ByRef Fmla As String, ByRef wFontName As String, ByRef cx As Single, ByRef cy As Single)
        ' Draws a chemical formula one character at a time, lowering digits and "." by 30 as
        ' subscripts and using the Symbol font at positions listed in PIcd. The line wraps to cx,
        ' 180 lower, once X passes 6400.
        Dim ix As Short, lx As Short, md As Short
        Dim dx As Integer
        Dim sx As SizeF
        Dim ss, sss As String
        Dim pDP As Point
        Dim symFont As Font = Nothing, nrmFont As Font = Nothing

        '(8.25ptMS明朝:new codeの"A"の幅) - (Spaceの幅) 以上の文字は下付きにない
        dx = Fnc_AdjustStringWidth(wGRP, "A", pFont)

        ' While md is 1 nothing but digits, dots or spaces has been drawn, so leading digits stay
        ' on the baseline, e.g. in "2H2O" only the second 2 is lowered.
        md = 1 '文字列の始まり(md = 0 は途中)
        pDP.X = cx : pDP.Y = cy

        For ix = 1 To Len(Fmla)
            ss = Mid(Fmla, ix, 1) '必ず1文字
            Select Case ss
                Case "0" To "9" : pDP.Y = IIf(md <> 0, cy, cy + 30)
                    sss = ss
                    Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)

                Case "." : pDP.Y = IIf(md <> 0, cy, cy + 30)
                    sss = ss
                    Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)

                ' A space draws nothing but still advances the position by its measured width.
                Case " "
                Case Else
                    If PIcdNo > -1 Then
                        For lx = 0 To PIcdNo
                            ' PIcd positions are 0-based, so ix - 1 is compared against Sstart.
                            If ix - 1 = PIcd(lx).Sstart Then
                                If symFont Is Nothing Then symFont = New Font("Symbol", 8.0F, FontStyle.Regular)
                                pFont = symFont
                            End If
                        Next lx
                    End If
                    pDP.Y = cy
                    sss = ss
                    Sub_DrawString(wGRP, sss, pDP.X, pDP.Y)

                    md = 0
                    ' Switching back after every letter keeps the Symbol font for exactly one
                    ' character, and the normal font is created once and reused.
                    If nrmFont Is Nothing Then nrmFont = New Font(wFontName, 8.25F, FontStyle.Regular)
                    pFont = nrmFont
            End Select

            ' The advance is measured with pFont after it has been reset, so a Symbol character
            ' advances by its width in the normal font.
            sx = wGRP.MeasureString(ss, pFont)
            pDP.X = pDP.X + ((sx.Width - (dx * 1.1)) * pTWPerPXX)
            If pDP.X > 6400 Then
                cy = cy + 180
                pDP.X = cx
            End If
        Next

        ' symFont can be disposed because pFont is always switched back to nrmFont after a Symbol
        ' character, and nrmFont stays in pFont for later callers.
        If symFont IsNot Nothing Then symFont.Dispose()
        ReDim PIcd(0)
        PIcdNo = -1
    End Sub

    '-------------------------------------------------------
    Public Sub CardRad(ByRef wstr As String, ByRef xstr As String, ByRef ystr As String)
        Dim pcmd As OdbcCommand, pcmd2 As OleDbCommand
        Dim cSQL As String
        Dim pDR As OdbcDataReader
        Dim wL As Double

        pcmd = New OdbcCommand
        pcmd2 = New OleDbCommand

        pcmd.Connection = aCn
        pcmd2.Connection = pCn

        cSQL = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        pcmd.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        pcmd.CommandText = cSQL
        pDR = pcmd.ExecuteReader
        ' wstr is written only when a row exists; otherwise it keeps the caller's value.
        xstr = "" : ystr = ""

        If pDR.HasRows Then
            pDR.Read()
            wstr = Trim(IIf(IsDBNull(pDR("PATRAD")), "", pDR("PATRAD")))
            wL = IIf(IsDBNull(pDR("LAMBDA")), 0, pDR("LAMBDA"))
            ' Adding 0.000005 before truncating rounds to five decimals, e.g. 1.5405981 gives
            ' 154060.31, truncated to 154060, shown as "1.54060"; a null value gives "0.00000".
            xstr = Format(Int((wL + 0.000005) * 100000) / 100000, "#0.00000")
            ' LOWER gets the same rounding but is converted without a format, so trailing zeros
            ' are dropped, e.g. 1.2 gives "1.2".
            ystr = Trim(Int((IIf(IsDBNull(pDR("LOWER")), 0, pDR("LOWER")) + 0.000005) * 100000) / 100000)
            ' A zero or null LOWER leaves ystr empty.
            If ystr = "0" Then ystr = ""
        End If

        pDR.Close()
    End Sub

    '=========================================================================
    '= Call Name    ;   CardFilter
    '= Description  ;   Card-Filter acquisition
    '= arguments    ;   [Input ]    pPIDNum : PID
    '=                  [Output]    wstr : Card-Filter
    '= function     ;
    '= Revision~Log ;   (15-Jan-2013)[New]
    '========================================================================
    Public Sub CardFilter(ByRef wstr As String)

        Dim pcmd As OdbcCommand
        Dim cSQL, ss As String
        Dim pDR As OdbcDataReader

        pcmd = New OdbcCommand
        pcmd.Connection = aCn

        cSQL = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        pcmd.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        pcmd.CommandText = cSQL
        pDR = pcmd.ExecuteReader

        ' Both values start empty, so a missing row leads to an empty result.
        wstr = "" : ss = ""
        If pDR.HasRows Then
            pDR.Read()
            wstr = Trim(IIf(IsDBNull(pDR("FILTTYP")), "", pDR("FILTTYP")))
            ss = Trim(IIf(IsDBNull(pDR("Filter")), "", pDR("Filter")))
        End If
        pDR.Close()

        ' The Filter code adds a suffix to FILTTYP, e.g. FILTTYP "Ni" with code "M" gives "Ni
        ' Mono."; code "F" supplies "Beta" only when FILTTYP is empty, and any other code leaves
        ' FILTTYP as read.
        Select Case ss
            Case "F" '"Beta"の場合、PDFファイルから←strにセット
                If Len(wstr) = 0 Then wstr = "Beta"
            Case "M" '"Mono."を追加
                If Len(wstr) = 0 Then wstr = "Mono." Else wstr = wstr & " Mono."
            Case "S" '"S.S. Det."を追加
                If Len(wstr) = 0 Then wstr = "S.S. Det." Else wstr = wstr & " S.S. Det."
        End Select

    End Sub
End Module
