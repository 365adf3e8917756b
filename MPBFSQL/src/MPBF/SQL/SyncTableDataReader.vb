' Reads rows of the SyncTable table (ID, table name, sync order and group ID) from SQL Server
' through a Deklarit DataStore, returning an IDataReader over all rows, over one SyncTableID or
' over one SyncGroupID, each ordered by SyncTableID. Each Open method first calls init_reader to
' build a fresh DataStore from the configured connection string, then gets a connection and a
' command and executes it. The instance keeps the store, connection, command and reader until
' Dispose or Close releases them. Callers must read the returned reader before disposing this
' object, since disposing closes that same reader.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Configuration
Imports sysConvert = System.Convert
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.EnterpriseLibrary.Security

Imports Deklarit.Data


#End Region

Namespace MPBF.SQL

Public Class SyncTableDataReader
    Implements IDisposable

#Region " Class Member Declarations "

    Private scmdbuf As String


    ''' <summary>
    ''' Guards Dispose so that repeated Close or Dispose calls release resources only once;
    ''' init_reader resets it so the instance can be opened again.
    ''' </summary>
    Private m_Disposed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmSyncTableSelect6 As ReadWriteCommand
    Private SyncTableSelect6 As IDataReader

#End Region

#Region " Constructor/Destructor "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Private Methods "

    Private Sub init_reader()
        ' Every Open call first releases the store, connection and reader of the previous one.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

#End Region

#Region " Public Methods "

    Public Function Open() As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmSyncTableSelect6 = connDefault.GetCommand("SELECT TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID] FROM [SyncTable] TM1 WITH (NOLOCK) ORDER BY TM1.[SyncTableID] ", False)
        ' With CloseConnection, closing the returned reader also closes the underlying connection.
        SyncTableSelect6 = cmSyncTableSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        ' The caller gets the same reader object held in SyncTableSelect6, so disposing this
        ' instance closes the caller's reader too.
        Open = SyncTableSelect6
    End Function

    Public Function OpenBySyncTableID(ByVal syncTableID As Integer) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmSyncTableSelect6 = connDefault.GetCommand("SELECT TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID] FROM [SyncTable] TM1 WITH (NOLOCK) WHERE TM1.[SyncTableID] = @SyncTableID ORDER BY TM1.[SyncTableID] ", False)
        ' The parameter is added only when the command has none, so it is never added twice;
        ' SetParameter then fills it by index 0.
        If cmSyncTableSelect6.IDbCommand.Parameters.Count = 0 Then
            cmSyncTableSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncTableID", DbType.[Int32]))
        End If
        ' For example, OpenBySyncTableID(7) returns only rows whose SyncTableID is 7, or an empty
        ' reader if none match.
        cmSyncTableSelect6.SetParameter(0, syncTableID)
        SyncTableSelect6 = cmSyncTableSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        OpenBySyncTableID = SyncTableSelect6
    End Function

    Public Function OpenBySyncGroupID(ByVal syncGroupID As Integer) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        cmSyncTableSelect6 = connDefault.GetCommand("SELECT TM1.[SyncTableID], TM1.[SyncTable], TM1.[SyncOrder], TM1.[SyncGroupID] FROM [SyncTable] TM1 WITH (NOLOCK) WHERE TM1.[SyncGroupID] = @SyncGroupID ORDER BY TM1.[SyncTableID] ", False)
        ' Same guard as in OpenBySyncTableID, so the @SyncGroupID parameter sits at index 0 for
        ' SetParameter.
        If cmSyncTableSelect6.IDbCommand.Parameters.Count = 0 Then
            cmSyncTableSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID", DbType.[Int32]))
        End If
        cmSyncTableSelect6.SetParameter(0, syncGroupID)
        SyncTableSelect6 = cmSyncTableSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        OpenBySyncGroupID = SyncTableSelect6
    End Function


    ''' <summary>
    ''' Dispose the object, this Dispose should not be overriden.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True

            ' Nested Try/Finally blocks close the reader, then the connection, then dispose the
            ' store, and each later step still runs if an earlier one throws.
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

    ''' <summary>
    ''' Closes the readers and calls Dispose().
    ''' </summary>
    Public Sub Close()
        ' Close and Dispose behave identically, so either ends the use of the instance.
        Dispose()
    End Sub

    ''' <summary>
    ''' do not make cleanup static because you might want to override it
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region

#Region " Other Class Methods "

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

#End Region

End Class

End Namespace
