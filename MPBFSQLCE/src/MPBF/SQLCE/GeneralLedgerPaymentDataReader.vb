' Reads rows of the GeneralLedgerPayment table from a SQL Server Compact database and hands them
' back as forward-only readers, either all rows or those matching one or two GUID columns, always
' ordered by GeneralLedgerPaymentGUID. Every Open method calls init_reader first, which releases
' whatever the previous call left open and builds a fresh DataStore, so an instance holds at most
' one live reader at a time. The reader, command, connection and store live in shared fields that
' Dispose releases in that order. Callers open, read, then call Dispose or Close.
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class GeneralLedgerPaymentDataReader
	Implements IDisposable

	Private scmdbuf As String
	''' <summary>
	''' Set before any release work in Dispose so repeated calls return early, and cleared again
	''' whenever a new store is built.
	''' </summary>
	Private m_Disposed As Boolean
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection

	''' <summary>
	''' Command and reader of the most recent Open call; each Open overwrites them after the
	''' previous ones have been closed.
	''' </summary>
	Private cmGeneralLedgerPaymentSelect7 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect7 As IDataReader

	Private Sub init_reader()
		' Dispose is a no-op when m_Disposed is already true, so calling Open after Close doesn't
		' release anything twice.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub

	Public Function Open() As IDataReader
		' Each Open call first disposes the previous Open's reader, connection and store, then builds
		' a new data store and replaces the fields.
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmGeneralLedgerPaymentSelect7 = connDefault.GetNewCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)

		' CloseConnection makes closing the returned reader also close its connection, so a caller
		' who only closes the reader still frees the connection.
		GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.ExecuteReader(CommandBehavior.CloseConnection)

		Return GeneralLedgerPaymentSelect7
	End Function

	Public Function OpenByGeneralLedgerPaymentGUID(ByVal generalLedgerPaymentGUID As Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmGeneralLedgerPaymentSelect7 = connDefault.GetNewCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WHERE TM1.[GeneralLedgerPaymentGUID] = ?" & " ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
		' The parameter is added only when the command carries none, so a command that already has
		' parameters is not given duplicates.
		If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("GeneralLedgerPaymentGUID", SqlDbType.UniqueIdentifier))
		End If

		cmGeneralLedgerPaymentSelect7.SetParameter(0, generalLedgerPaymentGUID)


		GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.ExecuteReader(CommandBehavior.CloseConnection)

		Return GeneralLedgerPaymentSelect7
	End Function

	Public Function OpenByGLGUID(ByVal gLGUID As Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmGeneralLedgerPaymentSelect7 = connDefault.GetNewCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WHERE TM1.[GLGUID] = ?" & " ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
		If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
		End If

		cmGeneralLedgerPaymentSelect7.SetParameterGuid(0, gLGUID)


		GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.ExecuteReader(CommandBehavior.CloseConnection)

		Return GeneralLedgerPaymentSelect7
	End Function

	Public Function OpenByGLGUIDGLPaymentForGLGUID(ByVal gLGUID As Guid, ByVal gLPaymentForGLGUID As Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmGeneralLedgerPaymentSelect7 = connDefault.GetNewCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WHERE TM1.[GLGUID] = ?" & " and TM1.[GLPaymentForGLGUID] = ?" & " ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
		' The "?" placeholders are positional, so the parameters must be added and set in the same
		' order as they appear in the SQL: GLGUID at index 0, GLPaymentForGLGUID at index 1.
		If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
			cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
		End If

		cmGeneralLedgerPaymentSelect7.SetParameterGuid(0, gLGUID)
		cmGeneralLedgerPaymentSelect7.SetParameter(1, gLPaymentForGLGUID)


		GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.ExecuteReader(CommandBehavior.CloseConnection)

		Return GeneralLedgerPaymentSelect7
	End Function

	Public Function OpenByGLPaymentForGLGUID(ByVal gLPaymentForGLGUID As Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmGeneralLedgerPaymentSelect7 = connDefault.GetNewCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WHERE TM1.[GLPaymentForGLGUID] = ?" & " ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
		If cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerPaymentSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("GLPaymentForGLGUID", SqlDbType.UniqueIdentifier))
		End If

		cmGeneralLedgerPaymentSelect7.SetParameter(0, gLPaymentForGLGUID)


		GeneralLedgerPaymentSelect7 = cmGeneralLedgerPaymentSelect7.ExecuteReader(CommandBehavior.CloseConnection)

		Return GeneralLedgerPaymentSelect7
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		If m_Disposed Then Return
		m_Disposed = True
		' Nested Try/Finally blocks make sure the connection is closed and the store disposed even
		' if closing the reader throws.
		Try
			If GeneralLedgerPaymentSelect7 IsNot Nothing Then GeneralLedgerPaymentSelect7.Close()

		Finally
			Try
				If connDefault IsNot Nothing Then connDefault.Close()
			Finally
				Cleanup()
			End Try
		End Try
	End Sub

	''' <summary>
	''' Same as Dispose, for callers that expect a Close method.
	''' </summary>
	Public Sub Close()
		Dispose()
	End Sub

	''' <summary>
	''' dsDefault is not set to Nothing here, so the next init_reader still calls Dispose, which
	''' returns at once because m_Disposed is still true.
	''' </summary>
	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

    Private Sub Initialize()
	m_Disposed = False
	scmdbuf = ""
    End Sub

End Class
End Namespace
