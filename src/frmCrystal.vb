' Draws a projected unit-cell parallelepiped from three cell lengths and three angles, then labels
' it. Command1_Click gathers the lengths and angles, looks up the crystal-system code for pPIDNum,
' fills in missing angles, resets the view tilt and calls sub_Draw. sub_Draw shrinks the scale
' until all eight projected corners fit the canvas, then draws the six faces, arrowheads and text.
' The pieces share state through form fields: pLen, pAng and pROT feed the projection functions,
' and pBPX/pBPY must be set before any projection because every conversion offsets from them.
Option Strict Off
Option Explicit On
Friend Class frmCrystal
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Screen position of corner 0, recomputed on every outer pass of sub_Draw; psub_SQR compares
	''' against it to thicken edges that start there.
	''' </summary>
	Private pBPX As Single
	Private pBPY As Single
	
	''' <summary>
	''' Drawing units per model unit; the conversion functions multiply every offset by it.
	''' </summary>
	Private Const pPCH As Short = 200
	Private Const pBLin As Short = 15
	''' <summary>
	''' Degrees-to-radians factor used by every trigonometric call here.
	''' </summary>
	Private Const pR As Double = 3.1415926 / 180
	
	Private Structure XYAxis
		Dim x As Single
		Dim y As Single
	End Structure
	''' <summary>
	''' Projected screen positions of the eight cell corners, indexed as in sub_Draw's corner
	''' Select.
	''' </summary>
	Private XYA(7) As XYAxis
	
	Private Structure pPoint3D
		Dim x As Single
		Dim y As Single
		Dim z As Single
	End Structure
	''' <summary>
	''' Records the unprojected offsets last passed to a projection for each corner.
	''' </summary>
	Private pP3D(7) As pPoint3D
	''' <summary>
	''' Cell lengths as text, drawn as labels; pLen holds them as numbers and is rescaled by
	''' sub_Draw.
	''' </summary>
	Private wLen(2) As String
	Private pLen(2) As Single
	''' <summary>
	''' Cell angles in degrees; pROT holds view tilts in degrees, and sub_Draw may raise pROT(0) and
	''' pROT(1).
	''' </summary>
	Private pAng(2) As Double
	Private pROT(2) As Double
	
	Private Declare Sub FloodFill Lib "gdi32" (ByVal hDc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal crColor As Integer)
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim wSQL, wFNO, wXTL As String
		Dim mCmd As Odbc.OdbcCommand
		Dim mRdr As Odbc.OdbcDataReader
		Dim wAng(2) As String
		Dim pVAL(2) As Double
		Dim mVal As Short
		Dim mChk As Integer
		Dim pC As Byte
		
		mCmd = New Odbc.OdbcCommand
		mCmd.Connection = aCn
		
		wFNO = ""
		wXTL = ""
		' Any error from here on skips the drawing and only shows a message box, so the previous
		' picture stays.
		On Error GoTo command_Err
		mVal = 1
		' Lengths come back as text with index 2 filled first; a missing length 0 or 1 copies
		' length 2, so "", "", "7.1" gives a cube-like 7.1 for all three.
		CardABCAC(mVal, wLen(2), wLen(0), wLen(1), wFNO, wXTL)
		If Val(wLen(0)) <= 0 Then wLen(0) = wLen(2)
		If Val(wLen(1)) <= 0 Then wLen(1) = wLen(2)
		
		wFNO = ""
		wXTL = ""
		mVal = 1
		CardABCZ(mVal, wAng(0), wAng(1), wAng(2), wFNO)

		' The ? placeholder is positional under ODBC; only the first row is read, and with no row
		' wXTL stays empty and takes the Case Else path below.
		wSQL = "SELECT * FROM Tbl_Cellpar " & "WHERE ProductID = ?"
		mCmd.CommandText = wSQL
		mCmd.Parameters.AddWithValue("@ProductID", pPIDNum)
		mRdr = mCmd.ExecuteReader
		If mRdr.HasRows Then
			mRdr.Read()
			wXTL = Trim(IIf(IsDBNull(mRdr.Item("XTSLSYS")), "", mRdr.Item("XTSLSYS")))
		End If
		mRdr.Close()
		
		Select Case UCase(wXTL)
			Case "C", "T"
				mChk = 1
			Case "O"
				mChk = 1
			Case Else
				mChk = 0
		End Select
		
		If mChk <> 0 Then
			If Val(wAng(0)) <= 0 Then wAng(0) = 90
			If Val(wAng(1)) <= 0 Then wAng(1) = 90
			If Val(wAng(2)) <= 0 Then wAng(2) = 90
		Else
			' For "M" only angles 0 and 2 get a default, "A" keeps the angles as given, and any
			' other code, empty included, defaults to 90, 90, 120.
			Select Case UCase(wXTL)
				Case "M"
					If Val(wAng(0)) <= 0 Then wAng(0) = 90
					If Val(wAng(2)) <= 0 Then wAng(2) = 90
				Case "A"
				Case Else
					If Val(wAng(0)) <= 0 Then wAng(0) = 90
					If Val(wAng(1)) <= 0 Then wAng(1) = 90
					If Val(wAng(2)) <= 0 Then wAng(2) = 120
			End Select
		End If
		
		For pC = 0 To 2
			pLen(pC) = Val(wLen(pC))
			pAng(pC) = Val(wAng(pC))
		Next pC
		' The tilt is reset before every draw because sub_Draw's retry loop increments pROT and
		' those changes stay in the field.
		pROT(0) = 30.0#
		pROT(1) = 30.0#
		pROT(2) = 0.0#
		
		Sub_Draw(0)
		Exit Sub
		
command_Err: 
		MsgBox(Err.Number & ":" & Err.Description, MsgBoxStyle.Exclamation, "Crystal Error")
	End Sub
	
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		picChart.Image = Nothing
	End Sub
	
	Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
		If picChart.Image Is Nothing Then Exit Sub
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetImage(picChart.Image)
	End Sub
	
	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub
	
	Private Sub frmCrystal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		picChart.Image = Nothing
        XYA(0) = pfnc_CNVTWP(0, 15)
        XYA(1) = pfnc_CNVTWP(0, 0)
        XYA(0) = pfnc_CNVTWP(30, 0)
        XYA(1) = pfnc_CNVTWP(0, 0)
        XYA(0) = pfnc_CNVTWP(-15, -15)
        XYA(1) = pfnc_CNVTWP(0, 0)
        XYA(0) = pfnc_CNVTWP(0, -15)
        XYA(1) = pfnc_CNVTWP(0, 0)
        XYA(0) = pfnc_CNVTWP(-15, 0)
        XYA(1) = pfnc_CNVTWP(0, 0)
        XYA(0) = pfnc_CNVTWP(15, 15)
        XYA(1) = pfnc_CNVTWP(0, 0)
		' Calling the click handler directly makes the form draw as soon as it loads.
		Command1_Click(Command1, New System.EventArgs())
	End Sub
	
	''' <summary>
	''' wIdx 0 projects with pfnc_CNVDim and any other value with pfnc_CNVDim1; both read pLen,
	''' pROT, pBPX and pBPY.
	''' </summary>
	Sub sub_Draw(ByRef wIdx As Byte)
		Dim pIDX As Byte
		Dim wGRP As System.Drawing.Graphics
		Dim pTST As System.Drawing.SizeF
		Dim pPTS As System.Drawing.Point
		Dim pUPF As Single
		Dim pCID, pCPD As Short
		Dim pSpT As Byte
		Dim pTWS As Single
		Dim pTHP, pTVP As Single
		Dim pX, pY, pZ As Single
		Dim pRX(), pRY() As Single
		Dim pWTS, pWTV, pLX, pLY As Single
		Dim wTXT As String
		Dim pCNT, pTRY As Byte
		Dim pD, pDBP As Single
		Dim xv1, xv2, xCC, xCR As Single
		
		wGRP = Fnc_AutoRedraw(picChart)
		
		' pUPF is reduced before its first use, so the first pass uses 0.010 and each later pass
		' 0.001 less.
		pUPF = 0.011
		
		pCNT = 1
		pCID = 4755
		pCPD = 5115
		
		Do While True
			Debug.Print("pPIDNum = " & pPIDNum & " / k = " & pUPF)
			Debug.Print(" / XYA(3) = " & XYA(3).x & " , " & XYA(3).y & " / XYA(5) = " & XYA(5).x & " , " & XYA(5).y)
			
			pUPF = pUPF - 0.001
			
			' pD is proportional to pUPF and is the smaller of the width and height fits; with
			' lengths 5, 5, 5 and pUPF 0.010, pD = 5115 / (10 * 10 / 7 / 0.010) ≈ 3.58, so each
			' pLen becomes about 17.9.
			pD = pCPD / ((Val(wLen(0)) + Val(wLen(2))) * 10 / 7 / pUPF)
			' The vertical budget subtracts the command button's height, converted by pTWPerPXY.
			xv2 = (pCID - pTWPerPXY * cmdClose.Height) / ((Val(wLen(1)) + Val(wLen(2))) * 10 / 7 / pUPF)
			pD = IIf(pD < xv2, pD, xv2)
			For pIDX = 0 To 2
				pLen(pIDX) = Val(wLen(pIDX)) * pD
			Next pIDX
			
			' B Point
			If pAng(2) > 90 Then
				' The left margin depends on angle 2: 20% of the width when it exceeds 90, 40%
				' when below, 30% at exactly 90.
				pBPX = pCPD - pCPD * 2 / 10 - pLen(0) / pUPF
			ElseIf pAng(2) < 90 Then 
				pBPX = pCPD - pCPD * 4 / 10 - pLen(0) / pUPF
			Else
				pBPX = pCPD - pCPD * 3 / 10 - pLen(0) / pUPF
			End If
			pBPY = pCID * 3 / 10 + pLen(1) / pUPF
			
			' sin(90 - angle) is the cosine and sin(180 - angle) the sine of the angle, so these
			' are the edge components; xCR equals minus length 2 times the cosine of angle 2.
			pX = pLen(1) * Math.Sin((90 - pAng(0)) * pR)
			pY = pLen(2) * Math.Sin((90 - pAng(1)) * pR)
			pZ = pLen(2) * Math.Sin((180 - pAng(2)) * pR)
			
			xCC = pLen(1) * Math.Sin((180 - pAng(0)) * pR)
			xCR = pLen(2) * Math.Sin((pAng(2) - 90) * pR)
			
			Do While True
				' Corner 0 is the origin and corner 1 lies along length 0; corners 4 and 5 add the
				' length 1 edge, 2 and 3 add the length 2 edge, and 6 and 7 add both.
				For pIDX = 0 To 7
					Select Case pIDX
						Case 0
							pTHP = 0
							pTVP = 0
							pTWS = 0
						Case 1
							pTHP = pLen(0)
							pTVP = 0
							pTWS = 0
						Case 2
							pTHP = pLen(0) - xCR
							pTVP = pY
							pTWS = pZ
						Case 3
							pTHP = -xCR
							pTVP = pY
							pTWS = pZ
						Case 4
							pTHP = pX
							pTVP = xCC
							pTWS = 0
						Case 5
							pTHP = pLen(0) + pX
							pTVP = xCC
							pTWS = 0
						Case 6
							pTHP = pLen(0) - xCR + pX
							pTVP = xCC + pY
							pTWS = pZ
						Case 7
							pTHP = - xCR + pX
							pTVP = xCC + pY
							pTWS = pZ
					End Select
					
					If wIdx = 0 Then
						XYA(pIDX) = pfnc_CNVDim(pIDX, pTHP, pTVP, pTWS)
					Else
						XYA(pIDX) = pfnc_CNVDim1(pIDX, pTHP, pTVP, pTWS)
					End If
				Next pIDX
				' The projection is repeated while corners 0 and 3 lie within 200 units of each
				' other horizontally or vertically, each retry tilting 5 degrees more on the axis
				' that is too close.
				If Math.Abs(XYA(0).x - XYA(3).x) > 200 And Math.Abs(XYA(0).y - XYA(3).y) > 200 Then
					Exit Do
				ElseIf Math.Abs(XYA(0).x - XYA(3).x) <= 200 Then 
					pROT(1) = pROT(1) + 5
				ElseIf Math.Abs(XYA(0).y - XYA(3).y) <= 200 Then 
					pROT(0) = pROT(0) + 5
				End If
				' pTRY is never reset, so the retry limit is shared by every outer pass; once it
				' exceeds 10, each later pass projects only once.
				pTRY = pTRY + 1
				If pTRY > 10 Then Exit Do
			Loop 
			
			' This exit comes before the bounds check, so at most ten passes run and the last one
			' is drawn whether it fits or not.
			pCNT = pCNT + 1
			If pCNT > 10 Then Exit Do
			
			pSpT = 0
			
			' The min and max of the corner x and y values are tested against a 1% margin inside
			' 0..pCPD and 0..pCID; any corner outside forces another, smaller pass.
			pD = 10000
			For pIDX = 0 To 7
				pD = IIf(pD < XYA(pIDX).x, pD, XYA(pIDX).x)
			Next pIDX
			If pD < pCPD * 0.01 Then pSpT = 1
			pD = 0
			For pIDX = 0 To 7
				pD = IIf(pD > XYA(pIDX).x, pD, XYA(pIDX).x)
			Next pIDX
			If pD > pCPD * 0.99 Then pSpT = 1
			
			pD = 10000
			For pIDX = 0 To 7
				pD = IIf(pD < XYA(pIDX).y, pD, XYA(pIDX).y)
			Next pIDX
			If pD < pCID * 0.01 Then pSpT = 1
			pD = 0
			For pIDX = 0 To 7
				pD = IIf(pD > XYA(pIDX).y, pD, XYA(pIDX).y)
			Next pIDX
			If pD > pCID * 0.99 Then pSpT = 1
			
			If pSpT = 0 Then Exit Do
		Loop 
		
		'*********************************************************************
		'DRAW THE CRYSTAL
		'*********************************************************************
		psub_SQR(wGRP, XYA(0), XYA(1), XYA(2), XYA(3), 0)
		' The six quadrilaterals are the cell's faces, each listed as four corners in drawing
		' order.
		psub_SQR(wGRP, XYA(0), XYA(4), XYA(5), XYA(1), 0)
		psub_SQR(wGRP, XYA(0), XYA(3), XYA(7), XYA(4), 0)
		psub_SQR(wGRP, XYA(3), XYA(7), XYA(6), XYA(2), 0)
		psub_SQR(wGRP, XYA(1), XYA(2), XYA(6), XYA(5), 0)
		psub_SQR(wGRP, XYA(4), XYA(5), XYA(6), XYA(7), 0)
		
		'*********************************************************************
		'DRAW BRAVAIS CRYSTAL ANGLE AT THE O POINT
		'*********************************************************************
		ReDim pRX(1), pRY(1)
		
		' Two 100-unit strokes back from corner 1 form an arrowhead on the length 0 edge.
		pPen.Width = 2
		pDBP = 100
		pWTS = XYA(1).x
		pWTV = XYA(1).y
		pLX = pWTS - pDBP
		pLY = pWTV - pDBP
		Sub_DrawLine(wGRP, pWTS, pWTV, pLX, pLY)
		pLX = pWTS - pDBP
		pLY = pWTV + pDBP
		Sub_DrawLine(wGRP, pWTS, pWTV, pLX, pLY)
		pDBP = 150
		' xv1 is the screen angle of edge 0 to 3, with the y difference flipped because screen y
		' grows downward.
		xv1 = Math.Atan((XYA(0).y - XYA(3).y) / (XYA(3).x - XYA(0).x))
		If xv1 < 0 Then
			pWTS = XYA(3).x
			pWTV = XYA(3).y
			pRX(0) = pWTS + pDBP * Math.Sin(xv1)
			pRY(0) = pWTV - pDBP * Math.Cos(xv1)
		Else
			pWTS = XYA(3).x
			pWTV = XYA(3).y
			pRX(0) = pWTS + pDBP * Math.Cos(xv1)
			pRY(0) = pWTV - pDBP * Math.Sin(xv1)
		End If
		' The stroke end is turned into an offset from corner 3 with y pointing up, so the
		' rotations below turn in the usual sense.
		pRX(0) = pRX(0) - pWTS
		pRY(0) = pWTV - pRY(0)
		' Rotating the offset by +45 degrees here and by -45 degrees below gives the two sides of
		' the arrowhead; the result is turned back into screen coordinates.
		pRX(1) = Math.Cos(0.78539815) * pRX(0) + Math.Sin(0.78539815) * pRY(0)
		pRY(1) = Math.Cos(0.78539815) * pRY(0) - Math.Sin(0.78539815) * pRX(0)
		pLX = pRX(1) + pWTS
		pLY = pWTV - pRY(1)
		Sub_DrawLine(wGRP, pWTS, pWTV, pLX, pLY)
		pRX(1) = Math.Cos(0.78539815) * pRX(0) - Math.Sin(0.78539815) * pRY(0)
		pRY(1) = Math.Cos(0.78539815) * pRY(0) + Math.Sin(0.78539815) * pRX(0)
		pLX = pRX(1) + pWTS
		pLY = pWTV - pRY(1)
		Sub_DrawLine(wGRP, pWTS, pWTV, pLX, pLY)
		
		pDBP = 150
		pWTS = XYA(4).x
		pWTV = XYA(4).y
		' The arrowhead at corner 4 takes its direction from angle 0 instead of from projected
		' points.
		pRX(0) = pWTS - pDBP * Math.Cos(pAng(0) * pR)
		pRY(0) = pWTV + pDBP * Math.Sin(pAng(0) * pR)
		pRX(0) = pRX(0) - pWTS
		pRY(0) = pWTV - pRY(0)
		pRX(1) = Math.Cos(0.78539815) * pRX(0) + Math.Sin(0.78539815) * pRY(0)
		pRY(1) = Math.Cos(0.78539815) * pRY(0) - Math.Sin(0.78539815) * pRX(0)
		pLX = pRX(1) + pWTS
		pLY = pWTV - pRY(1)
		Sub_DrawLine(wGRP, pWTS, pWTV, pLX, pLY)
		pRX(1) = Math.Cos(0.78539815) * pRX(0) - Math.Sin(0.78539815) * pRY(0)
		pRY(1) = Math.Cos(0.78539815) * pRY(0) + Math.Sin(0.78539815) * pRX(0)
		pLX = pRX(1) + pWTS
		pLY = pWTV - pRY(1)
		Sub_DrawLine(wGRP, pWTS, pWTV, pLX, pLY)
		
		
		'TEXT/STRING
		pPen.Width = 1
		pFont = New System.Drawing.Font("Microsoft Sans Serif", 8, System.Drawing.FontStyle.Regular)
		picChart.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(1))
		'BA
		pPTS.X = XYA(1).x - (XYA(1).x - pBPX) / 2 + 100
		pTST = wGRP.MeasureString(pLen(0), pFont)
		pPTS.Y = XYA(1).y - (pTST.Height / 2)
		wTXT = wLen(0)
		Sub_DrawString(wGRP, wTXT, pPTS.X, pPTS.Y)
		'EC
		pTST = wGRP.MeasureString(pLen(1), pFont)
		pPTS.X = (XYA(4).x + (pBPX - XYA(4).x) / 2) - (pTST.Height / 2) - 100
		pPTS.Y = XYA(4).y + (pBPY - XYA(4).y) / 2
		wTXT = wLen(1)
		Sub_DrawString(wGRP, wTXT, pPTS.X, pPTS.Y)
		'OC
		pTST = wGRP.MeasureString(pLen(2), pFont)
		pPTS.X = XYA(3).x - (XYA(3).x - pBPX) / 2 - (pTST.Height / 2) - 100
		pPTS.Y = XYA(3).y - (XYA(3).y - pBPY) / 2
		wTXT = wLen(2)
		Sub_DrawString(wGRP, wTXT, pPTS.X, pPTS.Y)
		
		' The angle labels sit at fixed offsets around corner 0.
		picChart.ForeColor = System.Drawing.ColorTranslator.FromOle(QBColor(12))
		'A
		pPTS.X = XYA(0).x + 200
		pPTS.Y = XYA(0).y - 200
		wTXT = pAng(0)
		Sub_DrawString(wGRP, pAng(0), pPTS.X, pPTS.Y)
		'B
		pTST = wGRP.MeasureString(pAng(1), pFont)
		pPTS.X = XYA(0).x - 100 - pTST.Width
		pPTS.Y = XYA(0).y - 200
		wTXT = pAng(1)
		Sub_DrawString(wGRP, pAng(1), pPTS.X, pPTS.Y)
		'C
		pPTS.X = XYA(0).x + 200
		pPTS.Y = XYA(0).y + 100
		wTXT = pAng(2)
		Sub_DrawString(wGRP, pAng(2), pPTS.X, pPTS.Y)
		
		pPen.Color = Fnc_QBColor(0)
		'*********************************************************************
	End Sub
	
	Private Function pfnc_CNVTWP(ByRef pX As Single, ByRef pY As Single) As XYAxis
		' Maps grid units to screen units around the base point, flipping y.
		pfnc_CNVTWP.x = pBPX + pX * pPCH
		pfnc_CNVTWP.y = pBPY - pY * pPCH
	End Function
	
	Private Function pfnc_CNVDim(ByRef pIDX As Byte, ByRef pX As Single, ByRef pY As Single, ByRef pZ As Single) As XYAxis
		Dim wX, wY As Single
		
		pP3D(pIDX).x = pX
		pP3D(pIDX).y = pY
		pP3D(pIDX).z = pZ
		
		' Corners 2, 3, 6 and 7 shift by length 2 times sin²(tilt) on each axis; at the default
		' 30-degree tilt that is 0.25 of length 2 in both x and y, and depth is ignored.
		Select Case pIDX
			Case 0, 1, 4, 5
				wX = pX
				wY = pY
			Case 2, 3, 6, 7
				wY = pY - pLen(2) * Math.Sin(pROT(0) * pR) * Math.Cos((90 - pROT(0)) * pR)
				wX = pX - pLen(2) * Math.Sin(pROT(1) * pR) * Math.Cos((90 - pROT(1)) * pR)
		End Select
		pfnc_CNVDim.x = pBPX + wX * pPCH
		pfnc_CNVDim.y = pBPY - wY * pPCH
	End Function
	
	''' <summary>
	''' Applies each shift only when its tilt is positive; pX and pY are ByRef and are overwritten,
	''' which sub_Draw tolerates because it resets them for every corner.
	''' </summary>
	Private Function pfnc_CNVDim1(ByRef pIDX As Byte, ByRef pX As Single, ByRef pY As Single, ByRef pZ As Single) As XYAxis
		Dim wX, wY As Single
		
		pP3D(pIDX).x = pX
		pP3D(pIDX).y = pY
		pP3D(pIDX).z = pZ
		
		If pROT(0) > 0 Then
			If pIDX = 0 Or pIDX = 1 Or pIDX = 4 Or pIDX = 5 Then
				wY = pY
			Else
				wY = pY - pLen(2) * Math.Sin(pROT(0) * pR) * Math.Cos((90 - pROT(0)) * pR)
			End If
		Else
			wY = pY
		End If
		
		If pROT(1) > 0 Then
			If pIDX = 0 Or pIDX = 1 Or pIDX = 4 Or pIDX = 5 Then
				wX = pX
			Else
				wX = pX - pLen(2) * Math.Sin(pROT(1) * pR) * Math.Cos((90 - pROT(1)) * pR)
			End If
		Else
			wX = pX
		End If
		
		pX = wX
		pY = wY
		
		' With pROT(2) not positive, the shifted values pass through unchanged; otherwise every
		' corner but 0 turns about the origin by pROT(2).
		If pROT(2) > 0 Then
			If pIDX = 0 Then
				wX = pX
				wY = pY
			Else
				wY = Math.Cos(pROT(2) * pR) * pY - Math.Sin(pROT(2) * pR) * pX
				wX = Math.Cos(pROT(2) * pR) * pX + Math.Sin(pROT(2) * pR) * pY
			End If
		End If
		
		pfnc_CNVDim1.x = pBPX + wX * pPCH
		pfnc_CNVDim1.y = pBPY - wY * pPCH
	End Function
	
	''' <summary>
	''' Rotates through y–z by pROT(0) and x–z by pROT(1) using depth, then in-plane by pROT(2),
	''' writing the intermediate values back through ByRef.
	''' </summary>
	Private Function pfnc_CNVDim2(ByRef pIDX As Byte, ByRef pX As Single, ByRef pY As Single, ByRef pZ As Single) As XYAxis
		Dim wX, wY As Single
		
		pP3D(pIDX).x = pX
		pP3D(pIDX).y = pY
		pP3D(pIDX).z = pZ
		
		If pROT(0) > 0 Then
			If pIDX = 0 Then
				wY = pY
			Else
				wY = Math.Cos(pROT(0) * pR) * pY - Math.Sin(pROT(0) * pR) * pZ
			End If
		Else
			wY = pY
		End If
		
		If pROT(1) > 0 Then
			If pIDX = 0 Then
				wX = pX
			Else
				wX = Math.Cos(pROT(1) * pR) * pX + Math.Sin(pROT(1) * pR) * pZ
			End If
		Else
			wX = pX
		End If
		
		pX = wX
		pY = wY
		
		If pROT(2) > 0 Then
			If pIDX = 0 Then
				wX = pX
				wY = pY
			Else
				wY = Math.Cos(pROT(2) * pR) * pY - Math.Sin(pROT(2) * pR) * pX
				wX = Math.Cos(pROT(2) * pR) * pX + Math.Sin(pROT(2) * pR) * pY
			End If
		End If
		
		pfnc_CNVDim2.x = pBPX + wX * pPCH
		pfnc_CNVDim2.y = pBPY - wY * pPCH
	End Function
	
	''' <summary>
	''' Draws the edge from p0 to p1 first so that it alone is two wide when p0 is the base point,
	''' then the other three edges and a 50-unit circle at each corner.
	''' </summary>
	Private Sub psub_SQR(ByVal wGRP As System.Drawing.Graphics, ByRef p0 As XYAxis, ByRef p1 As XYAxis, ByRef p2 As XYAxis, ByRef p3 As XYAxis, ByRef wCCD As Short)
		pPen.Color = System.Drawing.Color.Black
		If p0.x = pBPX And p0.y = pBPY Then pPen.Width = 2
		pPen.Color = Fnc_QBColor(wCCD)
		Sub_DrawLine(wGRP, p0.x, p0.y, p1.x, p1.y)
		pPen.Width = 1
		Sub_DrawLine(wGRP, p1.x, p1.y, p2.x, p2.y)
		Sub_DrawLine(wGRP, p2.x, p2.y, p3.x, p3.y)
		Sub_DrawLine(wGRP, p3.x, p3.y, p0.x, p0.y)
		pPen.Color = Fnc_QBColor(0)
		Sub_DrawCircle(wGRP, p0.x, p0.y, 50)
		Sub_DrawCircle(wGRP, p1.x, p1.y, 50)
		Sub_DrawCircle(wGRP, p1.x, p1.y, 50)
		Sub_DrawCircle(wGRP, p2.x, p2.y, 50)
		Sub_DrawCircle(wGRP, p2.x, p2.y, 50)
		Sub_DrawCircle(wGRP, p3.x, p3.y, 50)
		Sub_DrawCircle(wGRP, p3.x, p3.y, 50)
		Sub_DrawCircle(wGRP, p0.x, p0.y, 50)
	End Sub
End Class
