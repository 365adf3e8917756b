' Stand-in for the Deklarit runtime: the data store an adapter works through. It hands out the connection
' for a statement: the one of the transaction the caller gives, else the one of the transaction stored
' in the thread's named data slot, else a connection of its own that it opens and later closes.
Imports System.Data.Common
Imports System.Threading

Namespace Deklarit.Data

    Public Class DataStore
        Implements IDisposable

        Private ReadOnly m_Handler As IDbmsHandler
        Private ReadOnly m_ConnectionString As String
        Private ReadOnly m_TransactionSlotName As String
        Private m_Connection As ReadWriteConnection

        Public Sub New(ByVal handler As IDbmsHandler, ByVal connectionString As String, ByVal transactionSlotName As String)
            m_Handler = handler
            m_ConnectionString = connectionString
            m_TransactionSlotName = transactionSlotName
        End Sub

        Public Sub New(ByVal handler As IDbmsHandler, ByVal providerInvariantName As String, ByVal connectionString As String, ByVal transactionSlotName As String)
            Me.New(handler, connectionString, transactionSlotName)
        End Sub

        ''' <summary>The handler, with the typed readers.</summary>
        Public ReadOnly Property Db() As DbmsHandler
            Get
                Return DirectCast(m_Handler, DbmsHandler)
            End Get
        End Property

        Public Function GetReadWriteConnection() As ReadWriteConnection
            Return GetReadWriteConnection(Nothing)
        End Function

        ''' <summary>
        ''' The same connection is handed out until Dispose, so the statements of one call share it
        ''' and its transaction.
        ''' </summary>
        Public Function GetReadWriteConnection(ByVal transaction As IDbTransaction) As ReadWriteConnection
            If m_Connection IsNot Nothing Then
                If m_Connection.IDbConnection.State = ConnectionState.Closed Then m_Connection.IDbConnection.Open()
                Return m_Connection
            End If
            If transaction Is Nothing AndAlso m_TransactionSlotName IsNot Nothing Then
                transaction = TryCast(Thread.GetData(Thread.GetNamedDataSlot(m_TransactionSlotName)), IDbTransaction)
            End If
            If transaction IsNot Nothing AndAlso transaction.Connection IsNot Nothing Then
                m_Connection = New ReadWriteConnection(transaction.Connection, transaction)
            Else
                Dim connection As IDbConnection = m_Handler.NewConnection(m_ConnectionString)
                connection.Open()
                m_Connection = New ReadWriteConnection(connection, Nothing)
            End If
            Return m_Connection
        End Function

        Public Function GetDbParameter(ByVal name As String, ByVal type As DbType) As DbParameter
            Dim parameter As DbParameter = DirectCast(m_Handler.NewConnection(m_ConnectionString).CreateCommand().CreateParameter(), DbParameter)
            parameter.ParameterName = name
            parameter.DbType = type
            Return parameter
        End Function

        Public Function GetDbParameter(ByVal name As String, ByVal type As DbType, ByVal size As Integer) As DbParameter
            Dim parameter As DbParameter = GetDbParameter(name, type)
            parameter.Size = size
            Return parameter
        End Function

        ''' <summary>Closes the connection this store opened; a joined transaction's stays open.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If m_Connection IsNot Nothing Then
                m_Connection.Close()
                m_Connection = Nothing
            End If
        End Sub

    End Class

End Namespace
