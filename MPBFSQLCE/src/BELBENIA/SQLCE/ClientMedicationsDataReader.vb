' Opens forward-only readers over the ClientMedications table, returning every row or only rows
' matching one GUID column, always sorted by ClientMedicationGUID. Each Open method first calls
' init_reader, which releases whatever the previous open left behind and builds a fresh DataStore.
' It then takes a connection from that store, builds the command and returns the executed reader.
' One reader is live per instance at a time. The caller reads rows and then calls Close or
' Dispose, which closes the reader, then the connection, then disposes the store.
Imports System.Data.SqlServerCe
Imports System.Configuration

Namespace MPBF.SQLCE
Public Class ClientMedicationsDataReader
    Implements IDisposable

#Region " private components "

Private scmdbuf As String
''' <summary>
''' Once Dispose has run, further Close or Dispose calls return at once.
''' </summary>
Private m_Disposed As Boolean

''' <summary>
''' These four fields hold the store, connection, command and reader of the most recent open, and
''' each Open overwrites them.
''' </summary>
Private dsDefault As Deklarit.Data.DataStore
Private connDefault As Deklarit.Data.ReadWriteConnection
Private cmClientMedicationsSelect6 As Deklarit.Data.ReadWriteCommand
Private ClientMedicationsSelect6 As IDataReader

#End Region

#Region "Constructors"

Public Sub New()
End Sub

#End Region

#Region "Reader class"
Private Sub init_reader()
    ' A non-null store means an earlier open happened. Cleanup does not null the store, so after
    ' an explicit Close this Dispose call finds the flag already set and does nothing.
    If dsDefault IsNot Nothing Then Dispose()

    Me.Initialize()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    ' Clearing the flag lets this instance be opened again after Dispose. Each Open call releases
    ' and then replaces the store, connection, command and reader.
    m_Disposed = False

End Sub

Public Function Open() As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()

    cmClientMedicationsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 ORDER BY TM1.[ClientMedicationGUID] ", False)
    ' CloseConnection ties the connection's lifetime to the reader, so closing the reader also
    ' closes its connection.
    ClientMedicationsSelect6 = cmClientMedicationsSelect6.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    ' The caller receives the same reader this instance holds, so it stops working once Close or
    ' Dispose runs.
    Return ClientMedicationsSelect6
End Function

Public Function OpenByClientMedicationGUID(ByVal clientMedicationGUID As Guid) As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()

    cmClientMedicationsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 WHERE TM1.[ClientMedicationGUID] = ? ORDER BY TM1.[ClientMedicationGUID] ", False)
    ' The query has a single positional ? placeholder. This check keeps the command at one
    ' parameter, so index 0 below always binds that placeholder.
    If cmClientMedicationsSelect6.IDbCommand.Parameters.Count = 0 Then
        cmClientMedicationsSelect6.IDbCommand.Parameters.Add( _
            New System.Data.SqlServerCe.SqlCeParameter("ClientMedicationGUID", SqlDbType.UniqueIdentifier))
    End If
    cmClientMedicationsSelect6.SetParameterGuid(0, clientMedicationGUID)
    ClientMedicationsSelect6 = cmClientMedicationsSelect6.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    Return ClientMedicationsSelect6
End Function

''' <summary>
''' Works like OpenByClientMedicationGUID, but filters on MedicationGUID and can return many rows.
''' </summary>
Public Function OpenByMedicationGUID(ByVal medicationGUID As Guid) As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()

    cmClientMedicationsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 WHERE TM1.[MedicationGUID] = ? ORDER BY TM1.[ClientMedicationGUID] ", False)
    If cmClientMedicationsSelect6.IDbCommand.Parameters.Count = 0 Then
        cmClientMedicationsSelect6.IDbCommand.Parameters.Add( _
            New System.Data.SqlServerCe.SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
    End If
    cmClientMedicationsSelect6.SetParameterGuid(0, medicationGUID)
    ClientMedicationsSelect6 = cmClientMedicationsSelect6.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    Return ClientMedicationsSelect6
End Function

''' <summary>
''' Works like OpenByClientMedicationGUID, but filters on ClientGUID and can return many rows.
''' </summary>
Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
    init_reader()

    connDefault = dsDefault.GetReadWriteConnection()

    cmClientMedicationsSelect6 = connDefault.GetNewCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[ClientMedicationGUID] ", False)
    If cmClientMedicationsSelect6.IDbCommand.Parameters.Count = 0 Then
        cmClientMedicationsSelect6.IDbCommand.Parameters.Add( _
            New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
    End If
    cmClientMedicationsSelect6.SetParameterGuid(0, clientGUID)
    ClientMedicationsSelect6 = cmClientMedicationsSelect6.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

    Return ClientMedicationsSelect6
End Function

Public Sub Dispose() Implements IDisposable.Dispose
    If Not m_Disposed Then
        m_Disposed = True
        ' The nested Finally blocks mean the connection still closes and the store is still
        ' disposed even if closing the reader throws.
        Try
            If ClientMedicationsSelect6 IsNot Nothing Then ClientMedicationsSelect6.Close()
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
''' Disposes only the store and leaves the field set, which the null check in init_reader relies on.
''' </summary>
Protected Sub Cleanup()
    If dsDefault IsNot Nothing Then dsDefault.Dispose()
End Sub

''' <summary>
''' Runs before the new store is created.
''' </summary>
Private Sub Initialize()
    m_Disposed = False
    scmdbuf = ""
End Sub
#End Region

End Class


End Namespace
