' Opens forward-only readers over the BenefitType table, returning each row's GUID and type
' ordered by GUID, either for all rows or for a single GUID. Each open first tears down any
' earlier reader, connection and data store, then builds a fresh SQL Server store from the
' configured connection string and transaction slot. Close and Dispose release the reader, then
' the connection, then the store, once per open.
Namespace MPBF.SQL


Public Class BenefitTypeDataReader
    Implements IDisposable
    Private scmdbuf As String

    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmBenefitTypeSelect5 As Deklarit.Data.ReadWriteCommand
    Private BenefitTypeSelect5 As System.Data.IDataReader

    Private Sub init_reader()
        ' Reopening closes the reader returned by the previous Open call, so callers must finish
        ' with that reader first.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmBenefitTypeSelect5 = connDefault.GetCommand("SELECT TM1.[BenefitTypeGUID], TM1.[BenefitType] FROM [BenefitType] TM1 WITH (NOLOCK) " + _
        "ORDER BY TM1.[BenefitTypeGUID] ", False)
        ' CloseConnection makes closing the returned reader also close its connection.
        BenefitTypeSelect5 = cmBenefitTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return BenefitTypeSelect5
    End Function

    Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As System.Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmBenefitTypeSelect5 = connDefault.GetCommand("SELECT TM1.[BenefitTypeGUID], TM1.[BenefitType] FROM [BenefitType] TM1 WITH (NOLOCK) " + _
        "WHERE TM1.[BenefitTypeGUID] = @BenefitTypeGUID " + _
        "ORDER BY TM1.[BenefitTypeGUID] ", False)
        ' Adds the GUID parameter only when the command has no parameters yet, so SetParameter at
        ' index 0 binds it.
        If Not cmBenefitTypeSelect5.IDbCommand.Parameters.Count > 0 Then
            cmBenefitTypeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BenefitTypeGUID", System.Data.DbType.Guid))
        End If
        cmBenefitTypeSelect5.SetParameter(0, benefitTypeGUID)
        BenefitTypeSelect5 = cmBenefitTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return BenefitTypeSelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not (m_Disposed) Then
            m_Disposed = True
            ' Nested Finally blocks make sure the connection is closed and the store disposed even
            ' if closing the reader throws, and the flag makes repeat calls do nothing.
            Try
                If Me.BenefitTypeSelect5 IsNot Nothing Then Me.BenefitTypeSelect5.Close()
            Finally
                Try
                    If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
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
