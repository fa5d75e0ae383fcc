' Stand-in for the Jet OLE DB provider (System.Data.OleDb), compiled in only when the build is not
' on Windows: Jet can't be had here and Mono's OleDb is not implemented. It hands the work on to
' System.Data.Odbc with the SQLite3 ODBC driver: "Provider=...;Data Source=<path>.mdb" opens the
' SQLite file at that path. It translates only the Jet SQL the program sends that SQLite lacks:
' SELECT ... INTO t FROM ..., SELECT TOP n ..., ALTER TABLE t ADD COLUMN with several columns
' (one ALTER a column here), and the tables schema query.
Imports System.Data.Odbc
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Friend ReadOnly Odbc As New OdbcConnection
        Private sConStr As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString() As String
            Get
                Return sConStr
            End Get
            Set(ByVal value As String)
                sConStr = value
                ' Only Data Source is read. Provider and any other keyword are dropped, whereas
                ' the real class hands them to the provider it names.
                Dim sPath As String = Regex.Match(value, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
                Odbc.ConnectionString = "Driver=SQLite3;NoCreat=1;Database=" & sPath.Replace("\", "/")
            End Set
        End Property

        Public Sub Open()
            Odbc.Open()
        End Sub

        Public Sub Close()
            Odbc.Close()
        End Sub

        Public Sub Dispose()
            Odbc.Dispose()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Dim cmd As New OleDbCommand
            cmd.Connection = Me
            Return cmd
        End Function

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Odbc.BeginTransaction())
        End Function

        ' Rows of TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE, as Jet gives them; a
        ' restriction that is not Nothing keeps only the rows that match it.
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            ' The schema Guid is ignored, so every call gives the tables list whatever is passed.
            ' The result has only these four columns, with catalog and schema always Nothing;
            ' Jet's own TABLES rowset has more columns.
            Dim dt As New DataTable("Tables")
            For Each sCol As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dt.Columns.Add(sCol, GetType(String))
            Next
            ' SQLite's own sqlite_ tables are left out, so no row is ever typed SYSTEM TABLE, as
            ' Jet's system tables are.
            Dim cmd As New OdbcCommand("SELECT name, upper(type) FROM sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite!_%' ESCAPE '!'", Odbc)
            Using rd As OdbcDataReader = cmd.ExecuteReader()
                Do While rd.Read()
                    Dim row As Object() = {Nothing, Nothing, rd.GetString(0), rd.GetString(1)}
                    Dim bKeep As Boolean = True
                    For i As Integer = 0 To Math.Min(restrictions.Length, 4) - 1
                        If restrictions(i) IsNot Nothing AndAlso Not Object.Equals(restrictions(i), row(i)) Then bKeep = False
                    Next
                    If bKeep Then dt.Rows.Add(row)
                Loop
            End Using
            Return dt
        End Function
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly Odbc As OdbcTransaction

        Friend Sub New(ByVal trn As OdbcTransaction)
            Odbc = trn
        End Sub

        Public Sub Commit()
            Odbc.Commit()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Odbc As New OdbcCommand
        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction

        ''' <summary>
        ''' Gives ODBC's parameter collection, not an OleDbParameterCollection as the real command
        ''' does.
        ''' </summary>
        Public ReadOnly Property Parameters() As OdbcParameterCollection
            Get
                Return Odbc.Parameters
            End Get
        End Property

        ' Hands the command on to ODBC as it stands when it runs, Jet SQL translated.
        Friend Function Ready(Optional ByVal sql As String = Nothing) As OdbcCommand
            ' A command with no Connection fails here with a NullReferenceException, where the
            ' real class throws InvalidOperationException.
            Odbc.Connection = Connection.Odbc
            Odbc.Transaction = If(Transaction Is Nothing, Nothing, Transaction.Odbc)
            Odbc.CommandText = JetToSQLite(If(sql, CommandText))
            Return Odbc
        End Function

        Private Shared Function JetToSQLite(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(.*?)\s+INTO\s+(\S+)\s+(FROM\s.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then Return "CREATE TABLE " & m.Groups(2).Value & " AS SELECT " & m.Groups(1).Value & " " & m.Groups(3).Value
            m = Regex.Match(sql, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+(.*?)[\s;]*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then Return "SELECT " & m.Groups(1).Value & m.Groups(3).Value & " LIMIT " & m.Groups(2).Value
            Return sql
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim m As Match = Regex.Match(CommandText, "^\s*(ALTER\s+TABLE\s+\S+\s+ADD\s+COLUMN\s)(.*,.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                For Each sCol As String In Regex.Split(m.Groups(2).Value, ",(?![^(]*\))")
                    Ready(m.Groups(1).Value & sCol).ExecuteNonQuery()
                Next
                Return 0
            End If
            Return Ready().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Ready().ExecuteScalar()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Ready().ExecuteReader())
        End Function

        Public Sub Dispose()
            Odbc.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Odbc As OdbcDataReader

        Friend Sub New(ByVal rd As OdbcDataReader)
            Odbc = rd
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Odbc(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Odbc(ordinal)
            End Get
        End Property

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Odbc.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return Odbc.FieldCount
            End Get
        End Property

        Public Function GetName(ByVal ordinal As Integer) As String
            Return Odbc.GetName(ordinal)
        End Function

        Public Function Read() As Boolean
            Return Odbc.Read()
        End Function

        Public Sub Close()
            Odbc.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Friend ReadOnly Odbc As New OdbcDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmd As OleDbCommand)
            SelectCommand = cmd
        End Sub

        Private Sub Ready()
            Odbc.SelectCommand = SelectCommand.Ready()
        End Sub

        Public Function Fill(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            Ready()
            Return Odbc.Fill(ds, srcTable)
        End Function

        Public Function Fill(ByVal dt As DataTable) As Integer
            Ready()
            Return Odbc.Fill(dt)
        End Function

        Public Function Update(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            Ready()
            Return Odbc.Update(ds, srcTable)
        End Function

        Public Sub Dispose()
            Odbc.Dispose()
        End Sub
    End Class

    Public Class OleDbCommandBuilder
        Private ReadOnly Odbc As OdbcCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Odbc = New OdbcCommandBuilder(adapter.Odbc)
        End Sub
    End Class

End Namespace
