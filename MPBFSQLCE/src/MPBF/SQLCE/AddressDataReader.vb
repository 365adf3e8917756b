' Reads rows of the Address table on SQL Server Compact through a Deklarit DataStore, either all
' rows or only those matching one GUID column, with every query ordered by AddressGUID. Every Open
' method follows the same path: init_reader releases whatever a previous Open left and builds a
' fresh store, then a connection and command are taken from that store, a positional parameter is
' bound where the query has one, and the executed reader is returned to the caller. The reader,
' connection and store stay in fields so that Dispose or Close can release them afterwards in that
' order.
Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlServerCe
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Namespace MPBF.SQLCE
''' <summary>
''' Opens one forward-only reader over the Address table. Each Open first releases the reader,
''' connection and store of a previous Open, then overwrites those fields.
''' </summary>
Public Class AddressDataReader
    Implements IDisposable

    Dim scmdbuf As String
    ''' <summary>
    ''' Guards Dispose so repeated calls do nothing; each Open resets it to False so the next
    ''' Dispose releases the newly created objects.
    ''' </summary>
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmAddressSelect7 As ReadWriteCommand
    Private AddressSelect7 As System.Data.IDataReader
    Private Sub init_reader()
        ' On the first Open dsDefault is Nothing, so nothing is disposed; on later Opens the
        ' earlier reader, connection and store are released before their fields are overwritten.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False

    End Sub
    Public Function Open() As System.Data.IDataReader
        'Define the reader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmAddressSelect7 = connDefault.GetNewCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 ORDER BY TM1.[AddressGUID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection, so a
        ' caller may simply close the reader; Dispose still closes both and then disposes the
        ' store.
        AddressSelect7 = CType(cmAddressSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection), System.Data.IDataReader)
        Return AddressSelect7
    End Function
    Public Function OpenByAddressGUID(ByVal addressGUID As System.Guid) As System.Data.IDataReader
        'Define the reader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmAddressSelect7 = connDefault.GetNewCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WHERE TM1.[AddressGUID] = ? ORDER BY TM1.[AddressGUID] ", False)
        ' The parameter is added only when the command has none, so the single ? placeholder is
        ' bound through index 0 below without adding a duplicate entry.
        If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect7.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AddressGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect7.SetParameterGuid(0, addressGUID)
        AddressSelect7 = CType(cmAddressSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection), System.Data.IDataReader)
        Return AddressSelect7
    End Function
    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As System.Guid) As System.Data.IDataReader
        'Define the reader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmAddressSelect7 = connDefault.GetNewCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WHERE TM1.[PostcodeGUID] = ? ORDER BY TM1.[AddressGUID] ", False)
        If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect7.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect7.SetParameterGuid(0, postcodeGUID)
        AddressSelect7 = CType(cmAddressSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection), System.Data.IDataReader)
        Return AddressSelect7
    End Function
    Public Function OpenByAddressTypeGUID(ByVal addressTypeGUID As System.Guid) As System.Data.IDataReader
        'Define the reader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmAddressSelect7 = connDefault.GetNewCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WHERE TM1.[AddressTypeGUID] = ? ORDER BY TM1.[AddressGUID] ", False)
        If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect7.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AddressTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect7.SetParameter(0, addressTypeGUID)
        AddressSelect7 = CType(cmAddressSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection), System.Data.IDataReader)
        Return AddressSelect7
    End Function
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As System.Data.IDataReader
        'Define the reader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmAddressSelect7 = connDefault.GetNewCommand("SELECT TM1.[AddressGUID], TM1.[AddressLine1], TM1.[AddressLine2], TM1.[ClientGUID], TM1.[AddressTypeGUID], TM1.[PostcodeGUID] FROM [Address] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[AddressGUID] ", False)
        If cmAddressSelect7.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect7.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect7.SetParameterGuid(0, clientGUID)
        AddressSelect7 = CType(cmAddressSelect7.ExecuteReader(System.Data.CommandBehavior.CloseConnection), System.Data.IDataReader)
        Return AddressSelect7
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before anything is released, so a second call, or Close after Dispose,
        ' does nothing even if one of the releases below throws.
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks make the connection close and Cleanup run even when
            ' closing the reader throws, and Cleanup still runs if closing the connection throws.
            Try
                If AddressSelect7 IsNot Nothing Then AddressSelect7.Close()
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
    ''' Same effect as Dispose; because of the m_Disposed flag, calling both Close and Dispose is
    ''' harmless.
    ''' </summary>
    Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the store last, after the reader and connection obtained from it have been closed.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Called from init_reader after any Dispose, so m_Disposed is False again before the new
    ''' store, connection and reader are created.
    ''' </summary>
    Private Sub Initialize()
        'Define the respective objects
        m_Disposed = False
        scmdbuf = ""
    End Sub
End Class
End Namespace
