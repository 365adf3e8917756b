' Reads rows of the AuditLog table through a Deklarit DataStore on SQL Server Compact and returns
' a forward-only IDataReader over nine audit columns ordered by AuditID, either unfiltered or
' matched on AuditID, AuditClientGUID or AuditUserID. Each Open method first calls init_reader,
' which tears down what the previous call left open and builds a fresh DataStore. It then takes a
' connection, builds the command, binds at most one parameter and executes it. The store,
' connection, command and reader sit in fields shared by all Open methods, so an instance holds
' one open reader at a time.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Configuration
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class AuditLogDataReader
	Implements IDisposable

	Private scmdbuf As String

	''' <summary>
	''' Set True as soon as Dispose starts so later calls skip teardown; init_reader clears it again
	''' once a new DataStore exists.
	''' </summary>
	Private m_Disposed As Boolean

	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmAuditLogSelect6 As ReadWriteCommand
	Private AuditLogSelect6 As IDataReader

    Public Sub New()
    End Sub

	''' <summary>
	''' Example: calling Open and then OpenByAuditUserID on one instance makes the second call find
	''' dsDefault set and the flag False, so Dispose closes the reader the first call returned
	''' before a new store is built.
	''' </summary>
	Private Sub init_reader()
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub

	Public Function Open() As IDataReader
        init_reader()

	connDefault = dsDefault.GetReadWriteConnection()

	cmAuditLogSelect6 = connDefault.GetNewCommand( _
		"SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], " & _
		"TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], " & _
		"TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] " & _
		"FROM [AuditLog] TM1 " & _
		"ORDER BY TM1.[AuditID] ", False)

' CloseConnection asks that closing the returned reader also close its connection, so a caller
' that only closes the reader still releases it.
AuditLogSelect6 = _
		cmAuditLogSelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return AuditLogSelect6
	End Function

	Public Function OpenByAuditID(ByVal auditID As System.Guid) As IDataReader
        init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmAuditLogSelect6 = connDefault.GetNewCommand( _
			"SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], " & _
			"TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], " & _
			"TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] " & _
			"FROM [AuditLog] TM1 " & _
			"WHERE TM1.[AuditID] = ? " & _
		"ORDER BY TM1.[AuditID] ", False)

		' Adds the single positional parameter only when the command has none, so a command that
		' already carries one is not given a second; SetParameter then fills index 0.
		If cmAuditLogSelect6.IDbCommand.Parameters.Count = 0 Then
		  cmAuditLogSelect6.IDbCommand.Parameters.Add( _
		  New SqlCeParameter("AuditID", SqlDbType.UniqueIdentifier))
		End If

		cmAuditLogSelect6.SetParameter(0, auditID)

		AuditLogSelect6 = _
				cmAuditLogSelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return AuditLogSelect6
	End Function

	Public Function OpenByAuditClientGUID(ByVal auditClientGUID As System.Guid) As IDataReader
        init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmAuditLogSelect6 = connDefault.GetNewCommand( _
			"SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], " & _
			"TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], " & _
			"TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] " & _
			"FROM [AuditLog] TM1 " & _
			"WHERE TM1.[AuditClientGUID] = ? " & _
		"ORDER BY TM1.[AuditID] ", False)

		If cmAuditLogSelect6.IDbCommand.Parameters.Count = 0 Then
		  cmAuditLogSelect6.IDbCommand.Parameters.Add( _
		  New SqlCeParameter("AuditClientGUID", SqlDbType.UniqueIdentifier))
		End If

		cmAuditLogSelect6.SetParameter(0, auditClientGUID)

		AuditLogSelect6 = _
				cmAuditLogSelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return AuditLogSelect6
	End Function

	Public Function OpenByAuditUserID(ByVal auditUserID As Integer) As IDataReader
        init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmAuditLogSelect6 = connDefault.GetNewCommand( _
			"SELECT TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], " & _
			"TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], " & _
			"TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue] " & _
			"FROM [AuditLog] TM1 " & _
			"WHERE TM1.[AuditUserID] = ? " & _
		"ORDER BY TM1.[AuditID] ", False)

		If cmAuditLogSelect6.IDbCommand.Parameters.Count = 0 Then
		  cmAuditLogSelect6.IDbCommand.Parameters.Add( _
		  New SqlCeParameter("AuditUserID", SqlDbType.Int))
		End If

		cmAuditLogSelect6.SetParameter(0, auditUserID)

		AuditLogSelect6 = _
				cmAuditLogSelect6.ExecuteReader(CommandBehavior.CloseConnection)

		Return AuditLogSelect6
	End Function

#Region " IDisposable Support "

	''' <summary>
	''' The nested Try/Finally blocks make the connection close and the DataStore dispose run even
	''' if closing the reader throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If (Not Me.m_Disposed) Then
			Me.m_Disposed = True

			Try
				If AuditLogSelect6 IsNot Nothing Then AuditLogSelect6.Close()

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

#End Region

	''' <summary>
	''' Runs before each new DataStore is created, resetting the disposed flag and the command
	''' buffer.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = False

		scmdbuf = ""
	End Sub

End Class
End Namespace
