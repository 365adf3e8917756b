' Reads rows of the Locations table from a SQL Server Compact database through a Deklarit data
' store, returning a forward-only IDataReader over all locations, one location by ID, or the
' locations sharing a postcode GUID. Each Open method runs init_reader to build a fresh store,
' takes a read-write connection from it, prepares a SELECT of the same thirteen columns and keeps
' the command and reader in fields. The returned reader stays owned by this object: the next Open
' call or Dispose closes it, so a caller must finish reading before issuing another query.
Option Explicit On 
Option Strict On
Imports System
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Namespace MPBF.SQLCE
''' <summary>
''' Each Open call first disposes the previous Open's reader, connection and store, then rebuilds
''' the store and replaces the stored reader, connection and command.
''' </summary>
Public Class LocationsDataReader
    Implements IDisposable
    Private scmdbuf As String
    ''' <summary>
    ''' Makes Dispose act only once, so repeated Dispose or Close calls do nothing. Initialize and
    ''' init_reader clear it, so the object can be reused after disposal.
    ''' </summary>
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmLocationsSelect5 As Deklarit.Data.ReadWriteCommand
    Private LocationsSelect5 As System.Data.IDataReader

#Region " Data Reader Methods "

    Private Sub init_reader()
        ' After an earlier Dispose the store field is still set but m_Disposed is True, so this
        ' call does nothing. Otherwise it closes the previous reader, connection and store before
        ' they are replaced.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmLocationsSelect5 = connDefault.GetNewCommand("SELECT TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID] FROM [Locations] TM1 ORDER BY TM1.[LocationID] ", False)
        ' With CloseConnection, closing the returned reader also closes its connection. Dispose
        ' still calls connDefault.Close afterwards.
        LocationsSelect5 = cmLocationsSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return LocationsSelect5
    End Function

    Public Function OpenByLocationID(ByVal locationID As Integer) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmLocationsSelect5 = connDefault.GetNewCommand("SELECT TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID] FROM [Locations] TM1 WHERE TM1.[LocationID] = ? ORDER BY TM1.[LocationID] ", False)
        ' The positional ? takes exactly one parameter. Adding it only when the command has none
        ' keeps index 0 in SetParameter pointing at that slot.
        If cmLocationsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmLocationsSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("LocationID", System.Data.SqlDbType.Int))
        End If
        cmLocationsSelect5.SetParameter(0, locationID)
        LocationsSelect5 = cmLocationsSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return LocationsSelect5
    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' Ordering by LocationID returns locations that share a postcode in ID order. For example,
        ' IDs 7 and 3 come back as 3 then 7.
        cmLocationsSelect5 = connDefault.GetNewCommand("SELECT TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID] FROM [Locations] TM1 WHERE TM1.[PostcodeGUID] = ? ORDER BY TM1.[LocationID] ", False)
        If cmLocationsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmLocationsSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmLocationsSelect5.SetParameterGuid(0, postcodeGUID)
        LocationsSelect5 = cmLocationsSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return LocationsSelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Finally blocks make sure the connection is closed and the store is
            ' disposed even if closing the reader throws.
            Try
                If LocationsSelect5 IsNot Nothing Then LocationsSelect5.Close()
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

    ''' <summary>
    ''' Only the store is disposed here, and no field is set to Nothing. Later Dispose calls
    ''' therefore depend on m_Disposed to skip objects that were already released.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region

#Region " Constructors/Destructors/Initializers "

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

    Public Sub New()
    End Sub

#End Region

End Class
End Namespace
