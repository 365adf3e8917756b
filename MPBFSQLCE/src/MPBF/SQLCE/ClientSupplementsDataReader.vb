' Opens forward-only readers over the ClientSupplements table, either on every row or on rows
' matching one of three GUID columns, with results always ordered by ClientSupplementGUID. Each
' Open method first calls init_reader, which releases whatever an earlier call left open and
' builds a fresh DataStore from Configuration.ConnectionString. It then gets a connection, builds
' the command and executes it so that closing the reader also closes the connection. The reader,
' command, connection and store live in fields shared by all Open methods, so an instance holds at
' most one live reader, and calling any Open again closes the previous one. Callers release
' everything with Close or Dispose.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE

Public Class ClientSupplementsDataReader
    Implements System.IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmClientSupplementsSelect6 As Deklarit.Data.ReadWriteCommand
    Private ClientSupplementsSelect6 As IDataReader

    ''' <summary>
    ''' Dispose only acts while m_Disposed is False, so here it closes a reader, connection and
    ''' store left by an earlier Open; after an explicit Close it does nothing, and Initialize then
    ''' re-arms the flag so the next Dispose runs again.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()

        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmClientSupplementsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 ORDER BY TM1.[ClientSupplementGUID] ", False)
        ' CloseConnection means a caller that only closes the returned reader still frees the
        ' connection, but the DataStore is released only through Dispose or Close on this object.
        ClientSupplementsSelect6 = cmClientSupplementsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientSupplementsSelect6

    End Function

    Public Function OpenByClientSupplementGUID(ByVal clientSupplementGUID As Guid) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmClientSupplementsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 WHERE TM1.[ClientSupplementGUID] = ? ORDER BY TM1.[ClientSupplementGUID] ", False)
        ' The single positional parameter is added only when the command has none, so a command
        ' that already carries one is not given a second; SetParameterGuid then fills slot 0,
        ' which the ? in the WHERE clause binds to.
        If cmClientSupplementsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientSupplementsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ClientSupplementGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientSupplementsSelect6.SetParameterGuid(0, clientSupplementGUID)
        ClientSupplementsSelect6 = cmClientSupplementsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientSupplementsSelect6

    End Function

    Public Function OpenBySupplementGUID(ByVal supplementGUID As Guid) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmClientSupplementsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 WHERE TM1.[SupplementGUID] = ? ORDER BY TM1.[ClientSupplementGUID] ", False)
        If cmClientSupplementsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientSupplementsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientSupplementsSelect6.SetParameterGuid(0, supplementGUID)
        ClientSupplementsSelect6 = cmClientSupplementsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientSupplementsSelect6

    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmClientSupplementsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[ClientSupplementGUID] ", False)
        If cmClientSupplementsSelect6.IDbCommand.Parameters.Count = 0 Then
            cmClientSupplementsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmClientSupplementsSelect6.SetParameterGuid(0, clientGUID)
        ClientSupplementsSelect6 = cmClientSupplementsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientSupplementsSelect6

    End Function

#Region "IDisposable Support"

    ''' <summary>
    ''' m_Disposed is set before any work, so a repeated call is a no-op; the nested Try/Finally
    ''' blocks make each step run even if the one before throws: reader close, then connection
    ''' close, then Cleanup disposing the DataStore.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ClientSupplementsSelect6 IsNot Nothing Then ClientSupplementsSelect6.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Close is the same as Dispose, so the instance can still be reused by calling an Open method
    ''' afterwards.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region

    ''' <summary>
    ''' Clearing the flag here lets Dispose run again for the reader about to be opened.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class

End Namespace
