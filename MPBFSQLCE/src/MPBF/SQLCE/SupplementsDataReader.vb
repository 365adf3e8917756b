' Runs read-only queries against the Supplements table and returns a live IDataReader over
' SupplementGUID and SupplementDescription rows, sorted by GUID. Each Open call first releases
' whatever a previous call left behind, then builds a fresh DataStore from the configured
' connection string. The caller reads the rows, then calls Close or Dispose.
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Imports vellaLix.MPBF.SQLCE

Namespace MPBF.SQLCE

	Public Class SupplementsDataReader
		Implements IDisposable
		#Region " Declaritions "

		Dim scmdbuf As String
		Private m_Disposed As Boolean
		Dim dsDefault As DataStore
		Dim connDefault As ReadWriteConnection
		Dim cmSupplementsSelect4 As ReadWriteCommand
		Dim SupplementsSelect4 As IDataReader

		#End Region

		'constructor
		Public Sub New()

		End Sub 'New

		Private Sub init_reader()
			' Reopening disposes the earlier reader, connection and store; Initialize then clears
			' m_Disposed so the next Dispose runs again.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			dsDefault = New DataStore(New SqlCeHandler(), vellaLix.MPBF.SQLCE.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
		End Sub

		Function Open() As IDataReader
			init_reader()

			connDefault = dsDefault.GetReadWriteConnection

			cmSupplementsSelect4 = connDefault.GetNewCommand("SELECT TM1.[SupplementGUID], TM1.[SupplementDescription] FROM [Supplements] TM1 ORDER BY TM1.[SupplementGUID] ", False)

			' CloseConnection asks that closing the reader also close its connection.
			SupplementsSelect4 = cmSupplementsSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

			Return SupplementsSelect4

		End Function 'Open

		Function OpenBySupplementGUID(ByVal supplementGUID As Guid) As IDataReader
			init_reader()

			connDefault = dsDefault.GetReadWriteConnection

			cmSupplementsSelect4 = connDefault.GetNewCommand("SELECT TM1.[SupplementGUID], TM1.[SupplementDescription] FROM [Supplements] TM1 WHERE TM1.[SupplementGUID] = ? ORDER BY TM1.[SupplementGUID] ", False)

			' The single positional ? parameter is added only when the command has none, so it is
			' never added twice.
			If cmSupplementsSelect4.IDbCommand.Parameters.Count = 0 Then
				cmSupplementsSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("SupplementGUID", SqlDbType.UniqueIdentifier))
			End If
			cmSupplementsSelect4.SetParameterGuid(0, supplementGUID)

			SupplementsSelect4 = cmSupplementsSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

			Return SupplementsSelect4

		End Function 'OpenBySupplementGUID

		Public Sub Dispose() Implements IDisposable.Dispose
			If Not Me.m_Disposed Then
				' Set first so a repeated call does nothing.
				m_Disposed = True
				Try
					If SupplementsSelect4 IsNot Nothing Then SupplementsSelect4.Close()
				Finally
					Try
						If connDefault IsNot Nothing Then connDefault.Close()
					Finally
						Cleanup()
					End Try
				End Try
			End If
		End Sub
		' should not need to Dispose to Close
		Public Sub Close()
			Me.Dispose()
		End Sub

		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()

		End Sub

		' Initialize field
		Private Sub Initialize()
			Me.m_Disposed = False
			scmdbuf = ""
		End Sub

	End Class

End Namespace
