' Builds an XML card for the current pattern record, writes it to pFilDirU or the application
' folder, and opens it. The module also holds small drawing helpers: a backing bitmap for a
' PictureBox, the QBColor palette, control capture through BitBlt, a width correction for measured
' text, fixed-width strings and pixel/twip conversion. ExportXMLFile reads one quality code
' through ODBC and then calls a long chain of Card* routines. It reuses a few local strings as
' scratch slots, copying each value into a child of pdf_data, and finally turns the DInfo peak
' list into intensity elements under graphs. It depends on module state such as pPIDNum, pWlength,
' pCSCode, myELNam and DInfo being set before the call.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Data.DataRow
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.XPath
Imports PDF2plus.cDataBase
Imports System.Math
Imports System.Globalization.CultureInfo

Partial Module Module1
    ''' <summary>
    ''' Copies a block of pixels from one device context to another; Fnc_CaptureControl passes
    ''' SRCCOPY and does not check the Boolean result.
    ''' </summary>
    Public Declare Function BitBlt Lib "gdi32.dll" _
        (ByVal hdcDest As IntPtr, _
        ByVal nXDest As Int32, _
        ByVal nYDest As Int32, _
        ByVal nWidth As Int32, _
        ByVal nHeight As Int32, _
        ByVal hdcSrc As IntPtr, _
        ByVal nXSrc As Int32, _
        ByVal nYSrc As Int32, _
        ByVal dwRop As Int32) As Boolean

    Public Structure ArrayIndex
        Dim x As Integer
    End Structure
    ''' <summary>
    ''' The field order and the 128-element ByValArray marshalling give the same in-memory layout as
    ''' the Windows OSVERSIONINFO structure, with the text buffer stored inline; dwOSVersionInfoSize
    ''' must hold the structure's size before it is passed to the version API.
    ''' </summary>
    Public Structure OSVERSIONINFO
        Dim dwOSVersionInfoSize As Integer
        Dim dwMajorVersion As Integer
        Dim dwMinorVersion As Integer
        Dim dwBuildNumber As Integer
        Dim dwPlatformId As Integer
        <VBFixedString(128), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=128)> Public szCSDVersion() As Char
    End Structure
    ''' <summary>
    ''' Writes &lt;pPIDNum&gt;.xml into the export folder and opens it. The steps run in a fixed
    ''' order because the Card* calls share the same scratch strings, so each value must be copied
    ''' into an element before the next call reuses its variable.
    ''' </summary>
    Public Sub ExportXMLFile()
        Dim clsx As New OdbcCommand
        clsx.Connection = PDF2plus.aCn
        Dim Sqla As String
        Dim daline As XmlDocument
        Dim rdr As OdbcDataReader
        Dim Th_file As String
        Dim Th_dir As String
        Dim i As Short
        Dim Wvs As Single
        Dim p As Short
        Dim z As Short
        Dim xml As String
        Dim vaty As String ' variable type

        Dim KIVERecName As String = ""

        ' These four strings start as formula and names but are reused below for radiation, cell
        ' values, angles, references and more, so their names fit only their first use.
        Dim chemicalFormula As String = ""
        Dim chemicalName As String = ""
        Dim mname As String = ""
        Dim cName As String = ""

        Th_file = "PDF2Card"
        ' check the folder for the dir
        If pFilDirU <> "" Then
            Th_dir = pFilDirU
        Else
            ' Guarantees a trailing backslash, so "C:\App" becomes "C:\App\" and file names can be
            ' appended directly.
            Th_dir = IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", My.Application.Info.DirectoryPath, My.Application.Info.DirectoryPath & "\")
        End If

        '***********CREATENODE******************
        xml = "<?xml-stylesheet type=" & Chr(34) & "text/xsl" & Chr(34) & " " & "href=" & Chr(34) & Th_file & ".xsl" & Chr(34) & "?>"
        daline = New XmlDocument()
        ' The stylesheet processing instruction comes before the root, so a viewer applies
        ' PDF2Card.xsl, resolved relative to the XML file's own folder.
        daline.LoadXml(xml & "<pdfcard>" & "</pdfcard>")
        Dim declaration As XmlDeclaration = daline.CreateXmlDeclaration("1.0", "UTF-8", "no")
        Dim daRoot As XmlElement = daline.DocumentElement
        ' Inserting before FirstChild, the processing instruction, keeps the XML declaration as
        ' the first node, as XML requires.
        daline.InsertBefore(declaration, daline.FirstChild)
        Dim dataelement As XmlElement = daline.CreateElement("pdf_data") 'pdf_data
        daRoot.AppendChild(dataelement)

        Dim element As XmlElement = daline.CreateElement("pdf_number")
        ' Splits the ID into 2-3-4 groups, e.g. "001234567" becomes "00-123-4567"; a shorter ID
        ' gives short or empty groups but still two hyphens.
        element.InnerText = Mid(pPIDNum, 1, 2) + "-" + Mid(pPIDNum, 3, 3) + "-" + Mid(pPIDNum, 6, 4)
        dataelement.AppendChild(element)
        '***********NEW*****************
        Sqla = "SELECT * FROM Tbl_CFORM_Search " & _
                    "WHERE ProductID = ?"
        clsx.CommandText = Sqla
        ' ODBC binds ? placeholders by position, so the parameter name plays no part in matching;
        ' If() substitutes an empty string when pPIDNum is Nothing.
        clsx.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        rdr = clsx.ExecuteReader

        chemicalFormula = ""

        ' Only the first matching row is read; with no rows the code stays empty and quality_mark
        ' is written empty.
        If rdr.HasRows() Then
            rdr.Read()
            chemicalFormula = Trim(IIf(IsDBNull(rdr("QualFinal")), "", rdr("QualFinal")))
        End If
        rdr.Close()

        ' Maps the one-letter quality code to its label; "B" and any unlisted code both give an
        ' empty label.
        Select Case chemicalFormula
            Case "S" : vaty = "Star"
            Case "I" : vaty = "Indexed"
            Case "B" : vaty = ""
            Case "O" : vaty = "Doubtful Quality"
            Case "C" : vaty = "Calculated Pattern"
            Case "R" : vaty = "Rietveld"
            Case "H" : vaty = "Hypothetical"
            Case "P" : vaty = "Prototyping"
            Case "G" : vaty = "Good"
            Case "M" : vaty = "Minimal Acceptable"
            Case Else : vaty = ""
        End Select

        element = daline.CreateElement("quality_mark")
        element.InnerText = vaty
        dataelement.AppendChild(element)
        '***********************************
        'chemicalFormula, chemicalName, mineralName, commonName 
        CardFmlaMak(chemicalFormula, chemicalName, mname, cName)

        ' chemical formula
        CnvPicode(2, 0, chemicalFormula)

        ' chemicalFormula now holds CardFmlaMak's first output after passing through CnvPicode(2,
        ' 0, ...); each name element below follows the same read, convert, write pattern.
        element = daline.CreateElement("chemical_formula")
        element.InnerText = chemicalFormula
        dataelement.AppendChild(element)
        ' chemical name
        CnvPicode(2, 0, chemicalName)

        element = daline.CreateElement("chemical_name")
        element.InnerText = chemicalName
        dataelement.AppendChild(element)
        ' common name
        CnvPicode(2, 0, cName)

        element = daline.CreateElement("commonname")
        element.InnerText = cName
        dataelement.AppendChild(element)
        ' mineral name
        CnvPicode(2, 0, mname)

        element = daline.CreateElement("mineral_name")
        element.InnerText = mname
        dataelement.AppendChild(element)
        ' get radiation
        Call CardRad(chemicalFormula, chemicalName, mname)

        CnvPicode(2, 0, chemicalFormula)

        ' chemicalFormula now carries the radiation text from CardRad, and the lambda element
        ' below takes chemicalName from the same call rather than Wvs.
        element = daline.CreateElement("patrad")
        element.InnerText = chemicalFormula
        dataelement.AppendChild(element)

        ' Wvs keeps pWlength for the wave_length element and for CardPatternMake; as a Single it
        ' holds only about seven significant digits.
        Wvs = (pWlength)

        vaty = chemicalName

        element = daline.CreateElement("lambda")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        '****************
        Call CardFilter(chemicalFormula)
        vaty = chemicalFormula

        element = daline.CreateElement("filttyp")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        Call Carddsp(chemicalFormula, chemicalName)

        vaty = chemicalFormula

        element = daline.CreateElement("instrument")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = mname

        ' mname is not passed to CardFilter or Carddsp, so lower carries whatever mname held after
        ' CardRad.
        element = daline.CreateElement("lower")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        Call CardInt(chemicalFormula)

        vaty = chemicalFormula

        element = daline.CreateElement("source")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        Call CardIIcor(chemicalFormula)

        vaty = chemicalFormula

        element = daline.CreateElement("iic")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' get reference
        chemicalFormula = "  "
        ' Before each CardRefeMak call the first argument is set to a code (two spaces here, "UC"
        ' and "OP" later), and the reference text written out is read from mname.
        Call CardRefeMak(chemicalFormula, mname)

        element = daline.CreateElement("ref_experimental")
        element.InnerText = mname
        dataelement.AppendChild(element)

        Call CardSystem(chemicalFormula)

        vaty = chemicalFormula

        element = daline.CreateElement("xstal_system")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        Call CardSGGet(1, chemicalFormula, mname)

        ' spgr is the two CardSGGet outputs joined with no separator.
        vaty = chemicalFormula & mname

        element = daline.CreateElement("spgr")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' The five scratch values from this call fill cell_a, cell_b, cell_c and the two formatted
        ' elements below, in argument order.
        Call CardABCAC(0, KIVERecName, chemicalFormula, chemicalName, mname, cName)

        vaty = KIVERecName

        element = daline.CreateElement("cell_a")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = chemicalFormula

        element = daline.CreateElement("cell_b")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = chemicalName

        element = daline.CreateElement("cell_c")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' Val parses with "." whatever the culture, then the # pattern rounds to four decimals and
        ' drops insignificant zeros: "12.345678" gives "12.3457", "0.5" gives ".5", and an empty
        ' or non-numeric string gives 0 and so an empty element; the decimal separator follows the
        ' current culture.
        vaty = String.Format("{0:####.####}", Val(mname))

        element = daline.CreateElement("authaoverb")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = String.Format("{0:####.####}", Val(cName))

        element = daline.CreateElement("authcoverb")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' CardABCZ's outputs are read back as alpha, beta, gamma and z, in argument order.
        Call CardABCZ(0, KIVERecName, chemicalFormula, chemicalName, mname)
        vaty = KIVERecName

        element = daline.CreateElement("cell_alpha")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = chemicalFormula

        element = daline.CreateElement("cell_beta")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = chemicalName

        element = daline.CreateElement("cell_gamma")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = mname

        element = daline.CreateElement("z")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        Call CardDxDm(chemicalFormula, mname)

        vaty = chemicalFormula

        element = daline.CreateElement("xtldx")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = mname

        element = daline.CreateElement("dm")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        Call CardSSFOMGet(KIVERecName, chemicalFormula, chemicalName, mname)

        ' Len serves as a truth value, so any non-empty chemicalFormula builds the string;
        ' KIVERecName "30", chemicalFormula "25.1", chemicalName "0.012" and mname "100" give
        ' "F30=25.1(0.012,100)".
        If Len(chemicalFormula) Then
            vaty = "F"
            vaty = vaty & KIVERecName ' name.Th
            vaty = vaty & "=" & chemicalFormula & "(" & chemicalName & "," & mname & ")"
        Else
            vaty = ""
        End If

        element = daline.CreateElement("ss")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' Only mname, the melting-point text, is written from this call; chemicalFormula is
        ' overwritten with "UC" just after.
        Call CardVolume(0, chemicalFormula, mname)
        ' edit melting point
        CnvPicode(2, 0, mname)
        vaty = mname

        element = daline.CreateElement("melting_points")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' get reference
        chemicalFormula = "UC"
        Call CardRefeMak(chemicalFormula, mname)
        ' A non-empty reference is used as is; otherwise codes other than "X" get "Ibid.".
        If Len(mname) Then
            vaty = mname
        Else
            ' When pCSCode is "X" and no author reference is found, the author reference is left
            ' empty.
            If pCSCode = "X" Then
                vaty = ""
            Else
                vaty = "Ibid."
            End If
        End If

        element = daline.CreateElement("ref_author")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' The five outputs map in argument order to alpha, beta, gamma, sign and 2V, and each
        ' passes through CnvPicode first.
        Call CardOpticalGet(KIVERecName, chemicalFormula, chemicalName, mname, cName)

        CnvPicode(2, 0, KIVERecName) ' optical data
        vaty = KIVERecName

        element = daline.CreateElement("optical_data_alpha")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        CnvPicode(2, 0, chemicalFormula) ' optical data
        vaty = chemicalFormula

        element = daline.CreateElement("optical_data_beta")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        CnvPicode(2, 0, chemicalName) ' optical data
        vaty = chemicalName

        element = daline.CreateElement("optical_data_gamma")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        CnvPicode(2, 0, mname) ' optical data
        vaty = mname

        element = daline.CreateElement("optical_data_sign")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        CnvPicode(2, 0, cName) ' optical data
        vaty = cName

        element = daline.CreateElement("optical_data_2v")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        chemicalFormula = "OP"
        Call CardRefeMak(chemicalFormula, mname)
        ' Unlike ref_author, the optical reference falls back to "Ibid." whatever pCSCode holds.
        If Len(mname) Then vaty = mname Else vaty = "Ibid."

        element = daline.CreateElement("ref_optical")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' chemicalFormula still holds "OP" going into CardCasPearson; cas and pearson are read
        ' from its two arguments afterwards.
        CardCasPearson(chemicalFormula, mname)
        vaty = chemicalFormula

        element = daline.CreateElement("cas")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        vaty = mname

        element = daline.CreateElement("pearson")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        CardChmicalClass(chemicalFormula)
        vaty = chemicalFormula

        element = daline.CreateElement("MineralC")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        CardZeolite(chemicalFormula)
        vaty = chemicalFormula

        element = daline.CreateElement("ZeoliteC")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        ' *******************Cross reference number
        Call CardCrossRefMak(chemicalName, mname, cName)

        ' Joins up to three cross references with ", ", but cName is appended only when mname is
        ' non-empty, so "12-345", "" and "67-890" give just "12-345".
        chemicalFormula = Trim$(chemicalName)
        If Trim$(mname) <> "" Then
            chemicalFormula = chemicalFormula & ", " & Trim$(mname)
            If Trim$(cName) <> "" Then
                chemicalFormula = chemicalFormula & ", " & Trim$(cName)
            End If
        End If
        vaty = chemicalFormula

        element = daline.CreateElement("CrossRef")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        CardComments(chemicalFormula)
        CnvPicode(2, 0, chemicalFormula)
        vaty = chemicalFormula
        element = daline.CreateElement("database_comments")
        element.InnerText = vaty
        dataelement.AppendChild(element)

        '***********WAVEPATTERN******************
        ' pattern element
        '***********GRAPHETTE******************
        Dim pattern As XmlElement = daline.CreateElement("graphs")
        ' graphs sits beside pdf_data under the root and holds wave_length, chart_name and one
        ' intensity element per peak.
        daRoot.AppendChild(pattern)

        '***********WAVELENGTH
        Dim wavelength As XmlElement = daline.CreateElement("wave_length")
        ' Assigning the Single to InnerText converts with the current culture, so a comma decimal
        ' separator such as "1,54" can appear.
        wavelength.InnerText = Wvs
        pattern.AppendChild(wavelength)

        '***********CHARTNAME******************
        Dim chart As XmlElement = daline.CreateElement("chart_name")
        ' Only the chart image's path is recorded; this method does not write the image.
        chart.InnerText = Th_dir & pPIDNum & ".jpg"
        pattern.AppendChild(chart)

        ' creat intensity 

        '(pdf!patid)
        'example
        '26|PDF2
        '10|101|50|0|0|0
        p = CardPatternMake(1, Wvs)
        ' Row 0 is allocated but never filled, because both loops run from 1 to p; when p is 0 the
        ' loops are skipped and graphs holds no intensity elements.
        ReDim myELVal(0 To p, 0 To 5)
        For i = 1 To p

            ' Columns 0 to 5 take dsp, dth, Its, H_1, K_1 and L_1 of each DInfo entry, and must
            ' stay aligned with the element names in myELNam(0 To 5).
            myELVal(i, 0) = DInfo(i).dsp
            myELVal(i, 1) = DInfo(i).dth
            myELVal(i, 2) = DInfo(i).Its
            myELVal(i, 3) = DInfo(i).H_1
            myELVal(i, 4) = DInfo(i).K_1
            myELVal(i, 5) = DInfo(i).L_1

        Next i
        For i = 1 To p
            '********** INTENSEELEM******************
            Dim dataline As XmlElement = daline.CreateElement("intensity")
            pattern.AppendChild(dataline)

            For z = 0 To 5
                ' CreateElement throws XmlException if a myELNam entry is not a valid XML name;
                ' each value becomes text using the current culture.
                Dim paterne As XmlElement = daline.CreateElement(myELNam(z))
                paterne.InnerText = myELVal(i, z)
                dataline.AppendChild(paterne)
            Next
        Next i


        ' Saving overwrites any file of the same name, and closing the writer right after flushes
        ' and releases the file before it is opened.
        Dim wtr As XmlTextWriter = New XmlTextWriter((Th_dir & pPIDNum & ".xml"), Nothing)
        wtr.Formatting = Formatting.Indented
        daline.Save(wtr) 'write XML file
        wtr.Close()

        Dim Dcument As New XmlDocument()
        ' Process.Start hands the path to the shell, which opens it with the program associated
        ' with .xml files.
        System.Diagnostics.Process.Start((Th_dir & pPIDNum & ".xml"))
    End Sub
    ''' <summary>
    ''' Creates a client-sized backing bitmap only when none exists, so drawing on the returned
    ''' Graphics survives repaints. An existing image is not resized when the control grows, and a
    ''' zero-width or zero-height client area makes the Bitmap constructor throw. The caller should
    ''' dispose the returned Graphics.
    ''' </summary>
    Public Function Fnc_AutoRedraw(ByVal picSource As PictureBox) As Graphics
        If picSource.Image Is Nothing Then
            picSource.Image = New Bitmap( _
                picSource.ClientRectangle.Width, _
                picSource.ClientRectangle.Height)
        End If

        Return Graphics.FromImage(picSource.Image)

    End Function

    ' Return the indicated QBColor color.
    Public Function Fnc_QBColor(ByVal wQB As Byte) As Color
        ' Values above 15 match no case and leave R, G and B at 0, so they return black; 7 gives
        ' light gray (192) while 15 gives full white.
        Dim R, G, B As Integer

        Select Case wQB
            Case 0      ' Black.
                R = 0
                G = 0
                B = 0
            Case 1      ' Blue.
                R = 0
                G = 0
                B = 128
            Case 2      ' Green.
                R = 0
                G = 128
                B = 0
            Case 3      ' Cyan.
                R = 0
                G = 128
                B = 128
            Case 4      ' Red.
                R = 128
                G = 0
                B = 0
            Case 5      ' Magenta.
                R = 128
                G = 0
                B = 128
            Case 6      ' Yellow.
                R = 128
                G = 128
                B = 0
            Case 7      ' White.
                R = 192
                G = 192
                B = 192
            Case 8      ' Gray.
                R = 128
                G = 128
                B = 128
            Case 9      ' Bright Blue.
                R = 0
                G = 0
                B = 255
            Case 10     ' Bright green.
                R = 0
                G = 255
                B = 0
            Case 11     ' Bright cyan.
                R = 0
                G = 255
                B = 255
            Case 12     ' Bright red.
                R = 255
                G = 0
                B = 0
            Case 13     ' Bright magenta.
                R = 255
                G = 0
                B = 255
            Case 14     ' Bright yellow.
                R = 255
                G = 255
                B = 0
            Case 15     ' Bright white.
                R = 255
                G = 255
                B = 255
        End Select

        Return Color.FromArgb(R, G, B)
    End Function
    ''' <summary>
    ''' Copies what the control currently shows into a new bitmap sized to its client area; the
    ''' caller owns and should dispose the result.
    ''' </summary>
    Public Function Fnc_CaptureControl(ByVal ctrl As Control) As Bitmap
        Dim ctrlSRC As IntPtr
        Dim ctrlDEST As IntPtr

        Dim newBMP As Bitmap
        Dim newGRX As Graphics
        Dim newGRX2 As Graphics

        newGRX = ctrl.CreateGraphics
        newBMP = New Bitmap( _
            ctrl.ClientRectangle.Width, _
            ctrl.ClientRectangle.Height, newGRX)
        newGRX2 = Graphics.FromImage(newBMP)

        ctrlSRC = newGRX.GetHdc
        ctrlDEST = newGRX2.GetHdc

        BitBlt(ctrlDEST, 0, 0, newBMP.Width, newBMP.Height, _
            ctrlSRC, 0, 0, SRCCOPY)

        ' Each GetHdc is paired with ReleaseHdc before its Graphics is disposed, as GDI+ requires.
        newGRX.ReleaseHdc(ctrlSRC)
        newGRX2.ReleaseHdc(ctrlDEST)

        newGRX2.Dispose()
        newGRX.Dispose()

        Return newBMP

    End Function
    ''' <summary>
    ''' Estimates the padding MeasureString adds, using only the first character and pFont.
    ''' Measuring the character once and twice gives one character's advance as the difference, and
    ''' the single width minus that advance is the padding. For example, widths 14.2 and 22.0 give
    ''' an advance of 7.8 and a result of Int(6.4) = 6. An empty string returns 0, and Nothing
    ''' throws at .Length.
    ''' </summary>
    Public Function Fnc_AdjustStringWidth( _
        ByVal wGRp As Graphics, _
        ByVal wString As String, _
        ByVal wFont As Font) As Integer

        Dim tmpString As String
        Dim resolvedWidth As Integer

        If wString.Length = 0 Then
            Return 0

        Else
            Dim tmpWidth As Single
            Dim SizeF As SizeF

            tmpString = wString.Substring(0,1)
            SizeF = wGRp.MeasureString(tmpString,pFont)
            tmpWidth = (wGRp.MeasureString(tmpString & tmpString,pFont).Width - SizeF.Width)
            resolvedWidth = Int(SizeF.Width - (tmpWidth * 1.0F))

            Return resolvedWidth

        End If

    End Function
    ''' <summary>
    ''' Forces a string to exactly wLen characters: "ABCDEF" with 4 gives "ABCD", and "AB" with 4
    ''' gives "AB  ". Since Len(Nothing) is 0, a Nothing input with wLen above 0 reaches PadRight
    ''' and throws NullReferenceException.
    ''' </summary>
    Public Function FixSTR(ByVal wstr As String, ByVal wLen As Byte) As String
        Dim retSTR As String = wstr
        If Len(wstr) > wLen Then
            retSTR = Mid(wstr, 1, wLen)
        Else
            If Len(wstr) < wLen Then
                retSTR = wstr.PadRight(wLen, CChar(Space(1)))
            End If
        End If
        Return retSTR
    End Function
    ''' <summary>
    ''' Uses a fixed 15 twips per pixel, which matches 96 DPI (1440 twips per inch divided by 96);
    ''' 10 px become 150 twips, and the X and Y versions are identical.
    ''' </summary>
    Public Function fnc_PXToTWX(ByVal wPX As Double) As Double
        fnc_PXToTWX = wPX * 15
    End Function
    Public Function fnc_PXToTWY(ByVal wPX As Double) As Double
        fnc_PXToTWY = wPX * 15
    End Function
    ''' <summary>
    ''' The inverse conversion divides by 15 without rounding, so 150 twips give 10 px and 100 twips
    ''' give about 6.67 px.
    ''' </summary>
    Public Function fnc_TWToPXX(ByVal wTW As Double) As Double
        fnc_TWToPXX = wTW / 15
    End Function
    Public Function fnc_TWToPXY(ByVal wTW As Double) As Double
        fnc_TWToPXY = wTW / 15
    End Function

End Module
