' Opens forward-only readers over the CalendarVisibility table in a SQL Server Compact database,
' either for all rows or for rows matching one view GUID, practitioner ID or user ID, always
' sorted by UserCalendarViewGUID. Each Open method first calls init_reader, which disposes any
' earlier store and builds a fresh DataStore from the configured connection string. It then gets a
' connection, prepares the command and executes it with CloseConnection. Callers read the returned
' reader and then call Close or Dispose, which closes the reader, the connection and the store in
' that order.
Imports System.Data.SqlServerCE
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class CalendarVisibilityDataReader
Implements System.IDisposable
	#Region " Class Data "
	Dim scmdbuf As String
        Dim dsDefault As Deklarit.Data.DataStore
	Dim connDefault As Deklarit.Data.ReadWriteConnection
	Dim cmCalendarVisibilitySelect6 As Deklarit.Data.ReadWriteCommand
	''' <summary>
	''' The same reader that is returned to the caller; Dispose closes it, so the caller's reader
	''' stops working once this object is disposed.
	''' </summary>
	Private CalendarVisibilitySelect6 As IDataReader
	''' <summary>
	''' Set by Dispose, and cleared again on every Open through init_reader.
	''' </summary>
	Private m_Disposed As Boolean
	#End Region


	Private Sub init_reader()
		' Disposing here closes the reader and connection from an earlier Open before the fields
		' are replaced, so a second Open on one instance ends the first reader.
		If dsDefault IsNot Nothing Then Dispose()

		Initialize()

            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		' Clears the flag so the next Dispose runs its cleanup for the store just created.
		m_Disposed = False

	End Sub


	Public Function Open() As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmCalendarVisibilitySelect6 = connDefault.GetNewCommand( _
			"SELECT" & _
			" TM1.[UserCalendarViewGUID]," & _
			" TM1.[ShowCalendar]," & _
			" TM1.[CalendarReadOnly]," & _
			" TM1.[CalendarBackColour]," & _
			" TM1.[CalendarOrder]," & _
			" TM1.[UserID]," & _
			" TM1.[PractitionerID] AS PractitionerID" & _
			" FROM [CalendarVisibility] TM1" & _
			" ORDER BY" & _
			" TM1.[UserCalendarViewGUID] " _
			, False)

		' With CloseConnection, closing the reader also closes the connection it used.
		CalendarVisibilitySelect6 = cmCalendarVisibilitySelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return CalendarVisibilitySelect6

	End Function
	
	Public Function OpenByUserCalendarViewGUID(ByVal userCalendarViewGUID As System.Guid) As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmCalendarVisibilitySelect6 = connDefault.GetNewCommand( _
			"SELECT" & _
			" TM1.[UserCalendarViewGUID]," & _
			" TM1.[ShowCalendar]," & _
			" TM1.[CalendarReadOnly]," & _
			" TM1.[CalendarBackColour]," & _
			" TM1.[CalendarOrder]," & _
			" TM1.[UserID]," & _
			" TM1.[PractitionerID] AS PractitionerID" & _
			" FROM [CalendarVisibility] TM1" & _
			" WHERE" & _
			" TM1.[UserCalendarViewGUID] = ?" & _
			" ORDER BY" & _
			" TM1.[UserCalendarViewGUID] " _
			, False)

		' The positional parameter is added only when the command has none, so the single ?
		' placeholder gets exactly one parameter, which SetParameter fills at index 0.
		If CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).IDbCommand.Parameters.Count() = 0 Then
			CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).IDbCommand.Parameters.Add( _
				New System.Data.SqlServerCE.SqlCeParameter("UserCalendarViewGUID", SqlDbType.UniqueIdentifier) _
				)
		End If
		CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).SetParameter(0, userCalendarViewGUID)

		CalendarVisibilitySelect6 = cmCalendarVisibilitySelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return CalendarVisibilitySelect6

	End Function
	
	Public Function OpenByPractitionerID(ByVal practitionerID As System.Int32) As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmCalendarVisibilitySelect6 = connDefault.GetNewCommand( _
			"SELECT" & _
			" TM1.[UserCalendarViewGUID]," & _
			" TM1.[ShowCalendar]," & _
			" TM1.[CalendarReadOnly]," & _
			" TM1.[CalendarBackColour]," & _
			" TM1.[CalendarOrder]," & _
			" TM1.[UserID]," & _
			" TM1.[PractitionerID] AS PractitionerID" & _
			" FROM [CalendarVisibility] TM1" & _
			" WHERE" & _
			" TM1.[PractitionerID] = ?" & _
			" ORDER BY" & _
			" TM1.[UserCalendarViewGUID] " _
			, False)

		' Same pattern as the GUID lookup, with an Int parameter matched against PractitionerID.
		If CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).IDbCommand.Parameters.Count() = 0 Then
			CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).IDbCommand.Parameters.Add( _
				New System.Data.SqlServerCE.SqlCeParameter("PractitionerID", SqlDbType.Int) _
				)
		End If
		CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).SetParameter(0, practitionerID)

		CalendarVisibilitySelect6 = cmCalendarVisibilitySelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return CalendarVisibilitySelect6

	End Function
	
	Public Function OpenByUserID(ByVal userID As System.Int32) As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmCalendarVisibilitySelect6 = connDefault.GetNewCommand( _
			"SELECT" & _
			" TM1.[UserCalendarViewGUID]," & _
			" TM1.[ShowCalendar]," & _
			" TM1.[CalendarReadOnly]," & _
			" TM1.[CalendarBackColour]," & _
			" TM1.[CalendarOrder]," & _
			" TM1.[UserID]," & _
			" TM1.[PractitionerID] AS PractitionerID" & _
			" FROM [CalendarVisibility] TM1" & _
			" WHERE" & _
			" TM1.[UserID] = ?" & _
			" ORDER BY" & _
			" TM1.[UserCalendarViewGUID] " _
			, False)

		' Same pattern again, with an Int parameter matched against UserID.
		If CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).IDbCommand.Parameters.Count() = 0 Then
			CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).IDbCommand.Parameters.Add( _
				New System.Data.SqlServerCE.SqlCeParameter("UserID", SqlDbType.Int) _
				)
		End If
		CType(cmCalendarVisibilitySelect6, Deklarit.Data.Command).SetParameter(0, userID)

		CalendarVisibilitySelect6 = cmCalendarVisibilitySelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return CalendarVisibilitySelect6

	End Function

	#Region " IDisposable Support "
	Public Sub Dispose() Implements IDisposable.Dispose

		' The flag makes a repeated Dispose or Close do nothing until the next Open resets it.
		If (Not m_Disposed) Then
			m_Disposed = True
			' The nested Try/Finally blocks let each later step run even if an earlier close
			' throws, so the store is still disposed; the exception still propagates afterwards.
			Try
				If CalendarVisibilitySelect6 IsNot Nothing Then CalendarVisibilitySelect6.Close()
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
	''' Alias for Dispose, so Close and Dispose release the same resources.
	''' </summary>
	Public Sub Close()
		Dispose()
	End Sub

	Protected Sub Cleanup()

		' The store is the last resource released, after the reader and the connection.
		If dsDefault IsNot Nothing Then dsDefault.Dispose()

	End Sub
	#End Region
	
	Private Sub Initialize()

		m_Disposed = False
		scmdbuf = ""

	End Sub

End Class
End Namespace
