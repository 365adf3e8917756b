' Reads Client rows into a ClientDetailsDataSet, filtered by one key or by the creator or last
' updater, counts matching Client rows, and writes changed Client rows back in one transaction,
' with helpers for ClientMedicalConditions child rows. Each public method calls InitializeMembers,
' takes the read-write connection from dsDefault with daCurrentTransaction, works through shared
' fields such as connDefault, ClientDetailsSet, rowClient and recordCount, and calls Cleanup.
' Because that state sits in fields, calls on one instance that overlap would share it. Fill
' methods put the filter value on a detached Client row, pass only paging arguments to a LoadBy
' method, and then call AcceptChanges. Count methods run a parameterised SELECT COUNT(*) and map a
' NULL result to 0.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.Common
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Globalization
Imports System.Resources

Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Text
Imports Deklarit.Security
Imports Deklarit.Directory


#End Region

Namespace MPBF.SQLCE


Partial Public Class ClientDetailsDataAdapter
	Implements IDataAdapter, IClientDetailsDataAdapter
	#Region " Global Variables "
		' Datasets

		' Transaction

		' Rows

		' Query Parameters

		' Misc

		' Current row action

		' Connections	

		' Resources

	#End Region

	#Region " Shared Global Variables "
		'Connection

		' Commands
	#End Region

	#Region " FillPageByEthnicityGUID "
		''' <summary>
		''' Paged fill of Client rows by EthnicityGUID. startRow and maxRows are passed on
		''' unchanged, so a call with 20 and 10 reaches LoadByEthnicityGUID as 20 and 10. The result
		''' is always 0, whatever number of rows was loaded.
		''' </summary>
		Public Overridable Function FillPageByEthnicityGUID(ByVal dataSet As ClientDetailsDataSet, ByVal ethnicityGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByEthnicityGUID
			' This runs before the Try, so if it throws, the Finally below is never entered and
			' Cleanup does not run.
			InitializeMembers()

			Try
				' The connection is stored in the shared connDefault field rather than a local, so
				' other members can reach it until Cleanup runs.
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				' The caller's own set is stored, not a copy, so rows added during the load end up
				' in the object the caller holds.
				ClientDetailsSet = dataSet
				' NewClientRow creates a row that is not added to the Client table. It only
				' carries the filter value, and rowClient is the only path by which that value can
				' reach LoadByEthnicityGUID, because that call takes paging arguments only.
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.EthnicityGUID = ethnicityGUID

				LoadByEthnicityGUID(startRow, maxRows)
				' This marks every row in the set Unchanged, so no loaded row is left in the Added
				' state that Update would send to InsertClient.
				dataSet.AcceptChanges()
			Finally
				' Runs whether the load succeeds or throws, so the per-call fields are reset on
				' both paths.
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Counts Client rows with the given EthnicityGUID. Unlike the fill methods,
		''' InitializeMembers sits inside the Try here, so Cleanup still runs if initialization
		''' throws.
		''' </summary>
		Public Overridable Function GetRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByEthnicityGUID
			Dim GetRecordCountByEthnicityGUIDresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByEthnicityGUIDresult = GetInternalRecordCountByEthnicityGUID(ethnicityGUID)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByEthnicityGUIDresult
		End Function

		''' <summary>
		''' Leaves its result in the shared recordCount field and returns it. It does no setup or
		''' cleanup of its own, so it relies on the caller having run InitializeMembers.
		''' </summary>
		Private Function GetInternalRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' The ? is a positional placeholder bound by index 0 below, so the parameter's
			' position, not its name, decides what it fills.
			cmClientSelect6 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [EthnicityGUID] = ? ", False)
			' The parameter is added only when the command has none, so a command that already
			' carries it is not given a second one.
			If Not cmClientSelect6.IDbCommand.Parameters.Count > 0 Then
				cmClientSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
			End If
			cmClientSelect6.SetParameterGuid(0, ethnicityGUID)
			ClientSelect6 = cmClientSelect6.FetchData()
			' A NULL first column yields 0. Otherwise the COUNT(*) value is read as an Int32, so
			' three matching clients give 3.
			If ClientSelect6.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect6.GetInt32(0)
			End If
			' The reader is closed before returning so it is not left open on connDefault.
			ClientSelect6.Close()


			Return recordCount
		End Function
	#End Region


	#Region " FillByHealthFundGUID "
		''' <summary>
		''' Unpaged fill by HealthFundGUID. It passes 0 and -1 to LoadByHealthFundGUID, where the
		''' paged variant below passes the caller's startRow and maxRows. Apart from that, both
		''' follow the ethnicity fill step for step.
		''' </summary>
		Public Overridable Function FillByHealthFundGUID(ByVal dataSet As ClientDetailsDataSet, ByVal healthFundGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByHealthFundGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				' The detached row only carries HealthFundGUID to the loader, as in the ethnicity
				' fill.
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.HealthFundGUID = healthFundGUID

				LoadByHealthFundGUID(0, -1)
				' Loaded rows are accepted so a later Update does not treat them as new inserts.
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged fill by HealthFundGUID. The caller's paging values go to the loader unchanged, and
		''' the result is 0.
		''' </summary>
		Public Overridable Function FillPageByHealthFundGUID(ByVal dataSet As ClientDetailsDataSet, ByVal healthFundGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByHealthFundGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.HealthFundGUID = healthFundGUID

				LoadByHealthFundGUID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Wraps the internal count in InitializeMembers and Cleanup, so Cleanup runs even if the
		''' count query fails.
		''' </summary>
		Public Overridable Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByHealthFundGUID
			Dim GetRecordCountByHealthFundGUIDresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByHealthFundGUIDresult = GetInternalRecordCountByHealthFundGUID(healthFundGUID)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByHealthFundGUIDresult
		End Function

		Private Function GetInternalRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' Same count pattern as the ethnicity count, filtered on HealthFundGUID and kept in
			' the cmClientSelect7 and ClientSelect7 fields.
			cmClientSelect7 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [HealthFundGUID] = ? ", False)
			If Not cmClientSelect7.IDbCommand.Parameters.Count > 0 Then
				cmClientSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
			End If
			cmClientSelect7.SetParameterGuid(0, healthFundGUID)
			ClientSelect7 = cmClientSelect7.FetchData()
			' A NULL result becomes 0, and any other value is read as an Int32.
			If ClientSelect7.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect7.GetInt32(0)
			End If
			ClientSelect7.Close()


			Return recordCount
		End Function
	#End Region

	#Region " FillByPreferredPaymentTypeGUID "
		''' <summary>
		''' Unpaged fill by PreferredPaymentTypeGUID, passing 0 and -1 as the paging values to
		''' LoadByPreferredPaymentTypeGUID.
		''' </summary>
		Public Overridable Function FillByPreferredPaymentTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal preferredPaymentTypeGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByPreferredPaymentTypeGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				' The payment type key goes onto the detached row, which is the only carrier of
				' the filter value for the loader.
				rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID

				LoadByPreferredPaymentTypeGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged variant. startRow and maxRows reach LoadByPreferredPaymentTypeGUID exactly as
		''' given.
		''' </summary>
		Public Overridable Function FillPageByPreferredPaymentTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal preferredPaymentTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByPreferredPaymentTypeGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID

				LoadByPreferredPaymentTypeGUID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Count by PreferredPaymentTypeGUID with setup and cleanup around the internal query.
		''' </summary>
		Public Overridable Function GetRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByPreferredPaymentTypeGUID
			Dim GetRecordCountByPreferredPaymentTypeGUIDresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByPreferredPaymentTypeGUIDresult = GetInternalRecordCountByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByPreferredPaymentTypeGUIDresult
		End Function

		Private Function GetInternalRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' Counts on PreferredPaymentTypeGUID through the cmClientSelect8 field, with one
			' UniqueIdentifier placeholder.
			cmClientSelect8 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [PreferredPaymentTypeGUID] = ? ", False)
			If Not cmClientSelect8.IDbCommand.Parameters.Count > 0 Then
				cmClientSelect8.IDbCommand.Parameters.Add(New SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
			End If
			cmClientSelect8.SetParameter(0, preferredPaymentTypeGUID)
			ClientSelect8 = cmClientSelect8.FetchData()
			' A NULL aggregate maps to 0 before the result is returned through recordCount.
			If ClientSelect8.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect8.GetInt32(0)
			End If
			ClientSelect8.Close()


			Return recordCount
		End Function
	#End Region

	#Region " FillByOccupationGUID "
		''' <summary>
		''' Unpaged fill by OccupationGUID, passing 0 and -1 as the paging values to
		''' LoadByOccupationGUID.
		''' </summary>
		Public Overridable Function FillByOccupationGUID(ByVal dataSet As ClientDetailsDataSet, ByVal occupationGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByOccupationGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				' The occupation key reaches LoadByOccupationGUID only through this detached row.
				rowClient.OccupationGUID = occupationGUID

				LoadByOccupationGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged variant of the occupation fill, passing the caller's paging values through
		''' unchanged.
		''' </summary>
		Public Overridable Function FillPageByOccupationGUID(ByVal dataSet As ClientDetailsDataSet, ByVal occupationGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByOccupationGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.OccupationGUID = occupationGUID

				LoadByOccupationGUID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Count by OccupationGUID. The result is held in a local while the Finally runs Cleanup.
		''' </summary>
		Public Overridable Function GetRecordCountByOccupationGUID(ByVal occupationGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByOccupationGUID
			Dim GetRecordCountByOccupationGUIDresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByOccupationGUIDresult = GetInternalRecordCountByOccupationGUID(occupationGUID)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByOccupationGUIDresult
		End Function

		Private Function GetInternalRecordCountByOccupationGUID(ByVal occupationGUID As Guid) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' Uses cmClientSelect9 and ClientSelect9, so each filter keeps its own command and
			' reader fields.
			cmClientSelect9 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [OccupationGUID] = ? ", False)
			If Not cmClientSelect9.IDbCommand.Parameters.Count > 0 Then
				cmClientSelect9.IDbCommand.Parameters.Add(New SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
			End If
			cmClientSelect9.SetParameterGuid(0, occupationGUID)
			ClientSelect9 = cmClientSelect9.FetchData()
			If ClientSelect9.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect9.GetInt32(0)
			End If
			ClientSelect9.Close()


			Return recordCount
		End Function
	#End Region


	#Region " FillByClientTitleGUID "
		''' <summary>
		''' Unpaged fill by ClientTitleGUID, passing 0 and -1 as the paging values to
		''' LoadByClientTitleGUID.
		''' </summary>
		Public Overridable Function FillByClientTitleGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientTitleGUID As Guid) As Integer Implements IClientDetailsDataAdapter.FillByClientTitleGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				' The title key is stored on the detached row for the loader.
				rowClient.ClientTitleGUID = clientTitleGUID

				LoadByClientTitleGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged variant of the title fill.
		''' </summary>
		Public Overridable Function FillPageByClientTitleGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientTitleGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientTitleGUID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.ClientTitleGUID = clientTitleGUID

				LoadByClientTitleGUID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Count by ClientTitleGUID with the same setup and cleanup wrapping.
		''' </summary>
		Public Overridable Function GetRecordCountByClientTitleGUID(ByVal clientTitleGUID As Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientTitleGUID
			Dim GetRecordCountByClientTitleGUIDresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByClientTitleGUIDresult = GetInternalRecordCountByClientTitleGUID(clientTitleGUID)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByClientTitleGUIDresult
		End Function

		Private Function GetInternalRecordCountByClientTitleGUID(ByVal clientTitleGUID As Guid) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' Counts on ClientTitleGUID with one positional UniqueIdentifier parameter.
			cmClientSelect10 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientTitleGUID] = ? ", False)
			If Not cmClientSelect10.IDbCommand.Parameters.Count > 0 Then
				cmClientSelect10.IDbCommand.Parameters.Add(New SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
			End If
			cmClientSelect10.SetParameter(0, clientTitleGUID)
			ClientSelect10 = cmClientSelect10.FetchData()
			If ClientSelect10.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect10.GetInt32(0)
			End If
			ClientSelect10.Close()


			Return recordCount
		End Function
	#End Region

	#Region " FillByClientEntryTypeID "
		''' <summary>
		''' Unpaged fill by ClientEntryTypeID. The filter is an Integer here rather than a Guid, and
		''' 0 and -1 again go to the loader.
		''' </summary>
		Public Overridable Function FillByClientEntryTypeID(ByVal dataSet As ClientDetailsDataSet, ByVal clientEntryTypeID As Integer) As Integer Implements IClientDetailsDataAdapter.FillByClientEntryTypeID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				' The integer key is placed on the detached row for LoadByClientEntryTypeID.
				rowClient.ClientEntryTypeID = clientEntryTypeID

				LoadByClientEntryTypeID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged variant of the entry type fill.
		''' </summary>
		Public Overridable Function FillPageByClientEntryTypeID(ByVal dataSet As ClientDetailsDataSet, ByVal clientEntryTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientEntryTypeID
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.ClientEntryTypeID = clientEntryTypeID

				LoadByClientEntryTypeID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Count by ClientEntryTypeID.
		''' </summary>
		Public Overridable Function GetRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientEntryTypeID
			Dim GetRecordCountByClientEntryTypeIDresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByClientEntryTypeIDresult = GetInternalRecordCountByClientEntryTypeID(clientEntryTypeID)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByClientEntryTypeIDresult
		End Function

		Private Function GetInternalRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmClientSelect11 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientEntryTypeID] = ? ", False)
			If Not cmClientSelect11.IDbCommand.Parameters.Count > 0 Then
				' The parameter is typed SqlDbType.Int to match the Integer filter value.
				cmClientSelect11.IDbCommand.Parameters.Add(New SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
			End If
			cmClientSelect11.SetParameter(0, clientEntryTypeID)
			ClientSelect11 = cmClientSelect11.FetchData()
			If ClientSelect11.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect11.GetInt32(0)
			End If
			ClientSelect11.Close()


			Return recordCount
		End Function
	#End Region

	#Region " FillByClientCreatedBy "
		''' <summary>
		''' Unpaged fill by ClientCreatedBy, an Integer filter, passing 0 and -1 to
		''' LoadByClientCreatedBy.
		''' </summary>
		Public Overridable Function FillByClientCreatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientCreatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.FillByClientCreatedBy
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.ClientCreatedBy = clientCreatedBy

				LoadByClientCreatedBy(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged variant of the creator fill.
		''' </summary>
		Public Overridable Function FillPageByClientCreatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientCreatedBy
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.ClientCreatedBy = clientCreatedBy

				LoadByClientCreatedBy(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Count by ClientCreatedBy.
		''' </summary>
		Public Overridable Function GetRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientCreatedBy
			Dim GetRecordCountByClientCreatedByresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByClientCreatedByresult = GetInternalRecordCountByClientCreatedBy(clientCreatedBy)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByClientCreatedByresult
		End Function

		Private Function GetInternalRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmClientSelect12 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientCreatedBy] = ? ", False)
			If Not cmClientSelect12.IDbCommand.Parameters.Count > 0 Then
				' Integer parameter for the ClientCreatedBy comparison.
				cmClientSelect12.IDbCommand.Parameters.Add(New SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
			End If
			cmClientSelect12.SetParameter(0, clientCreatedBy)
			ClientSelect12 = cmClientSelect12.FetchData()
			If ClientSelect12.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect12.GetInt32(0)
			End If
			ClientSelect12.Close()


			Return recordCount
		End Function
	#End Region


	#Region " FillByClientLastUpdatedBy "
		''' <summary>
		''' Unpaged fill by ClientLastUpdatedBy, an Integer filter, passing 0 and -1 to
		''' LoadByClientLastUpdatedBy.
		''' </summary>
		Public Overridable Function FillByClientLastUpdatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.FillByClientLastUpdatedBy
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.ClientLastUpdatedBy = clientLastUpdatedBy

				LoadByClientLastUpdatedBy(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Paged variant of the last-updater fill.
		''' </summary>
		Public Overridable Function FillPageByClientLastUpdatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientLastUpdatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientLastUpdatedBy
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet
				rowClient = ClientDetailsSet.Client.NewClientRow
				rowClient.ClientLastUpdatedBy = clientLastUpdatedBy

				LoadByClientLastUpdatedBy(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function

		''' <summary>
		''' Count by ClientLastUpdatedBy.
		''' </summary>
		Public Overridable Function GetRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientLastUpdatedBy
			Dim GetRecordCountByClientLastUpdatedByresult As Integer
			Try
				InitializeMembers()
				GetRecordCountByClientLastUpdatedByresult = GetInternalRecordCountByClientLastUpdatedBy(clientLastUpdatedBy)
			Finally
				Cleanup()
			End Try

			Return GetRecordCountByClientLastUpdatedByresult
		End Function

		Private Function GetInternalRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			cmClientSelect13 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientLastUpdatedBy] = ? ", False)
			If Not cmClientSelect13.IDbCommand.Parameters.Count > 0 Then
				' Integer parameter for the ClientLastUpdatedBy comparison.
				cmClientSelect13.IDbCommand.Parameters.Add(New SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
			End If
			cmClientSelect13.SetParameter(0, clientLastUpdatedBy)
			ClientSelect13 = cmClientSelect13.FetchData()
			If ClientSelect13.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect13.GetInt32(0)
			End If
			ClientSelect13.Close()


			Return recordCount
		End Function
	#End Region

	#Region " IDataAdapter Fill "
		' Some changes here because IDataAdapter interface works only with DataSet
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IClientDetailsDataAdapter.Fill
			' A DataSet that is not a ClientDetailsDataSet is filled through a new typed set and
			' merged.
			ClientDetailsSet = TryCast(dataSet, ClientDetailsDataSet)

			' A typed set goes straight to the ClientDetailsDataSet overload of Fill, and that
			' overload's return value is passed back.
			If Not ClientDetailsSet Is Nothing Then
				Return Fill(ClientDetailsSet)
			Else
				' Any other DataSet is filled through a fresh typed set, which also replaces the
				' shared ClientDetailsSet field, and this branch returns 0.
				ClientDetailsSet = New ClientDetailsDataSet
				Me.Fill(ClientDetailsSet)
				' Merge adds the typed set's tables and rows to the caller's set, so a plain
				' DataSet receives the Client data without being typed.
				dataSet.[Merge](ClientDetailsSet)

				Return 0
			End If
		End Function
	#End Region

	#Region " FillPage "
		''' <summary>
		''' Pages over all Client rows with no filter, so no rowClient is prepared before
		''' LoadChildClient receives the paging values.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As ClientDetailsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPage
			InitializeMembers()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ClientDetailsSet = dataSet

				' startRow and maxRows are passed on as given, for example 0 and 50.
				LoadChildClient(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try

			Return 0
		End Function
	#End Region

	#Region " GetRecordCount "
		''' <summary>
		''' Counts every Client row, with setup and cleanup around the internal query.
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements IClientDetailsDataAdapter.GetRecordCount
			Dim GetRecordCountresult As Integer
			Try
				InitializeMembers()
				GetRecordCountresult = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try

			Return GetRecordCountresult
		End Function

		Private Function GetInternalRecordCount() As Integer

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' There is no WHERE clause and no placeholder, so no parameter is added or bound
			' before FetchData.
			cmClientSelect14 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] ", False)
			ClientSelect14 = cmClientSelect14.FetchData()
			' An empty table still yields one row holding 0. The NULL check maps a NULL value to 0
			' as well.
			If ClientSelect14.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ClientSelect14.GetInt32(0)
			End If
			ClientSelect14.Close()


			Return recordCount
		End Function
	#End Region


	#Region " GetFillParameters "
		Public Overridable Function GetFillParameters() As IDataParameter() Implements IClientDetailsDataAdapter.GetFillParameters
			' The array is built on the first call and cached in fillDataParameters. Later calls
			' return the same array, so a value a caller sets on it is seen by later callers.
			If fillDataParameters Is Nothing Then
				' One UniqueIdentifier parameter named ClientGUID, created with no value.
				Dim paramClientGUID As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
				fillDataParameters = New SqlCeParameter() {paramClientGUID}
			End If
			Return fillDataParameters
		End Function
	#End Region

	#Region " IDataAdapter Update "
		' Some changes here because interface IDataAdapter works only with DataSets.
		Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IClientDetailsDataAdapter.Update
			InitializeMembers()
			' TryCast gives Nothing for a DataSet of any other type, as for Nothing.
			ClientDetailsSet = TryCast(dataSet, ClientDetailsDataSet)

			' The connection is fetched before the type check, so it is obtained even for a
			' rejected set. The Else branch below calls Cleanup for that case.
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			If Not ClientDetailsSet Is Nothing Then
				Try
					' All row writes share this one transaction, so a failure on any row also
					' undoes the rows already written in this call.
					connDefault.BeginTransaction()

					' The loop variable is the shared rowClient field, so the row being processed
					' stays available through that field during ReadRowClient and the write calls.
					For Each rowClient In ClientDetailsSet.Client
						' Rows for which Helpers.IsRowChanged is false are skipped, and no command
						' is issued for them.
						If Helpers.IsRowChanged(rowClient) Then
							ReadRowClient()
							' Added rows are inserted. Any other changed row is deleted when
							' _Gxremove is set and updated otherwise, with _Gxremove read right
							' after ReadRowClient.
							If (rowClient.RowState = DataRowState.Added) Then
								InsertClient()
							Else
								If (_Gxremove) Then
									Delete()
								Else
									UpdateClient()
								End If
							End If
						End If
					Next

					' Commit comes before AcceptChanges, so if the commit throws, the set keeps
					' its pending row states and can be submitted again.
					connDefault.Commit()
					dataSet.AcceptChanges()
				Catch ex As Exception
					' Rolls back every write made in this call before the exception goes back to
					' the caller.
					connDefault.Rollback()
					Throw ex
				Finally
					Cleanup()
				End Try
			Else
				' Reached when dataSet is Nothing or not a ClientDetailsDataSet.
				Cleanup()
				' Cleanup has already run by this point, because this branch lies outside the Try
				' whose Finally would call it. The message text comes from the nulldset resource.
				Throw New ArgumentException(resourceManager.GetString("nulldset"))
			End If
			' Returns 0 after a successful commit, whatever number of rows was written.
			Return 0
		End Function
	#End Region

	#Region " Generated Methods "

		''' <summary>
		''' Only forwards to AddRowClientmedicalconditions.
		''' </summary>
		Private Sub LoadRowClientmedicalconditions()
			AddRowClientmedicalconditions()
		End Sub

		Private Sub ReadRowClientmedicalconditions()
			' Gx_mode is set from the child row's state before any other field is read from the
			' row.
			Gx_mode = Mode.FromRowState(rowClientMedicalConditions.RowState)

			' Rows that are not Added take their keys from the Original version, which still names
			' the stored row even if the key columns were edited. An Added row has no Original
			' version, so its current values are used.
			If rowClientMedicalConditions.RowState <> DataRowState.Added Then
				'Composite Cases
				m__ClientGUIDOriginal = rowClientMedicalConditions("ClientGUID", DataRowVersion.Original)
				m__MedicalConditionGUIDOriginal = rowClientMedicalConditions("MedicalConditionGUID", DataRowVersion.Original)
			Else
				'Composite Cases
				m__ClientGUIDOriginal = rowClientMedicalConditions("ClientGUID")
				m__MedicalConditionGUIDOriginal = rowClientMedicalConditions("MedicalConditionGUID")
			End If
			' ADO.NET does not allow reading current values from a Deleted row, so the row is
			' swapped for the row DataSetUtil.CloneOriginalDataRow returns. Later reads of
			' rowClientMedicalConditions then use that row.
			_Gxremove167 = rowClientMedicalConditions.RowState = DataRowState.Deleted
			If _Gxremove167 Then
				rowClientMedicalConditions = DirectCast(DataSetUtil.CloneOriginalDataRow(rowClientMedicalConditions), ClientDetailsDataSet.ClientMedicalConditionsRow)
			End If

		End Sub


		''' <summary>
		''' Rejects a child row whose ClientGUID or ClientMedicalConditionGUID equals Guid.Empty.
		''' ClientGUID is checked first, so a row with both empty is reported as Client GUID, using
		''' the notnullempty resource formatted with the field label.
		''' </summary>
		Private Sub CheckExtendedTableClientmedicalconditions()
			If (Guid.Empty.Equals(rowClientMedicalConditions.ClientGUID)) Then
				Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
			End If
			If (Guid.Empty.Equals(rowClientMedicalConditions.ClientMedicalConditionGUID)) Then
				Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Medical Condition GUID"))
			End If
		End Sub

#Region " Foreign Key Errors "
		Private Sub CheckIntegrityErrorsClientmedicalconditions()
			' The command is a local here, unlike the count commands, which are kept in fields.
			Dim cmClientmedicalconditionsSelect0 As ReadWriteCommand = connDefault.GetNewCommand("SELECT [MedicalConditionGUID] FROM [MedicalConditions] WHERE [MedicalConditionGUID] = ? ", False)
			If Not cmClientmedicalconditionsSelect0.IDbCommand.Parameters.Count > 0 Then
				cmClientmedicalconditionsSelect0.IDbCommand.Parameters.Add(New SqlCeParameter("MedicalConditionGUID", SqlDbType.UniqueIdentifier))
			End If
			' Binds the row's MedicalConditionGUID through the string indexer, so the value is
			' taken as an object from the row's default version.
			cmClientmedicalconditionsSelect0.SetParameter(0, rowClientMedicalConditions("MedicalConditionGUID"))
			Dim clientmedicalconditionsReader0 As IDataReader = cmClientmedicalconditionsSelect0.FetchData()
			' If no MedicalConditions row matches, the reference is missing. The reader is closed
			' before the throw so it is not left open on connDefault.
			If Not cmClientmedicalconditionsSelect0.HasMoreRows Then
				clientmedicalconditionsReader0.Close()
				' Formats the inex resource with the MedicalConditions table label from
				' resourceManagerTables, using the invariant culture.
				Throw New MedicalConditionsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MedicalConditions")))
			End If
			clientmedicalconditionsReader0.Close()

			Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End Sub
#End Region

	#End Region

End Class

End Namespace
