' Reads rows of the CancellationReason table (GUID and reason text) through the Deklarit data
' layer, returning either all rows or the rows matching one GUID, ordered by GUID. Each Open
' method first resets the instance through init_reader, builds a DataStore from the configured
' connection string, gets a connection and command, and hands back a live IDataReader. The
' instance keeps that reader, its connection and the store until Dispose or Close releases them.
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Imports Deklarit.Data

Namespace MPBF.SQL

''' <summary>
''' This class provides read functionality
''' for table CancellationReason
''' </summary>
Public Class CancellationReasonDataReader
	Implements IDisposable
	Private scmdbuf As String
	Private m_Disposed As Boolean
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	Private cmCancellationReasonSelect5 As ReadWriteCommand
	Private CancellationReasonSelect5 As IDataReader

	''' <summary>
	''' Create new CancellationReasonDataReader instance.
	''' </summary>
	Public Sub New()
	End Sub

	Private Sub init_reader()
		' A non-null store means an earlier Open left a reader, connection and store open, so they
		' are released first and one instance holds only one set at a time.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub

	Public Function Open() As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmCancellationReasonSelect5 = connDefault.GetCommand("SELECT TM1.[CancellationReasonGUID], " &
			"TM1.[CancellationReason] " &
			"FROM [CancellationReason] TM1 " &
			"WITH (NOLOCK) " &
			"ORDER BY TM1.[CancellationReasonGUID] " _
			, False)

		' With CloseConnection, closing the returned reader also closes its connection; Dispose
		' closes the reader too, so callers must finish reading before disposing this object.
		CancellationReasonSelect5 = cmCancellationReasonSelect5.ExecuteReader(CommandBehavior.CloseConnection)


		Return(CancellationReasonSelect5)

	End Function

	Public Function OpenByCancellationReasonGUID(
			ByVal cancellationReasonGUID As System.Guid) As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection()

		cmCancellationReasonSelect5 = connDefault.GetCommand("SELECT TM1.[CancellationReasonGUID], " &
			"TM1.[CancellationReason] " &
			"FROM [CancellationReason] TM1 " &
			"WITH (NOLOCK) " &
			"WHERE TM1.[CancellationReasonGUID] = @CancellationReasonGUID " &
			"ORDER BY TM1.[CancellationReasonGUID] " _
			, False)

		' The parameter is added only when the command has none, so index 0 in the following call
		' refers to this single GUID parameter.
		If cmCancellationReasonSelect5.IDbCommand.Parameters.Count  = 0 Then
			cmCancellationReasonSelect5.IDbCommand.Parameters.Add( _
				dsDefault.GetDbParameter("@CancellationReasonGUID", DbType.Guid))
		End If
		cmCancellationReasonSelect5.SetParameterGuid(0, cancellationReasonGUID)

		CancellationReasonSelect5 = cmCancellationReasonSelect5.ExecuteReader(CommandBehavior.CloseConnection)

		Return(CancellationReasonSelect5)

	End Function

	''' <summary>
	''' Releases all resources used by the CancellationReasonDataReader object.
	''' </summary>
	''' <remarks>Calling <see cref="Dispose">Dispose</see>
	''' when finished using the CancellationReasonDataReader ensures that 
	''' all external resources used by the CancellationReasonDataReader object are
	''' released.</remarks>
	Public Sub Dispose() Implements IDisposable.Dispose
		' The flag makes repeated Dispose or Close calls do nothing until init_reader clears it on
		' the next Open.
		If Not m_Disposed Then
			m_Disposed = True
			' The nested Finally blocks let each release step run even if an earlier one throws,
			' in the order reader, connection, then store.
			Try
				If CancellationReasonSelect5 IsNot Nothing Then CancellationReasonSelect5.Close()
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
	''' Close this CancellationReasonDataReader object
	''' </summary>
	Public Sub Close()

		Dispose()

	End Sub

	''' <summary>
	''' clean up all objects referenced by this CancellationReasonDataReader object.
	''' </summary>
	Protected Sub Cleanup()

		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()

		m_Disposed = False
		scmdbuf = ""

	End Sub

End Class
End Namespace
