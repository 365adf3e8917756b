' Opens forward-only readers over the AccessLevels table, returning either every row or the rows
' for one AccessLevelID, ordered by that ID. Each open call first runs init_reader, which releases
' any earlier reader, connection and store and then builds a fresh DataStore from the configured
' connection string. Dispose or Close releases the reader, the connection and the store, in that
' order.
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQL
	Public Class AccessLevelsDataReader
		Implements IDisposable

		Private scmdbuf As String

		'Standard Code
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As ReadWriteConnection
        Private cmAccessLevelsSelect5 As ReadWriteCommand
        Private AccessLevelsSelect5 As IDataReader

		Private m_Disposed As Boolean

		Private Sub init_reader()

			' Reusing an instance is allowed: Dispose first frees the previous resources, and
			' Initialize then clears the disposed flag that Dispose just set.
			If dsDefault IsNot Nothing Then Dispose()
			Me.Initialize()

            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

			'Initialize in main for all over the class
			m_Disposed = False

		End Sub

		Public Function Open() As IDataReader

			Me.init_reader()

			connDefault = dsDefault.GetReadWriteConnection()
            cmAccessLevelsSelect5 = connDefault.GetCommand("SELECT TM1.[AccessLevelID], TM1.[AccessLevel] FROM [AccessLevels] TM1 WITH (NOLOCK) ORDER BY TM1.[AccessLevelID] ", False)
            ' With CloseConnection, closing the returned reader also closes its connection.
            AccessLevelsSelect5 = cmAccessLevelsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return AccessLevelsSelect5

        End Function

        Public Function OpenByAccessLevelID(ByVal accessLevelID As Integer) As IDataReader

            Me.init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            cmAccessLevelsSelect5 = connDefault.GetCommand("SELECT TM1.[AccessLevelID], TM1.[AccessLevel] FROM [AccessLevels] TM1 WITH (NOLOCK) WHERE TM1.[AccessLevelID] = @AccessLevelID ORDER BY TM1.[AccessLevelID] ", False)
            ' The parameter is added only when the command has none, so SetParameter(0, ...)
            ' always addresses this single parameter.
            If cmAccessLevelsSelect5.IDbCommand.Parameters.Count = 0 Then
                cmAccessLevelsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", DbType.Int32))
            End If
            cmAccessLevelsSelect5.SetParameter(0, accessLevelID)
            AccessLevelsSelect5 = cmAccessLevelsSelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return AccessLevelsSelect5

        End Function

#Region "          Standard code for Dispose/Cleanup"

		Public Sub Dispose() Implements IDisposable.Dispose
			' The flag makes repeated Dispose calls do nothing until init_reader resets it.
			If Not m_Disposed Then

				m_Disposed = True

				' The nested Finally blocks still close the connection and dispose the store if
				' closing the reader throws.
				Try
                    If AccessLevelsSelect5 IsNot Nothing Then AccessLevelsSelect5.Close()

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
			'Implementation of IDisposable with more obvious method
			'to release the resources.
			Dispose()
		End Sub

		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub

#End Region

		Private Sub Initialize()
			m_Disposed = False

			scmdbuf = ""
		End Sub

	End Class
End Namespace
