' Returns IDataReaders over the Appointments table left-joined to Client, Users and Items, so each
' row carries the client's names, the practitioner's names and title GUID, and the item
' description next to the appointment's own columns. Every Open variant shares one select list and
' ORDER BY AppointmentGUID and differs only in its WHERE filter, so code that maps columns by name
' or ordinal works for any of them. Each call runs init_reader to release the previous reader and
' create a new DataStore; it then gets a connection, builds the command, binds at most one
' parameter and executes. The instance keeps the store, connection, command and reader in fields
' until Dispose or Close releases them.
Option Strict Off
Option Explicit On 

Imports System
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.Data.Sql

Namespace MPBF.SQL
''' <summary>
''' Opens forward-only readers over appointments, joined to client, practitioner and item details,
''' with one query per filter. Each Open method first disposes the reader an earlier Open left on
''' the same instance.
''' </summary>
Public Class AppointmentsDataReader
    Implements IDisposable

#Region "Variables"
		Private scmdbuf As String
		''' <summary>
		''' Set by Dispose before any close runs and cleared on each Open; it is what makes a second
		''' Dispose between two Opens do nothing.
		''' </summary>
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		''' <summary>
		''' Command for the most recent Open; each Open replaces it with the command built for its
		''' own SQL text.
		''' </summary>
		Private cmAppointmentsSelect11 As ReadWriteCommand
		''' <summary>
		''' The reader handed back by the most recent Open; Dispose closes this exact object, so a
		''' caller still reading it loses it when another Open runs.
		''' </summary>
		Private AppointmentsSelect11 As IDataReader
#End Region

#Region "Constructor"
		Public Sub New()
		End Sub
#End Region

#Region "IDisposable Handling"


		Private Sub init_reader()

			' On the first Open dsDefault is Nothing and Dispose is skipped. On Open, Dispose,
			' Open the store is still assigned but the flag is True, so this Dispose returns at
			' once and nothing is closed twice.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			' A new store is built on every Open, and the connection string is read again each
			' time rather than kept from an earlier call.
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	                  
			m_Disposed = False

		End Sub

		Public Function Open() As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			' The LEFT JOINs keep every appointment even when a joined row is missing: an
			' appointment whose PractitionerID matches no Users row still comes back, with
			' PractitionerFirstName, PractitionerLastName and PractitionerTitleGUID as DBNull.
			' WITH (NOLOCK) on all four tables reads without shared locks, so rows from
			' uncommitted transactions can appear.
			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) ORDER BY TM1.[AppointmentGUID] ", False)

			' CloseConnection means closing the returned reader also closes connDefault, so a
			' caller that only closes the reader still frees the connection.
			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			Open = AppointmentsSelect11

		End Function

		Public Function OpenByAppointmentGUID(ByVal appointmentGUID As System.Guid) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[AppointmentGUID] = @AppointmentGUID ORDER BY TM1.[AppointmentGUID] ", False)

			' The parameter is added only when the command has none, so the single parameter sits
			' at index 0, which the next line fills.
			If cmAppointmentsSelect11.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentsSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
			End If

			' The GUID is bound as a Guid value; because AppointmentGUID is the filter, the reader
			' yields that appointment's row or none.
			cmAppointmentsSelect11.SetParameterGuid(0, appointmentGUID)

			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByAppointmentGUID = AppointmentsSelect11

		End Function

		Public Function OpenByCancellationReasonGUID(ByVal cancellationReasonGUID As System.Guid) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			' Equality against a parameter never matches NULL, so appointments whose
			' CancellationReasonGUID is NULL are never returned by this variant.
			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[CancellationReasonGUID] = @CancellationReasonGUID ORDER BY TM1.[AppointmentGUID] ", False)

			If cmAppointmentsSelect11.IDbCommand.Parameters.Count = 0 Then
				' Declared as DbType.Guid to match the uniqueidentifier filter column.
				cmAppointmentsSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
			End If

			cmAppointmentsSelect11.SetParameterGuid(0, cancellationReasonGUID)

			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByCancellationReasonGUID = AppointmentsSelect11

		End Function

		Public Function OpenByAppointmentItemGUID(ByVal appointmentItemGUID As System.Guid) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			' Filters on the same column that joins to Items, so every row returned shares one
			' ItemDescription, or DBNull in each row if no Items row has that GUID.
			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[AppointmentItemGUID] = @AppointmentItemGUID ORDER BY TM1.[AppointmentGUID] ", False)

			If cmAppointmentsSelect11.IDbCommand.Parameters.Count = 0 Then
				' The parameter is declared as DbType.Guid before the value is set at index 0.
				cmAppointmentsSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", DbType.Guid))
			End If

			cmAppointmentsSelect11.SetParameter(0, appointmentItemGUID)

			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByAppointmentItemGUID = AppointmentsSelect11

		End Function

		Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			' Filters on the column that also drives the Client join, so LastName and FirstName
			' are the same on every row returned.
			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[AppointmentGUID] ", False)

			If cmAppointmentsSelect11.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentsSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			End If

			cmAppointmentsSelect11.SetParameterGuid(0, clientGUID)

			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByClientGUID = AppointmentsSelect11

		End Function

		Public Function OpenByPractitionerID(ByVal practitionerID As Integer) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			' PractitionerID is both the filter and the Users join key, so for practitioner 7
			' every row carries the names of user 7, or DBNull in each row if no such user exists.
			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[PractitionerID] = @PractitionerID ORDER BY TM1.[AppointmentGUID] ", False)

			If cmAppointmentsSelect11.IDbCommand.Parameters.Count = 0 Then
				' An Int32 parameter, matching the integer argument set at index 0 below.
				cmAppointmentsSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
			End If

			cmAppointmentsSelect11.SetParameter(0, practitionerID)

			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByPractitionerID = AppointmentsSelect11

		End Function

		Public Function OpenByAppointmentCreatedBy(ByVal appointmentCreatedBy As Integer) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			' AppointmentCreatedBy is not joined to Users, so this variant yields only the raw
			' creator ID; the practitioner name columns still describe PractitionerID.
			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[AppointmentCreatedBy] = @AppointmentCreatedBy ORDER BY TM1.[AppointmentGUID] ", False)

			If cmAppointmentsSelect11.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentsSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", DbType.Int32))
			End If

			cmAppointmentsSelect11.SetParameter(0, appointmentCreatedBy)

			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByAppointmentCreatedBy = AppointmentsSelect11

		End Function

		Public Function OpenByLabelID(ByVal labelID As Integer) As IDataReader

			init_reader()

			connDefault = dsDefault.GetReadWriteConnection()

			' Rows come back in AppointmentGUID order, as in every other variant, not in date or
			' time order.
			cmAppointmentsSelect11 = connDefault.GetCommand("SELECT TM1.[AppointmentDate], TM1.[AppointmentGUID], TM1.[AppointmentCreated], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[TypeID], TM1.[StatusID], TM1.[AppointmentCancelled], TM1.[AppointmentTypeID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], TM1.[AppointmentNotes], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], T4.[ItemDescription], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], T2.[LastName], T2.[FirstName], TM1.[ClientGUID], TM1.[CancellationReasonGUID], TM1.[AppointmentCreatedBy] AS AppointmentCreatedBy, TM1.[PractitionerID] AS PractitionerID, T3.[UserTitleGUID] AS PractitionerTitleGUID, TM1.[LabelID] AS LabelID, TM1.[AppointmentItemGUID] AS AppointmentItemGUID FROM ((([Appointments] TM1 WITH (NOLOCK) LEFT JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) WHERE TM1.[LabelID] = @LabelID ORDER BY TM1.[AppointmentGUID] ", False)

			If cmAppointmentsSelect11.IDbCommand.Parameters.Count = 0 Then
				cmAppointmentsSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", DbType.Int32))
			End If

			cmAppointmentsSelect11.SetParameter(0, labelID)

			AppointmentsSelect11 = cmAppointmentsSelect11.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByLabelID = AppointmentsSelect11

		End Function


		''' <summary>
		''' Closes the reader and connection an Open method set, if any. Calling it a second time
		''' does nothing until the next Open. The nested Finally blocks ensure the connection is
		''' closed and the store disposed even if closing the reader throws.
		''' </summary>
		Public Sub Dispose() Implements IDisposable.Dispose

			' Because the flag is set before anything is closed, a close that throws is not
			' retried by a later Dispose; only the next Open's init_reader resets it.
			If m_Disposed = False Then
				m_Disposed = True
				Try
					If AppointmentsSelect11 IsNot Nothing Then AppointmentsSelect11.Close()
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
		''' Same effect as Dispose, so an instance can be released either way or used in a Using
		''' block.
		''' </summary>
		Public Sub Close()
			Dispose()
		End Sub

		''' <summary>
		''' Disposes the store as the last step of Dispose. The field is not set to Nothing, so
		''' init_reader still sees a store and relies on m_Disposed to skip a repeat Dispose.
		''' </summary>
		Protected Sub Cleanup()

			If dsDefault IsNot Nothing Then dsDefault.Dispose()

		End Sub

		''' <summary>
		''' Called from init_reader before the new store is built, so the flag is False again by the
		''' time the new reader exists.
		''' </summary>
		Private Sub Initialize()

			m_Disposed = False
			scmdbuf = ""

		End Sub

#End Region

End Class

End Namespace
