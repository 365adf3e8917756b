' Opens readers over the AuditLog table, returning either every row or only the rows matching an
' audit ID, client GUID or user ID, always ordered by AuditID. Each Open method first builds a
' fresh data store through init_reader, then takes a connection, builds the command and returns
' the reader. The reader, connection and command are kept in fields, and each Open call overwrites
' them. The caller reads the returned reader and then calls Dispose or Close, which closes the
' reader, then the connection, and then disposes the store.
Option Explicit On
Option Strict On

Namespace MPBF.SQL

	Public Class AuditLogDataReader
		Implements IDisposable

#Region "Deklarationen"

		''' <summary>
		''' Only ever reset to an empty string by Initialize.
		''' </summary>
		Dim scmdbuf As String

#End Region

#Region "IDisposable Support"

		''' <summary>
		''' Set to True on the first Dispose so later calls do nothing, and set back to False
		''' whenever init_reader builds a new store.
		''' </summary>
		Private m_Disposed As Boolean

		Private dsDefault As Deklarit.Data.DataStore
		Private connDefault As Deklarit.Data.ReadWriteConnection
		Private cmAuditLogSelect7 As Deklarit.Data.ReadWriteCommand

		Private AuditLogSelect7 As IDataReader

		Private Sub init_reader()
			' The m_Disposed check skips a store that Dispose has already released through
			' Cleanup, so it is not disposed twice.
			If dsDefault IsNot Nothing AndAlso Not m_Disposed Then dsDefault.Dispose()
			Initialize()

			dsDefault = New Deklarit.Data.DataStore( _
			New Deklarit.Data.SqlServer2005Handler(), _
			"System.Data.SqlClient", _
			Configuration.ConnectionString, _
			DeklaritTransaction.TransactionSlotName _
			)

			m_Disposed = False
		End Sub

		Public Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			' NOLOCK reads without taking shared locks, so rows from uncommitted transactions can
			' appear in the result.
			cmAuditLogSelect7 = connDefault.GetCommand("SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] FROM [AuditLog] TM1 WITH (NOLOCK) ORDER BY TM1.[AuditID] ", False)

			' CloseConnection ties the connection to the reader, so closing the returned reader
			' also closes the connection.
			AuditLogSelect7 = cmAuditLogSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			Return AuditLogSelect7
		End Function

		Public Function OpenByAuditID(ByVal auditID As Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmAuditLogSelect7 = connDefault.GetCommand("SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] FROM [AuditLog] TM1 WITH (NOLOCK) WHERE TM1.[AuditID] = @AuditID ORDER BY TM1.[AuditID] ", False)
			' The parameter is added only when the command has none, so SetParameter at index 0
			' always targets a single @AuditID slot.
			If cmAuditLogSelect7.IDbCommand.Parameters.Count = 0 Then
				cmAuditLogSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AuditID", DbType.Guid))
			End If
			cmAuditLogSelect7.SetParameter(0, auditID)
			AuditLogSelect7 = cmAuditLogSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			Return AuditLogSelect7
		End Function

		Public Function OpenByAuditClientGUID(ByVal auditClientGUID As Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmAuditLogSelect7 = connDefault.GetCommand("SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] FROM [AuditLog] TM1 WITH (NOLOCK) WHERE TM1.[AuditClientGUID] = @AuditClientGUID ORDER BY TM1.[AuditID] ", False)
			' Same parameter pattern as OpenByAuditID, here with a Guid for the client GUID.
			If cmAuditLogSelect7.IDbCommand.Parameters.Count = 0 Then
				cmAuditLogSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AuditClientGUID", DbType.Guid))
			End If
			cmAuditLogSelect7.SetParameter(0, auditClientGUID)
			AuditLogSelect7 = cmAuditLogSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			Return AuditLogSelect7
		End Function

		Public Function OpenByAuditUserID(ByVal auditUserID As Integer) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmAuditLogSelect7 = connDefault.GetCommand("SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] FROM [AuditLog] TM1 WITH (NOLOCK) WHERE TM1.[AuditUserID] = @AuditUserID ORDER BY TM1.[AuditID] ", False)
			If cmAuditLogSelect7.IDbCommand.Parameters.Count = 0 Then
				' Unlike the other filters, the user ID is bound as Int32.
				cmAuditLogSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AuditUserID", DbType.Int32))
			End If
			cmAuditLogSelect7.SetParameter(0, auditUserID)
			AuditLogSelect7 = cmAuditLogSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			Return AuditLogSelect7
		End Function

		' IDisposable
		Public Sub Dispose() Implements IDisposable.Dispose
			If Not Me.m_Disposed Then
				Me.m_Disposed = True
				' The nested Finally blocks make sure the connection is closed and the store is
				' disposed even if closing the reader throws.
				Try
					If AuditLogSelect7 IsNot Nothing Then AuditLogSelect7.Close()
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
		''' Same as Dispose, so calling Close and then Dispose is harmless.
		''' </summary>
		Public Sub Close()
			Dispose()
		End Sub

		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub

#End Region

#Region "Standardmäßige Vorgangsbeschreibungen"

		''' <summary>
		''' Called by init_reader before the new store is created.
		''' </summary>
		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""
		End Sub

#End Region

	End Class

End Namespace
