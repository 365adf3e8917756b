' Opens forward-only readers over the Ethnicity table that return either every row or the row
' matching one GUID, ordered by GUID. Each Open call first tears down any earlier store through
' Dispose and builds a fresh DataStore from Configuration.ConnectionString. It then gets a
' connection and command from that store and returns the reader it runs. Dispose closes the
' reader, then the connection, then disposes the store, and each step sits in a Finally so a
' failure in one still runs the next.
#Region " Option Statements "
Option Strict On
Option Explicit On
#End Region

#Region " Imports "
Imports System
Imports System.Data
Imports Deklarit.Data
#End Region

Namespace MPBF.SQL
Public Class EthnicityDataReader
	Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
#Region "Datastores"

	Private dsDefault As DataStore
#End Region
#Region "Connections"

	Private connDefault As ReadWriteConnection
#End Region
#Region "Commands/DataReaders"

	Private cmEthnicitySelect5 As ReadWriteCommand
	Private EthnicitySelect5 As IDataReader
#End Region

#Region "Methods"
	Public Sub New()
	End Sub

	Private Sub init_reader()
		' Reopening on the same instance disposes the previous reader, connection and store first,
		' so each instance holds at most one live reader.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		'Datastores
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
	End Sub
	Public Function Open() As IDataReader

		init_reader()

		'Connections
		connDefault = dsDefault.GetReadWriteConnection()
		'Commands/DataReaders

		cmEthnicitySelect5 = connDefault.GetCommand("SELECT TM1.[EthnicityGUID], TM1.[Ethnicity] " & _
			"FROM [Ethnicity] TM1 WITH (NOLOCK) " & _
			"ORDER BY TM1.[EthnicityGUID] ", False)
		' With CloseConnection, closing the returned reader also closes connDefault.
		EthnicitySelect5 = cmEthnicitySelect5.ExecuteReader(CommandBehavior.CloseConnection)
		Open = EthnicitySelect5
	End Function
	Public Function OpenByEthnicityGUID(ByVal ethnicityGUID As System.Guid) As IDataReader

		init_reader()

		'Connections
		connDefault = dsDefault.GetReadWriteConnection()
		'Commands/DataReaders

		cmEthnicitySelect5 = connDefault.GetCommand("SELECT TM1.[EthnicityGUID], TM1.[Ethnicity] " & _
			"FROM [Ethnicity] TM1 WITH (NOLOCK) " & _
			"WHERE TM1.[EthnicityGUID] = @EthnicityGUID " & _
			"ORDER BY TM1.[EthnicityGUID] ", False)
		' Adds the @EthnicityGUID parameter only when the command holds none yet, so that
		' SetParameterGuid at index 0 fills it.
		If cmEthnicitySelect5.IDbCommand.Parameters.Count = 0 Then
			cmEthnicitySelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
		End If
		cmEthnicitySelect5.SetParameterGuid(0, ethnicityGUID)

		EthnicitySelect5 = cmEthnicitySelect5.ExecuteReader(CommandBehavior.CloseConnection)
		OpenByEthnicityGUID = EthnicitySelect5
	End Function

	Public Sub Dispose() Implements IDisposable.Dispose
		' The flag turns repeated Dispose or Close calls into no-ops until init_reader clears it
		' again.
		If Not Me.m_Disposed Then
			m_Disposed = True
			Try
				If EthnicitySelect5 IsNot Nothing Then EthnicitySelect5.Close()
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

		Dispose()

	End Sub
	Protected Sub Cleanup()
		If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

	Private Sub Initialize()
		m_Disposed = False
        scmdbuf = ""
	End Sub
#End Region

End Class
End Namespace
