' Stand-in for SQL Server, which is not available here: a small ADO.NET provider over
' Mono.Data.Sqlite. It opens the SQLite file named by "Data Source" (a relative path is taken from
' AppDomain.CurrentDomain.BaseDirectory), attaches it as dbo so that [dbo].[TABLE] resolves, and
' passes LINQ to SQL's T-SQL through after rewriting what SQLite lacks: SELECT TOP (n), CONVERT(type,
' x) and the table-valued function [dbo].[DatasetKeywordSearch](@p) (its body is in 003's
' Metadata/Schema.sql).
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.SqlServerStandIn

    Public NotInheritable Class StandInProviderFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New StandInProviderFactory

        Public Overrides Function CreateConnection() As DbConnection
            Return New StandInConnection
        End Function
    End Class

    Public Class StandInConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Friend ReadOnly Inner As New SqliteConnection

        ''' <summary>
        ''' Reports MultipleActiveResultSets, as SQLite reads several result sets on one connection at
        ''' once; LINQ to SQL then streams nested LoadWith reads instead of buffering them.
        ''' </summary>
        Public Overrides Property ConnectionString As String
            Get
                If _connectionString.IndexOf("MultipleActiveResultSets", StringComparison.OrdinalIgnoreCase) >= 0 Then Return _connectionString
                Return _connectionString.TrimEnd(";"c) & ";MultipleActiveResultSets=True"
            End Get
            Set(value As String)
                _connectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Database is fixed at "dbo" in this stub, whatever the connection string names;
        ''' SqlConnection gives the current database, or the Initial Catalog of the connection
        ''' string before it is opened.
        ''' </summary>
        Public Overrides ReadOnly Property Database As String
            Get
                Return "dbo"
            End Get
        End Property

        ''' <summary>
        ''' DataSource here is the full path of the file named by Data Source, taken from the
        ''' application base directory; SqlConnection gives the server name as the connection string
        ''' writes it.
        ''' </summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim builder As New DbConnectionStringBuilder With {.ConnectionString = _connectionString}
                Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, CStr(builder("Data Source"))))
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            Dim file = DataSource
            If Not System.IO.File.Exists(file) Then Throw New FileNotFoundException("Metadata database not found (run stubs/SqlServerStandIn/build-db.sh)", file)
            Inner.ConnectionString = "Data Source=:memory:"
            Inner.Open()
            Using attach = Inner.CreateCommand()
                attach.CommandText = "ATTACH DATABASE @file AS dbo"
                attach.Parameters.AddWithValue("@file", file)
                attach.ExecuteNonQuery()
            End Using
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        ''' <summary>
        ''' ChangeDatabase does nothing in this stub, so the connection stays on the attached dbo
        ''' database; SqlConnection switches the open connection to the named database.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(databaseName As String)
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New StandInCommand With {.Connection = Me}
        End Function

        Protected Overrides ReadOnly Property DbProviderFactory As DbProviderFactory
            Get
                Return StandInProviderFactory.Instance
            End Get
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class StandInCommand
        Inherits DbCommand

        Private ReadOnly _inner As New SqliteCommand
        Private _connection As StandInConnection

        Public Overrides Property CommandText As String

        Public Overrides Property CommandTimeout As Integer
            Get
                Return _inner.CommandTimeout
            End Get
            Set(value As Integer)
                _inner.CommandTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return _inner.CommandType
            End Get
            Set(value As CommandType)
                _inner.CommandType = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return _inner.UpdatedRowSource
            End Get
            Set(value As UpdateRowSource)
                _inner.UpdatedRowSource = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, StandInConnection)
                _inner.Connection = If(_connection Is Nothing, Nothing, _connection.Inner)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _inner.Parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _inner.Transaction
            End Get
            Set(value As DbTransaction)
                _inner.Transaction = DirectCast(value, SqliteTransaction)
            End Set
        End Property

        Public Overrides Sub Cancel()
            _inner.Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing in this stub, unlike SqlCommand, which creates a prepared version
        ''' of the command on the server.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return _inner.CreateParameter()
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            _inner.CommandText = ToSqlite(CommandText)
            Return _inner.ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            _inner.CommandText = ToSqlite(CommandText)
            Return _inner.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            _inner.CommandText = ToSqlite(CommandText)
            Return _inner.ExecuteScalar()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Shared ReadOnly TopPattern As New Regex("\bSELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+|@\w+)\s*\)?\s", RegexOptions.IgnoreCase)
        Private Shared ReadOnly ConvertPattern As New Regex("\bCONVERT\s*\(\s*(\w+(\s*\(\s*\w+\s*\))?)\s*,", RegexOptions.IgnoreCase)
        Private Shared ReadOnly KeywordSearchPattern As New Regex("\[dbo\]\.\[DatasetKeywordSearch\]\s*\(\s*(@\w+)\s*\)", RegexOptions.IgnoreCase)

        ''' <summary>T-SQL as LINQ to SQL writes it, turned into SQLite.</summary>
        Friend Shared Function ToSqlite(sql As String) As String
            sql = KeywordSearchPattern.Replace(sql, "(SELECT DISTINCT DATASET_ID FROM [dbo].[DatasetKeywordSearch] WHERE KEYWORD LIKE '%' || $1 || '%')")
            Dim m = TopPattern.Match(sql)
            While m.Success
                ' SELECT TOP (n) ... becomes SELECT ... LIMIT n at the end of that SELECT's scope.
                Dim scopeEnd = ScopeEndFrom(sql, m.Index + m.Length)
                sql = sql.Substring(0, scopeEnd) & " LIMIT " & m.Groups(2).Value & sql.Substring(scopeEnd)
                sql = sql.Substring(0, m.Index) & "SELECT " & m.Groups(1).Value & sql.Substring(m.Index + m.Length)
                m = TopPattern.Match(sql)
            End While
            m = ConvertPattern.Match(sql)
            While m.Success
                ' CONVERT(type, x) becomes CAST(x AS type).
                Dim scopeEnd = ScopeEndFrom(sql, m.Index + m.Length)
                Dim expression = sql.Substring(m.Index + m.Length, scopeEnd - m.Index - m.Length)
                sql = sql.Substring(0, m.Index) & "CAST(" & expression & " AS " & m.Groups(1).Value & sql.Substring(scopeEnd)
                m = ConvertPattern.Match(sql)
            End While
            Return sql
        End Function

        ''' <summary>The index of the first unmatched ")" at or after start (outside quotes), or the end.</summary>
        Private Shared Function ScopeEndFrom(sql As String, start As Integer) As Integer
            Dim depth = 0
            Dim quoted = False
            For i = start To sql.Length - 1
                Dim c = sql(i)
                If c = "'"c Then
                    quoted = Not quoted
                ElseIf Not quoted AndAlso c = "("c Then
                    depth += 1
                ElseIf Not quoted AndAlso c = ")"c Then
                    If depth = 0 Then Return i
                    depth -= 1
                End If
            Next
            Return sql.Length
        End Function
    End Class

End Namespace
