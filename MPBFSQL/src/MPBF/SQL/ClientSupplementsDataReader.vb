' Reads rows of the ClientSupplements table through data readers, either all rows or only those
' whose ClientSupplementGUID, SupplementGUID or ClientGUID equals a given value. Every Open
' variant calls init_reader, takes a connection from the fresh DataStore, builds a command and
' returns the reader it also keeps in a field, so Close or Dispose on this object can release it
' later. All variants select the same four columns in the same order, sorted by
' ClientSupplementGUID, so callers can read by ordinal whichever variant they use.
Option Explicit On

#If _MyType <> "Empty" Then

Imports System.Data
Imports Deklarit.Data

Namespace MPBF.SQL

''' <summary>
''' Each Open method builds a new DataStore and connection and returns a reader over them. It
''' first releases the reader, connection and DataStore of an earlier Open, so one reader per
''' instance is open at a time.
''' </summary>
Public Class ClientSupplementsDataReader
	Implements IDisposable

	Private scmdbuf As String
	''' <summary>
	''' True once Dispose has run, which makes later Dispose calls do nothing; init_reader sets it
	''' back to False so the next Dispose releases what the next Open creates.
	''' </summary>
	Private m_Disposed As Boolean
	Private dsDefault As DataStore
	Private connDefault As ReadWriteConnection
	
	Private cmClientSupplementsSelect7 As ReadWriteCommand
	''' <summary>
	''' The reader last handed to a caller; the caller and this object hold the same reader, so
	''' Close on this object also ends the caller's reading.
	''' </summary>
	Private ClientSupplementsSelect7 As IDataReader

	Public Function Open() As System.Data.IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		' No WHERE clause, so every row is returned; WITH (NOLOCK) reads without taking shared
		' locks, so rows of uncommitted transactions can appear.
		cmClientSupplementsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 WITH (NOLOCK) ORDER BY TM1.[ClientSupplementGUID] ", False)
		' CloseConnection asks that closing the reader also close its connection, so a caller that
		' only closes the reader does not leave the connection open.
		ClientSupplementsSelect7 = cmClientSupplementsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSupplementsSelect7
	End Function
	
	#Region "OpenByClientSupplementGUID"
	Public Function OpenByClientSupplementGUID(ByVal clientSupplementGUID As System.Guid) As System.Data.IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSupplementsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 WITH (NOLOCK) WHERE TM1.[ClientSupplementGUID] = @ClientSupplementGUID ORDER BY TM1.[ClientSupplementGUID] ", False)
		' The parameter is added only when the command has none, so the command never carries it
		' twice, and the value is then set at index 0.
		If cmClientSupplementsSelect7.IDbCommand.Parameters.Count = 0 Then cmClientSupplementsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))
		cmClientSupplementsSelect7.SetParameterGuid(0, clientSupplementGUID)
		ClientSupplementsSelect7 = cmClientSupplementsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSupplementsSelect7
	End Function
	#End Region
	
	#Region "OpenBySupplementGUID"
	Public Function OpenBySupplementGUID(ByVal supplementGUID As System.Guid) As System.Data.IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSupplementsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 WITH (NOLOCK) WHERE TM1.[SupplementGUID] = @SupplementGUID ORDER BY TM1.[ClientSupplementGUID] ", False)
		If cmClientSupplementsSelect7.IDbCommand.Parameters.Count = 0 Then cmClientSupplementsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))
		cmClientSupplementsSelect7.SetParameterGuid(0, supplementGUID)
		ClientSupplementsSelect7 = cmClientSupplementsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSupplementsSelect7
	End Function
	#End Region
	
	#Region "OpenByClientGUID"
	Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As System.Data.IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmClientSupplementsSelect7 = connDefault.GetCommand("SELECT TM1.[ClientSupplementGUID], TM1.[SupplementQty], TM1.[ClientGUID], TM1.[SupplementGUID] FROM [ClientSupplements] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[ClientSupplementGUID] ", False)
		If cmClientSupplementsSelect7.IDbCommand.Parameters.Count = 0 Then cmClientSupplementsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
		cmClientSupplementsSelect7.SetParameterGuid(0, clientGUID)
		ClientSupplementsSelect7 = cmClientSupplementsSelect7.ExecuteReader(CommandBehavior.CloseConnection)
		Return ClientSupplementsSelect7
	End Function
	#End Region
	
	Private Sub init_reader()
		' After a first Open, dsDefault stays set, so a second Open calls Dispose here; if the
		' caller already called Close, m_Disposed is True and this call does nothing.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		' The connection string is read from Configuration on every Open, so a provider swapped in
		' later is used from the next Open on.
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", vellaLix.MPBF.SQL.Configuration.ConnectionString, vellaLix.MPBF.SQL.DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub
	
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_Disposed Then
			m_Disposed = True
			' The nested Finally blocks keep the order reader, connection, DataStore, and still
			' close the connection and dispose the DataStore when an earlier Close throws.
			Try
				If ClientSupplementsSelect7 IsNot Nothing Then ClientSupplementsSelect7.Close()
			Finally
				Try
					If connDefault IsNot Nothing Then connDefault.Close()
				Finally
					Cleanup()
				End Try
			End Try
		End If
	End Sub

	'-- Close the reader
	Public Sub Close()
		Dispose()
	End Sub

	'-- Dispose datastore
	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		m_Disposed = False
		scmdbuf = ""
	End Sub
End Class
End Namespace

#End If
