' Stand-in for the Deklarit runtime: a connection that hands out commands by their SQL text and runs the
' adapter's own transaction. When it joins a caller's transaction, that transaction's owner commits,
' rolls back and closes it, so BeginTransaction, Commit, Rollback and Close leave it alone.
Namespace Deklarit.Data

    Public MustInherit Class Connection

        Private ReadOnly m_Connection As IDbConnection
        Private ReadOnly m_JoinedTransaction As IDbTransaction
        Private m_Transaction As IDbTransaction

        Protected Sub New(ByVal connection As IDbConnection, ByVal joinedTransaction As IDbTransaction)
            m_Connection = connection
            m_JoinedTransaction = joinedTransaction
        End Sub

        Public ReadOnly Property IDbConnection() As IDbConnection
            Get
                Return m_Connection
            End Get
        End Property

        ''' <summary>The transaction the statements run in: the joined one or this connection's own.</summary>
        Public ReadOnly Property Transaction() As IDbTransaction
            Get
                If m_JoinedTransaction IsNot Nothing Then Return m_JoinedTransaction
                Return m_Transaction
            End Get
        End Property

        Public Sub BeginTransaction()
            If m_JoinedTransaction Is Nothing AndAlso m_Transaction Is Nothing Then
                m_Transaction = m_Connection.BeginTransaction()
            End If
        End Sub

        Public Sub Commit()
            If m_Transaction IsNot Nothing Then
                m_Transaction.Commit()
                m_Transaction = Nothing
            End If
        End Sub

        ''' <summary>Another name the adapters use for Commit.</summary>
        Public Sub Complete()
            Commit()
        End Sub

        Public Sub Rollback()
            If m_Transaction IsNot Nothing Then
                m_Transaction.Rollback()
                m_Transaction = Nothing
            End If
        End Sub

        ''' <summary>Rolls back what was not committed and closes a connection of its own.</summary>
        Public Sub Close()
            Rollback()
            If m_JoinedTransaction Is Nothing Then m_Connection.Close()
        End Sub

    End Class

    Public Class ReadWriteConnection
        Inherits Connection

        Private ReadOnly m_Commands As New Dictionary(Of String, ReadWriteCommand)

        Public Sub New(ByVal connection As IDbConnection, ByVal joinedTransaction As IDbTransaction)
            MyBase.New(connection, joinedTransaction)
        End Sub

        ''' <summary>
        ''' The same command, with the parameters added to it, is returned for the same SQL text, so
        ''' callers add parameters only while a command has none.
        ''' </summary>
        Public Function GetCommand(ByVal sql As String, ByVal forUpdate As Boolean) As ReadWriteCommand
            Dim command As ReadWriteCommand = Nothing
            If Not m_Commands.TryGetValue(sql, command) Then
                command = GetNewCommand(sql, forUpdate)
                m_Commands.Add(sql, command)
            End If
            Return command
        End Function

        Public Function GetCommand(ByVal sql As String) As ReadWriteCommand
            Return GetCommand(sql, False)
        End Function

        Public Function GetNewCommand(ByVal sql As String) As ReadWriteCommand
            Return GetNewCommand(sql, False)
        End Function

        Public Function GetNewCommand(ByVal sql As String, ByVal forUpdate As Boolean) As ReadWriteCommand
            Dim command As IDbCommand = IDbConnection.CreateCommand()
            command.CommandText = sql
            Return New ReadWriteCommand(Me, command)
        End Function

    End Class

End Namespace
