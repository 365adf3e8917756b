' Opens forward-only readers over the DBFieldMapping table in a SQL Server Compact database,
' returning all rows or only those matching a mapping ID or practitioner type, always ordered by
' DBFieldMappingID. Each Open call first disposes any earlier reader, connection and data store,
' then builds a fresh data store from the configured connection string, runs its query and returns
' the live reader. The caller reads from that reader and then calls Close or Dispose on this
' object to release everything.
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class DBFieldMappingDataReader
	Implements IDisposable
#region "DBFieldMappingDataReader"
#Region "Fields"
	Private scmdbuf As String
	Private m_Disposed As Boolean
	Private dsDefault as DataStore
	Private connDefault as ReadWriteConnection
	Private cmDBFieldMappingSelect6 as ReadWriteCommand
	Private DBFieldMappingSelect6 As IDataReader
#End Region
#Region "Constructors/Destructors"
	Public Sub New()
	End Sub
#End Region
#Region "Methods"
	Private Sub init_reader()
		' dsDefault is never set back to Nothing, so every Open after the first calls Dispose
		' here; Dispose does nothing if it has already run.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		' Clearing the flag lets the next Dispose release the resources created by this call.
		m_Disposed = false
	End Sub
	Public Function Open() as IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		cmDBFieldMappingSelect6 = connDefault.GetNewCommand("SELECT TM1.[DBFieldMappingID], TM1.[DBTableID], TM1.[DBFieldName], TM1.[DBFriendlyFieldName], TM1.[DBFieldType], TM1.[UserDefinedFieldName], TM1.[DBFieldInUse], TM1.[PractitionerTypeID] FROM [DBFieldMapping] TM1 ORDER BY TM1.[DBFieldMappingID] ", False)
		' CloseConnection ties the connection's lifetime to the returned reader, so closing the
		' reader also closes the connection.
		DBFieldMappingSelect6 = cmDBFieldMappingSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		Return DBFieldMappingSelect6
	End Function
	Public Function OpenByDBFieldMappingID(dBFieldMappingID As Integer) as IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		cmDBFieldMappingSelect6 = connDefault.GetNewCommand("SELECT TM1.[DBFieldMappingID], TM1.[DBTableID], TM1.[DBFieldName], TM1.[DBFriendlyFieldName], TM1.[DBFieldType], TM1.[UserDefinedFieldName], TM1.[DBFieldInUse], TM1.[PractitionerTypeID] FROM [DBFieldMapping] TM1 WHERE TM1.[DBFieldMappingID] = ? ORDER BY TM1.[DBFieldMappingID] ", False)
		' The parameter is added only while the command has none, and SetParameter fills slot 0,
		' which matches the single ? placeholder.
		If cmDBFieldMappingSelect6.IDbCommand.Parameters.Count = 0 then cmDBFieldMappingSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("DBFieldMappingID", SqlDbType.Int))
		cmDBFieldMappingSelect6.SetParameter(0, dBFieldMappingID)
		DBFieldMappingSelect6 = cmDBFieldMappingSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		Return DBFieldMappingSelect6
	End Function
	Public Function OpenByPractitionerTypeID(practitionerTypeID As Integer) as IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection
		cmDBFieldMappingSelect6 = connDefault.GetNewCommand("SELECT TM1.[DBFieldMappingID], TM1.[DBTableID], TM1.[DBFieldName], TM1.[DBFriendlyFieldName], TM1.[DBFieldType], TM1.[UserDefinedFieldName], TM1.[DBFieldInUse], TM1.[PractitionerTypeID] FROM [DBFieldMapping] TM1 WHERE TM1.[PractitionerTypeID] = ? ORDER BY TM1.[DBFieldMappingID] ", False)
		' Same single-placeholder binding as the ID lookup, here against PractitionerTypeID.
		If cmDBFieldMappingSelect6.IDbCommand.Parameters.Count = 0 then cmDBFieldMappingSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
		cmDBFieldMappingSelect6.SetParameter(0, practitionerTypeID)
		DBFieldMappingSelect6 = cmDBFieldMappingSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		Return DBFieldMappingSelect6
	End Function
	Public Sub Dispose() Implements IDisposable.Dispose
		' The flag makes repeated calls, such as Close after Dispose, do nothing.
		If (Not m_Disposed) Then
			m_Disposed = true
			' The nested Finally blocks still close the connection and run Cleanup when closing
			' the reader throws.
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
	''' <summary>
	''' Close only forwards to Dispose.
	''' </summary>
	Public Sub Close()
	Dispose()
	End Sub
#End Region
#Region "Methods: Private"
	protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose
	End Sub
	Private Sub Initialize()
		m_Disposed = false
		scmdbuf = ""
	End Sub
#End Region
#End Region
End Class
End Namespace
