' Reads rows of the Account table through a DataStore built from the configured SQL Server
' connection string and hands an open IDataReader to the caller. Open returns every account
' ordered by AccountGUID, while OpenByAccountGUID returns only rows matching one GUID. Each open
' call first tears down any earlier reader, connection and store. Callers must call Dispose or
' Close after reading.
Imports System.Configuration
Imports System.Data.SqlClient
Imports DeKlaritLibrary
Imports Deklarit.Data
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Data.SqlTypes

Imports MPBF.Common.Exceptions
Imports MPBF.Common.Types
Imports MPBF.Common.Hash
Imports MPBF.Common.Validation
Imports MPBF.Common.Resources

Namespace MPBF.SQL
	Public Class AccountDataReader
		Implements IDisposable
		Private scmdbuf As String
		Private m_Disposed As Boolean
		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmAccountSelect5 As ReadWriteCommand
		Private AccountSelect5 As IDataReader


		Sub New()

		End Sub

		Private Sub init_reader()
			' Reopening disposes the previous reader, connection and store, so any reader returned
			' earlier is closed here.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False
		End Sub
		Public Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection

			cmAccountSelect5 = connDefault.GetCommand("SELECT TM1.[AccountGUID], TM1.[AccountName], TM1.[AccountAbbreviation], TM1.[AccountDescription], TM1.[AccountTypeID], TM1.[AccountColour] FROM [Account] TM1 WITH (NOLOCK) ORDER BY TM1.[AccountGUID] ", False)

			' CloseConnection ties the connection to the reader, so closing the reader also closes
			' the connection.
			AccountSelect5 = cmAccountSelect5.ExecuteReader(CommandBehavior.CloseConnection)

			Open = AccountSelect5
		End Function


		Public Function OpenByAccountGUID(accountGUID As System.Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection

			cmAccountSelect5 = connDefault.GetCommand("SELECT TM1.[AccountGUID], TM1.[AccountName], TM1.[AccountAbbreviation], TM1.[AccountDescription], TM1.[AccountTypeID], TM1.[AccountColour] FROM [Account] TM1 WITH (NOLOCK) WHERE TM1.[AccountGUID] = @AccountGUID ORDER BY TM1.[AccountGUID] ", False)

			' The GUID parameter is added only when the command has none, which keeps it at index
			' 0 for SetParameterGuid.
			If cmAccountSelect5.IDbCommand.Parameters.Count = 0 Then
				cmAccountSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccountGUID", DbType.Guid))
			End If
			cmAccountSelect5.SetParameterGuid(0, accountGUID)
			AccountSelect5 = cmAccountSelect5.ExecuteReader(CommandBehavior.CloseConnection)

			OpenByAccountGUID = AccountSelect5
		End Function

		Public Sub Dispose() Implements IDisposable.Dispose
			' The flag makes repeated Dispose or Close calls do nothing until the next open resets
			' it.
			If Not Me.m_Disposed Then
				m_Disposed = True

				Try
					If AccountSelect5 IsNot Nothing Then AccountSelect5.Close()
				Finally
					' Nested Finally blocks still close the connection and dispose the store if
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
	'end of class definition
End Namespace
