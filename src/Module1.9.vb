' Lays out a card on the page handed to a print-page handler. Every label and value is drawn
' through shared helpers at offsets from a left column lpt1 and a running vertical cursor lpt2. On
' the first page only, it draws the active chart and then a run of ruled sections: formula and
' names, radiation and reference, author's parameters, ICDD calculated parameters and reduced
' cell, optional optical data, classifications and cross-references, and comments. Each section's
' values come from a Card routine called just before they are drawn, and the same few string
' variables are reused for whatever the latest call leaves in them, so each value must be drawn
' before the next fetch. On every page it then maps CrdDsp to a mode, builds the pattern with
' CardPatternMake and prints it with CardPatternPrint when that gives a positive number.
Partial Module Module1

    ''' <summary>
    ''' StartPt and CdZ are only assigned inside the first-page block, so on later pages they keep
    ''' their defaults, (0,0) and 0, and those defaults are what the trailing pattern steps receive.
    ''' </summary>
    Sub CardPrint(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal PdfNo As String, ByRef cwvl As Single, ByRef CrdDsp As String)
        Dim MDIChild As System.Windows.Forms.Form
        Dim FntWdth As Int16
        Dim lpt1 As Single, lpt2 As Single
        Dim cnt1 As Int16, cnt2 As Int16, CdZ As Int16
        Dim tmp As String = ""
        Dim size As Single, g As Graphics
        Dim StartPt As Point
        Dim sf As SizeF
        Dim Stmp1 As String = ""
        Dim Stmp2 As String
        Dim Rad As String = ""
        Dim Filter As String = ""
        Dim dsp As String = ""

        g = e.Graphics
        ' Everything up to the matching End If is the card header, drawn only when pPageCNT is 1;
        ' later pages go straight to the pattern step.
        If pPageCNT = 1 Then
            MDIChild = frmMain.ActiveMdiChild
            ' Draws the active MDI child's chart using the bottom, top, left and right of the
            ' current zoom entry CZm(CZmNo); the text rows below then start from lpt2 = 4140.
            subChartSPrn(g, MDIChild, CZm(CZmNo).Btm, CZm(CZmNo).Top, CZm(CZmNo).Lft, CZm(CZmNo).Rgt, 0)
            pFont = New System.Drawing.Font("Times New Roman", 8)
            size = 8.0!
            sf = g.MeasureString("1", pFont)
            FntWdth = sf.Width
            ' lpt1 is the left text column, 240 right of pMargin; labels sit at lpt1 plus a fixed
            ' offset, and most horizontal rules run from lpt1 - 120 to lpt1 + 6600.
            lpt1 = 240
            lpt1 = pMargin + lpt1
            lpt2 = 4140
            Call Sub_DrawLine(g, lpt1 - 120, lpt2, lpt1 + 6600, lpt2)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 60
            Stmp2 = "Formula"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' One call feeds three rows: afterwards Stmp1 is converted and set as the formula, Rad
            ' is drawn under Name, Filter under Mineral Name and dsp under Also Called.
            Call CardFmlaMak(Stmp1, Rad, Filter, dsp)
            cnt1 = 2 : cnt2 = 0
            ' cnt1 = 2 and cnt2 = 0 are set again before every later CnvPicode call too, so no
            ' conversion depends on what an earlier one left in them.
            Call CnvPicode(cnt1, cnt2, Stmp1)
            Call CardFmlaSet(g, Stmp1, "Times New Roman", lpt1 + 760, lpt2 + 60)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 720 + 60
            Stmp2 = "Name"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' A name longer than 300 characters is set in 6-point instead of 8-point; pFont and
            ' size are changed together because CdRefPicode is given size explicitly while pFont
            ' is the module-level font.
            If Len(Rad) > 300 Then
                pFont = New System.Drawing.Font("Times New Roman", 6)
                size = 6.0!
            End If
            Call CdRefPicode(g, "Times New Roman", size, Rad, lpt1 + 760, lpt2 + 720 + 60, 6300)
            ' After a long name the 8-point font returns and lpt2 moves down 360, shifting every
            ' later row; the Mineral label lands at 4140 + 1440 + 60 = 5640 with a short name and
            ' at 6000 with a long one.
            If Len(Rad) > 300 Then
                pFont = New System.Drawing.Font("Times New Roman", 8)
                size = 8.0!
                lpt2 = lpt2 + 360
            End If
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1440 + 60
            Stmp2 = "Mineral"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1620 + 60
            Stmp2 = "  Name"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            Call CdRefPicode(g, "Times New Roman", size, Filter, lpt1 + 760, lpt2 + 1440 + 60, 6300)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1800 + 120
            Stmp2 = "Also"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1980 + 120
            Stmp2 = "  Called"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' The other-names text gets the same 6-point switch above 300 characters, but here the
            ' font is restored unconditionally after the call and the extra height is added in the
            ' lpt2 step below.
            If Len(dsp) > 300 Then
                pFont = New System.Drawing.Font("Times New Roman", 6)
                size = 6.0!
            End If
            Call CdRefPicode(g, "Times New Roman", size, dsp, lpt1 + 760, lpt2 + 1800 + 120, 6300)
            pFont = New System.Drawing.Font("Times New Roman", 8)
            size = 8.0!
            ' Moves past the names block to the next rule: a short list adds 2340 + 240 - 90 =
            ' 2490, a long one 3030, so a short name and short list put this rule at 4140 + 2490 =
            ' 6630.
            If Len(dsp) > 300 Then
                lpt2 = lpt2 + 2880 + 240 - 90
            Else
                lpt2 = lpt2 + 2340 + 240 - 90
            End If
            Call Sub_DrawLine(g, lpt1 - 120, lpt2, lpt1 + 6600, lpt2)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 60
            Stmp2 = "Rad."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' From here Stmp1, Rad and Filter hold radiation-row values: Stmp1 is converted and
            ' printed as the radiation, Rad beside the lambda sign and again under Camera
            ' Diameter, and Filter as the cut-off.
            Call CardRad(Stmp1, Rad, Filter)
            cnt1 = 2 : cnt2 = 0
            Call CnvPicode(cnt1, cnt2, Stmp1)
            StartPt.X = lpt1 + 480
            Call PrintPicode(g, Stmp1, "Times New Roman", size, StartPt.X, StartPt.Y)
            ' In the Symbol font the Latin letter l prints as a Greek lambda, so pFont is switched
            ' for this one glyph and set back to Times New Roman right after.
            pFont = New System.Drawing.Font("Symbol", 8)
            StartPt.X = lpt1 + 1680
            Stmp2 = "l"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8)
            StartPt.X = lpt1 + 1920
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3120
            Stmp2 = "Filter"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3600
            Call CardFilter(Stmp1)
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4920
            Stmp2 = "d-sp"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 5400
            Call Carddsp(Stmp1, Rad)
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 180 + 120
            Stmp2 = "Cut off"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 720
            Stmp2 = Filter
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1800
            Stmp2 = "Int."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2160
            Call CardInt(Stmp1)
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3960
            Stmp2 = "I/Icor."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4560
            Call CardIIcor(Stmp1)
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 360 + 180
            Stmp2 = "Ref."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' CardRefeMak gets a different two-character first argument for each reference line ("
            ' " here, "UC" and "OP" later), and CardRefeSet then lays out whatever Filter holds,
            ' with 6120 as its last argument.
            Stmp1 = "  "
            Call CardRefeMak(Stmp1, Filter)
            Call CardRefeSet(g, Filter, lpt1 + 480, lpt2 + 360 + 180, 6120)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1080 + 240
            Stmp2 = "Camera Diameter"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' The radiation block ends 1560 below its rule, where the author's-parameters rule is
            ' drawn.
            lpt2 = lpt2 + 1260 + 300
            Call Sub_DrawLine(g, lpt1 - 120, lpt2, lpt1 + 6600, lpt2)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Bold)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 60
            Stmp2 = "Author's Parameters:"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Regular)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 180 + 60
            Stmp2 = "Sys."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 480
            Call CardSystem(Stmp1)
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2160
            Stmp2 = "S.G."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4320
            Stmp2 = "Aspect"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' CardSGGet, CardABCAC, CardABCZ and CardVolume are called with cnt1 = 0 in this
            ' author's section, 1 in the ICDD calculated section and 2 for the reduced cell; that
            ' argument is the only difference between the three sets of calls.
            cnt1 = 0
            Call CardSGGet(cnt1, Stmp1, Filter)
            Call CardSGSet(g, Stmp1, Filter, lpt1 + 2640, lpt2 + 180 + 60)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 360 + 120
            Stmp2 = "a"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = "b"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "c"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3960
            Stmp2 = "A"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 5280
            Stmp2 = "C"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 0
            ' After this call the five values are drawn in column order: tmp beside a, Stmp1
            ' beside b, Rad beside c, and Filter and dsp beside A and C.
            Call CardABCAC(cnt1, tmp, Stmp1, Rad, Filter, dsp)
            StartPt.X = lpt1 + 240
            StartPt.Y = lpt2 + 360 + 120
            Stmp2 = tmp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1560
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2880
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4320
            ' Val reads only the leading number, and "###0.####" drops trailing zeros. So "90.000"
            ' prints 90, "109.47122" prints 109.4712, "90.5(2)" prints 90.5 and a blank prints nothing.
            Stmp2 = IIf(Trim(Filter) <> "", Format(Val(Filter), "###0.####"), "")
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 5640
            Stmp2 = IIf(Trim(dsp) <> "", Format(Val(dsp), "###0.####"), "")
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' Symbol font again, so "a", "b" and "g" print as alpha, beta and gamma for the angle
            ' row; Z goes back to Times New Roman.
            pFont = New System.Drawing.Font("Symbol", 8)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 540 + 180
            Stmp2 = "a"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = "b"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "g"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8)
            StartPt.X = lpt1 + 3960
            Stmp2 = "Z"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 0
            ' tmp, Stmp1, Rad and Filter are then drawn beside alpha, beta, gamma and Z, with
            ' Filter printed as it is, without the ###0.#### reformat used for A and C.
            Call CardABCZ(cnt1, tmp, Stmp1, Rad, Filter)
            StartPt.X = lpt1 + 240
            StartPt.Y = lpt2 + 540 + 180
            Stmp2 = tmp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1560
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2880
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4320
            Stmp2 = Filter
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 720 + 240
            Stmp2 = "Volume"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3120
            Stmp2 = "mp"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 0
            ' In the author's volume row Stmp1 is the volume, and Filter, the value beside mp,
            ' goes through CnvPicode and PrintPicode instead of a plain draw.
            Call CardVolume(cnt1, Stmp1, Filter)
            StartPt.X = lpt1 + 720
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 2 : cnt2 = 0
            Call CnvPicode(cnt1, cnt2, Filter)
            StartPt.X = lpt1 + 3480
            Call PrintPicode(g, Filter, "Times New Roman", size, StartPt.X, StartPt.Y)
            Stmp2 = ""
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 900 + 300
            Stmp2 = "Ref."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            Stmp1 = "UC"
            Call CardRefeMak(Stmp1, Filter)
            ' An empty reference prints "Ibid." unless pCSCode is "X", in which case the Ref. line
            ' stays blank; the optical reference further down has no such exception.
            If Len(Filter) <> 0 Then
                Call CardRefeSet(g, Filter, lpt1 + 480, lpt2 + 900 + 300, 6120)
            ElseIf pCSCode = "X" Then
            Else
                Call CardRefeSet(g, "Ibid.", lpt1 + 480, lpt2 + 900 + 300, 6120)
            End If
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1260 + 360
            Stmp2 = "Dx"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 360
            ' Afterwards Stmp1 is drawn as Dx and Filter as Dm.
            Call CardDxDm(Stmp1, Filter)
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = "Dm"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1680
            Stmp2 = Filter
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "SS/FOM:"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3420
            ' The getter and setter share tmp, Stmp1, Rad and Filter, so they must run in this
            ' order with nothing touching those variables between them; the setter draws at the
            ' current StartPt.
            Call CardSSFOMGet(tmp, Stmp1, Rad, Filter)
            Call CardSSFOMSet(g, StartPt.X, StartPt.Y, tmp, Stmp1, Rad, Filter)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1440 + 420
            ' Which statistic appears depends on Filter after this call: a non-blank Filter prints
            ' "sigma(Iobs)=+/-" with Filter as its value, otherwise "R-factor:" with Rad; dsp
            ' always goes under Error.
            Call CardRfactor(Rad, Filter, dsp)
            If Trim(Filter) <> "" Then
                Stmp2 = "sigma(Iobs)=+/-"
            Else
                Stmp2 = "R-factor:"
            End If
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "Error:"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1080
            If Trim(Filter) <> "" Then
                Stmp2 = Filter
            Else
                Stmp2 = Rad
            End If
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3420
            Stmp2 = dsp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' The author's block is 1620 + 480 = 2100 high, so the calculated-parameters rule is
            ' drawn that far below the previous rule.
            lpt2 = lpt2 + 1620 + 480
            Call Sub_DrawLine(g, lpt1 - 120, lpt2, lpt1 + 6600, lpt2)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Bold)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 60
            Stmp2 = "ICDD Calculated Parameters:"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Regular)
            StartPt.X = lpt1 + 3960
            Stmp2 = "S.G."
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' The calculated space group sits on the heading row at lpt1 + 4440 rather than on a
            ' row of its own as the author's one does.
            cnt1 = 1
            Call CardSGGet(cnt1, Stmp1, Filter)
            Call CardSGSet(g, Stmp1, Filter, lpt1 + 4440, lpt2 + 60)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Bold)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 180 + 60
            Stmp2 = "Cell Parameters:"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Regular)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 360 + 60
            Stmp2 = "a"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = "b"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "c"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3960
            Stmp2 = "A"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 5280
            Stmp2 = "C"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 1
            Call CardABCAC(cnt1, tmp, Stmp1, Rad, Filter, dsp)
            StartPt.X = lpt1 + 240
            StartPt.Y = lpt2 + 360 + 60
            Stmp2 = tmp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1560
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2880
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4320
            ' Same numeric reformat as the author's A and C columns, so values print with at most
            ' four decimals and no trailing zeros.
            Stmp2 = IIf(Trim(Filter) <> "", Format(Val(Filter), "###0.####"), "")
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 5640
            Stmp2 = IIf(Trim(dsp) <> "", Format(Val(dsp), "###0.####"), "")
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Symbol", 8)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 540 + 120
            Stmp2 = "a"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = "b"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "g"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8)
            StartPt.X = lpt1 + 3960
            Stmp2 = "Z"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 1
            Call CardABCZ(cnt1, tmp, Stmp1, Rad, Filter)
            StartPt.X = lpt1 + 240
            StartPt.Y = lpt2 + 540 + 120
            Stmp2 = tmp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1560
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2880
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4320
            Stmp2 = Filter
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 720 + 240
            Stmp2 = "Volume"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' The calculated volume row shows Molecular Weight where the author's row showed mp,
            ' and draws Filter directly rather than through CnvPicode.
            StartPt.X = lpt1 + 2160
            Stmp2 = "Molecular Weight"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 1
            Call CardVolume(cnt1, Stmp1, Filter)
            StartPt.X = lpt1 + 720
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3480
            Stmp2 = Filter
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Bold)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 900 + 360
            Stmp2 = "Reduced Cell:"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8, FontStyle.Regular)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1080 + 360
            Stmp2 = "a"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = "b"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "c"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 2
            Call CardABCAC(cnt1, tmp, Stmp1, Rad, Filter, dsp)
            StartPt.X = lpt1 + 240
            StartPt.Y = lpt2 + 1080 + 360
            Stmp2 = tmp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1560
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2880
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4320
            Stmp2 = IIf(Trim(Filter) <> "", Format(Val(Filter), "###0.####"), "")
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 5640
            Stmp2 = IIf(Trim(dsp) <> "", Format(Val(dsp), "###0.####"), "")
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' The reduced-cell row draws no A or C labels; Volume takes the label slot at lpt1 +
            ' 3960 with its value at lpt1 + 4600.
            StartPt.X = lpt1 + 3960
            StartPt.Y = lpt2 + 1080 + 360
            Stmp2 = "Volume"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            cnt1 = 2
            Call CardVolume(cnt1, Stmp1, Filter)
            StartPt.X = lpt1 + 4600
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Symbol", 8)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 1260 + 420
            Stmp2 = "a"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1320
            Stmp2 = "b"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2640
            Stmp2 = "g"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            pFont = New System.Drawing.Font("Times New Roman", 8)
            cnt1 = 2
            Call CardABCZ(cnt1, tmp, Stmp1, Rad, Filter)
            StartPt.X = lpt1 + 240
            StartPt.Y = lpt2 + 1260 + 420
            Stmp2 = tmp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1560
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 2880
            Stmp2 = Rad
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 4320
            Stmp2 = Filter
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            ' lpt2 moves 1920 below the calculated-parameters rule; if the optical block is
            ' skipped, the CAS rule is drawn right here.
            lpt2 = lpt2 + 1440 + 480
            Call CardOpticalGet(tmp, Stmp1, Rad, Filter, dsp)
            ' The optical block appears only when at least one of the five values is non-blank
            ' after trimming; when it is shown it adds 720 to lpt2.
            If Trim(tmp) <> "" Or Trim(Stmp1) <> "" Or Trim(Rad) <> "" Or Trim(Filter) <> "" Or Trim(dsp) <> "" Then
                Call Sub_DrawLine(g, lpt1 - 120, lpt2, lpt1 + 6600, lpt2)
                pFont = New System.Drawing.Font("Symbol", 8)
                StartPt.X = lpt1
                StartPt.Y = lpt2 + 60
                ' Symbol-font strings map each letter to its Greek counterpart, so these labels
                ' print as epsilon-alpha, eta-omega-beta and epsilon-gamma.
                Stmp2 = "ea"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                StartPt.X = lpt1 + 1320
                Stmp2 = "hwb"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                StartPt.X = lpt1 + 2640
                Stmp2 = "eg"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                pFont = New System.Drawing.Font("Times New Roman", 8)
                StartPt.X = lpt1 + 4080
                Stmp2 = "Sign"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                StartPt.X = lpt1 + 5380
                Stmp2 = "2V"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                ' Each optical value is converted and printed in the column under its label, in
                ' label order: tmp, Stmp1, Rad, Filter, dsp.
                cnt1 = 2 : cnt2 = 0
                Call CnvPicode(cnt1, cnt2, tmp)
                StartPt.X = lpt1 + 360
                Call PrintPicode(g, tmp, "Times New Roman", size, StartPt.X, StartPt.Y)
                cnt1 = 2 : cnt2 = 0
                Call CnvPicode(cnt1, cnt2, Stmp1)
                StartPt.X = lpt1 + 1800
                Call PrintPicode(g, Stmp1, "Times New Roman", size, StartPt.X, StartPt.Y)
                cnt1 = 2 : cnt2 = 0
                Call CnvPicode(cnt1, cnt2, Rad)
                StartPt.X = lpt1 + 3000
                Call PrintPicode(g, Rad, "Times New Roman", size, StartPt.X, StartPt.Y)
                cnt1 = 2 : cnt2 = 0
                Call CnvPicode(cnt1, cnt2, Filter)
                StartPt.X = lpt1 + 4560
                Call PrintPicode(g, Filter, "Times New Roman", size, StartPt.X, StartPt.Y)
                cnt1 = 2 : cnt2 = 0
                Call CnvPicode(cnt1, cnt2, dsp)
                StartPt.X = lpt1 + 5640
                Call PrintPicode(g, dsp, "Times New Roman", size, StartPt.X, StartPt.Y)
                Stmp1 = "OP"
                Call CardRefeMak(Stmp1, Filter)
                StartPt.X = lpt1
                StartPt.Y = lpt2 + 180 + 120
                Stmp2 = "Ref."
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                If Len(Filter) <> 0 Then
                    Call CardRefeSet(g, Filter, lpt1 + 480, lpt2 + 180 + 120, 6120)
                Else
                    Call CardRefeSet(g, "Ibid.", lpt1 + 480, lpt2 + 180 + 120, 6120)
                End If
                lpt2 = lpt2 + 540 + 180
            End If
            Call Sub_DrawLine(g, lpt1 - 120, lpt2, lpt1 + 6600, lpt2)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 60
            Stmp2 = "CAS Number"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1260
            ' Afterwards Stmp1 is drawn as the CAS number and Filter as the Pearson value.
            Call CardCasPearson(Stmp1, Filter)
            Stmp2 = Stmp1
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3120
            StartPt.Y = lpt2 + 60
            Stmp2 = "Pearson"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 3960
            Stmp2 = Filter
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1
            StartPt.Y = lpt2 + 180 + 120
            Stmp2 = "Mineral Classification"
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            StartPt.X = lpt1 + 1860
            Call CardChmicalClass(tmp)
            Stmp2 = tmp
            Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            Call CardZeolite(Stmp1)
            ' When both classification texts are blank, the Zeolite label shares the Mineral row
            ' at lpt1 + 3120 and the cross-references move up a row; otherwise Zeolite takes its
            ' own row at lpt2 + 540.
            If Trim(tmp) = "" And Trim(Stmp1) = "" Then
                StartPt.X = lpt1 + 3120
                StartPt.Y = lpt2 + 180 + 120
                Stmp2 = "Zeolite Classification"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            Else
                StartPt.X = lpt1
                StartPt.Y = lpt2 + 360 + 180
                Stmp2 = "Zeolite Classification"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                StartPt.X = lpt1 + 1860
                Stmp2 = Stmp1
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
            End If
            ' Cross-references print Rad, then Filter only if Rad is non-blank, then dsp only if
            ' dsp is non-blank; lpt2 grows by 780, 1020 or 1260 in the compact layout and by 1020,
            ' 1260 or 1500 in the other one.
            Call CardCrossRefMak(Rad, Filter, dsp)
            If Trim(tmp) = "" And Trim(Stmp1) = "" Then
                StartPt.X = lpt1
                StartPt.Y = lpt2 + 360 + 180
                Stmp2 = "Cross-References"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                StartPt.X = lpt1 + 1860
                Stmp2 = Rad
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                If Trim(Rad) = "" Then
                    lpt2 = lpt2 + 540 + 240
                Else
                    StartPt.X = lpt1 + 1860
                    StartPt.Y = lpt2 + 540 + 240
                    Stmp2 = Filter
                    Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                    If Trim(dsp) = "" Then
                        lpt2 = lpt2 + 720 + 300
                    Else
                        StartPt.X = lpt1 + 1860
                        StartPt.Y = lpt2 + 720 + 300
                        Stmp2 = dsp
                        Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                        lpt2 = lpt2 + 900 + 360
                    End If
                End If
            Else
                StartPt.X = lpt1
                StartPt.Y = lpt2 + 540 + 240
                Stmp2 = "Cross-References"
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                StartPt.X = lpt1 + 1860
                Stmp2 = Rad
                Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                If Trim(Rad) = "" Then
                    lpt2 = lpt2 + 720 + 300
                Else
                    StartPt.X = lpt1 + 1860
                    StartPt.Y = lpt2 + 720 + 300
                    Stmp2 = Filter
                    Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                    If Trim(dsp) = "" Then
                        lpt2 = lpt2 + 900 + 360
                    Else
                        StartPt.X = lpt1 + 1860
                        StartPt.Y = lpt2 + 900 + 360
                        Stmp2 = dsp
                        Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
                        lpt2 = lpt2 + 1080 + 420
                    End If
                End If
            End If
            StartPt.X = lpt1
            StartPt.Y = lpt2
            ' StartPt is left at (lpt1, lpt2) here and keeps that X for the final rule and the
            ' blank draw below.
            Call Sub_DrawLine(g, StartPt.X - 120, StartPt.Y, StartPt.X + 6600, StartPt.Y)
            ' The comments go through CnvPicode with cnt1 = 1, unlike the cnt1 = 2 used for the
            ' single values above, and then to PrinterPicture.
            Call CardComments(Stmp1)
            cnt1 = 1 : cnt2 = 0
            Call CnvPicode(cnt1, cnt2, Stmp1)
            ' PIcd is cut to one element and PIcdNo set to -1 just before PrinterPicture, so that
            ' call starts from a reset module-level list instead of entries left by earlier
            ' printing.
            ReDim PIcd(0) : PIcdNo = -1
            cnt1 = 1
            Call PrinterPicture(cnt1, Stmp1, Filter)
            ' Comments longer than 1000 characters are set in 6-point; CdRefPicode gets 7000 as
            ' its last argument instead of the 6300 used for the name rows.
            If Len(Filter) > 1000 Then
                pFont = New System.Drawing.Font("Times New Roman", 6)
                size = 6.0!
            End If
            lpt2 = lpt2 + 60
            Call CdRefPicode(g, "Times New Roman", size, Filter, lpt1, lpt2, 7000)
            StartPt.Y = lpt2
            pFont = New System.Drawing.Font("Times New Roman", 8)
            size = 8.0!
            ' CdZ keeps the Y at which the comment text starts and is later passed to
            ' CardPatternPrint; the closing rule is drawn 210 lower and runs to lpt1 + 9660, past
            ' the 6600 of the other rules.
            CdZ = StartPt.Y : lpt2 = StartPt.Y + 180 + 30
            StartPt.Y = lpt2
            Call Sub_DrawLine(g, StartPt.X - 120, StartPt.Y, StartPt.X + 9660, StartPt.Y)
        End If
        ' The trimmed CrdDsp picks the pattern mode: "2q" gives 1, "SS" 2, "Q" 3, and anything
        ' else, blank included, 0.
        Select Case Trim(CrdDsp)
            Case "2q"
                cnt1 = 1
            Case "SS"
                cnt1 = 2
            Case "Q"
                cnt1 = 3
            Case Else
                cnt1 = 0
        End Select
        ' On page 1 this space is drawn at the closing rule's position; on later pages StartPt is
        ' still (0,0), so it goes to the top-left corner.
        Stmp2 = " "
        Call Sub_DrawString(g, Stmp2, StartPt.X, StartPt.Y)
        ' The result, kept in cnt2, ends the page with no pattern when below 1; otherwise
        ' CardPatternPrint gets the page args, mode, that number and CdZ, which is 0 on any page
        ' after the first.
        cnt2 = CardPatternMake(cnt1, cwvl)
        If cnt2 < 1 Then Exit Sub
        Call CardPatternPrint(e, cnt1, cnt2, CdZ)
    End Sub
End Module
