' Opens forward-only readers over the ReferralSource table of a SQL Server Compact database,
' returning either every row or only rows matching one GUID, ordered by GUID. Each Open call first
' tears down any reader, connection and data store left from an earlier call, then builds a new
' data store from the configured connection string. The returned reader closes its connection when
' it is closed, but Dispose or Close is still needed to release the data store.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports vellaLix.Licensing.Interop
Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQLCE
	Public Class ReferralSourceDataReader
		Implements IDisposable

		Private scmdbuf As String
		Private m_Disposed As Boolean
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmReferralSourceSelect4 As ReadWriteCommand
        Private ReferralSourceSelect4 As IDataReader

        Private Sub init_reader()
            ' An existing data store means an earlier Open ran, so its reader, connection and
            ' store are released before new ones replace them.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Dispose left the flag set to True, so it is reset here to let the new objects be
            ' released later.
            m_Disposed = False
        End Sub

#Region "Open"


        ''' <summary>
        ''' No Description Available
        ''' </summary>
        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmReferralSourceSelect4 = connDefault.GetNewCommand("SELECT TM1.[ReferralSourceGUID], TM1.[ReferralSource] FROM [ReferralSource] TM1 ORDER BY TM1.[ReferralSourceGUID] ", False)
            ReferralSourceSelect4 = cmReferralSourceSelect4.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferralSourceSelect4
        End Function

        ''' <summary>
        ''' No Description Available
        ''' </summary>
        <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1026:DefaultParametersShouldNotBeUsed")> _
        Public Function OpenByReferralSourceGUID(ByVal referralSourceGUID As System.Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmReferralSourceSelect4 = connDefault.GetNewCommand("SELECT TM1.[ReferralSourceGUID], TM1.[ReferralSource] FROM [ReferralSource] TM1 WHERE TM1.[ReferralSourceGUID] = ? ORDER BY TM1.[ReferralSourceGUID] ", False)
            ' The GUID parameter is added only when the command has none, so SetParameterGuid
            ' below always fills position 0 without a duplicate being added.
            If cmReferralSourceSelect4.IDbCommand.Parameters.Count = 0 Then
                cmReferralSourceSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("ReferralSourceGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmReferralSourceSelect4.SetParameterGuid(0, referralSourceGUID)
            ReferralSourceSelect4 = cmReferralSourceSelect4.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferralSourceSelect4
        End Function


#End Region

		Public Sub Dispose() Implements IDisposable.Dispose
			' The flag makes repeat calls do nothing; the nested Finally blocks still close the
			' connection and dispose the store if closing the reader throws.
			If Not m_Disposed Then
				m_Disposed = True
				Try
					If ReferralSourceSelect4 IsNot Nothing Then ReferralSourceSelect4.Close()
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
