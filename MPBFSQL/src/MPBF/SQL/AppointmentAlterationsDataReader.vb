' Gives callers an IDataReader over rows of the AppointmentAlterations table: either all rows, the
' row with one alteration ID, or the rows for one client GUID. Every variant selects the same
' seven columns and orders by AppointmentAlterationID. Each Open call goes through init_reader,
' which releases what the last Open held and builds a new DataStore; it then takes a connection,
' runs one SQL text and keeps the command and reader in fields. Dispose or Close later closes that
' reader and connection and disposes the store. Only one reader is live per instance, so a caller
' must finish reading before calling another Open.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.Data.Sql

Namespace MPBF.SQL
''' <summary>
''' Opens forward-only readers over the appointment change log, one query per filter. Each Open
''' method first disposes the reader an earlier Open left on the same instance.
''' </summary>
Public Class AppointmentAlterationsDataReader
    Implements IDisposable

#Region "Variables"
		Private scmdbuf As String
		''' <summary>
		''' True once Dispose has run; Initialize and init_reader set it back to False so that the
		''' next Dispose closes the newly opened reader.
		''' </summary>
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmAppointmentAlterationsSelect6 As ReadWriteCommand
		''' <summary>
		''' The reader last returned to a caller; the same object is handed out, so the caller's
		''' Close and this class's Dispose act on one reader.
		''' </summary>
		Private AppointmentAlterationsSelect6 As IDataReader
#End Region

#Region "Constructor"
		Public Sub New()
		End Sub
#End Region

#Region "IDisposable Handling"


		Private Sub init_reader()

			' On the first Open dsDefault is Nothing and this step is skipped. After Open,
			' Dispose, Open the flag is already True, so nothing is closed twice.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	                  
			m_Disposed = False

		End Sub

		Public Function Open() As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			cmAppointmentAlterationsSelect6 = connDefault.GetCommand("SELECT TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID] FROM [AppointmentAlterations] TM1 WITH (NOLOCK) ORDER BY TM1.[AppointmentAlterationID] ", False)

			' CloseConnection ties the connection to the reader: closing the returned reader also
			' closes the connection.
			AppointmentAlterationsSelect6 = cmAppointmentAlterationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
			Open = AppointmentAlterationsSelect6

		End Function

		Public Function OpenByAppointmentAlterationID(ByVal appointmentAlterationID As Integer) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			cmAppointmentAlterationsSelect6 = connDefault.GetCommand("SELECT TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID] FROM [AppointmentAlterations] TM1 WITH (NOLOCK) WHERE TM1.[AppointmentAlterationID] = @AppointmentAlterationID ORDER BY TM1.[AppointmentAlterationID] ", False)

			' The parameter is added only while the command has none, so index 0 in SetParameter
			' below refers to @AppointmentAlterationID.
			If cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationID", DbType.Int32))
			End If

			cmAppointmentAlterationsSelect6.SetParameter(0, appointmentAlterationID)

			AppointmentAlterationsSelect6 = cmAppointmentAlterationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByAppointmentAlterationID = AppointmentAlterationsSelect6

		End Function

		Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			cmAppointmentAlterationsSelect6 = connDefault.GetCommand("SELECT TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID] FROM [AppointmentAlterations] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[AppointmentAlterationID] ", False)

			If cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentAlterationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			End If

			cmAppointmentAlterationsSelect6.SetParameterGuid(0, clientGUID)

			AppointmentAlterationsSelect6 = cmAppointmentAlterationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByClientGUID = AppointmentAlterationsSelect6

		End Function


		Public Sub Dispose() Implements IDisposable.Dispose

			' The flag makes a repeat call do nothing until init_reader clears it. The reader is
			' closed first, then the connection, then Cleanup disposes the store, and each step
			' runs even if an earlier one throws.
			If m_Disposed = False Then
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

			If dsDefault IsNot Nothing Then dsDefault.Dispose()

		End Sub

		Private Sub Initialize()

			m_Disposed = False
			scmdbuf = ""

		End Sub

#End Region

End Class

End Namespace
