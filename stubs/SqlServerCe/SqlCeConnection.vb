' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: a connection to a database file,
' handed on to Mono.Data.Sqlite. "Data Source=<file>" names the file (a SQLite database); Password and the
' other SQL CE keywords are accepted and left unused.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Class SqlCeConnection
        Inherits Global.System.Data.Common.DbConnection

        Private _connectionString As String = ""
        Friend ReadOnly Inner As New SqliteConnection()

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
                Dim path As String = CStr(If(file, ""))
                If Global.System.IO.Path.DirectorySeparatorChar = "/"c Then path = path.Replace("\"c, "/"c)
                ' SQL Server Compact lets one connection write while another reads: SQLite does so in WAL mode.
                Inner.ConnectionString = "Data Source=" & path & ";Journal Mode=Wal"
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            Try
                Inner.Open()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As Global.System.Data.Common.DbTransaction
            Return New SqlCeTransaction(Me, Inner.BeginTransaction(isolationLevel))
        End Function

        Protected Overrides Function CreateDbCommand() As Global.System.Data.Common.DbCommand
            Return New SqlCeCommand() With {.Connection = Me}
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
