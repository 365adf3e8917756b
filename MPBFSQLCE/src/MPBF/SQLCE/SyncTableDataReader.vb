' Opens data readers over the SyncTable rows, ordered by SyncTableID: all rows, or only those
' matching one SyncTableID or one SyncGroupID. Each Open method first tears down whatever an
' earlier call left open. It then builds a fresh DataStore from the configured connection string
' and transaction slot, and runs its query with CloseConnection. The caller reads the returned
' reader, then calls Close or Dispose, which closes the reader, then the connection, then disposes
' the store.
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Public Class SyncTableDataReader : Implements IDisposable
    Private scmdbuf As String
    Private m_Disposed As Boolean

    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmSyncTableSelect6 As Deklarit.Data.ReadWriteCommand
    Private SyncTableSelect6 As IDataReader

    Public Sub New()
        MyBase.New()

    End Sub

    Private Sub init_reader()
        ' Only a store left by an earlier Open triggers Dispose, so a reader returned by that
        ' earlier call is closed before these fields are overwritten.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Dispose set the flag to True, and clearing it lets the next Dispose release this new
        ' store.
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmSyncTableSelect6 = connDefault.GetNewCommand("SELECT TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID] FROM [SyncTable] TM1 ORDER BY TM1.[SyncTableID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection.
        SyncTableSelect6 = cmSyncTableSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return SyncTableSelect6
    End Function

    Public Function OpenBySyncTableID(ByVal syncTableID As Int32) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmSyncTableSelect6 = connDefault.GetNewCommand("SELECT TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID] FROM [SyncTable] TM1 WHERE TM1.[SyncTableID] = ? ORDER BY TM1.[SyncTableID] ", False)
        ' The ? placeholder is positional. The parameter is added only when the command has none,
        ' and SetParameter(0) then supplies the value.
        If cmSyncTableSelect6.IDbCommand.Parameters.Count = 0 Then
            cmSyncTableSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("SyncTableID", SqlDbType.Int))
        End If
        cmSyncTableSelect6.SetParameter(0, syncTableID)
        SyncTableSelect6 = cmSyncTableSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return SyncTableSelect6
    End Function

    Public Function OpenBySyncGroupID(ByVal syncGroupID As Int32) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmSyncTableSelect6 = connDefault.GetNewCommand("SELECT TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID] FROM [SyncTable] TM1 WHERE TM1.[SyncGroupID] = ? ORDER BY TM1.[SyncTableID] ", False)
        If cmSyncTableSelect6.IDbCommand.Parameters.Count = 0 Then
            cmSyncTableSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
        End If
        cmSyncTableSelect6.SetParameter(0, syncGroupID)
        SyncTableSelect6 = cmSyncTableSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return SyncTableSelect6
    End Function

#Region "Support Code for the Disposable Interface                "
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Close or Dispose calls do nothing until the next Open resets it.
        If Not m_Disposed Then
            m_Disposed = True
            ' Nested Finally blocks make the connection close and Cleanup run even when an earlier
            ' close throws.
            Try
                If SyncTableSelect6 IsNot Nothing Then SyncTableSelect6.Close()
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
        Dispose()
    End Sub

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#End Region

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
