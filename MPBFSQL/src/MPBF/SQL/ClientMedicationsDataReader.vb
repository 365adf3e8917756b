' Opens forward-only readers over the ClientMedications table that return either every row or the
' rows matching one GUID column, each ordered by ClientMedicationGUID. Each Open method calls
' init_reader to build a fresh DataStore, takes a connection from it, builds the SELECT, binds any
' GUID parameter, and returns the reader, which it also keeps in a field. The caller reads the
' returned reader and then calls Close or Dispose on this object. That releases the reader, then
' the connection, then the DataStore. The class is compiled only when the SQL2005 symbol is
' defined.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common

Imports vellaLix.Configuration
Imports MPBF

Imports Deklarit.Data
Imports Deklarit.Data.SqlServer2005

Imports vellaLix.MPBF.SQL

Namespace MPBF.SQL

#If SQL2005 Then


	''' <summary>
	''' Each Open method first closes the reader of the previous call, so Dispose closes the most
	''' recently opened one.
	''' </summary>
	Public Class ClientMedicationsDataReader
		Implements IDisposable

		Private scmdbuf As String
		''' <summary>
		''' Set first in Dispose so that repeated calls do nothing; init_reader clears it again once
		''' new resources are built.
		''' </summary>
		Private m_Disposed As Boolean

		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmClientMedicationsSelect7 As ReadWriteCommand
		''' <summary>
		''' Holds only the latest reader, which is also what the Open methods return to the caller.
		''' </summary>
		Private ClientMedicationsSelect7 As IDataReader

		Private Sub init_reader()
			' On the first call dsDefault is Nothing, so nothing is disposed; on later calls this
			' releases the previous reader, connection and DataStore before they are replaced.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			' The DataStore gets its connection string from Configuration and the Deklarit
			' transaction slot name on every open.
			dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
		End Sub

 		Public Function Open() As IDataReader


			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmClientMedicationsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 WITH (NOLOCK) ORDER BY TM1.[ClientMedicationGUID] ", False)
			' CloseConnection makes closing the reader also close its connection, so a caller that
			' only closes the returned reader still frees the connection.
			ClientMedicationsSelect7 = cmClientMedicationsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			Open = ClientMedicationsSelect7

		End Function

		Public Function OpenByClientMedicationGUID(ByVal clientMedicationGUID As System.Guid) As IDataReader

			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmClientMedicationsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 WITH (NOLOCK) WHERE TM1.[ClientMedicationGUID] = @ClientMedicationGUID ORDER BY TM1.[ClientMedicationGUID] ", False)
			' The parameter is added only when the command has none, so a command that already
			' carries it is not given a second one and index 0 stays the GUID slot.
			If cmClientMedicationsSelect7.IDbCommand.Parameters.Count = 0 Then
				cmClientMedicationsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicationGUID", System.Data.DbType.Guid))
			End If
			' Index 0 is the single parameter, so the value binds to the WHERE clause's GUID
			' placeholder.
			cmClientMedicationsSelect7.SetParameterGuid(0, clientMedicationGUID)
			ClientMedicationsSelect7 = cmClientMedicationsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByClientMedicationGUID = ClientMedicationsSelect7

		End Function

		Public Function OpenByMedicationGUID(ByVal medicationGUID As System.Guid) As IDataReader

			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmClientMedicationsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 WITH (NOLOCK) WHERE TM1.[MedicationGUID] = @MedicationGUID ORDER BY TM1.[ClientMedicationGUID] ", False)
			If cmClientMedicationsSelect7.IDbCommand.Parameters.Count = 0 Then
				cmClientMedicationsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicationGUID", System.Data.DbType.Guid))
			End If
			cmClientMedicationsSelect7.SetParameterGuid(0, medicationGUID)
			ClientMedicationsSelect7 = cmClientMedicationsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByMedicationGUID = ClientMedicationsSelect7

		End Function

		Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader

			init_reader()
			connDefault = dsDefault.GetReadWriteConnection
			cmClientMedicationsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientMedicationGUID], TM1.[MedicationNotes], TM1.[ClientGUID], TM1.[MedicationGUID] FROM [ClientMedications] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[ClientMedicationGUID] ", False)
			If cmClientMedicationsSelect7.IDbCommand.Parameters.Count = 0 Then
				cmClientMedicationsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
			End If
			cmClientMedicationsSelect7.SetParameterGuid(0, clientGUID)
			ClientMedicationsSelect7 = cmClientMedicationsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
			OpenByClientGUID = ClientMedicationsSelect7

		End Function

		Public Sub Dispose() Implements IDisposable.Dispose
			If Not m_Disposed Then
				m_Disposed = True
				' The nested Finally blocks make the connection close and Cleanup run even when
				' closing the reader throws.
				Try
					If ClientMedicationsSelect7 IsNot Nothing Then ClientMedicationsSelect7.Close()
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
			' Close and Dispose are interchangeable; calling both is harmless because of the
			' m_Disposed guard.
			Dispose()
		End Sub

		Protected Sub Cleanup()
			' dsDefault keeps its reference after disposal; init_reader replaces it on the next
			' open.
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub

		Private Sub Initialize()
			' Clears the disposed flag before the new DataStore exists; init_reader sets it again
			' after creation.
			m_Disposed = False
			scmdbuf = ""


		End Sub

	End Class

#End If

End Namespace
