Imports System.Threading

Namespace MPBF.SQLCE

''' <summary>
''' A business framework transaction for the SQL Server Compact layer. While it is open, its database
''' transaction is stored in the thread's named data slot TransactionSlotName, and every adapter that
''' runs on this thread without a transaction of its own joins it. Commit or Rollback ends it; Dispose
''' rolls back what was not committed.
''' </summary>
Public Class DeklaritTransaction
    Implements Deklarit.Data.IDeklaritTransaction

    Private m_Connection As IDbConnection
    Private m_Transaction As IDbTransaction

    ''' <summary>The name of the thread data slot that holds the open transaction.</summary>
    Public Shared ReadOnly Property TransactionSlotName() As String
        Get
            Return "vellaLix.MPBF.SQLCE.DeklaritTransaction"
        End Get
    End Property

    Public Sub New()
        m_Connection = Configuration.GetConnection()
        m_Connection.Open()
        Start(m_Connection.BeginTransaction())
    End Sub

    Public Sub New(ByVal isolationLevel As IsolationLevel)
        m_Connection = Configuration.GetConnection()
        m_Connection.Open()
        Start(m_Connection.BeginTransaction(isolationLevel))
    End Sub

    Private Sub Start(ByVal transaction As IDbTransaction)
        m_Transaction = transaction
        Thread.SetData(Thread.GetNamedDataSlot(TransactionSlotName), m_Transaction)
    End Sub

    Public Sub Commit() Implements Deklarit.Data.IDeklaritTransaction.Commit
        m_Transaction.Commit()
        Finish()
    End Sub

    Public Sub Rollback() Implements Deklarit.Data.IDeklaritTransaction.Rollback
        m_Transaction.Rollback()
        Finish()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_Transaction IsNot Nothing Then Rollback()
    End Sub

    Private Sub Finish()
        Thread.SetData(Thread.GetNamedDataSlot(TransactionSlotName), Nothing)
        m_Transaction = Nothing
        m_Connection.Close()
    End Sub

End Class

End Namespace
