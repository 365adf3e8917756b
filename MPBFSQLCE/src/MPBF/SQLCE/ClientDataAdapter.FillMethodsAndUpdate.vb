#Region "Imports"
Option Strict On
Imports System
Imports System.Data
Imports System.Data.SqlServerCE
Imports System.Resources
Imports Deklarit.Data

#End Region

Namespace MPBF.SQLCE

	''' <summary>
	''' Responsible for filling and updating the dataset that is passed to it. This code is generated based on the business specifications that were entered into the Deklarit tool.
	''' </summary>
	''' <remarks></remarks>
	Partial Public Class ClientDataAdapter
		Implements System.Data.IDataAdapter, IClientDataAdapter

#Region "Local Variables"

	' Local Variables used for every Data Store the runtime engine connects to
#End Region

#Region "Client Select Method Statements"

#End Region

#Region "The GetInternalRecordCountByPreferredPaymentTypeGUID Method Defined Once"

	''' <summary>
	''' Counts clients with the given preferred payment type. dsDefault must be ready before this
	''' runs, and the caller is responsible for Cleanup.
	''' </summary>
	Private Function GetInternalRecordCountByPreferredPaymentTypeGUID( _
		ByVal preferredPaymentTypeGUID As System.Guid) _
		 As Integer
		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmClientSelect8 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [PreferredPaymentTypeGUID] = ? ", False)
		' The parameter is added only when the command has none, so a command that already carries
		' it does not get a second one.
		If cmClientSelect8.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect8.IDbCommand.Parameters.Add(New                SqlCeParameter("PreferredPaymentTypeGUID", SqlDbType.UniqueIdentifier))
		End If

		cmClientSelect8.SetParameter(0, preferredPaymentTypeGUID)

		ClientSelect8 = cmClientSelect8.FetchData
		' A database null is read as a count of 0.
		If ClientSelect8.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect8.GetInt32(0)
		End If
		' The reader is closed before the count is returned.
		ClientSelect8.Close()
		Return recordCount
	End Function
#End Region

#Region "The FillByOccupationGUID Method Defined Once"
    Public Overridable Function FillByOccupationGUID(ByVal dataSet As ClientDataSet, ByVal occupationGUID As System.Guid) As Integer Implements IClientDataAdapter.FillByOccupationGUID
        InitializeMembers()

        ' Connect to the first Default data store in Deklarit
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientSet = dataSet

            ' NewClientRow gives a row that is not added to the table here. It only carries the filter
            ' value into LoadByOccupationGUID.
            Me.rowClient = Me.ClientSet.Client.NewClientRow

            Me.rowClient.OccupationGUID = occupationGUID


            ' Only the steps inside this Try are followed by Cleanup. A failure in InitializeMembers
            ' happens before it.
            ' Start row 0 with max rows -1 is the unpaged form of the load that
            ' FillPageByOccupationGUID runs with the caller's paging values.
            LoadByOccupationGUID(0, -1)
            ' AcceptChanges marks the loaded rows Unchanged. Without it a later Update would see
            ' them as Added and insert them again. It also accepts any pending edits already in
            ' the caller's dataset.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' Returns 0 whatever the number of rows loaded.
        Return 0
    End Function
	
	''' <summary>
	''' startRow and maxRows are passed unchanged to LoadByOccupationGUID, and the filter row is
	''' built the same way as in the unpaged fill.
	''' </summary>
	Public Overridable Function FillPageByOccupationGUID(ByVal dataSet As ClientDataSet, ByVal occupationGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByOccupationGUID
		InitializeMembers()

		' Connect to the first Default data store in Deklarit
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientSet = dataSet

			Me.rowClient = Me.ClientSet.Client.NewClientRow

			Me.rowClient.OccupationGUID = occupationGUID


			LoadByOccupationGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
#End Region

#Region "GetRecordCount Method Returns Integer"
	''' <summary>
	''' Returns the number of clients with this occupation, using the same filter as
	''' FillByOccupationGUID.
	''' </summary>
	Public Overridable Function GetRecordCountByOccupationGUID(ByVal occupationGUID As System.Guid) As Integer Implements IClientDataAdapter.GetRecordCountByOccupationGUID
		Dim recordCountLocal As Integer
		' InitializeMembers is inside the Try here, so Cleanup runs even when initialisation
		' fails.
		Try
			InitializeMembers()
			recordCountLocal = GetInternalRecordCountByOccupationGUID(occupationGUID)
		Finally
			Cleanup()
		End Try
		Return recordCountLocal
	End Function


	Private Function GetInternalRecordCountByOccupationGUID(ByVal occupationGUID As System.Guid) As Integer
		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' The single ? placeholder is bound by position to parameter 0.
		cmClientSelect9 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [OccupationGUID] = ? ", False)
		If cmClientSelect9.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect9.IDbCommand.Parameters.Add(New                SqlCeParameter("OccupationGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect9.SetParameterGuid(0, occupationGUID)

		ClientSelect9 = cmClientSelect9.FetchData
		If ClientSelect9.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect9.GetInt32(0)
		End If
		ClientSelect9.Close()
		Return recordCount
	End Function
#End Region

#Region "The FillByClientTitleGUID Method Defined Once"
    Public Overridable Function FillByClientTitleGUID(ByVal dataSet As ClientDataSet, ByVal clientTitleGUID As System.Guid) As Integer Implements IClientDataAdapter.FillByClientTitleGUID
        InitializeMembers()

        ' Connect to the first Default data store in Deklarit
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientSet = dataSet

            Me.rowClient = Me.ClientSet.Client.NewClientRow

            Me.rowClient.ClientTitleGUID = clientTitleGUID


            LoadByClientTitleGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
	
	Public Overridable Function FillPageByClientTitleGUID(ByVal dataSet As ClientDataSet, ByVal clientTitleGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientTitleGUID
		InitializeMembers()

		' Connect to the first Default data store in Deklarit
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientSet = dataSet

			Me.rowClient = Me.ClientSet.Client.NewClientRow

			Me.rowClient.ClientTitleGUID = clientTitleGUID


			LoadByClientTitleGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
#End Region

#Region "GetRecordCount Method Returns Integer"
	Public Overridable Function GetRecordCountByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As Integer Implements IClientDataAdapter.GetRecordCountByClientTitleGUID
		Dim recordCountLocal As Integer
		Try
			InitializeMembers()
			recordCountLocal = GetInternalRecordCountByClientTitleGUID(clientTitleGUID)
		Finally
			Cleanup()
		End Try
		Return recordCountLocal
	End Function


	Private Function GetInternalRecordCountByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As Integer
		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmClientSelect10 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientTitleGUID] = ? ", False)
		If cmClientSelect10.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect10.IDbCommand.Parameters.Add(New                SqlCeParameter("ClientTitleGUID", SqlDbType.UniqueIdentifier))
		End If
		cmClientSelect10.SetParameter(0, clientTitleGUID)

		ClientSelect10 = cmClientSelect10.FetchData
		If ClientSelect10.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect10.GetInt32(0)
		End If
		ClientSelect10.Close()
		Return recordCount
	End Function
#End Region

#Region "The FillByClientEntryTypeID Method Defined Once"
    Public Overridable Function FillByClientEntryTypeID(ByVal dataSet As ClientDataSet, ByVal clientEntryTypeID As Integer) As Integer Implements IClientDataAdapter.FillByClientEntryTypeID
        InitializeMembers()

        ' Connect to the first Default data store in Deklarit
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientSet = dataSet

            Me.rowClient = Me.ClientSet.Client.NewClientRow

            Me.rowClient.ClientEntryTypeID = clientEntryTypeID


            LoadByClientEntryTypeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
	
	Public Overridable Function FillPageByClientEntryTypeID(ByVal dataSet As ClientDataSet, ByVal clientEntryTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientEntryTypeID
		InitializeMembers()

		' Connect to the first Default data store in Deklarit
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientSet = dataSet

			Me.rowClient = Me.ClientSet.Client.NewClientRow

			Me.rowClient.ClientEntryTypeID = clientEntryTypeID


			LoadByClientEntryTypeID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
#End Region

#Region "GetRecordCount Method Returns Integer"
	Public Overridable Function GetRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer Implements IClientDataAdapter.GetRecordCountByClientEntryTypeID
		Dim recordCountLocal As Integer
		Try
			InitializeMembers()
			recordCountLocal = GetInternalRecordCountByClientEntryTypeID(clientEntryTypeID)
		Finally
			Cleanup()
		End Try
		Return recordCountLocal
	End Function


	Private Function GetInternalRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer
		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmClientSelect11 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientEntryTypeID] = ? ", False)
		If cmClientSelect11.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect11.IDbCommand.Parameters.Add(New                SqlCeParameter("ClientEntryTypeID", SqlDbType.Int))
		End If
		cmClientSelect11.SetParameter(0, clientEntryTypeID)

		ClientSelect11 = cmClientSelect11.FetchData
		If ClientSelect11.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect11.GetInt32(0)
		End If
		ClientSelect11.Close()
		Return recordCount
	End Function
#End Region

#Region "The FillByClientCreatedBy Method Defined Once"
    Public Overridable Function FillByClientCreatedBy(ByVal dataSet As ClientDataSet, ByVal clientCreatedBy As Integer) As Integer Implements IClientDataAdapter.FillByClientCreatedBy
        InitializeMembers()

        ' Connect to the first Default data store in Deklarit
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientSet = dataSet

            Me.rowClient = Me.ClientSet.Client.NewClientRow

            Me.rowClient.ClientCreatedBy = clientCreatedBy


            LoadByClientCreatedBy(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
	
	Public Overridable Function FillPageByClientCreatedBy(ByVal dataSet As ClientDataSet, ByVal clientCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientCreatedBy
		InitializeMembers()

		' Connect to the first Default data store in Deklarit
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientSet = dataSet

			Me.rowClient = Me.ClientSet.Client.NewClientRow

			Me.rowClient.ClientCreatedBy = clientCreatedBy


			LoadByClientCreatedBy(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
#End Region

#Region "GetRecordCount Method Returns Integer"
	Public Overridable Function GetRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer Implements IClientDataAdapter.GetRecordCountByClientCreatedBy
		Dim recordCountLocal As Integer
		Try
			InitializeMembers()
			recordCountLocal = GetInternalRecordCountByClientCreatedBy(clientCreatedBy)
		Finally
			Cleanup()
		End Try
		Return recordCountLocal
	End Function


	Private Function GetInternalRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer
		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmClientSelect12 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientCreatedBy] = ? ", False)
		If cmClientSelect12.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect12.IDbCommand.Parameters.Add(New                SqlCeParameter("ClientCreatedBy", SqlDbType.Int))
		End If
		cmClientSelect12.SetParameter(0, clientCreatedBy)

		ClientSelect12 = cmClientSelect12.FetchData
		If ClientSelect12.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect12.GetInt32(0)
		End If
		ClientSelect12.Close()
		Return recordCount
	End Function
#End Region

#Region "The FillByClientLastUpdatedBy Method Defined Once"
    Public Overridable Function FillByClientLastUpdatedBy(ByVal dataSet As ClientDataSet, ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDataAdapter.FillByClientLastUpdatedBy
        InitializeMembers()

        ' Connect to the first Default data store in Deklarit
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientSet = dataSet

            Me.rowClient = Me.ClientSet.Client.NewClientRow

            Me.rowClient.ClientLastUpdatedBy = clientLastUpdatedBy


            LoadByClientLastUpdatedBy(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
	
	Public Overridable Function FillPageByClientLastUpdatedBy(ByVal dataSet As ClientDataSet, ByVal clientLastUpdatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientLastUpdatedBy
		InitializeMembers()

		' Connect to the first Default data store in Deklarit
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientSet = dataSet

			Me.rowClient = Me.ClientSet.Client.NewClientRow

			Me.rowClient.ClientLastUpdatedBy = clientLastUpdatedBy


			LoadByClientLastUpdatedBy(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
#End Region

#Region "GetRecordCount Method Returns Integer"
	Public Overridable Function GetRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDataAdapter.GetRecordCountByClientLastUpdatedBy
		Dim recordCountLocal As Integer
		Try
			InitializeMembers()
			recordCountLocal = GetInternalRecordCountByClientLastUpdatedBy(clientLastUpdatedBy)
		Finally
			Cleanup()
		End Try
		Return recordCountLocal
	End Function


	Private Function GetInternalRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer
		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmClientSelect13 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ClientLastUpdatedBy] = ? ", False)
		If cmClientSelect13.IDbCommand.Parameters.Count = 0 Then
			cmClientSelect13.IDbCommand.Parameters.Add(New                SqlCeParameter("ClientLastUpdatedBy", SqlDbType.Int))
		End If
		cmClientSelect13.SetParameter(0, clientLastUpdatedBy)

		ClientSelect13 = cmClientSelect13.FetchData
		If ClientSelect13.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect13.GetInt32(0)
		End If
		ClientSelect13.Close()
		Return recordCount
	End Function
#End Region

#Region "The Fill Method Defined For Each DataAdapter Except Output DataAdapters"
	''' <summary>
	''' This procedure is generated based on the specifications entered into the Deklarit tool. Any code changes in this procedure are lost after regeneration.
	''' </summary>
	''' <param name="dataSet">The DataSet passed by reference to be filled.</param>
	''' <remarks></remarks>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientDataAdapter.Fill
		' TryCast yields Nothing for any other DataSet type instead of throwing.
		ClientSet = TryCast(dataSet, ClientDataSet)
		' Check if a ClientDataSet variable is pointing to the Deklarit declared structured DataSet
		If Not ClientSet Is Nothing Then
			' Passing the typed variable selects the ClientDataSet overload of Fill.
			Return Me.Fill(ClientSet)
		Else

			' If not a new ClientDataSet variable will be created in the generated code but not the one passed as a parameter
			ClientSet = New ClientDataSet
			' Call the standard Fill method defined for all other data-table adapters
			Fill(ClientSet)
			' Merge the new ClientDataSet created with the one passed to this method as a parameter
			dataSet.Merge(ClientSet)
			' The merge path returns 0, not a row count.
			Return 0
		End If
	End Function
#End Region

#Region "The FilPage Method Defined Once"
	''' <summary>
	''' No filter row is set here; the page is taken over all clients. startRow and maxRows go
	''' straight to LoadChildClient.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As ClientDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPage
		InitializeMembers()

		' Connect to the first Default data store in Deklarit
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			ClientSet = dataSet

			LoadChildClient(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
#End Region

#Region "GetRecordCount Method Returns Integer"
	Public Overridable Function GetRecordCount() As Integer Implements IClientDataAdapter.GetRecordCount
		Dim recordCountLocal As Integer
		Try
			InitializeMembers()
			recordCountLocal = GetInternalRecordCount()
		Finally
			Cleanup()
		End Try
		Return recordCountLocal
	End Function


	Private Function GetInternalRecordCount() As Integer
		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' This count has no filter, so no parameter is added or set.
		cmClientSelect14 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] ", False)
		ClientSelect14 = cmClientSelect14.FetchData
		If ClientSelect14.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ClientSelect14.GetInt32(0)
		End If
		ClientSelect14.Close()
		Return recordCount
	End Function
#End Region

#Region "The GetFillParameters Method Defined Once"
	''' <summary>
	''' This procedure is generated based on the specifications entered into the Deklarit tool. Any code changes in this procedure are lost after regeneration.
	''' </summary>
	''' <returns>Returns an array of DataParameters specified in the Command Parameter List for the Fill method of the DataAdapter in the Deklarit tool</returns>
	''' <remarks></remarks>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IClientDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			' The only fill parameter is ClientGUID, typed as a uniqueidentifier.
			fillDataParameters = New SqlCeParameter() { _
			  New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)}
		End If
		Return fillDataParameters
	End Function
#End Region

#Region "The Standard Update Method Statement"
	''' <summary>
	''' This procedure is generated based on the specifications entered into the Deklarit tool. Any code changes in this procedure are lost after regeneration.
	''' </summary>
	''' <param name="dataSet">The DataSet passed by reference to be updated.</param>
	''' <remarks></remarks>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IClientDataAdapter.Update
		InitializeMembers()

		' TryCast gives Nothing for a DataSet that is not a ClientDataSet, so the ArgumentException
		' branch below is reached for it as well as for Nothing.
		ClientSet = TryCast(dataSet, ClientDataSet)

		' Connect to the first Default data store in Deklarit
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		If Not ClientSet Is Nothing Then
			Try
				     connDefault.BeginTransaction()
               ' The loop variable is the rowClient field, not a new local, so every helper called
               ' below sees the current row through Me.rowClient.
               For Each rowClient In Me.ClientSet.Client
			Me.rowClient = rowClient
				' Rows with no pending change are skipped and cost no database call.
				If Helpers.IsRowChanged(rowClient) Then
					' ReadRowClient runs for each changed row before the insert, delete or update
					' choice, and _Gxremove is read only after it. Keep that order.
					ReadRowClient()
					' Added rows are always inserted whatever _Gxremove holds. Only modified or
					' deleted rows reach the delete-or-update branch.
					If rowClient.RowState = DataRowState.Added Then
							InsertClient()
					Else
                    If _Gxremove Then
                    Delete()
                        Else
                            UpdateClient()
                        End If
                    End If
				End If
			Next
					connDefault.Commit()
					' AcceptChanges is reached only after every changed row was written. Any
					' exception skips it, rolls back all rows written so far, and leaves the row
					' states as they were.
					dataSet.AcceptChanges()
			Catch ex As Exception
				' Undoes every insert, update and delete made in this call before the exception is
				' passed on.
				connDefault.Rollback()
				Throw ex
			Finally
				' Runs after both commit and rollback.
				Cleanup()
			End Try
		Else
			' The message text comes from the resource key "nulldset".
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function
#End Region

#Region "LoadRow Method Statement For Child DataAdapter set to LoadRowLocal Instead of LoadRow"
	''' <summary>
	''' OnLoadActionsClient runs before AddRowClient, so the row is added only after its load
	''' actions.
	''' </summary>
	Private Sub LoadRowClient()
		OnLoadActionsClient()
		AddRowClient()
	End Sub
#End Region


End Class

End Namespace
