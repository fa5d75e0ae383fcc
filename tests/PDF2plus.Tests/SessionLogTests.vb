Imports System.Reflection

''' <summary>
''' Exercises the USERPDF session log: logging in through frmLogIn adds a row, frmMain's timer
''' rewrites that row's end time, and a table in the old column layout is renamed with its rows
''' kept. The constructor turns logging on in txtConfig(0). Dispose restores that line, clears pDate
''' and pTime and recreates an empty USERPDF in the new layout, so each test starts with no rows.
''' </summary>
<Collection("App")>
Public Class SessionLogTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run before the constructor body, so this keeps the line as it was before
    ''' logging is turned on.
    ''' </summary>
    Private ReadOnly config As String = txtConfig(0)

    Public Sub New()
        txtConfig(0) = "#USERPDF = YES"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        txtConfig(0) = config : pDate = "" : pTime = ""
        AppFixture.Sql(uCn, "DROP TABLE USERPDF")
        AppFixture.Sql(uCn, "CREATE TABLE USERPDF (Udate VARCHAR(15), Uname VARCHAR(50), Ustart VARCHAR(15), Uend VARCHAR(15))")
    End Sub

    <Fact>
    Public Sub LogInAddsARowWhoseEndTheTimerKeeps()
        LogIn("Lab User")
        Dim r = Rows()
        ' Rows puts the column names first, so two entries mean one logged session.
        Assert.Equal(2, r.Count)
        Assert.Equal("Lab User", r(1)(1))
        Assert.Equal(Today, CDate(Trim(r(1)(0))))
        ' The end time is set to a fixed value so that the tick's write shows as a change.
        AppFixture.Sql(uCn, "UPDATE USERPDF SET Uend = ?", "00:00:00")
        CallMain("MainTimer0_Tick", Nothing, EventArgs.Empty)
        Assert.NotEqual("00:00:00", Rows()(1)(3))
    End Sub

    <Fact>
    Public Sub AnEmptyNameIsRefused()
        Dim seen = Answer(Sub() LogIn(""))
        Assert.Equal({"Enter a correct 'User Name'"}, seen.ToArray)
        ' Only the header row is left, so nothing was logged.
        Assert.Single(Rows())
    End Sub

    <Fact>
    Public Sub OldLayoutIsRebuiltWithItsRows()
        AppFixture.Sql(uCn, "DROP TABLE USERPDF")
        AppFixture.Sql(uCn, "CREATE TABLE USERPDF ([Date] VARCHAR(15), UName VARCHAR(50), Start VARCHAR(15), [End] VARCHAR(15))")
        AppFixture.Sql(uCn, "INSERT INTO USERPDF VALUES (?, ?, ?, ?)", "2020/01/02", "old user", "09:00:00", "10:00:00")
        CallMain("sub_RenameFields")
        Assert.Equal({New String() {"Udate", "Uname", "Ustart", "Uend"}, New String() {"2020/01/02", "old user", "09:00:00", "10:00:00"}}, Rows())
    End Sub

    ''' <summary>The column names of USERPDF, then its rows.</summary>
    Private Shared Function Rows() As List(Of String())
        Dim cmd As Object = uCn.CreateCommand()
        cmd.CommandText = "SELECT * FROM USERPDF"
        Dim rd As Object = cmd.ExecuteReader
        Dim r As New List(Of String()) From {Enumerable.Range(0, rd.FieldCount).Select(Function(i) CStr(rd.GetName(i))).ToArray}
        Do While rd.Read
            r.Add(Enumerable.Range(0, rd.FieldCount).Select(Function(i) CStr(rd(i))).ToArray)
        Loop
        rd.Close()
        Return r
    End Function

    Private Shared Sub LogIn(ByVal name As String)
        Using f As New frmLogIn
            f.Show()
            f.txtStart.Text = name
            f.cmdStartOK.PerformClick()
        End Using
    End Sub

    Private Shared Sub CallMain(ByVal name As String, ParamArray args() As Object)
        Using m As New frmMain
            ' Only non-public instance methods are looked up, and the throwaway frmMain is
            ' disposed after the call.
            GetType(frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, args)
        End Using
    End Sub
End Class
