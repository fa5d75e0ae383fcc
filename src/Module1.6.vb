' Builds text pieces of a card for the product held in pPIDNum by querying the ODBC and OLE DB
' connections, and checks a PDF number before its card window opens. CardZeolite and CardComments
' each fill a ByRef string, and CardComments calls CardStandard partway through so that the
' standards sentence falls between the structure type and the unit-cell source. PdfSeek checks
' open windows, the number itself and its presence in PDFS01, and sets pPIDNum only on success, so
' it has to succeed before the card routines read that shared value. CardNdec counts the
' significant decimal places of a d-spacing.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Math
Imports System.Data
Imports System.Data.Odbc
Imports System.Drawing.Printing
Partial Module Module1

    'Global products/versions data

    Public Sub CardZeolite(ByRef xstr As String)
        Dim cmdClass As New OdbcCommand
        Dim cmdTbl As New OdbcCommand
        Dim drClass As OdbcDataReader = Nothing
        Dim drTbl As OdbcDataReader = Nothing

        ' Both commands share dCon, and drClass stays open while each cmdTbl reader runs on that
        ' same connection.
        cmdClass.Connection = dCon
        cmdTbl.Connection = dCon
        cmdClass.CommandText = "SELECT * FROM Tbl_ZeoClass WHERE ProductID = ?"
        cmdClass.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        drClass = cmdClass.ExecuteReader
        ' xstr is cleared only after the class query runs, so if ExecuteReader throws, the
        ' caller's value is left unchanged.
        xstr = ""
        If drClass.HasRows Then
            Do While drClass.Read
                cmdTbl.CommandText = "SELECT * FROM Tbl_ZeoClassTbl WHERE ZeoStructCode = ?"
                cmdTbl.Parameters.Clear()
                ' Each class row looks up four structure-code columns in a fixed order:
                ' iZeoStructCode1, iZeoStructCode2, zZeoStructCode1, zZeoStructCode2. A null
                ' column is sent as an empty parameter.
                cmdTbl.Parameters.AddWithValue("@ZeoStructCode", Trim(IIf(IsDBNull(drClass("iZeoStructCode1")), "", drClass("iZeoStructCode1"))))
                drTbl = cmdTbl.ExecuteReader
                If drTbl.HasRows Then
                    ' Only the first matching lookup row is used.
                    drTbl.Read()
                    ' Separator logic: the first match gives "ABC X", and a second gives "ABC X,
                    ' DEF Y". The leading space added to an empty xstr is trimmed away on the next
                    ' line.
                    If Trim(xstr) <> "" Then xstr = xstr & ","
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructCode")), "", drTbl("ZeoStructCode")))
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructTypeName")), "", drTbl("ZeoStructTypeName")))
                End If
                ' Each inner reader is closed before the next ExecuteReader on cmdTbl.
                drTbl.Close()

                cmdTbl.CommandText = "SELECT * FROM Tbl_ZeoClassTbl WHERE ZeoStructCode = ?"
                cmdTbl.Parameters.Clear()
                cmdTbl.Parameters.AddWithValue("@ZeoStructCode", Trim(IIf(IsDBNull(drClass("iZeoStructCode2")), "", drClass("iZeoStructCode2"))))
                drTbl = cmdTbl.ExecuteReader
                If drTbl.HasRows Then
                    drTbl.Read()
                    If Trim(xstr) <> "" Then xstr = xstr & ","
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructCode")), "", drTbl("ZeoStructCode")))
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructTypeName")), "", drTbl("ZeoStructTypeName")))
                End If
                drTbl.Close()

                cmdTbl.CommandText = "SELECT * FROM Tbl_ZeoClassTbl WHERE ZeoStructCode = ?"
                cmdTbl.Parameters.Clear()
                cmdTbl.Parameters.AddWithValue("@ZeoStructCode", Trim(IIf(IsDBNull(drClass("zZeoStructCode1")), "", drClass("zZeoStructCode1"))))
                drTbl = cmdTbl.ExecuteReader
                If drTbl.HasRows Then
                    drTbl.Read()
                    If Trim(xstr) <> "" Then xstr = xstr & ","
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructCode")), "", drTbl("ZeoStructCode")))
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructTypeName")), "", drTbl("ZeoStructTypeName")))
                End If
                drTbl.Close()

                cmdTbl.CommandText = "SELECT * FROM Tbl_ZeoClassTbl WHERE ZeoStructCode = ?"
                cmdTbl.Parameters.Clear()
                cmdTbl.Parameters.AddWithValue("@ZeoStructCode", Trim(IIf(IsDBNull(drClass("zZeoStructCode2")), "", drClass("zZeoStructCode2"))))
                drTbl = cmdTbl.ExecuteReader
                If drTbl.HasRows Then
                    drTbl.Read()
                    If Trim(xstr) <> "" Then xstr = xstr & ","
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructCode")), "", drTbl("ZeoStructCode")))
                    xstr = Trim(xstr) & " " & Trim(IIf(IsDBNull(drTbl("ZeoStructTypeName")), "", drTbl("ZeoStructTypeName")))
                End If
                drTbl.Close()
            Loop
        End If
        drClass.Close()
    End Sub

    Public Sub CardComments(ByRef lbuf As String)
        Dim mystr As String
        Dim olecmd As OleDb.OleDbCommand
        Dim odbccmd As New OdbcCommand

        ' The single ProductID parameter is added once and reused by every query below, because
        ' only CommandText changes between them.
        odbccmd.Connection = aCn
        olecmd = New OleDb.OleDbCommand
        olecmd.Connection = pCn
        lbuf = ""
        odbccmd.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))

        mystr = "SELECT * FROM Tbl_Full_Comments WHERE ProductID = ?"
        odbccmd.CommandText = mystr
        Dim myDr As OdbcDataReader = odbccmd.ExecuteReader
        Dim sval As String
        If myDr.HasRows Then
            myDr.Read()
            ' Without a Tbl_Full_Comments row, lbuf starts empty and the later sentences are built
            ' without a leading space.
            lbuf = Trim(IIf(IsDBNull(myDr("FullComment")), "", myDr("FullComment")))
        End If
        myDr.Close()

        mystr = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        odbccmd.CommandText = mystr
        myDr = odbccmd.ExecuteReader
        sval = ""
        If myDr.HasRows Then
            myDr.Read()
            sval = Trim(IIf(IsDBNull(myDr("PKINT")), "", myDr("PKINT")))
            ' PKINT "P" and "I" each add a sentence, and any other value adds nothing.
            If sval = "P" Then
                lbuf = IIf(Trim(lbuf) = "", "", Trim(lbuf) & Space(1)) & "Peak height intensities. "
            ElseIf sval = "I" Then
                lbuf = IIf(Trim(lbuf) = "", "", Trim(lbuf) & Space(1)) & "Integrated intensities. "
            End If
        End If
        myDr.Close()

        mystr = "SELECT * FROM Tbl_CFORM_Search WHERE ProductID = ?"
        odbccmd.CommandText = mystr
        myDr = odbccmd.ExecuteReader
        sval = ""
        If myDr.HasRows Then
            myDr.Read()
            sval = Trim(IIf(IsDBNull(myDr("New_RS")), "", myDr("New_RS")))
        End If
        myDr.Close()
        ' Example: with lbuf "Integrated intensities. " and New_RS "ABC", the result is
        ' "Integrated intensities. ABC type. ". If sval is empty, a non-empty lbuf still ends in
        ' one space.
        lbuf = IIf(Len(lbuf) <> 0, Trim(lbuf) & " ", "") & IIf(Len(sval) <> 0, sval & " type. ", "")

        ' CardStandard appends with no separator of its own, so it relies on the previous step
        ' leaving lbuf either empty or ending in a space.
        CardStandard(lbuf)

        mystr = "SELECT * FROM Tbl_Cellpar WHERE ProductID = ?"
        odbccmd.CommandText = mystr
        myDr = odbccmd.ExecuteReader
        sval = ""
        If myDr.HasRows Then
            myDr.Read()
            sval = Trim(IIf(IsDBNull(myDr("UCSOURCE")), "", myDr("UCSOURCE")))
        End If
        myDr.Close()
        ' UCSOURCE values S, R and E each add a sentence, and any other value, including empty,
        ' adds nothing.
        Select Case sval
            Case "S"
                lbuf = IIf(Trim(lbuf) = "", "", Trim(lbuf) & Space(1)) & "Single-crystal data used. "
            Case "R"
                lbuf = IIf(Trim(lbuf) = "", "", Trim(lbuf) & Space(1)) & "Unit cell data determined by Rietveld or profile fit analysis. "
            Case "E"
                lbuf = IIf(Trim(lbuf) = "", "", Trim(lbuf) & Space(1)) & "Unit cell data determined by electron diffraction. "
        End Select
    End Sub

    ''' <summary>
    ''' Appends a standards sentence to lbuf, using the STDCMPD codes from Tbl_Measpar and names
    ''' from STDCODES on pCn.
    ''' </summary>
    Public Sub CardStandard(ByRef lbuf As String)
        Dim mystr, sCode As String
        Dim olecmd As OleDb.OleDbCommand
        Dim multi, sp, st As Int16
        Dim stdList As String
        Dim odbccmd As New OdbcCommand
        odbccmd.Connection = aCn
        Dim myDa As OleDb.OleDbDataAdapter
        Dim myRow As DataRow
        Dim myDr As OdbcDataReader
        Dim myDs As DataSet
        Dim myDt As DataTable
        Dim stdStr As String = ""
        Dim stdName As String = ""

        stdList = ""
        sCode = ""
        mystr = "SELECT * FROM Tbl_Measpar WHERE ProductID = ?"
        odbccmd.CommandText = mystr
        odbccmd.Parameters.AddWithValue("@ProductID", If(pPIDNum, ""))
        myDr = odbccmd.ExecuteReader
        stdStr = ""
        ' If there is no Measpar row, or IE is empty, lbuf is left untouched.
        If Not myDr.HasRows Then
            myDr.Close()
        Else
            myDr.Read()
            If Trim(IIf(IsDBNull(myDr("IE")), "", myDr("IE"))) = "" Then
                myDr.Close()
                Exit Sub
            End If
            stdStr = Trim(IIf(IsDBNull(myDr("STDCMPD")), "", myDr("STDCMPD")))

            olecmd = New OleDb.OleDbCommand
            olecmd.Connection = pCn
            olecmd.CommandText = "SELECT * FROM STDCODES"
            myDa = New OleDb.OleDbDataAdapter
            myDa.SelectCommand = olecmd
            myDs = New DataSet
            myDa.Fill(myDs, "STD")
            myDt = New DataTable
            myDt = myDs.Tables("STD")
            With myDt
                ' STDCODE is made the primary key so that Rows.Find can look up each code.
                Dim keys(0) As DataColumn
                keys(0) = myDt.Columns("STDCODE")
                .PrimaryKey = keys
            End With

            If Len(stdStr) <> 0 Then
                stdList = ""
                st = 1
                multi = 0
                ' Splits stdStr on single spaces. For "AB CD": st=1 and sp=3 give "AB"; then st=4
                ' and sp=0 give the last code "CD", and the loop exits.
                Do
                    sp = InStr(st, stdStr, " ", CompareMethod.Text)
                    If sp = 0 Then
                        sCode = Mid(stdStr, st)
                        myRow = Nothing
                        myRow = myDt.Rows.Find(sCode)
                        ' A code with no STDCODES row is shown as the code itself.
                        If myRow Is Nothing Then
                            stdName = sCode
                        Else
                            stdName = Trim(myRow("stdname"))
                        End If
                        If Len(stdList) = 0 Then
                            ' Only the first name in the list gets its first letter uppercased.
                            Mid(stdName, 1) = UCase(Left(stdName, 1))
                            stdList = stdName
                        Else
                            stdList = stdList & ", " & stdName
                            ' multi is set once a second name is appended, which selects the
                            ' plural wording below.
                            multi = 1
                        End If
                        myRow = Nothing
                        Exit Do
                    End If
                    sCode = Mid(stdStr, st, sp - st)
                    myRow = Nothing
                    myRow = myDt.Rows.Find(sCode)
                    If myRow Is Nothing Then
                        stdName = sCode
                    Else
                        stdName = Trim(myRow("stdname"))
                    End If
                    If Len(stdList) = 0 Then
                        Mid(stdName, 1) = UCase(Left(stdName, 1))
                        stdList = stdName
                    Else
                        stdList = stdList & ", " & stdName
                        multi = 1
                    End If
                    st = sp + 1
                    myRow = Nothing
                Loop
            End If

            ' IE is read again before the reader closes. "I" means internal, and any other
            ' non-empty value gives external wording.
            stdStr = Trim(IIf(IsDBNull(myDr("IE")), "", myDr("IE")))
            myDr.Close()
            If Len(stdList) <> 0 Then
                If multi <> 0 Then
                    lbuf = lbuf & stdList & IIf(stdStr = "I", " used as internal standards. ", " used as external standards. ")
                Else
                    lbuf = lbuf & stdList & IIf(stdStr = "I", " used as internal standard. ", " used as external standard. ")
                End If
            Else
                ' stdList is empty only when STDCMPD was empty.
                lbuf = lbuf & IIf(stdStr = "I", "Internal standard used. ", "External standard used. ")
            End If
            ' These objects are disposed only in this branch, where they were created.
            myDa.Dispose()
            myDt.Dispose()
            myDs.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 on success, 1 when there are too many card windows, 2 when the card is already
    ''' open, 3 when the number is invalid or not found, and 9 from the L0 handler on a runtime
    ''' error. swD turns on the open-window checks, and swM turns on the message boxes.
    ''' </summary>
    Public Function PdfSeek(ByRef PdfNo As String, ByRef swD As Int16, ByRef swM As Int16) As Int16
        Dim i, dc As Int16
        Dim mycmd As New OleDb.OleDbCommand
        Dim myDr As OleDb.OleDbDataReader
        Dim mystr As String

        Dim errNum As Int16
        Dim p As String

        mycmd.Connection = pCn

        'Card Number control only when swD!=False
        On Error GoTo L0
        ' errNum stays 9 unless the not-found path replaces it, so any runtime error reaching L0
        ' returns 9.
        errNum = 9
        dc = 0
        If swD Then
            For i = 0 To Application.OpenForms.Count - 1
                ' Card windows are recognised by the caption prefix "PDF Number:", and dc counts
                ' them.
                If Left(Application.OpenForms.Item(i).Text, 11) = "PDF Number:" Then

                    dc = dc + 1
                    ' The limit trips while counting the tenth card window, so with ten already
                    ' open the call returns 1. For products other than PLU and MIN, the menu item
                    ' is also disabled.
                    If dc > 9 Then
                        If p_Product_Name = "PLU" Or p_Product_Name = "MIN" Then
                            mystr = "XSearch"
                        Else
                            p_CmdMenu(2).Enabled = False
                            mystr = "PDF2plusX"
                        End If
                        If swM Then MsgBox(mystr & " supports to open up to 10 cards.", vbOKOnly, mystr)
                        Return 1          'Open more windows error
                    End If

                    ' The first 23 caption characters are compared with the number formatted
                    ' 2-3-4. For example, "012345678" becomes "PDF Number: 01-234-5678".
                    p = Left(Application.OpenForms.Item(i).Text, 23)
                    If p = "PDF Number: " & Left(PdfNo, 2) & "-" & Mid(PdfNo, 3, 3) & "-" & Mid(PdfNo, 6, 4) Then
                        If swM Then
                            mystr = Left(PdfNo, 2) & "-" & Mid(PdfNo, 3, 3) & "-" & Mid(PdfNo, 6, 4) & " : Already opened!"
                            MsgBox(mystr, MsgBoxStyle.Exclamation, "PDF Number " & " Error")
                        End If
                        Return 2          'Card already opened
                    End If
                End If
            Next
        End If
        ' Val returning 0, whether from all zeros or a non-numeric start, gives 3 without touching
        ' the database.
        If Val(PdfNo) = 0 Then
            If swM Then
                mystr = Left(PdfNo, 2) & "-" & Mid(PdfNo, 3, 3) & "-" & Mid(PdfNo, 6, 4) & " : Invalid number!"
                MsgBox(mystr, MsgBoxStyle.Exclamation, "PDF Number " & " Error")
            End If
            Return 3
        End If

        ' The number is inserted as an integer, so leading zeros are dropped. A CInt failure jumps
        ' to L0.
        mystr = "SELECT * FROM PDFS01 WHERE PN = " & CInt(PdfNo)
        mycmd.CommandText = mystr
        myDr = mycmd.ExecuteReader
        If myDr.HasRows = False Then
            If swM Then
                mystr = Left(PdfNo, 2) & "-" & Mid(PdfNo, 3, 3) & "-" & Mid(PdfNo, 6, 4) & " : Invalid number!"
                MsgBox(mystr, MsgBoxStyle.Exclamation, "PDF Number " & " Error")
            End If
            errNum = 3
            myDr.Close()
            Return errNum
        End If
        myDr.Close()

        ' dc above 8 means nine card windows are already open, so this one makes ten. dc stays 0
        ' when swD is off.
        If dc > 8 Then
            p_CmdMenu(2).Enabled = False
        End If

        UpdateFileMenu("PDF Number: " & Left(PdfNo, 2) & "-" & Mid(PdfNo, 3, 3) & "-" & Mid(PdfNo, 6, 4))
        ' pPIDNum is set last and only on success, and the card routines read it as their
        ' ProductID.
        pPIDNum = PdfNo               'Current PDF number to be processed

        Return 0

' Shared handler for On Error: it reports the formatted number with the error details when swM is
' set.
L0:
        If swM Then
            mystr = Left(PdfNo, 2) & "-" & Mid(PdfNo, 3, 3) & "-" & Mid(PdfNo, 6, 4) & " / " & Err.Number & ":" & Err.Description
            MsgBox(mystr, MsgBoxStyle.Exclamation, "File " & " Error")
        End If
        Return errNum

    End Function

    Public Function CardNdec(ByRef dspace As Single) As Int16
        Dim i, n As Int16
        Dim a As String

        a = ""
        ' Example: 3.14 formats as "03.140000". Positions 4–8 hold the first five decimals
        ' (position 3 is the point), and the sixth decimal is ignored.
        a = Format(dspace, "00.000000")
        n = 5
        ' Trailing zeros are counted off from the fifth decimal down. For 3.14, positions 8, 7 and
        ' 6 are zeros and position 5 is "4", so the result is 2. A whole number gives 0. Values of
        ' 100 or more format with extra integer digits, which shifts these positions.
        For i = 8 To 4 Step -1
            If Mid(a, i, 1) = "0" Then
                n = n - 1
            Else
                Exit For
            End If
        Next
        CardNdec = n
    End Function


End Module
