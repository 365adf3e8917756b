' Opens forward-only readers over the DBFieldMapping table, returning all rows, rows for one
' mapping ID, or rows for one practitioner type, each ordered by mapping ID. Every Open call goes
' through init_reader, which releases any earlier reader, connection and store, then builds a new
' DataStore from the configured connection string and transaction slot. Dispose, or Close,
' releases the reader, then the connection, then the store.
Option Strict On
Imports vellaLix.MPBF.SQL

Namespace MPBF.SQL

Public Class DBFieldMappingDataReader
	Implements IDisposable

	Private scmdbuf As String
	Private m_Disposed As Boolean

	Private dsDefault As Deklarit.Data.DataStore

	Private connDefault As Deklarit.Data.ReadWriteConnection

	Private cmDBFieldMappingSelect6 As Deklarit.Data.ReadWriteCommand
	Private DBFieldMappingSelect6 As IDataReader

	Sub New()
	End Sub

	Private Sub init_reader()
		' An earlier Open leaves a store behind, so Dispose releases its reader, connection and
		' store before they are replaced. Dispose does nothing if m_Disposed is already true.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		' Clearing the flag lets the next Dispose release this new store.
		m_Disposed = False
	End Sub

	Public Function Open() As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		' WITH (NOLOCK) reads without taking shared locks, so the rows may include changes that
		' are not yet committed.
		cmDBFieldMappingSelect6 = connDefault.GetCommand("SELECT TM1.[DBFieldMappingID], TM1.[DBTableID], TM1.[DBFieldName], TM1.[DBFriendlyFieldName], TM1.[DBFieldType], TM1.[UserDefinedFieldName], TM1.[DBFieldInUse], TM1.[PractitionerTypeID] FROM [DBFieldMapping] TM1 WITH (NOLOCK) ORDER BY TM1.[DBFieldMappingID] ", False)
		' CloseConnection ties the connection to the reader, so closing the returned reader also
		' closes the connection.
		DBFieldMappingSelect6 = cmDBFieldMappingSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		Return DBFieldMappingSelect6
	End Function

	Public Function OpenByDBFieldMappingID(ByVal dBFieldMappingID As Integer) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		cmDBFieldMappingSelect6 = connDefault.GetCommand("SELECT TM1.[DBFieldMappingID], TM1.[DBTableID], TM1.[DBFieldName], TM1.[DBFriendlyFieldName], TM1.[DBFieldType], TM1.[UserDefinedFieldName], TM1.[DBFieldInUse], TM1.[PractitionerTypeID] FROM [DBFieldMapping] TM1 WITH (NOLOCK) WHERE TM1.[DBFieldMappingID] = @DBFieldMappingID ORDER BY TM1.[DBFieldMappingID] ", False)
		' The parameter is added only when the command has none yet. SetParameter(0, ...) then
		' relies on it being the first parameter.
		If cmDBFieldMappingSelect6.IDbCommand.Parameters.Count = 0 Then
			cmDBFieldMappingSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBFieldMappingID", DbType.Int32))
		End If
		cmDBFieldMappingSelect6.SetParameter(0, dBFieldMappingID)
		DBFieldMappingSelect6 = cmDBFieldMappingSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		Return DBFieldMappingSelect6
	End Function

	Public Function OpenByPractitionerTypeID(ByVal practitionerTypeID As Integer) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		cmDBFieldMappingSelect6 = connDefault.GetCommand("SELECT TM1.[DBFieldMappingID], TM1.[DBTableID], TM1.[DBFieldName], TM1.[DBFriendlyFieldName], TM1.[DBFieldType], TM1.[UserDefinedFieldName], TM1.[DBFieldInUse], TM1.[PractitionerTypeID] FROM [DBFieldMapping] TM1 WITH (NOLOCK) WHERE TM1.[PractitionerTypeID] = @PractitionerTypeID ORDER BY TM1.[DBFieldMappingID] ", False)
		If cmDBFieldMappingSelect6.IDbCommand.Parameters.Count = 0 Then
			cmDBFieldMappingSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerTypeID", DbType.Int32))
		End If
		cmDBFieldMappingSelect6.SetParameter(0, practitionerTypeID)
		DBFieldMappingSelect6 = cmDBFieldMappingSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		Return DBFieldMappingSelect6
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			' The flag is set before any release step, so a repeated call returns at once.
			m_Disposed = True
			' Each release step sits in a Finally, so a failure closing the reader still closes
			' the connection and disposes the store.
			Try
				If DBFieldMappingSelect6 IsNot Nothing Then DBFieldMappingSelect6.Close()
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

End Class


End Namespace
