' Reads the ClientEntryType table's ID and name columns from a SQL Server Compact database,
' ordered by ID, returning either every row or only the rows matching one ID. Each Open call first
' releases any earlier store, connection and reader, builds a fresh DataStore, then returns a live
' reader. Callers read it, then call Close or Dispose, which closes the reader, then the
' connection, then the store.
Imports Deklarit.Data

Namespace MPBF.SQLCE
	Public Class ClientEntryTypeDataReader
		Implements IDisposable
		Private scmdbuf As String
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmClientEntryTypeSelect4 As ReadWriteCommand
		Private ClientEntryTypeSelect4 As IDataReader
		Sub New()
		End Sub
		Private Sub init_reader()
			' Releases a previous reader and connection so a second Open on this instance does not
			' leave them open; skipped before the first Open.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			' Re-arms Dispose, which sets this flag after its first run.
			m_Disposed = False
		End Sub
		Public Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmClientEntryTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[ClientEntryTypeID], TM1.[ClientEntryType] FROM [ClientEntryType] TM1 ORDER BY TM1.[ClientEntryTypeID] ", False)
			' With CloseConnection, closing the returned reader also closes its connection.
			ClientEntryTypeSelect4 = cmClientEntryTypeSelect4.ExecuteReader(CommandBehavior.CloseConnection)
			Return ClientEntryTypeSelect4
		End Function
		Public Function OpenByClientEntryTypeID(clientEntryTypeID As Integer) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmClientEntryTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[ClientEntryTypeID], TM1.[ClientEntryType] FROM [ClientEntryType] TM1 WHERE TM1.[ClientEntryTypeID] = ? ORDER BY TM1.[ClientEntryTypeID] ", False)
			' The ? placeholder is positional, so one parameter is added once and then bound by
			' index 0.
			If cmClientEntryTypeSelect4.IDbCommand.Parameters.Count = 0 Then
				cmClientEntryTypeSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
			End If
			cmClientEntryTypeSelect4.SetParameter(0, clientEntryTypeID)
			ClientEntryTypeSelect4 = cmClientEntryTypeSelect4.ExecuteReader(CommandBehavior.CloseConnection)
			Return ClientEntryTypeSelect4
		End Function
		Public Overloads Sub Dispose() Implements IDisposable.Dispose
			If Not m_Disposed Then
				m_Disposed = True
				' Nested Finally blocks ensure a failure closing the reader still closes the
				' connection and disposes the store.
				Try
					If ClientEntryTypeSelect4 IsNot Nothing Then ClientEntryTypeSelect4.Close()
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
			Me.Dispose()
		End Sub
		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub
		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
		End Sub
	End Class
End Namespace
