' Opens forward-only readers over the SyncGroup table, returning either all rows or the one
' matching an ID, always ordered by SyncGroupID. Each open call first releases any earlier reader,
' connection and data store, then builds a new data store from the configured connection string.
' Dispose closes the reader, then the connection, then the data store, each in a finally block so
' that one failing step does not skip the rest.
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class SyncGroupDataReader : Implements IDisposable

    Private scmdbuf As String

    Private m_Disposed As Boolean   'Dispose pattern, true if already disposed

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmSyncGroupSelect5 As ReadWriteCommand
    Private SyncGroupSelect5 As IDataReader

#Region "  Methods  "

    Private Sub init_reader()
        ' Disposing before reopening releases the previous reader and connection; m_Disposed is
        ' then set back to False so that a later Dispose runs again.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmSyncGroupSelect5 = connDefault.GetNewCommand("SELECT TM1.[SyncGroupID], TM1.[SyncGroup] FROM [SyncGroup] TM1 ORDER BY TM1.[SyncGroupID] ", False)
        ' CloseConnection ties the connection to the reader, so closing the returned reader also
        ' closes the connection.
        SyncGroupSelect5 = cmSyncGroupSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return SyncGroupSelect5
    End Function

    Public Function OpenBySyncGroupID( _
        ByVal syncGroupID As Int32) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmSyncGroupSelect5 = connDefault.GetNewCommand("SELECT TM1.[SyncGroupID], TM1.[SyncGroup] FROM [SyncGroup] TM1 WHERE TM1.[SyncGroupID] = ? ORDER BY TM1.[SyncGroupID] ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' one is not given a second.
        If cmSyncGroupSelect5.IDbCommand.Parameters.Count = 0 Then
            cmSyncGroupSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("SyncGroupID", SqlDbType.Int))
        End If
        cmSyncGroupSelect5.SetParameter(0, syncGroupID)
        SyncGroupSelect5 = cmSyncGroupSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return SyncGroupSelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose

        ' The flag turns repeated Dispose or Close calls into no-ops until the next open resets
        ' it.
        If Not m_Disposed Then
            m_Disposed = True

            Try
                If SyncGroupSelect5 IsNot Nothing Then SyncGroupSelect5.Close()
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

    Private Sub Initialize()
        m_Disposed = False

        scmdbuf = ""
    End Sub

#End Region

End Class
End Namespace
