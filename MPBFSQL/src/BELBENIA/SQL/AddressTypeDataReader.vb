' Opens forward-only readers over the AddressType table, returning either every row or the row
' matching one GUID, ordered by GUID. Each open call first tears down any earlier reader,
' connection and data store, then builds a new store and runs its query with CloseConnection, so
' closing the returned reader also closes its connection.
#If CONFIG <> "Production" Then
Option Strict Off
#Else
Option Strict On
#End If

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports vellaLix.BELBENIA

Namespace MPBF.SQL
Public Class AddressTypeDataReader
		Implements IDisposable

		Private scmdbuf As String
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection

		Private cmAddressTypeSelect5 As ReadWriteCommand
		Private AddressTypeSelect5 As IDataReader

		Private Sub init_reader()

			' Reopening on the same instance disposes the previous reader, connection and store
			' before replacing them.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()

			dsDefault = New DataStore(New SqlServer2005Handler(),"System.Data.SqlClient",Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
		End Sub

		Public Function Open() As IDataReader

			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			' NOLOCK lets the read skip waiting on writers' locks, so rows may include uncommitted
			' changes.
			cmAddressTypeSelect5 = connDefault.GetCommand("SELECT TM1.[AddressTypeGUID], TM1.[AddressType] FROM [AddressType] TM1 WITH (NOLOCK) ORDER BY TM1.[AddressTypeGUID] ", False)
			AddressTypeSelect5 = cmAddressTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
			Return AddressTypeSelect5

		End Function

		Public Function OpenByAddressTypeGUID(ByVal addressTypeGUID As System.Guid) As IDataReader

			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			cmAddressTypeSelect5 = connDefault.GetCommand("SELECT TM1.[AddressTypeGUID], TM1.[AddressType] FROM [AddressType] TM1 WITH (NOLOCK) WHERE TM1.[AddressTypeGUID] = @AddressTypeGUID ORDER BY TM1.[AddressTypeGUID] ", False)
			' Adds the GUID parameter only when the command has none, so it is never added twice;
			' SetParameter then fills index 0.
			If cmAddressTypeSelect5.IDbCommand.Parameters.Count = 0 Then
				cmAddressTypeSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AddressTypeGUID", DbType.Guid))
			End If
			cmAddressTypeSelect5.SetParameter(0, addressTypeGUID)
			AddressTypeSelect5 = cmAddressTypeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
			Return AddressTypeSelect5

		End Function
		Public Sub Dispose() Implements IDisposable.Dispose
			' Repeated Dispose or Close calls do nothing until the next open call resets the flag.
			If m_Disposed Then Return
			m_Disposed = True
			' Nested Finally blocks ensure the connection and store are still released if closing
			' the reader throws.
			Try
				If AddressTypeSelect5 IsNot Nothing Then AddressTypeSelect5.Close()
			Finally
				Try
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try
		End Sub 'Dispose

		Public Sub Close()
			Dispose()
		End Sub

		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub

		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = String.Empty
		End Sub

	End Class 'AddressTypeDataReader
End Namespace
