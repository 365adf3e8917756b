' Opens forward-only readers over the GeneralLedgerNextID table, returning either all rows or rows
' filtered by primary key, by transaction type, or by transaction type and location, always
' ordered by PKGLNextID. Every Open method first calls init_reader, which builds a fresh DataStore
' from the configured connection string. It then gets a connection, prepares a command, binds
' parameters by position and executes it with CommandBehavior.CloseConnection. Dispose or Close
' releases the returned reader, the connection and the store. Only the most recent reader is
' tracked, since each Open replaces the previous one.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Configuration.ConfigurationManager
Imports System.Data.SqlServerCe
Imports Deklarit.Data



Namespace MPBF.SQLCE
Public Class GeneralLedgerNextIDDataReader
	Implements IDisposable

	Private scmdbuf As String
	Private m_Disposed As Boolean
	Private dsDefault As Deklarit.Data.DataStore
	Private connDefault As Deklarit.Data.ReadWriteConnection

	''' <summary>
	''' The command and reader fields are overwritten on every Open, so Dispose only ever closes the
	''' latest pair.
	''' </summary>
	Private cmGeneralLedgerNextIDSelect6 As Deklarit.Data.ReadWriteCommand
	Private GeneralLedgerNextIDSelect6 As IDataReader

	Public Sub New()

	End Sub

	Private Sub init_reader()
		' When a store already exists, Dispose runs first, so opening again on the same instance
		' closes any reader a caller still holds from an earlier Open.
		If dsDefault IsNot Nothing Then Dispose()

		Initialize()

		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		' Clearing the flag re-arms Dispose for the new store and reader; otherwise the guard in
		' Dispose would skip every release after the first cycle.
		m_Disposed = False
	End Sub

	Public Function Open() As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmGeneralLedgerNextIDSelect6 = connDefault.GetNewCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 ORDER BY TM1.[PKGLNextID] ", False)
		' CloseConnection ties the connection to the reader, so a caller who only closes the
		' returned reader also closes the connection.
		GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		Open = GeneralLedgerNextIDSelect6
	End Function

	Public Function OpenByPKGLNextID(ByVal pKGLNextID As System.Guid) As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmGeneralLedgerNextIDSelect6 = connDefault.GetNewCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 WHERE TM1.[PKGLNextID] = ? ORDER BY TM1.[PKGLNextID] ", False)
		' Parameters are added only when the command has none, so a command that already carries
		' them is not given duplicates; values are then set by index, so index 0 must match the
		' first ? in the SQL.
		If cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("PKGLNextID", SqlDbType.UniqueIdentifier))
		End If
		cmGeneralLedgerNextIDSelect6.SetParameter(0, pKGLNextID)
		GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		OpenByPKGLNextID = GeneralLedgerNextIDSelect6
	End Function

	Public Function OpenByGLNextIDTransactionTypeID(ByVal gLNextIDTransactionTypeID As Integer) As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmGeneralLedgerNextIDSelect6 = connDefault.GetNewCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 WHERE TM1.[GLNextIDTransactionTypeID] = ? ORDER BY TM1.[PKGLNextID] ", False)
		If cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
		End If
		cmGeneralLedgerNextIDSelect6.SetParameter(0, gLNextIDTransactionTypeID)
		GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		OpenByGLNextIDTransactionTypeID = GeneralLedgerNextIDSelect6
	End Function

	Public Function OpenByGLNextIDTransactionTypeIDGLNextIDLocationID(ByVal gLNextIDTransactionTypeID As Integer, ByVal gLNextIDLocationID As Integer) As IDataReader

		init_reader()

		connDefault = dsDefault.GetReadWriteConnection
		cmGeneralLedgerNextIDSelect6 = connDefault.GetNewCommand("SELECT TM1.[PKGLNextID], TM1.[GLNextIDTransactionTypeID], TM1.[GLNextIDLocationID], TM1.[GLNextID] FROM [GeneralLedgerNextID] TM1 WHERE TM1.[GLNextIDTransactionTypeID] = ? and TM1.[GLNextIDLocationID] = ? ORDER BY TM1.[PKGLNextID] ", False)
		If cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDTransactionTypeID", SqlDbType.Int))
			cmGeneralLedgerNextIDSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLNextIDLocationID", SqlDbType.Int))
		End If
		' The order here must follow the placeholders: transaction type fills the first ?,
		' location the second.
		cmGeneralLedgerNextIDSelect6.SetParameter(0, gLNextIDTransactionTypeID)
		cmGeneralLedgerNextIDSelect6.SetParameter(1, gLNextIDLocationID)
		GeneralLedgerNextIDSelect6 = cmGeneralLedgerNextIDSelect6.ExecuteReader(CommandBehavior.CloseConnection)
		OpenByGLNextIDTransactionTypeIDGLNextIDLocationID = GeneralLedgerNextIDSelect6
	End Function

	''' <summary>
	'''   Frees the resources held by the <see cref="GeneralLedgerNextIDDataReader"/> object.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		' The flag makes Dispose run once per open cycle, so Close followed by Dispose does not
		' release twice.
		If Not m_Disposed Then
			m_Disposed = True
			' The nested Try/Finally blocks ensure the connection is closed and the store disposed
			' even if closing the reader throws, and that Cleanup runs even if closing the
			' connection throws.
			Try
				If GeneralLedgerNextIDSelect6 IsNot Nothing Then GeneralLedgerNextIDSelect6.Close()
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

	''' <summary>
	''' Only the store is disposed and the field keeps its reference, so init_reader's IsNot Nothing
	''' check stays true afterwards and m_Disposed is what prevents a second release.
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
