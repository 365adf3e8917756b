' Stand-in for SQL Server Compact (System.Data.SqlServerCe) on SQLite: a transaction of a SqlCeConnection,
' a savepoint on the SQLite connection it shares (the outermost one begins and commits SQLite's own
' transaction). Its Connection is the SqlCeConnection, so the commands made from it are SqlCeCommands.
Imports System.Data.Common

Namespace System.Data.SqlServerCe
    Public Class SqlCeTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As SqlCeConnection
        Private ReadOnly _isolationLevel As IsolationLevel
        Private ReadOnly _name As String
        Private _ended As Boolean

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal isolationLevel As IsolationLevel)
            _connection = connection
            _isolationLevel = isolationLevel
            connection.SharedConnection.Savepoints += 1
            _name = "sqlce" & connection.SharedConnection.Savepoints
            Run("SAVEPOINT " & _name)
        End Sub

        Private Sub Run(ByVal sql As String)
            Using command As New SqlCeCommand(sql, _connection)
                command.ExecuteNonQuery()
            End Using
        End Sub

        Protected Overrides ReadOnly Property DbConnection() As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel() As IsolationLevel
            Get
                Return _isolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Run("RELEASE " & _name)
            [End]()
        End Sub

        Public Overrides Sub Rollback()
            Run("ROLLBACK TO " & _name)
            Run("RELEASE " & _name)
            [End]()
        End Sub

        Private Sub [End]()
            _ended = True
            _connection.SharedConnection.Savepoints -= 1
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Not _ended AndAlso _connection.State = ConnectionState.Open Then Rollback()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
