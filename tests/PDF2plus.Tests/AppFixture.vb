Imports System.IO
Imports System.Data.Odbc

''' <summary>
''' Starts the program behind its licence check, as frmMain_Load does after its licence calls: it
''' runs Module2.Main in the test folder (the folder of PDF2plus.exe), then opens the card database
''' (an ODBC DSN), WinPDF2.mdb and UserPDF2.mdb, reads the recent files and the output format and
''' takes pMaxRecord and pSetNo from PDFS01. The databases are made anew from the program's schemas
''' with the tests' own rows. The program reads WinPDF2.mdb at Application.StartupPath, which under
''' the test host is the host's folder: a link there points at the test folder's file.
''' </summary>
Public Class AppFixture
    Public Shared ReadOnly TestDir As String = Path.GetDirectoryName(GetType(PDF2plus.frmMain).Assembly.Location) & "/"
    Public Const TestDSN As String = "PDF2Test"

    Public Sub New()
        File.WriteAllText(TestDir & "ConfigPDF2.txt", "#USERPDF = NO" & vbCrLf & "#USERDSN = NO" & vbCrLf &
            "#PRODUCT = PDF2024 0001" & vbCrLf & "#MARGIN = 10" & vbCrLf & "#WLENGTH = 1.5406" & vbCrLf &
            "#UPDFCur = My.App" & vbCrLf & "#UPDFNew = My.App" & vbCrLf)
        MakeDb(TestDir & "WinPDF2.mdb", "WinPDF2.sql")
        MakeDb(TestDir & "UserPDF2.mdb", "UserPDF2.sql")
        MakeDb(TestDir & "CardDB.db", "CardDB.sql")
        File.WriteAllText(TestDir & "odbc.ini", "[" & TestDSN & "]" & vbLf & "Driver = SQLite3" & vbLf & "Database = " & TestDir & "CardDB.db" & vbLf)
        Environment.SetEnvironmentVariable("ODBCINI", TestDir & "odbc.ini")
        LinkAtStartupPath("WinPDF2.mdb")

        Answer(AddressOf Main)

        pDSN = TestDSN : pUid = "" : pPwd = ""
        aCn = New OdbcConnection("DSN=" & pDSN & ";UID=" & pUid & ";PWD=" & pPwd)
        aCn.Open()
        dCon = New OdbcConnection("DSN=" & pDSN & ";UID=" & pUid & ";PWD=" & pPwd)
        dCon.Open()
        pCn = NewOleDb("OleDbConnection", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\" & "WinPDF2.mdb")
        pCn.Open()
        uCn = NewOleDb("OleDbConnection", "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pFilDirN & "UserPDF2.mdb")
        uCn.Open()
        GetRecentFiles()
        GetFormatItems()
        PdfDatNo = -1
        ReDim PdfDat(0)

        ' The base cards: one per set-1 number, with its index row and list row.
        AddCard(1, "000010001", "Sodium Chloride", "Na Cl", "C", "*", {2.821, 1.994, 3.258, 1.628, 1.261}, {100, 55, 13, 15, 11})
        AddCard(2, "000010002", "Silicon Oxide", "Si O2", "H", "*", {3.342, 4.257, 1.817, 2.457, 2.282}, {100, 22, 14, 8, 8})
        AddCard(3, "000010003", "Calcium Sulfate Hydrate", "Ca S O4 !2 H2 O", "M", "I", {7.63, 4.283, 3.065, 2.873, 2.685}, {100, 55, 60, 25, 28})

        Dim cmd As Object = pCn.CreateCommand()
        cmd.CommandText = "SELECT COUNT(*) FROM PDFS01"
        Dim pMax As Integer = CInt(cmd.ExecuteScalar)
        cmd.CommandText = "SELECT * FROM PDFS01 ORDER BY RN DESC"
        Dim rd As Object = cmd.ExecuteReader
        If rd.HasRows Then
            pMaxRecord = pMax
            Do While rd.Read
                If Val(Microsoft.VisualBasic.Left(String.Format("{0,9:000000000}", Trim(rd("PN"))), 2)) = 0 Then
                    pSetNo = CShort(Val(Mid(String.Format("{0,9:000000000}", Trim(rd("PN"))), 4, 2)))
                    Exit Do
                End If
            Loop
        End If
        rd.Close()
    End Sub

    ''' <summary>Makes a new SQLite database at path from one of the program's schema files.</summary>
    Private Shared Sub MakeDb(ByVal path As String, ByVal schema As String)
        If File.Exists(path) Then File.Delete(path)
        Using cn As New OdbcConnection("Driver=SQLite3;Database=" & path)
            cn.Open()
            For Each stmt As String In File.ReadAllText(TestDir & "Data/" & schema).Split(";"c)
                If stmt.Trim <> "" Then
                    Using c As New OdbcCommand(stmt, cn) : c.ExecuteNonQuery() : End Using
                End If
            Next
        End Using
    End Sub

    Friend Shared Sub LinkAtStartupPath(ByVal name As String)
        Dim target As String = Application.StartupPath & "/" & name
        If Path.GetFullPath(target) = Path.GetFullPath(TestDir & name) Then Exit Sub
        Process.Start("ln", "-sf """ & TestDir & name & """ """ & target & """").WaitForExit()
    End Sub

    ''' <summary>
    ''' Makes one of the program's System.Data.OleDb classes (the Jet stand-in here), which the tests
    ''' can't name beside the framework's classes of the same name.
    ''' </summary>
    Public Shared Function NewOleDb(ByVal name As String, ParamArray args() As Object) As Object
        Return Activator.CreateInstance(GetType(PDF2plus.frmMain).Assembly.GetType("System.Data.OleDb." & name), args)
    End Function

    ''' <summary>Runs one statement with ? parameters on a connection (pCn, uCn or aCn).</summary>
    Public Shared Sub Sql(ByVal cn As Object, ByVal text As String, ParamArray args() As Object)
        Dim c As Object = If(TypeOf cn Is OdbcConnection, CObj(New OdbcCommand(text, cn)), cn.CreateCommand())
        c.CommandText = text
        For Each a As Object In args
            c.Parameters.AddWithValue("?", a)
        Next
        c.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Adds a card: its PDFS01 and PDF2LIST rows in WinPDF2.mdb, and its Tbl_CFORM_Search,
    ''' Tbl_Cellpar, Tbl_Measpar and Tbl_Spacings rows in the card database (Cu Kα1).
    ''' </summary>
    Public Shared Sub AddCard(ByVal rn As Integer, ByVal pdf As String, ByVal name As String, ByVal formula As String, ByVal sys As String, ByVal qmk As String, ByVal d() As Double, ByVal i() As Integer)
        Sql(pCn, "INSERT INTO PDFS01 (RN, PN) VALUES (?, ?)", rn, CInt(pdf))
        Dim dsp As String = ""
        For k As Integer = 0 To Math.Min(2, d.Length - 1)
            dsp &= Format(d(k), "0.000") & "  "
        Next
        Sql(pCn, "INSERT INTO PDF2LIST (RN, PDF, NAM, FML, DSP, SYS, QMK, DEL) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", rn, pdf, UCase(name), formula, Trim(dsp), sys, qmk, "")
        Sql(aCn, "INSERT INTO Tbl_CFORM_Search (ProductID, ChemicalFormula, CompoundName, QualFinal) VALUES (?, ?, ?, ?)", pdf, formula, name, qmk)
        Sql(aCn, "INSERT INTO Tbl_Cellpar (ProductID, StatusCode, DBCODE, XTSLSYS) VALUES (?, ?, ?, ?)", pdf, "P", "IP", sys)
        Sql(aCn, "INSERT INTO Tbl_Measpar (ProductID, PATRAD, LAMBDA, FILTTYP) VALUES (?, ?, ?, ?)", pdf, "CuKa1", 1.5406, "Ni")
        For k As Integer = 0 To d.Length - 1
            Sql(aCn, "INSERT INTO Tbl_Spacings (ProductID, D, i) VALUES (?, ?, ?)", pdf, d(k), i(k))
        Next
    End Sub

    ''' <summary>
    ''' Removes what a test class added: the index rows of RN from..to in WinPDF2.mdb and the card rows
    ''' whose ProductID starts with prefix in the card database.
    ''' </summary>
    Public Shared Sub RemoveCards(ByVal rnFrom As Integer, ByVal rnTo As Integer, ByVal prefix As String)
        For Each t As String In GetTables(pCn)
            If t.StartsWith("PDFS", StringComparison.OrdinalIgnoreCase) And t.ToUpper <> "PDFS22" Or t.ToUpper = "PDF2LIST" Then
                Sql(pCn, "DELETE FROM " & t & " WHERE RN BETWEEN ? AND ?", rnFrom, rnTo)
            End If
        Next
        For Each t As String In GetTables(aCn)
            If t.ToUpper.StartsWith("TBL_") AndAlso Not (t.ToUpper.EndsWith("TBL") Or t.ToUpper = "TBL_CODENS") Then
                Sql(aCn, "DELETE FROM " & t & " WHERE ProductID LIKE ?", prefix & "%")
            End If
        Next
    End Sub

    Private Shared Function GetTables(ByVal cn As Object) As List(Of String)
        Dim c As Object = If(TypeOf cn Is OdbcConnection, CObj(New OdbcCommand()), cn.CreateCommand())
        c.Connection = cn
        c.CommandText = "SELECT name FROM sqlite_master WHERE type = ?"
        c.Parameters.AddWithValue("?", "table")
        Dim names As New List(Of String)
        Dim rd As Object = c.ExecuteReader
        Do While rd.Read
            names.Add(CStr(rd(0)))
        Loop
        rd.Close()
        Return names
    End Function
End Class

<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class

''' <summary>
''' Answers the message boxes that a call shows: each one's text is kept and the box is closed
''' with the next of the given replies (OK once they run out).
''' </summary>
Public Module MsgBoxes
    Public Function Answer(ByVal action As Action, ParamArray replies() As DialogResult) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                       seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                       f.DialogResult = If(seen.Count <= replies.Length, replies(seen.Count - 1), DialogResult.OK)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function
End Module
