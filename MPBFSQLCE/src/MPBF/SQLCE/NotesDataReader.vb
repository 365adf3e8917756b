' Opens forward-only readers over the Notes table of a SQL Server Compact database; every query
' returns the same ten columns ordered by NoteGUID, and each variant adds a different equality
' filter. Each Open call runs init_reader, which releases whatever the previous call left and
' builds a new DataStore. It then gets a connection, builds the command, binds positional
' parameters and executes with CommandBehavior.CloseConnection. An instance holds one live reader
' at a time, so calling any Open again closes the reader it returned before. Callers must call
' Close or Dispose when finished so that the reader, connection and datastore are released.
Imports vellaLix.MPBF
Imports vellaLix.MPBF.HelperTypes

Namespace MPBF.SQLCE
Public Class NotesDataReader
	Implements IDisposable

	'	Implement the private accessory variables.
	Dim scmdbuf As String
	''' <summary>
	''' Guards Dispose so that the objects of one Open call are released once; init_reader sets it
	''' back to False for each new call.
	''' </summary>
	Private m_Disposed As Boolean
	Dim dsDefault As Deklarit.Data.DataStore
	Dim connDefault As Deklarit.Data.ReadWriteConnection
	Dim cmNotesSelect9 As Deklarit.Data.ReadWriteCommand
	Dim NotesSelect9 As System.Data.IDataReader

	''' <summary>
	''' Each Open call first releases the datastore, connection, command and reader of the previous
	''' call, then replaces them.
	''' </summary>
	Private Sub init_reader()
		' On the first call dsDefault is Nothing, so nothing is disposed. After an explicit Close
		' the flag is already True, so this call does nothing.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub

	Public Function Open() As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		' The command text has no ? placeholders, so no parameters are bound. Closing the returned
		' reader also closes connDefault through CloseConnection.
		cmNotesSelect9 = connDefault.GetNewCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 ORDER BY TM1.[NoteGUID] ", False)

		'Datareader
		NotesSelect9 = cmNotesSelect9.ExecuteReader(CommandBehavior.CloseConnection)
		Return NotesSelect9

	End Function

	Public Function OpenByNoteGUID(ByVal noteGUID As Guid) As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmNotesSelect9 = connDefault.GetNewCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WHERE TM1.[NoteGUID] = ? ORDER BY TM1.[NoteGUID] ", False)

		'Parameters
		If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
			' Parameters are positional and bound by index in the order the ? marks appear in the
			' SQL, not by name. They are added only when the command has none yet, so a command
			' that already has parameters keeps its list and only the values are reset.
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("NoteGUID", System.Data.SqlDbType.UniqueIdentifier))
		End If
		' Index 0 is the only ? in the WHERE clause, NoteGUID. At most one row is expected only if
		' NoteGUID values are unique in the table.
		cmNotesSelect9.SetParameterGuid(0, noteGUID)

		'Datareader
		NotesSelect9 = cmNotesSelect9.ExecuteReader(CommandBehavior.CloseConnection)
		Return NotesSelect9

	End Function

	Public Function OpenBySendToUserID(ByVal sendToUserID As Int32) As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmNotesSelect9 = connDefault.GetNewCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WHERE TM1.[SendToUserID] = ? ORDER BY TM1.[NoteGUID] ", False)

		'Parameters
		If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
			' Filters on the recipient column SendToUserID. OpenByUserID filters on UserID
			' instead.
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SendToUserID", System.Data.SqlDbType.Int))
		End If
		cmNotesSelect9.SetParameter(0, sendToUserID)

		'Datareader
		NotesSelect9 = cmNotesSelect9.ExecuteReader(CommandBehavior.CloseConnection)
		Return NotesSelect9

	End Function

	Public Function OpenBySendToUserIDUserAcknowledged(ByVal sendToUserID As Int32, ByVal userAcknowledged As Boolean) As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmNotesSelect9 = connDefault.GetNewCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WHERE TM1.[UserAcknowledged] = ? and TM1.[SendToUserID] = ? ORDER BY TM1.[NoteGUID] ", False)

		'Parameters
		If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
			' The SQL tests UserAcknowledged before SendToUserID, so the parameter order is the
			' reverse of the method's arguments. For example, the call (5, True) binds index 0 to
			' True and index 1 to 5.
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserAcknowledged", System.Data.SqlDbType.Bit))
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SendToUserID", System.Data.SqlDbType.Int))
		End If
		cmNotesSelect9.SetParameter(0, userAcknowledged)
		cmNotesSelect9.SetParameter(1, sendToUserID)

		'Datareader
		NotesSelect9 = cmNotesSelect9.ExecuteReader(CommandBehavior.CloseConnection)
		Return NotesSelect9

	End Function

	Public Function OpenBySendToUserIDUserAcknowledgedSendAsPopup(ByVal sendToUserID As Int32, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean) As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmNotesSelect9 = connDefault.GetNewCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WHERE TM1.[SendAsPopup] = ? and TM1.[UserAcknowledged] = ? and TM1.[SendToUserID] = ? ORDER BY TM1.[NoteGUID] ", False)

		'Parameters
		If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
			' The order follows the WHERE clause: SendAsPopup, then UserAcknowledged, then
			' SendToUserID. The argument order differs, so index 0 takes the third argument.
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SendAsPopup", System.Data.SqlDbType.Bit))
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserAcknowledged", System.Data.SqlDbType.Bit))
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SendToUserID", System.Data.SqlDbType.Int))
		End If
		cmNotesSelect9.SetParameter(0, sendAsPopup)
		cmNotesSelect9.SetParameter(1, userAcknowledged)
		cmNotesSelect9.SetParameter(2, sendToUserID)

		'Datareader
		NotesSelect9 = cmNotesSelect9.ExecuteReader(CommandBehavior.CloseConnection)
		Return NotesSelect9

	End Function

	Public Function OpenBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(ByVal sendToUserID As Int32, ByVal userAcknowledged As Boolean, ByVal sendAsPopup As Boolean, ByVal noteDate As Date) As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmNotesSelect9 = connDefault.GetNewCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WHERE TM1.[SendAsPopup] = ? and TM1.[UserAcknowledged] = ? and TM1.[NoteDate] = ? and TM1.[SendToUserID] = ? ORDER BY TM1.[NoteGUID] ", False)

		'Parameters
		If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SendAsPopup", System.Data.SqlDbType.Bit))
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserAcknowledged", System.Data.SqlDbType.Bit))
			' NoteDate is compared with plain equality, so the full DateTime value must match. A
			' value of midnight does not match a row stored with 09:30 on the same day.
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("NoteDate", System.Data.SqlDbType.DateTime))
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SendToUserID", System.Data.SqlDbType.Int))
		End If
		cmNotesSelect9.SetParameter(0, sendAsPopup)
		cmNotesSelect9.SetParameter(1, userAcknowledged)
		' Index 2 is the third ? in the WHERE clause, NoteDate, which sits between
		' UserAcknowledged and SendToUserID.
		cmNotesSelect9.SetParameterDate(2, noteDate)
		cmNotesSelect9.SetParameter(3, sendToUserID)

		'Datareader
		NotesSelect9 = cmNotesSelect9.ExecuteReader(CommandBehavior.CloseConnection)
		Return NotesSelect9

	End Function

	Public Function OpenByUserID(ByVal userID As Int32) As System.Data.IDataReader
		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		' Same ten columns and ordering as Open, restricted to rows whose UserID equals the
		' argument.
		cmNotesSelect9 = connDefault.GetNewCommand("SELECT TM1.[NoteGUID], TM1.[NoteCreated], TM1.[IsPublic], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[NoteText], TM1.[NoteDate], TM1.[SendToUserID], TM1.[UserAcknowledgedTime], TM1.[UserID] FROM [Notes] TM1 WHERE TM1.[UserID] = ? ORDER BY TM1.[NoteGUID] ", False)

		'Parameters
		If cmNotesSelect9.IDbCommand.Parameters.Count = 0 Then
			cmNotesSelect9.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", System.Data.SqlDbType.Int))
		End If
		cmNotesSelect9.SetParameter(0, userID)

		'Datareader
		NotesSelect9 = cmNotesSelect9.ExecuteReader(CommandBehavior.CloseConnection)
		Return NotesSelect9

	End Function

	''' <summary>
	''' Releases objects in dependency order: reader, then connection, then datastore. The flag is
	''' set first so a failure partway through is not retried. The nested Finally blocks let the
	''' later steps run even when an earlier Close throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			'	Code to dispose the datareader.
			m_Disposed = True
			Try
				If NotesSelect9 IsNot Nothing Then NotesSelect9.Close()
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
	''' Same as Dispose. Any Open method may be called afterwards because init_reader rebuilds
	''' everything.
	''' </summary>
	Public Sub Close()
		Dispose()
	End Sub

	'	Despite its name, the Cleanup method is called inside a Finally block
	'	to ensure that the object's resources are always disposed of.
	Protected Sub Cleanup()
		' The datastore is disposed but the field keeps its reference. init_reader therefore still
		' finds it non-Nothing and calls Dispose, which the flag turns into a no-op.
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Called by init_reader before the new DataStore is created, resetting the flag and the
	''' command buffer.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = False
		scmdbuf = ""
	End Sub

End Class
End Namespace
