' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: a connection to a database file,
' handed on to Mono.Data.Sqlite. "Data Source=<file>" names the file (a SQLite database); Password and the
' other SQL CE keywords are accepted and left unused. SQL Server Compact lets a connection write while
' another one holds a write transaction (the program writes its audit log so, in the middle of a save);
' SQLite takes one writer at a time, so the open connections of one thread to one file share one SQLite
' connection (SharedSqlite), and each transaction is a savepoint on it.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Class SqlCeConnection
        Inherits Global.System.Data.Common.DbConnection

        <ThreadStatic> Private Shared t_Open As Dictionary(Of String, SharedSqlite)
        Private _connectionString As String = ""
        Private _innerConnectionString As String = ""
        Private _path As String = ""
        Private _open As Dictionary(Of String, SharedSqlite)
        Friend SharedConnection As SharedSqlite

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = If(value, "")
                Dim builder As New Global.System.Data.Common.DbConnectionStringBuilder()
                builder.ConnectionString = _connectionString
                Dim file As Object = Nothing
                If Not builder.TryGetValue("Data Source", file) Then builder.TryGetValue("DataSource", file)
                _path = CStr(If(file, ""))
                If Global.System.IO.Path.DirectorySeparatorChar = "/"c Then _path = _path.Replace("\"c, "/"c)
                ' SQLite's own rollback journal, so that each committed change is in the one file the .sdf
                ' stands for (a backup copies that file alone).
                _innerConnectionString = "Data Source=" & _path
            End Set
        End Property

        ''' <summary>The SQLite connection while this one is open.</summary>
        Friend ReadOnly Property Inner() As SqliteConnection
            Get
                Return SharedConnection?.Connection
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return _path
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return _path
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                Return If(SharedConnection Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            If SharedConnection IsNot Nothing Then Return
            If t_Open Is Nothing Then t_Open = New Dictionary(Of String, SharedSqlite)
            _open = t_Open
            If Not _open.TryGetValue(_innerConnectionString, SharedConnection) Then
                Dim connection As New SqliteConnection(_innerConnectionString)
                Try
                    connection.Open()
                Catch ex As SqliteException
                    Throw New SqlCeException(ex.Message, ex)
                End Try
                SharedConnection = New SharedSqlite() With {.Connection = connection}
                _open.Add(_innerConnectionString, SharedConnection)
            ElseIf SharedConnection.Connection.State <> ConnectionState.Open Then
                ' A reader run with CommandBehavior.CloseConnection closed the shared SQLite connection.
                SharedConnection.Connection.Open()
            End If
            SharedConnection.Users += 1
        End Sub

        Public Overrides Sub Close()
            If SharedConnection Is Nothing Then Return
            SharedConnection.Users -= 1
            If SharedConnection.Users = 0 Then
                SharedConnection.Connection.Close()
                _open.Remove(_innerConnectionString)
            End If
            SharedConnection = Nothing
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As Global.System.Data.Common.DbTransaction
            Return New SqlCeTransaction(Me, isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As Global.System.Data.Common.DbCommand
            Return New SqlCeCommand() With {.Connection = Me}
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The SQLite connection that the open SqlCeConnections of one thread to one file share.</summary>
    Friend Class SharedSqlite
        Public Connection As SqliteConnection
        Public Users As Integer
        Public Savepoints As Integer
    End Class
End Namespace
