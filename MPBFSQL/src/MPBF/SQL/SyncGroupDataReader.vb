' Reads rows of the SyncGroup table (its ID and name columns) through a Deklarit data store and
' hands them to the caller as an IDataReader. Open returns every row, and OpenBySyncGroupID
' returns only the rows matching one ID; both are ordered by ID. Each first calls init_reader,
' which tears down any earlier store and builds a fresh one from the configured connection string.
' The reader, connection and store are held in fields so that Dispose (or Close) can release them
' in the reverse order of creation. Because a new Open releases the previous reader, only one
' reader per instance is usable at a time.
Imports System.Data.SqlClient
Imports System.data
Namespace MPBF.SQL

    Public Class SyncGroupDataReader : Implements IDisposable

    
        Private scmdbuf As String
        Private m_Disposed As Boolean
        Dim dsDefault As Deklarit.Data.DataStore
        Dim connDefault As Deklarit.Data.ReadWriteConnection

        Dim cmSyncGroupSelect5 As Deklarit.Data.ReadWriteCommand
        Private SyncGroupSelect5 As IDataReader

 
        Private Sub init_reader()

            ' Reopening on the same instance first releases the store, connection and reader from
            ' the previous call, but Dispose skips this work if it has already run once.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            'Instantiate Connection and Command object
            'MPConfiguration.Block: {ConnectionString}
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            ' Re-arms Dispose so that the resources created by this open are released later.
            m_Disposed = False

        End Sub

        '/***************************************************************************
        '* Open
        '* -----------------------------------------------------------------------
        '* Initialize data reader objects and associations
        '*
        '* <<mpModifier>>
        '***************************************************************************/
        Public Function Open() As IDataReader

            init_reader()


            'Instantiate Connection and Command object
            'MPConfiguration.Block: {ConnectionString}
            connDefault = dsDefault.GetReadWriteConnection()


            ' WITH (NOLOCK) reads without taking shared locks, so rows from uncommitted
            ' transactions can appear in the results.
            cmSyncGroupSelect5 = connDefault.GetCommand("SELECT TM1.[SyncGroupID], TM1.[SyncGroup] FROM [SyncGroup] TM1 WITH (NOLOCK) ORDER BY TM1.[SyncGroupID] ", False)

            ' CloseConnection ties the connection's lifetime to the reader, so closing the
            ' returned reader also closes the connection. The same reader object is kept in
            ' SyncGroupSelect5, which lets Dispose close it as well.
            SyncGroupSelect5 = cmSyncGroupSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return SyncGroupSelect5

        End Function

      
        '/***************************************************************************
        '* OpenBySyncGroupID
        '* -----------------------------------------------------------------------
        '* Initialize datareader and open using RelationalKey parameters
        '*
        '* <<mpModifier>>
        '***************************************************************************/
        Public Function OpenBySyncGroupID(ByVal syncGroupID As Integer) As IDataReader

            init_reader()


            'Instantiate Connection and Command object
            'MPConfiguration.Block: {ConnectionString}
            connDefault = dsDefault.GetReadWriteConnection()

            
            cmSyncGroupSelect5 = connDefault.GetCommand("SELECT TM1.[SyncGroupID], TM1.[SyncGroup] FROM [SyncGroup] TM1 WITH (NOLOCK) WHERE TM1.[SyncGroupID] = @SyncGroupID ORDER BY TM1.[SyncGroupID] ", False)

            ' Parameter "SyncGroupID": @SyncGroupID
            If cmSyncGroupSelect5.IDbCommand.Parameters.Count = 0 Then
                ' The parameter is added only when the command has none, so the single parameter
                ' always sits at index 0 for SetParameter below and is never added twice.
                cmSyncGroupSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SyncGroupID",  DbType.Int32))
            End If
            cmSyncGroupSelect5.SetParameter(0, syncGroupID)


            ' SyncGroupID is matched by equality, so the reader yields no rows when no group has
            ' that ID.
            SyncGroupSelect5 = cmSyncGroupSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return SyncGroupSelect5

         End Function

        '/***************************************************************************
        '* Dispose
        '* -----------------------------------------------------------------------
        '* Implementation of IDisposable
        '*
        '* <<mpModifier>>
        '***************************************************************************/
        Public Sub Dispose() Implements IDisposable.Dispose

            ' The flag makes a second Dispose or Close do nothing. It is set before any release,
            ' so a failure partway through is not retried on a later call.
            If Not m_Disposed Then
                'Perform program-specific 
                'cleanup in this block
                'Make sure that the most
                'heavy-weight call is made last,
                'typically connections.

                m_Disposed = True
                ' Nested Try/Finally blocks make sure the connection close and store disposal
                ' still run if closing the reader throws, and that store disposal still runs if
                ' closing the connection throws.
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


        '/***************************************************************************
        '* Close
        '* -----------------------------------------------------------------------
        '* Close is an alternate name for Dispose().  It is only defined herein for 
        '* readers created before the introduction of IDisposable functionality.  
        '*
        '* <<mpModifier>>
        '***************************************************************************/
        Public Sub Close()
            ' Has the same effect as Dispose, including doing nothing on a repeated call.
            Dispose()
        End Sub


        '/***************************************************************************
        '* Cleanup
        '* -----------------------------------------------------------------------
        '* Perform program-specific cleanup.
        '*
        '* <<mpModifier>>
        '***************************************************************************/
        Protected Sub Cleanup()
            ' Disposes the store last, after the reader and connection are closed. The field is
            ' not cleared, so a later init_reader still sees it as non-Nothing.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub


        '/***************************************************************************
        '* Initialize
        '* -----------------------------------------------------------------------
        '* Perform program-specific initialization.
        '*
        '* <<mpModifier>>
        '***************************************************************************/
        Private Sub Initialize()

            ' Clears the disposed flag and the command buffer before a new store is created.
            m_Disposed = False

            scmdbuf = ""

        End Sub

    End Class

End Namespace 'vellaLix.MPBF.SQL
