' Opens forward-only readers over the Referral table, returning either every row or only the rows
' matching one key column, always ordered by ReferralGUID. Each Open method calls init_reader to
' build a fresh DataStore, takes a connection from it, builds the command, binds its single
' parameter and executes with CloseConnection, so closing the returned reader also closes the
' connection. Dispose closes the reader, then the connection, then disposes the store. Calling
' another Open method on the same instance first disposes the reader handed out earlier, so
' callers must finish reading before opening the next one.
Imports Deklarit.Data


Namespace MPBF.SQL
    Public Class ReferralDataReader
        Implements System.IDisposable

	    Private scmdbuf As String
	    ''' <summary>
	    ''' Makes the close-and-cleanup chain in Dispose run at most once per init_reader;
	    ''' init_reader sets it back to False.
	    ''' </summary>
	    Private m_Disposed As Boolean


		Private dsDefault As DataStore
		Private connDefault As ReadWriteConnection
		Private cmReferralSelect9 As ReadWriteCommand
		''' <summary>
		''' The reader last returned, kept so Dispose can close it even if the caller does not.
		''' </summary>
		Private ReferralSelect9 As IDataReader

		Private Sub init_reader()
			' A second Open on one instance closes the earlier reader and connection here before
			' the store is replaced. After an earlier Dispose, this call does nothing because
			' m_Disposed is already True.
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			' A new store is built for every Open call, for the SQL Server client with the
			' configured connection string, and is disposed in Cleanup.
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = False

		End Sub


		Public Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()

			' NOLOCK reads without taking shared locks, so rows may reflect uncommitted changes.
			' The column order is the same in every Open method, so code that reads by ordinal
			' works with any of them.
			cmReferralSelect9 = connDefault.GetCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WITH (NOLOCK) ORDER BY TM1.[ReferralGUID] ", False)
			' With CloseConnection, the connection stays open until the caller closes the reader
			' or this instance is disposed.
			ReferralSelect9 = cmReferralSelect9.ExecuteReader(CommandBehavior.CloseConnection)
			Return ReferralSelect9
		End Function


		Public Function OpenByReferralGUID(ByVal referralGUID As Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()

			cmReferralSelect9 = connDefault.GetCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WITH (NOLOCK) WHERE TM1.[ReferralGUID] = @ReferralGUID ORDER BY TM1.[ReferralGUID] ", False)
			' The parameter is added only when the command has none. A command that already
			' carries one keeps it, and slot 0 is then overwritten.
			If cmReferralSelect9.IDbCommand.Parameters.Count = 0 Then
				cmReferralSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralGUID", DbType.Guid))
			End If
			' Slot 0 is the query's only parameter, @ReferralGUID.
			cmReferralSelect9.SetParameterGuid(0, referralGUID)
			ReferralSelect9 = cmReferralSelect9.ExecuteReader(CommandBehavior.CloseConnection)
			Return ReferralSelect9
		End Function


		Public Function OpenByReferralReasonGUID(ByVal referralReasonGUID As Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()

			cmReferralSelect9 = connDefault.GetCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WITH (NOLOCK) WHERE TM1.[ReferralReasonGUID] = @ReferralReasonGUID ORDER BY TM1.[ReferralGUID] ", False)
			If cmReferralSelect9.IDbCommand.Parameters.Count = 0 Then
				cmReferralSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", DbType.Guid))
			End If
			cmReferralSelect9.SetParameterGuid(0, referralReasonGUID)
			ReferralSelect9 = cmReferralSelect9.ExecuteReader(CommandBehavior.CloseConnection)
			Return ReferralSelect9
		End Function


		Public Function OpenByReferrerGUID(ByVal referrerGUID As Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()

			cmReferralSelect9 = connDefault.GetCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WITH (NOLOCK) WHERE TM1.[ReferrerGUID] = @ReferrerGUID ORDER BY TM1.[ReferralGUID] ", False)
			If cmReferralSelect9.IDbCommand.Parameters.Count = 0 Then
				cmReferralSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
			End If
			cmReferralSelect9.SetParameterGuid(0, referrerGUID)
			ReferralSelect9 = cmReferralSelect9.ExecuteReader(CommandBehavior.CloseConnection)
			Return ReferralSelect9
		End Function


		Public Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()

			cmReferralSelect9 = connDefault.GetCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WITH (NOLOCK) WHERE TM1.[ClientGUID] = @ClientGUID ORDER BY TM1.[ReferralGUID] ", False)
			If cmReferralSelect9.IDbCommand.Parameters.Count = 0 Then
				cmReferralSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			End If
			cmReferralSelect9.SetParameterGuid(0, clientGUID)
			ReferralSelect9 = cmReferralSelect9.ExecuteReader(CommandBehavior.CloseConnection)
			Return ReferralSelect9
		End Function


		Public Function OpenByInsuranceTypeID(ByVal insuranceTypeID As Integer) As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()

			cmReferralSelect9 = connDefault.GetCommand("SELECT TM1.[ReferralGUID], TM1.[IsCurrentReferral], TM1.[ReferralDurationNoOfVisits], TM1.[EAPReferralQtyUsed], TM1.[EAPReferralNumber], TM1.[ReferralDetails], TM1.[ReferralDate], TM1.[ReferralDurationMonths], TM1.[ReferralOrderNo], TM1.[ReferralATAPSNo], TM1.[ClientGUID], TM1.[InsuranceTypeID], TM1.[ReferrerGUID], TM1.[ReferralReasonGUID] FROM [Referral] TM1 WITH (NOLOCK) WHERE TM1.[InsuranceTypeID] = @InsuranceTypeID ORDER BY TM1.[ReferralGUID] ", False)
			If cmReferralSelect9.IDbCommand.Parameters.Count = 0 Then
				cmReferralSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InsuranceTypeID", DbType.Int32))
			End If
			' The key here is an Int32 rather than a Guid, so the generic SetParameter is used in
			' place of SetParameterGuid.
			cmReferralSelect9.SetParameter(0, insuranceTypeID)
			ReferralSelect9 = cmReferralSelect9.ExecuteReader(CommandBehavior.CloseConnection)
			Return ReferralSelect9
		End Function


		''' <summary>
		''' The nested Try/Finally blocks make the connection close and Cleanup run even when
		''' closing the reader throws; the exception still reaches the caller. m_Disposed is set
		''' first, so a failed attempt is not repeated on the next call.
		''' </summary>
		Public Sub Dispose() Implements IDisposable.Dispose
			If m_Disposed = False Then
				m_Disposed = True
				Try
					If ReferralSelect9 IsNot Nothing Then ReferralSelect9.Close()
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
		''' Same effect as Dispose, for callers that expect a Close method.
		''' </summary>
		Public Sub Close()
			Dispose()
		End Sub


		''' <summary>
		''' The store is disposed but the field keeps its reference, so the next init_reader sees it
		''' as non-Nothing and calls Dispose, which m_Disposed then skips.
		''' </summary>
		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub


		''' <summary>
		''' Called by init_reader before the new store is built; resets the disposed flag and the
		''' command buffer.
		''' </summary>
		Private Sub Initialize()
			m_Disposed = False
			scmdbuf = ""

		End Sub 'Initialize
    End Class 'ReferralDataReader
End Namespace
