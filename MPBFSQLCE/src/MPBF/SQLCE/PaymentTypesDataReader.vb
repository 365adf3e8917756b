' Opens forward-only readers over the PaymentTypes table of a SQL Server CE database, returning
' either every row or the row matching one GUID, both ordered by PaymentTypeGUID. Each open first
' tears down whatever the previous open left, then builds a fresh DataStore, connection and
' command. The caller reads from the returned reader and must then call Close or Dispose to
' release the reader, connection and store.
Option Strict Off
Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Public Class PaymentTypesDataReader
    Implements IDisposable



    Private scmdbuf As String

    Private m_Disposed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmPaymentTypesSelect4 As ReadWriteCommand
    Private PaymentTypesSelect4 As IDataReader
    Public Sub New()
    End Sub

    Private Sub init_reader()
        ' Reopening on the same instance closes the reader returned by the earlier call, so only
        ' one reader per instance is ever live.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub
    Public Function Open() As IDataReader


        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        'Select all columns
        cmPaymentTypesSelect4 = connDefault.GetNewCommand("SELECT TM1.[PaymentTypeGUID], TM1.[PaymentType] " & _
        "FROM [PaymentTypes] TM1 " & _
        "ORDER BY TM1.[PaymentTypeGUID] ", False)

        ' With CloseConnection, closing the returned reader also closes its connection.
        PaymentTypesSelect4 = cmPaymentTypesSelect4.ExecuteReader(CommandBehavior.CloseConnection)

        Open = PaymentTypesSelect4

    End Function

    Public Function OpenByPaymentTypeGUID(ByVal paymentTypeGUID As System.Guid) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        'Select all columns
        cmPaymentTypesSelect4 = connDefault.GetNewCommand("SELECT TM1.[PaymentTypeGUID], TM1.[PaymentType] " & _
        "FROM [PaymentTypes] TM1 " & _
        "WHERE TM1.[PaymentTypeGUID] = ? " & _
        "ORDER BY TM1.[PaymentTypeGUID] ", False)

        ' The parameter is added only when the command has none, so a command already carrying it
        ' never gets a second one.
        If cmPaymentTypesSelect4.IDbCommand.Parameters.Count = 0 Then
            cmPaymentTypesSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("PaymentTypeGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Position 0 binds to the single ? placeholder in the WHERE clause.
        cmPaymentTypesSelect4.SetParameterGuid(0, paymentTypeGUID)

        PaymentTypesSelect4 = cmPaymentTypesSelect4.ExecuteReader(CommandBehavior.CloseConnection)

        OpenByPaymentTypeGUID = PaymentTypesSelect4

    End Function


    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Close or Dispose calls do nothing until the next open resets it.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If PaymentTypesSelect4 IsNot Nothing Then PaymentTypesSelect4.Close()
            Finally
                ' The nested Finally blocks still close the connection and dispose the store if
                ' closing the reader throws.
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()

    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub


End Class
End Namespace
