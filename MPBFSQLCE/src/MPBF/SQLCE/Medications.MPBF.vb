' Reads the Medications table of a SQL Server Compact database, either every row or the rows
' matching one GUID, sorted by MedicationGUID. Each open call builds a new DataStore from the
' configured connection string, takes a read-write connection from it and returns the command's
' reader. Dispose closes the reader, then the connection, then disposes the DataStore, nesting
' each step in Finally so later steps still run if an earlier one throws.
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Imports vellaLix.MPBF.SQLCE
Imports vellaLix.Framework


Namespace MPBF.SQLCE


''' Represents a reader over a recordset in the Medications table. 
Public Class MedicationsDataReader
Implements IDisposable
	Private scmdbuf As String
	Private m_Disposed As Boolean

	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection

#Region " Select MedicationsSelect4 "

	Private cmMedicationsSelect4 As ReadWriteCommand
	Private MedicationsSelect4 As IDataReader
#End Region

	Private Sub init_reader()
		Me.Initialize()
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub


	Public Function Open() As IDataReader
		init_reader()

#Region " Select MedicationsSelect4 "

		' Instantiate and initialize the member Command.
		connDefault = dsDefault.GetReadWriteConnection()
		cmMedicationsSelect4 = connDefault.GetNewCommand("SELECT TM1.[MedicationGUID], TM1.[Medication] FROM [Medications] TM1 ORDER BY TM1.[MedicationGUID] ", False)

		' With CloseConnection, closing the returned reader also closes its connection.
		MedicationsSelect4 = cmMedicationsSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
		Return MedicationsSelect4
#End Region

	End Function

	Public Function OpenByMedicationGUID( _
		ByVal medicationGUID As Guid) _
		As IDataReader

		init_reader()

#Region " Select MedicationsSelect4 By Medication GUID "

		' Instantiate and initialize the member Command.
		connDefault = dsDefault.GetReadWriteConnection()
		cmMedicationsSelect4 = connDefault.GetNewCommand("SELECT TM1.[MedicationGUID], TM1.[Medication] FROM [Medications] TM1 WHERE TM1.[MedicationGUID] = ? ORDER BY TM1.[MedicationGUID] ", False)

		' The parameter is added only when the command has none, and it binds to the lone ?
		' placeholder by position 0.
		If cmMedicationsSelect4.IDbCommand.Parameters.Count = 0 Then
			cmMedicationsSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("MedicationGUID", SqlDbType.UniqueIdentifier))
		End If
		cmMedicationsSelect4.SetParameterGuid(0, medicationGUID)

		MedicationsSelect4 = cmMedicationsSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
		Return MedicationsSelect4
#End Region

	End Function
#Region " Support Code "

	Public Sub Dispose() Implements IDisposable.Dispose
		' After the first call the flag makes further Dispose or Close calls do nothing.
		If Not Me.m_Disposed Then
			m_Disposed = True
			Try
				If Not MedicationsSelect4 Is Nothing Then MedicationsSelect4.Close()
			Finally
				Try
					If Not connDefault Is Nothing Then connDefault.Close()
				Finally
					Me.Cleanup()
				End Try
			End Try
		End If
	End Sub

	Public Sub Close()
		Me.Dispose()
	End Sub

	Protected Sub Cleanup()
		If Not dsDefault Is Nothing Then dsDefault.Dispose()
	End Sub
	Private Sub Initialize()
		m_Disposed = False
		scmdbuf = ""
	End Sub
#End Region

End Class 

End Namespace ' vellaLix.MPBF.SQLCE
