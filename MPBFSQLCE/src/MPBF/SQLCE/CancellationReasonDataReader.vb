' Opens forward-only readers over the CancellationReason table in SQL Server CE, returning either
' every row or the row matching one GUID, both ordered by GUID. Each open call first releases any
' earlier reader, connection and store, then builds a new DataStore from the configured connection
' string. The query runs with CloseConnection, so closing the returned reader also closes its
' connection. Dispose and Close release the reader, then the connection, then the store.
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Imports DeklaritLibrarySqlServerCe
Imports DeKlaritLibrary.Log
Imports Microsoft.VisualBasic
Namespace MPBF.SQLCE
Public Class CancellationReasonDataReader
	Implements IDisposable

	Private scmdbuf As String

	Private m_Disposed As Boolean

	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmCancellationReasonSelect4 As ReadWriteCommand
	Private CancellationReasonSelect4 As IDataReader

	Public Sub New()
	End Sub

	Private Sub init_reader()
		' When the object is reused for another open, the previous reader, connection and store
		' are released first; Dispose acts only while m_Disposed is false.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		' Clearing the flag lets the next Dispose release this new store.
		m_Disposed = false
	End Sub

	Public Function Open() As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmCancellationReasonSelect4 = connDefault.GetNewCommand(	"SELECT " & _
						"TM1.[CancellationReasonGUID], " & _
						"TM1.[CancellationReason] " & _
					"FROM [CancellationReason] TM1 " & _
					"ORDER BY TM1.[CancellationReasonGUID] " , false)
		CancellationReasonSelect4 = cmCancellationReasonSelect4.ExecuteReader(CommandBehavior.CloseConnection)
		Return CancellationReasonSelect4
	End Function

	Public Function OpenByCancellationReasonGUID(cancellationReasonGUID As Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmCancellationReasonSelect4 = connDefault.GetNewCommand(	"SELECT " & _
						"TM1.[CancellationReasonGUID], " & _
						"TM1.[CancellationReason] " & _
					"FROM [CancellationReason] TM1 " & _
					"WHERE TM1.[CancellationReasonGUID] = ? " & _
					"ORDER BY TM1.[CancellationReasonGUID] " , false)
		' The parameter is added only when the command has none, so the single ? placeholder gets
		' one parameter, filled by position at index 0.
		If cmCancellationReasonSelect4.IDbCommand.Parameters.Count = 0 Then
			cmCancellationReasonSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier))
		End If
		cmCancellationReasonSelect4.SetParameterGuid(0, cancellationReasonGUID)
		CancellationReasonSelect4 = cmCancellationReasonSelect4.ExecuteReader(CommandBehavior.CloseConnection)
		Return CancellationReasonSelect4
	End Function

	Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
		If Not Me.m_Disposed Then
			' The flag is set before anything is released, so a repeated call returns at once.
			m_Disposed = true
			Try
				If CancellationReasonSelect4 IsNot Nothing Then CancellationReasonSelect4.Close()
			Finally
				' The nested Finally blocks make the connection close and Cleanup run even if
				' closing the reader throws.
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
