' Opens forward-only readers over the Account table through a Deklarit DataStore, returning either
' all rows or those matching one AccountGUID, ordered by AccountGUID. Each Open call first
' releases any earlier store, connection and reader, then builds a fresh store, command and
' reader. Dispose, or Close, releases the reader, then the connection, then the store, and does so
' only once per Open.
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data


Namespace MPBF.SQLCE


	Public Class AccountDataReader
		Implements IDisposable

		Private scmdbuf As String 'used for generating SQL statements
		Private m_Disposed As Boolean
		Private dsDefault As DataStore 'transaction data store
		Private connDefault As ReadWriteConnection 'transaction connection
		Private cmAccountSelect4 As ReadWriteCommand
		Private AccountSelect4 As IDataReader

Public Sub New()
	MyBase.New()
End Sub

	Private Sub init_reader()
		' A store left from an earlier Open is released first, so reopening does not leave its
		' reader and connection open.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		dsDefault = new DataStore(new SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False
	End Sub


	Public Function Open() As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmAccountSelect4 = connDefault.GetNewCommand( _
		"SELECT TM1.[AccountGUID], " & _
			"TM1.[AccountName], " & _
			"TM1.[AccountAbbreviation], " & _
			"TM1.[AccountDescription], " & _
			"TM1.[AccountTypeID], " & _
			"TM1.[AccountColour] FROM [Account] TM1 " & _
		"ORDER BY " & _
		"TM1.[AccountGUID] " _
		,False )

		' CloseConnection ties the connection to the returned reader, so closing the reader also
		' closes the connection.
		AccountSelect4 = cmAccountSelect4.ExecuteReader( CommandBehavior.CloseConnection)
		Return AccountSelect4
	End Function

	Public Function OpenByAccountGUID(ByVal accountGUID as System.Guid) As IDataReader
		init_reader()
		connDefault = dsDefault.GetReadWriteConnection()
		cmAccountSelect4 = connDefault.GetNewCommand( _
		"SELECT TM1.[AccountGUID], " & _
			"TM1.[AccountName], " & _
			"TM1.[AccountAbbreviation], " & _
			"TM1.[AccountDescription], " & _
			"TM1.[AccountTypeID], " & _
			"TM1.[AccountColour] FROM [Account] TM1 " & _
		"WHERE TM1.[AccountGUID] = ? " & _
		"ORDER BY " & _
		"TM1.[AccountGUID] " _
		,False )

		' The GUID parameter is added only when the command has none, so index 0 below always
		' refers to the ? placeholder.
		if cmAccountSelect4.IDbCommand.Parameters.Count = 0 then
			cmAccountSelect4.IDbCommand.Parameters.Add( _
			 New SqlCeParameter("AccountGUID",SqlDbType.UniqueIdentifier))
		end if
		cmAccountSelect4.SetParameterGuid( _
			0 _
	,AccountGUID)
		AccountSelect4 = cmAccountSelect4.ExecuteReader( CommandBehavior.CloseConnection)
		Return AccountSelect4
	End Function

    Public Sub Dispose() _
	    Implements IDisposable.Dispose

        ' The flag makes repeated calls do nothing until init_reader clears it on the next Open.
        If Not m_Disposed Then
			m_Disposed = True

			' The nested Finally blocks still close the connection and dispose the store even if
			' closing the reader throws.
			Try
				If AccountSelect4 IsNot Nothing Then AccountSelect4.Close()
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

End Class

End Namespace
