' Opens a forward-only reader over the PaymentTypes table, returning either every row or only the
' row matching one GUID, in GUID order and read WITH (NOLOCK). Each Open call first runs
' init_reader, which disposes any earlier reader, connection and data store and then builds a new
' DataStore from Configuration.ConnectionString. The returned reader is still held by this object,
' so callers should read it and then call Close or Dispose.
Imports Deklarit.Data
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports vellaLix.License
Imports vellaLix.MPBF.BusinessClasses

Namespace MPBF.SQL
    ''--- PaymentTypesDataReader: data reader for the PaymentTypes table
Public Class PaymentTypesDataReader
    Implements IDisposable
    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmPaymentTypesSelect5 As ReadWriteCommand
    Private PaymentTypesSelect5 As System.Data.IDataReader
    

    Public Sub New()
    End Sub

    Private Sub init_reader()

        ' An earlier Open left a live reader and connection, so they are released before the
        ' fields are overwritten.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ''--- Create DataStore object
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False

    End Sub

    Public Function Open() As System.Data.IDataReader

        ''--- initialize reader
        init_reader()

        ''--- Obtain connection
        connDefault = dsDefault.GetReadWriteConnection()

        ''--- Obtain command
        cmPaymentTypesSelect5 = connDefault.GetCommand("SELECT TM1.[PaymentTypeGUID], TM1.[PaymentType] FROM [PaymentTypes] TM1 WITH (NOLOCK) ORDER BY TM1.[PaymentTypeGUID] ", False)

        ''--- Perform query
        PaymentTypesSelect5 = cmPaymentTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        ' CloseConnection means closing this reader also closes its connection.
        Open = PaymentTypesSelect5
    End Function

    Public Function OpenByPaymentTypeGUID(ByVal paymentTypeGUID As System.Guid) As System.Data.IDataReader

        ''--- initialize reader
        init_reader()

        ''--- Obtain connection
        connDefault = dsDefault.GetReadWriteConnection()

        ''--- Obtain command
        cmPaymentTypesSelect5 = connDefault.GetCommand("SELECT TM1.[PaymentTypeGUID], TM1.[PaymentType] FROM [PaymentTypes] TM1 WITH (NOLOCK) WHERE TM1.[PaymentTypeGUID] = @PaymentTypeGUID ORDER BY TM1.[PaymentTypeGUID] ", False)

        With cmPaymentTypesSelect5
            ' The parameter is added only when the command has none, so a command that already
            ' holds it does not get a duplicate; the value is then set by position 0.
            If .IDbCommand.Parameters.Count = 0 Then .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PaymentTypeGUID", System.Data.DbType.[Guid]))
            .SetParameterGuid(0, paymentTypeGUID)
        End With

        ''--- Perform query
        PaymentTypesSelect5 = cmPaymentTypesSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        OpenByPaymentTypeGUID = PaymentTypesSelect5

    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ''--- Cleanup of the data store is done in Cleanup
        If Not Me.m_Disposed Then
            ' The flag is set first, so repeated Dispose calls do nothing.
            m_Disposed = True

            ' The nested Finally blocks ensure the connection and data store are still released if
            ' closing the reader throws.
            Try
                If PaymentTypesSelect5 IsNot Nothing Then PaymentTypesSelect5.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try

        End If
    End Sub

    Public Sub Close()
        Me.Dispose()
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
