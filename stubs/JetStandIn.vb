' Jet stand-in, not the program's own code: the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0) is
' Windows-only and Mono's System.Data.OleDb is not implemented, so off Windows this ADO.NET
' provider runs the program's Jet SQL on an SQLite file through Mono.Data.Sqlite. Its connection
' opens, as Jet's does, only an existing data file. Of the SQL it changes only what SQLite lacks:
' several columns in one ALTER TABLE ... ADD COLUMN, ALTER TABLE ... ALTER COLUMN c type (the
' column's declared type changes) and LEFT(x, n); all else goes to SQLite as it is.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public NotInheritable Class JetStandInFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New JetStandInFactory

    Public Overrides Function CreateConnection() As DbConnection
        Return New JetStandInConnection
    End Function
End Class

Public NotInheritable Class JetStandInConnection
    Inherits DbConnection

    Private ReadOnly sqlite As New SqliteConnection

    Public Overrides Property ConnectionString As String
        Get
            Return sqlite.ConnectionString
        End Get
        Set(value As String)
            sqlite.ConnectionString = value & ";FailIfMissing=True"
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return sqlite.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return sqlite.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return sqlite.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return sqlite.State
        End Get
    End Property

    Public Overrides Sub Open()
        sqlite.Open()
        ' Jet refuses a file that is not a data file when it opens it; SQLite only at the first
        ' statement.
        Using check As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master", sqlite)
            check.ExecuteScalar()
        End Using
    End Sub

    Public Overrides Sub Close()
        sqlite.Close()
    End Sub

    Public Overrides Sub ChangeDatabase(databaseName As String)
        sqlite.ChangeDatabase(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return sqlite.BeginTransaction(isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New JetStandInCommand(Me, sqlite)
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then sqlite.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public NotInheritable Class JetStandInCommand
    Inherits DbCommand

    Private Shared ReadOnly LeftCall As New Regex("\bLEFT\s*\(\s*([^,()]+?)\s*,", RegexOptions.IgnoreCase)
    Private Shared ReadOnly AlterColumn As New Regex("^\s*ALTER\s+TABLE\s+(?<table>\w+)\s+ALTER\s+COLUMN\s+(?<column>\w+)\s+(?<type>.+?)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Shared ReadOnly AddColumns As New Regex("^\s*ALTER\s+TABLE\s+(?<table>\w+)\s+ADD\s+COLUMN\s+(?<columns>.+)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Shared ReadOnly TopLevelComma As New Regex(",(?![^(]*\))")

    Private ReadOnly owner As JetStandInConnection
    Private ReadOnly database As SqliteConnection

    Friend Sub New(owner As JetStandInConnection, database As SqliteConnection)
        Me.owner = owner
        Me.database = database
    End Sub

    Public Overrides Property CommandText As String
    Public Overrides Property CommandTimeout As Integer
    Public Overrides Property CommandType As CommandType = CommandType.Text
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return owner
        End Get
        Set(value As DbConnection)
            Throw New NotSupportedException()
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction

    Public Overrides Sub Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Throw New NotSupportedException()
    End Function

    ' The statements of one call run in one transaction, so a Jet statement that became several
    ' takes effect whole or not at all.
    Public Overrides Function ExecuteNonQuery() As Integer
        Dim count As Integer
        Using transaction As SqliteTransaction = database.BeginTransaction()
            For Each statement As String In ToSqliteStatements(CommandText)
                count += Sqlite(statement).ExecuteNonQuery()
            Next
            transaction.Commit()
        End Using
        Return count
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Return Sqlite(ToSqlite(CommandText)).ExecuteScalar()
    End Function

    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Return Sqlite(ToSqlite(CommandText)).ExecuteReader(behavior)
    End Function

    Private Function Sqlite(sql As String) As SqliteCommand
        Return New SqliteCommand(sql, database)
    End Function

    ' LEFT(x, n) is SUBSTR(x, 1, n) in SQLite, where LEFT is a join keyword.
    Private Shared Function ToSqlite(jet As String) As String
        Return LeftCall.Replace(jet, "SUBSTR($1, 1,")
    End Function

    Private Function ToSqliteStatements(jet As String) As List(Of String)
        Dim sql As String = ToSqlite(jet)
        Dim match As Match = AlterColumn.Match(sql)
        If match.Success Then
            Return TableRebuild(match.Groups("table").Value, match.Groups("column").Value, match.Groups("type").Value)
        End If

        ' SQLite adds one column a statement.
        Dim statements As New List(Of String)
        match = AddColumns.Match(sql)
        If Not match.Success Then
            statements.Add(sql)
            Return statements
        End If
        For Each column As String In TopLevelComma.Split(match.Groups("columns").Value)
            statements.Add("ALTER TABLE " & match.Groups("table").Value & " ADD COLUMN " & column)
        Next
        Return statements
    End Function

    ' SQLite can't change a column's type in place: the table is made anew with the new type,
    ' filled from the old one, which is then dropped.
    Private Function TableRebuild(table As String, column As String, type As String) As List(Of String)
        Dim columns As New List(Of String)
        Dim keys As New SortedList(Of Long, String)
        Dim found As Boolean = False

        Using info As SqliteDataReader = Sqlite("PRAGMA table_info(" & table & ")").ExecuteReader()
            While info.Read()
                Dim name As String = info("name").ToString()
                Dim isChanged As Boolean = String.Equals(name, column, StringComparison.OrdinalIgnoreCase)
                found = found OrElse isChanged
                columns.Add("[" & name & "] " & If(isChanged, type, info("type").ToString()) &
                            If(Convert.ToInt64(info("notnull")) = 1, " NOT NULL", "") &
                            If(info.IsDBNull(info.GetOrdinal("dflt_value")), "", " DEFAULT " & info("dflt_value").ToString()))
                If Convert.ToInt64(info("pk")) > 0 Then keys.Add(Convert.ToInt64(info("pk")), "[" & name & "]")
            End While
        End Using
        If Not found Then Throw New InvalidOperationException("no such column: " & table & "." & column)
        If keys.Count > 0 Then columns.Add("PRIMARY KEY(" & String.Join(", ", keys.Values) & ")")

        Dim rebuilt As String = table & "_AlterColumn"
        Return New List(Of String) From {
            "CREATE TABLE " & rebuilt & "(" & String.Join(", ", columns) & ")",
            "INSERT INTO " & rebuilt & " SELECT * FROM " & table,
            "DROP TABLE " & table,
            "ALTER TABLE " & rebuilt & " RENAME TO " & table}
    End Function
End Class
