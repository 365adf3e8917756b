' Opens forward-only readers over the Address table, returning all rows or those matching one Guid
' column, always ordered by AddressGUID. Each Open method calls init_reader to release the
' previous reader and connection and to build a fresh DataStore. It then takes a connection,
' prepares the SQL and binds any Guid parameter. The reader it returns closes its connection when
' closed. The caller reads from it and then calls Close or Dispose, which closes the reader and
' connection and disposes the DataStore.
Imports Deklarit.Data
Imports vellaLix.MPBF
Imports vellaLix.MPBF.CustomProperties
Imports vellaLix.MPBF.DBRoutine

Namespace MPBF.SQL
''' <summary>
''' Holds at most one open reader per instance, so calling any Open method closes a reader returned
''' earlier by this instance.
''' </summary>
Public Class AddressDataReader : Implements IDisposable
    Private scmdbuf As String
    ' Flag: Has Dispose already been called?  
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Rebuilt on every Open; disposed by Cleanup.
    ''' </summary>
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmAddressSelect8 As ReadWriteCommand
    ''' <summary>
    ''' The last reader handed out; Dispose closes it even if the caller has not.
    ''' </summary>
    Private AddressSelect8 As System.Data.IDataReader

    ''' <summary>
    ''' Acquires nothing; resources exist only after an Open call.
    ''' </summary>
    Public Sub New()


    End Sub

    ''' <summary>
    ''' After a Dispose, m_Disposed is True, so the Dispose call here does nothing and nothing is
    ''' closed twice.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        ' Clears m_Disposed so that the reader built next can be released by a later Dispose.
        Initialize()
        ' Each Open call first releases what an earlier Open left, then builds a new DataStore.
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' WITH (NOLOCK) reads without shared locks, so rows from uncommitted transactions can
        ' appear.
        cmAddressSelect8 = connDefault.GetCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WITH (NOLOCK) ORDER BY TM1.[AddressGUID] ", False)
        ' CloseConnection ties the connection's lifetime to the reader: closing the returned
        ' reader also closes connDefault.
        AddressSelect8 = cmAddressSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return AddressSelect8
    End Function

    Public Function OpenByAddressGUID(ByVal addressGUID As Global.System.Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmAddressSelect8 = connDefault.GetCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WITH (NOLOCK) WHERE TM1.[AddressGUID] = @AddressGUID ORDER BY TM1.[AddressGUID] ", False)
        With cmAddressSelect8
            ' Adds the parameter only when the command has none, so index 0 below always addresses
            ' @AddressGUID.
            If .IDbCommand.Parameters.Count = 0 Then .IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AddressGUID", System.Data.DbType.Guid))
            .SetParameterGuid(0, addressGUID)
        End With
        AddressSelect8 = cmAddressSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return AddressSelect8

    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As Global.System.Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' Several addresses can share a postcode, so this can return many rows or none.
        cmAddressSelect8 = connDefault.GetCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WITH (NOLOCK) WHERE TM1.[PostcodeGUID] = @PostcodeGUID ORDER BY TM1.[AddressGUID] ", False)
        With cmAddressSelect8
            If .IDbCommand.Parameters.Count = 0 Then .IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PostcodeGUID", System.Data.DbType.Guid))
            .SetParameterGuid(0, postcodeGUID)
        End With
        AddressSelect8 = cmAddressSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return AddressSelect8

    End Function

    Public Function OpenByAddressTypeGUID(ByVal addressTypeGUID As Global.System.Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' Filters on AddressTypeGUID; the ordering by AddressGUID keeps output stable across
        ' calls.
        cmAddressSelect8 = connDefault.GetCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WITH (NOLOCK) WHERE TM1.[AddressTypeGUID] = @AddressTypeGUID ORDER BY TM1.[AddressGUID] ", False)
        With cmAddressSelect8
            If .IDbCommand.Parameters.Count = 0 Then .IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AddressTypeGUID", System.Data.DbType.Guid))
            .SetParameter(0, addressTypeGUID)
        End With
        AddressSelect8 = cmAddressSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return AddressSelect8

    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As Global.System.Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' Returns every address belonging to one client, possibly none.
        cmAddressSelect8 = connDefault.GetCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[AddressGUID] ", False)
        With cmAddressSelect8
            If .IDbCommand.Parameters.Count = 0 Then .IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
            .SetParameterGuid(0, clientGUID)
        End With
        AddressSelect8 = cmAddressSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return AddressSelect8

    End Function


    ''' <summary>
    ''' Safe to call repeatedly or without any Open.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Determine if Dispose has been called already, to prevent multiple calls.  
        If Not Me.m_Disposed Then

            ' Set before any release so that an exception below cannot cause a second pass.
            Me.m_Disposed = True

            ' The nested Finally blocks make sure the connection is closed and the DataStore
            ' disposed even if closing the reader throws.
            Try
                If Me.AddressSelect8 IsNot Nothing Then Me.AddressSelect8.Close()
            Finally
                Try
                    ' Explicitly close connections, in case of connection pool exhaustion. 
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as Dispose, for callers that expect Close on a reader-style object.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Leaves dsDefault non-null, which init_reader checks on the next Open.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets per-reader state. init_reader calls it after Dispose and before the new DataStore is
    ''' created.
    ''' </summary>
    Private Sub Initialize()
        Me.m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
