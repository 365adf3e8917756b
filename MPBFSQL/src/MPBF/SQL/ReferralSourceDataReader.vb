' Opens forward-only readers over the ReferralSource table, returning either every row or the row
' whose GUID matches, ordered by that GUID. Each Open call first tears down any earlier data
' store, then builds a fresh one from the configured connection string and runs its query with
' CloseConnection, so closing the reader also releases the connection. Callers must call Close or
' Dispose when done: these close the reader, then the connection, then dispose the data store, and
' each step still runs if the one before it throws.
Imports System.Data.SqlClient

Imports Deklarit.Data


Namespace MPBF.SQL
	Public Class ReferralSourceDataReader
		Implements System.IDisposable

		Dim scmdbuf As String
		Dim m_Disposed As Boolean

		Dim dsDefault As DataStore
		Dim connDefault As ReadWriteConnection

        Dim cmReferralSourceSelect5 As ReadWriteCommand
        Dim ReferralSourceSelect5 As IDataReader


		Private Sub init_reader()
			' Disposing here closes the reader and connection from any earlier Open, so a reader
			' returned before stops working once Open is called again.
			If dsDefault IsNot Nothing Then Dispose()
			Me.Initialize()

			dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

			m_Disposed = False
		End Sub


        Public Function Open() As IDataReader

			Me.init_reader()

			Me.connDefault = Me.dsDefault.GetReadWriteConnection

            cmReferralSourceSelect5 = Me.connDefault.GetCommand("SELECT TM1.[ReferralSourceGUID], TM1.[ReferralSource] FROM [ReferralSource] TM1 WITH (NOLOCK) " & _
	"ORDER BY TM1.[ReferralSourceGUID] ", False)

            ReferralSourceSelect5 = cmReferralSourceSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return ReferralSourceSelect5
		End Function


        Public Function OpenByReferralSourceGUID( _
            ByVal referralSourceGUID As Guid) As IDataReader

			Me.init_reader()

			Me.connDefault = Me.dsDefault.GetReadWriteConnection

            cmReferralSourceSelect5 = Me.connDefault.GetCommand("SELECT TM1.[ReferralSourceGUID], TM1.[ReferralSource] FROM [ReferralSource] TM1 WITH (NOLOCK) " & _
	"WHERE TM1.[ReferralSourceGUID] = @ReferralSourceGUID " & _
	"ORDER BY TM1.[ReferralSourceGUID] ", False)

            ' The parameter is added only when the command has none, so it is never added twice;
            ' SetParameterGuid(0, ...) below relies on it being the first parameter.
            If cmReferralSourceSelect5.IDbCommand.Parameters.Count = 0 Then
                cmReferralSourceSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
            End If
            cmReferralSourceSelect5.SetParameterGuid(0, referralSourceGUID)

            ReferralSourceSelect5 = cmReferralSourceSelect5.ExecuteReader(CommandBehavior.CloseConnection)

            Return ReferralSourceSelect5
        End Function

		Public Sub Dispose() Implements IDisposable.Dispose

			' The flag makes repeated Close or Dispose calls do nothing until init_reader resets
			' it.
			If Not m_Disposed Then
				m_Disposed = True

				Try
                    If Me.ReferralSourceSelect5 IsNot Nothing Then Me.ReferralSourceSelect5.Close()
				Finally
					Try
						If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
					Finally
                        Me.Cleanup()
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
