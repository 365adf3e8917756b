' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: a command, run by Mono.Data.Sqlite
' on the connection's database after its T-SQL is put into SQLite's dialect (SqlCeDialect).
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe
    Public Class SqlCeCommand
        Inherits DbCommand

        Private ReadOnly _parameters As New SqlCeParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText() As String = ""
        Public Overrides Property CommandTimeout() As Integer = 30
        ''' <summary>
        ''' Only the command text is run: a CommandType of TableDirect, which SQL Server Compact
        ''' opens as a whole table, is not acted on here.
        ''' </summary>
        Public Overrides Property CommandType() As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible() As Boolean
        Public Overrides Property UpdatedRowSource() As UpdateRowSource
        Protected Overrides Property DbConnection() As DbConnection
        Protected Overrides Property DbTransaction() As DbTransaction

        Public Shadows ReadOnly Property Parameters() As SqlCeParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter()
        End Function

        ' The SQLite command for this one: the SQL rewritten, the values in the stored forms, bound by
        ' position when the SQL marks them with "?", else by name.
        Private Function ToSqlite() As SqliteCommand
            Dim command As SqliteCommand = DirectCast(Connection, SqlCeConnection).Inner.CreateCommand()
            command.CommandText = SqlCeDialect.ToSqlite(CommandText)
            command.CommandTimeout = CommandTimeout
            Dim positional As Boolean = SqlCeDialect.HasPositionalMarks(CommandText)
            For Each parameter As DbParameter In _parameters
                Dim name As String = parameter.ParameterName
                If positional OrElse String.IsNullOrEmpty(name) Then
                    name = Nothing
                ElseIf Not name.StartsWith("@") Then
                    name = "@" & name
                End If
                command.Parameters.Add(New SqliteParameter(name, SqlCeDialect.ToStored(parameter.Value)))
            Next
            Return command
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Using command As SqliteCommand = ToSqlite()
                    Return command.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Using command As SqliteCommand = ToSqlite()
                    Return command.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Try
                Using reader As SqliteDataReader = ToSqlite().ExecuteReader(behavior)
                    Return New SqlCeDataReader(reader)
                End Using
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Does nothing here, whereas SQL Server Compact compiles the command ahead of running it.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
        End Sub
    End Class
End Namespace
