' Opens forward-only readers over the AppointmentAlterations table, either all rows or those
' matching one alteration ID or one client GUID, always ordered by AppointmentAlterationID. Each
' Open method runs the same sequence: init_reader releases anything left from a previous call and
' builds a fresh DataStore, a read-write connection is taken from it, a command is built and
' executed, and the resulting reader is both kept in a field and returned. Because the instance
' holds only one reader, connection and store, calling any Open method closes the reader handed
' out by the previous call.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe

Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQLCE

  Public Class AppointmentAlterationsDataReader
    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmAppointmentAlterationsSelect6 As Deklarit.Data.ReadWriteCommand
    Private AppointmentAlterationsSelect6 As IDataReader

    Sub New()

    End Sub

    ''' <summary>
    ''' Dispose is called only when a store already exists, so a never-opened instance skips
    ''' teardown; Initialize then clears m_Disposed so the next Dispose releases the new resources
    ''' instead of being skipped.
    ''' </summary>
    Private Sub init_reader()
      If dsDefault IsNot Nothing Then Dispose()
      Call Initialize()
      dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False
    End Sub


    Public Function Open() As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentAlterationsSelect6 = connDefault.GetNewCommand("SELECT TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID] FROM [AppointmentAlterations] TM1 ORDER BY TM1.[AppointmentAlterationID] ", False)

      ' CloseConnection ties the connection's lifetime to the reader, so a caller that only closes
      ' the returned reader also releases the connection.
      AppointmentAlterationsSelect6 = cmAppointmentAlterationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentAlterationsSelect6
    End Function

    Public Function OpenByAppointmentAlterationID(ByVal appointmentAlterationID As Integer) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentAlterationsSelect6 = connDefault.GetNewCommand("SELECT TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID] FROM [AppointmentAlterations] TM1 WHERE TM1.[AppointmentAlterationID] = ? ORDER BY TM1.[AppointmentAlterationID] ", False)
      ' The parameter is added only when the command has none, so the single positional ?
      ' placeholder never gets a second parameter; SetParameter then fills it by index 0.
      If (cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentAlterationID", SqlDbType.Int))
      End If
      cmAppointmentAlterationsSelect6.SetParameter(0, appointmentAlterationID)
      AppointmentAlterationsSelect6 = cmAppointmentAlterationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentAlterationsSelect6
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
      Call init_reader()

      connDefault = dsDefault.GetReadWriteConnection()

      cmAppointmentAlterationsSelect6 = connDefault.GetNewCommand("SELECT TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID] FROM [AppointmentAlterations] TM1 WHERE TM1.[ClientGUID] = ? ORDER BY TM1.[AppointmentAlterationID] ", False)
      If (cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Count = 0) Then
        cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
      End If
      cmAppointmentAlterationsSelect6.SetParameterGuid(0, clientGUID)
      AppointmentAlterationsSelect6 = cmAppointmentAlterationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
      Return AppointmentAlterationsSelect6
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
      ' m_Disposed is set before anything is released, so a repeated Dispose or Close does
      ' nothing; the nested Finally blocks make the connection close and the store disposal run
      ' even if closing the reader throws.
      If Not m_Disposed Then
        m_Disposed = True
        Try
          If AppointmentAlterationsSelect6 IsNot Nothing Then AppointmentAlterationsSelect6.Close()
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
      If dsDefault IsNot Nothing Then Call dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
      m_Disposed = False
      scmdbuf = ""
    End Sub

  End Class

End Namespace
