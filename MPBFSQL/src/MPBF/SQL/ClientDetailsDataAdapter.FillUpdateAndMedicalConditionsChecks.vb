' Reads Client rows into a typed ClientDetailsDataSet, either all of them or only those matching
' one foreign-key or audit column. It also counts Client rows by the same columns and writes
' changed Client rows back inside one transaction. It also holds the per-row read and checks for
' client medical-conditions rows. Each FillBy, FillPage, GetRecordCount and Update method calls
' InitializeMembers, gets the connection from dsDefault with daCurrentTransaction, and calls
' Cleanup on the way out. The FillBy methods pass their filter value only by setting it on a
' detached row held in rowClient before the matching LoadBy call. The count helpers share the
' recordCount field but each filter has its own command and reader fields.
Imports Deklarit.Data
Imports Data = System.Data
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices


Namespace MPBF.SQL
Partial Public Class ClientDetailsDataAdapter
	Implements System.Data.IDataAdapter, Global.vellaLix.MPBF.IClientDetailsDataAdapter

	''' <summary>
	''' Fills the caller's set with Client rows whose EthnicityGUID matches, without paging; the
	''' result is always 0, not a row count, so a caller wanting a count uses
	''' GetRecordCountByEthnicityGUID.
	''' </summary>
	Public Overridable Function FillByEthnicityGUID(ByVal dataSet As ClientDetailsDataSet, ByVal ethnicityGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.FillByEthnicityGUID
		' InitializeMembers runs before the Try here, so if it throws, Cleanup is not reached; the
		' count methods put it inside the Try instead.
		Me.InitializeMembers()
		Try 
			' GetReadWriteConnection is given daCurrentTransaction, so a fill made while a
			' transaction is set on the adapter reads through that transaction.
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			' A reference to the caller's own set is kept in the shared ClientDetailsSet field,
			' not a copy, so loaded rows land in the caller's set.
			Me.ClientDetailsSet = dataSet
			' NewClientRow builds a row with the table's schema but does not add it to the table,
			' so this filter row never appears among the loaded rows.
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				' The filter value travels only on this detached row; no argument to
				' LoadByEthnicityGUID carries it, so it must be set before that call.
				Me.rowClient.EthnicityGUID = ethnicityGUID
			' Start 0 and -1 are passed where the paged variant passes the caller's bounds, so one
			' load step serves both.
			Me.LoadByEthnicityGUID(0, -1)
			' AcceptChanges turns loaded rows from Added to Unchanged; without it a later Update
			' on this set would see them as Added and insert them again. It commits every row in
			' the set, so edits the caller made earlier are also lost to Update.
			dataSet.AcceptChanges
		Finally 
			' Cleanup runs even when loading throws, so the adapter's shared fields are released
			' on both paths.
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Same steps as FillByEthnicityGUID but the caller picks the window; for example startRow 20
	''' and maxRows 10 go to LoadByEthnicityGUID unchanged, with no range check here.
	''' </summary>
	Public Overridable Function FillPageByEthnicityGUID(ByVal dataSet As ClientDetailsDataSet, ByVal ethnicityGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByEthnicityGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.EthnicityGUID = ethnicityGUID
			Me.LoadByEthnicityGUID(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    ''' <summary>
    ''' Counts Client rows with the given EthnicityGUID through the private helper;
    ''' InitializeMembers sits inside the Try, so Cleanup runs even if it fails.
    ''' </summary>
    Public Overridable Function GetRecordCountByEthnicityGUID(ByVal ethnicityGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByEthnicityGUID
        Try
            Me.InitializeMembers()
            ' Returning from inside the Try still runs the Finally, so Cleanup happens after the
            ' count has been read.
            Return Me.GetInternalRecordCountByEthnicityGUID(ethnicityGUID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByEthnicityGUID(ByVal ethnicityGUID As System.Guid) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' NOLOCK lets SQL Server read uncommitted rows, so the count can include rows another
        ' transaction later rolls back and may differ from a following fill.
        Me.cmClientSelect6 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [EthnicityGUID] = @EthnicityGUID ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' @EthnicityGUID does not get a second one; it is then set by position 0.
        If Me.cmClientSelect6.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect6.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@EthnicityGUID", Data.DbType.Guid))
        End If
        Me.cmClientSelect6.SetParameterGuid(0, ethnicityGUID)
        Me.ClientSelect6 = Me.cmClientSelect6.FetchData
        ' COUNT(*) returns one int row even when nothing matches, giving 0 for an unused GUID; the
        ' null branch still maps a null result to 0.
        If Me.ClientSelect6.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect6.GetInt32(0), Integer)
        End If
        ' The reader is closed before returning, so the connection holds no open reader when
        ' Cleanup runs.
        Me.ClientSelect6.Close
        ' recordCount is a field, so the last count also stays on the adapter after the call.
        Return Me.recordCount
    End Function

	''' <summary>
	''' Same steps as FillByEthnicityGUID with HealthFundGUID as the value set on the detached
	''' filter row; returns 0.
	''' </summary>
	Public Overridable Function FillByHealthFundGUID(ByVal dataSet As ClientDetailsDataSet, ByVal healthFundGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.FillByHealthFundGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.HealthFundGUID = healthFundGUID
			Me.LoadByHealthFundGUID(0, -1)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByHealthFundGUID; startRow and maxRows go unchanged to
	''' LoadByHealthFundGUID.
	''' </summary>
	Public Overridable Function FillPageByHealthFundGUID(ByVal dataSet As ClientDetailsDataSet, ByVal healthFundGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByHealthFundGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.HealthFundGUID = healthFundGUID
			Me.LoadByHealthFundGUID(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    ''' <summary>
    ''' Counts Client rows by HealthFundGUID, with Cleanup guaranteed by the Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByHealthFundGUID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByHealthFundGUID(healthFundGUID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByHealthFundGUID(ByVal healthFundGUID As System.Guid) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' This filter uses its own command field cmClientSelect7 and reader field ClientSelect7;
        ' the filters do not share one command.
        Me.cmClientSelect7 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [HealthFundGUID] = @HealthFundGUID ", False)
        If Me.cmClientSelect7.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect7.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@HealthFundGUID", Data.DbType.Guid))
        End If
        Me.cmClientSelect7.SetParameterGuid(0, healthFundGUID)
        Me.ClientSelect7 = Me.cmClientSelect7.FetchData
        If Me.ClientSelect7.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            ' Example: three Client rows with this HealthFundGUID give COUNT 3, not null, so
            ' recordCount becomes 3.
            Me.recordCount = CType(Me.ClientSelect7.GetInt32(0), Integer)
        End If
        Me.ClientSelect7.Close
        Return Me.recordCount
    End Function

	''' <summary>
	''' Same fill pattern, filtering on PreferredPaymentTypeGUID set on the detached row.
	''' </summary>
	Public Overridable Function FillByPreferredPaymentTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal preferredPaymentTypeGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.FillByPreferredPaymentTypeGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID
			Me.LoadByPreferredPaymentTypeGUID(0, -1)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form; the caller's bounds reach LoadByPreferredPaymentTypeGUID untouched.
	''' </summary>
	Public Overridable Function FillPageByPreferredPaymentTypeGUID(ByVal dataSet As ClientDetailsDataSet, ByVal preferredPaymentTypeGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByPreferredPaymentTypeGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID
			Me.LoadByPreferredPaymentTypeGUID(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    Public Overridable Function GetRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByPreferredPaymentTypeGUID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same count query shape on PreferredPaymentTypeGUID, through cmClientSelect8 and
    ''' ClientSelect8.
    ''' </summary>
    Private Function GetInternalRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.cmClientSelect8 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [PreferredPaymentTypeGUID] = @PreferredPaymentTypeGUID ", False)
        If Me.cmClientSelect8.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect8.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", Data.DbType.Guid))
        End If
        Me.cmClientSelect8.SetParameter(0, preferredPaymentTypeGUID)
        Me.ClientSelect8 = Me.cmClientSelect8.FetchData
        If Me.ClientSelect8.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect8.GetInt32(0), Integer)
        End If
        Me.ClientSelect8.Close
        Return Me.recordCount
    End Function

	''' <summary>
	''' Same fill pattern, filtering on OccupationGUID.
	''' </summary>
	Public Overridable Function FillByOccupationGUID(ByVal dataSet As ClientDetailsDataSet, ByVal occupationGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.FillByOccupationGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.OccupationGUID = occupationGUID
			Me.LoadByOccupationGUID(0, -1)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByOccupationGUID.
	''' </summary>
	Public Overridable Function FillPageByOccupationGUID(ByVal dataSet As ClientDetailsDataSet, ByVal occupationGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByOccupationGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.OccupationGUID = occupationGUID
			Me.LoadByOccupationGUID(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    Public Overridable Function GetRecordCountByOccupationGUID(ByVal occupationGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByOccupationGUID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByOccupationGUID(occupationGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts by OccupationGUID through cmClientSelect9; NOLOCK applies as in the other counts.
    ''' </summary>
    Private Function GetInternalRecordCountByOccupationGUID(ByVal occupationGUID As System.Guid) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.cmClientSelect9 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [OccupationGUID] = @OccupationGUID ", False)
        If Me.cmClientSelect9.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect9.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@OccupationGUID", Data.DbType.Guid))
        End If
        Me.cmClientSelect9.SetParameterGuid(0, occupationGUID)
        Me.ClientSelect9 = Me.cmClientSelect9.FetchData
        If Me.ClientSelect9.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect9.GetInt32(0), Integer)
        End If
        Me.ClientSelect9.Close
        Return Me.recordCount
    End Function

	''' <summary>
	''' Same fill pattern, filtering on ClientTitleGUID.
	''' </summary>
	Public Overridable Function FillByClientTitleGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientTitleGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.FillByClientTitleGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientTitleGUID = clientTitleGUID
			Me.LoadByClientTitleGUID(0, -1)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByClientTitleGUID.
	''' </summary>
	Public Overridable Function FillPageByClientTitleGUID(ByVal dataSet As ClientDetailsDataSet, ByVal clientTitleGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientTitleGUID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientTitleGUID = clientTitleGUID
			Me.LoadByClientTitleGUID(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    Public Overridable Function GetRecordCountByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientTitleGUID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByClientTitleGUID(clientTitleGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts by ClientTitleGUID through cmClientSelect10.
    ''' </summary>
    Private Function GetInternalRecordCountByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.cmClientSelect10 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientTitleGUID] = @ClientTitleGUID ", False)
        If Me.cmClientSelect10.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect10.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientTitleGUID", Data.DbType.Guid))
        End If
        Me.cmClientSelect10.SetParameter(0, clientTitleGUID)
        Me.ClientSelect10 = Me.cmClientSelect10.FetchData
        If Me.ClientSelect10.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect10.GetInt32(0), Integer)
        End If
        Me.ClientSelect10.Close
        Return Me.recordCount
    End Function

	''' <summary>
	''' ClientEntryTypeID is an Integer, so both the filter row value and the count parameter are
	''' Int32 rather than Guid.
	''' </summary>
	Public Overridable Function FillByClientEntryTypeID(ByVal dataSet As ClientDetailsDataSet, ByVal clientEntryTypeID As Integer) As Integer Implements IClientDetailsDataAdapter.FillByClientEntryTypeID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientEntryTypeID = clientEntryTypeID
			Me.LoadByClientEntryTypeID(0, -1)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByClientEntryTypeID.
	''' </summary>
	Public Overridable Function FillPageByClientEntryTypeID(ByVal dataSet As ClientDetailsDataSet, ByVal clientEntryTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientEntryTypeID
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientEntryTypeID = clientEntryTypeID
			Me.LoadByClientEntryTypeID(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    Public Overridable Function GetRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientEntryTypeID
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByClientEntryTypeID(clientEntryTypeID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        Me.cmClientSelect11 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientEntryTypeID] = @ClientEntryTypeID ", False)
        If Me.cmClientSelect11.IDbCommand.Parameters.Count = 0 Then
            ' Declared as DbType.Int32 to match the Integer argument.
            Me.cmClientSelect11.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientEntryTypeID", Data.DbType.Int32))
        End If
        Me.cmClientSelect11.SetParameter(0, clientEntryTypeID)
        Me.ClientSelect11 = Me.cmClientSelect11.FetchData
        If Me.ClientSelect11.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect11.GetInt32(0), Integer)
        End If
        Me.ClientSelect11.Close
        Return Me.recordCount
    End Function

	''' <summary>
	''' Same fill pattern on the Integer column ClientCreatedBy.
	''' </summary>
	Public Overridable Function FillByClientCreatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientCreatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.FillByClientCreatedBy
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientCreatedBy = clientCreatedBy
			Me.LoadByClientCreatedBy(0, -1)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByClientCreatedBy.
	''' </summary>
	Public Overridable Function FillPageByClientCreatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientCreatedBy
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientCreatedBy = clientCreatedBy
			Me.LoadByClientCreatedBy(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    Public Overridable Function GetRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientCreatedBy
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByClientCreatedBy(clientCreatedBy)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' Counts by ClientCreatedBy through cmClientSelect12 with an Int32 parameter.
        Me.cmClientSelect12 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientCreatedBy] = @ClientCreatedBy ", False)
        If Me.cmClientSelect12.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect12.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientCreatedBy", Data.DbType.Int32))
        End If
        Me.cmClientSelect12.SetParameter(0, clientCreatedBy)
        Me.ClientSelect12 = Me.cmClientSelect12.FetchData
        If Me.ClientSelect12.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect12.GetInt32(0), Integer)
        End If
        Me.ClientSelect12.Close
        Return Me.recordCount
    End Function

	''' <summary>
	''' Same fill pattern on the Integer column ClientLastUpdatedBy.
	''' </summary>
	Public Overridable Function FillByClientLastUpdatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.FillByClientLastUpdatedBy
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientLastUpdatedBy = clientLastUpdatedBy
			Me.LoadByClientLastUpdatedBy(0, -1)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Paged form of FillByClientLastUpdatedBy.
	''' </summary>
	Public Overridable Function FillPageByClientLastUpdatedBy(ByVal dataSet As ClientDetailsDataSet, ByVal clientLastUpdatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPageByClientLastUpdatedBy
		Me.InitializeMembers()
		Try 
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientDetailsSet = dataSet
			Me.rowClient = Me.ClientDetailsSet.Client.NewClientRow
				Me.rowClient.ClientLastUpdatedBy = clientLastUpdatedBy
			Me.LoadByClientLastUpdatedBy(startRow, maxRows)
			dataSet.AcceptChanges
		Finally 
			Me.Cleanup
		End Try
		Return 0
	End Function

    Public Overridable Function GetRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDetailsDataAdapter.GetRecordCountByClientLastUpdatedBy
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCountByClientLastUpdatedBy(clientLastUpdatedBy)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' Counts by ClientLastUpdatedBy through cmClientSelect13 with an Int32 parameter.
        Me.cmClientSelect13 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientLastUpdatedBy] = @ClientLastUpdatedBy ", False)
        If Me.cmClientSelect13.IDbCommand.Parameters.Count = 0 Then
            Me.cmClientSelect13.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientLastUpdatedBy", Data.DbType.Int32))
        End If
        Me.cmClientSelect13.SetParameter(0, clientLastUpdatedBy)
        Me.ClientSelect13 = Me.cmClientSelect13.FetchData
        If Me.ClientSelect13.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect13.GetInt32(0), Integer)
        End If
        Me.ClientSelect13.Close
        Return Me.recordCount
    End Function

    ''' <summary>
    ''' Accepts any DataSet: a ClientDetailsDataSet is filled through the typed overload, and any
    ''' other set gets a fresh typed set that is filled and then merged in.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As Data.DataSet) As Integer
        ' TryCast yields Nothing instead of throwing for a set of another type, which selects the
        ' merge branch.
        ClientDetailsSet = TryCast(dataSet, ClientDetailsDataSet)
        If Not ClientDetailsSet Is Nothing Then
            ' The typed call's result is passed back; the other branch returns 0.
            Return Me.Fill(ClientDetailsSet)
        Else
            ' The ClientDetailsSet field is replaced with this new set, so after the call it
            ' refers to the adapter's own set, not the caller's.
            ClientDetailsSet = New ClientDetailsDataSet
            Me.Fill(ClientDetailsSet)
            ' Merge copies the filled rows into the caller's set; a Nothing dataSet also takes
            ' this branch, and Merge then throws NullReferenceException after the fill has run.
            dataSet.Merge(ClientDetailsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Private implementation of both Fill interface members that forwards to the public
    ''' Overridable Fill, so a subclass override of Fill also applies to calls made through either
    ''' interface.
    ''' </summary>
    Private Function FIll1(ByVal dataSet As Data.DataSet) As Integer Implements Data.IDataAdapter.Fill, Global.vellaLix.MPBF.IClientDetailsDataAdapter.Fill
        Return Me.Fill(dataSet)
    End Function

    ''' <summary>
    ''' Fills one window of all Client rows; there is no filter, so no filter row is built, and the
    ''' bounds go unchanged to LoadChildClient.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ClientDetailsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDetailsDataAdapter.FillPage
        Me.InitializeMembers()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            Me.ClientDetailsSet = dataSet
            Me.LoadChildClient(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts every Client row, with Cleanup guaranteed by the Finally.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IClientDetailsDataAdapter.GetRecordCount
        Try
            Me.InitializeMembers()
            Return Me.GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' No WHERE clause, so there is no parameter to add; the NOLOCK caveat of the filtered
        ' counts holds here too.
        Me.cmClientSelect14 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) ", False)
        Me.ClientSelect14 = Me.cmClientSelect14.FetchData
        If Me.ClientSelect14.IsDBNull(0) Then
            Me.recordCount = 0
        Else
            Me.recordCount = CType(Me.ClientSelect14.GetInt32(0), Integer)
        End If
        Me.ClientSelect14.Close
        Return Me.recordCount
    End Function

	''' <summary>
	''' Builds the fill parameter list once and caches it in fillDataParameters; later calls return
	''' the same array instance, so changes a caller makes to it are seen by later callers.
	''' </summary>
	Public Overridable Function GetFillParameters() As Data.IDataParameter() Implements Data.IDataAdapter.GetFillParameters
		If (fillDataParameters Is Nothing) Then
	        ' The factory is looked up by the SqlClient invariant name, so the parameter created
	        ' is a SqlClient one.
	        Dim factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
	

			Dim sqlParameter0 As System.Data.Common.DbParameter = factory.CreateParameter
			' The single parameter is named ClientGUID with no @ prefix and typed Guid; no value
			' is set.
			sqlParameter0.ParameterName = "ClientGUID"
			sqlParameter0.DbType = Data.DbType.Guid


	        fillDataParameters = New System.Data.Common.DbParameter() {sqlParameter0}
		End If
		Return fillDataParameters
	End Function

  	''' <summary>
  	''' Writes every changed Client row of the given set to the database in one transaction and
  	''' returns 0.
  	''' </summary>
  	Public Overridable Function Update(ByVal dataSet As Data.DataSet) As Integer Implements Data.IDataAdapter.Update, Global.vellaLix.MPBF.IClientDetailsDataAdapter.Update
		Me.InitializeMembers()
		ClientDetailsSet = TryCast(dataSet, ClientDetailsDataSet)
		' The connection is obtained before the null check, so the else branch must call Cleanup
		' itself.
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		' TryCast gives Nothing for a DataSet that is not a ClientDetailsDataSet, so this check
		' catches it as well as Nothing.
		If Not Me.ClientDetailsSet Is Nothing Then
			Try 
                    ' All inserts, deletes and updates below run in this one transaction, so a
                    ' failure on any row also undoes the rows written before it.
                    connDefault.BeginTransaction()
                Dim sqlCurrentRow0 As ClientDetailsDataSet.ClientRow
                    ' Rows are visited in table order, including Deleted rows, so inserts, updates
                    ' and deletes are interleaved rather than grouped by kind.
                    For Each sqlCurrentRow0 In Me.ClientDetailsSet.Client

                        ' Only rows that IsRowChanged reports as changed are written; the rest are
                        ' skipped.
                        If Deklarit.Data.Helpers.IsRowChanged(sqlCurrentRow0) Then
                            ' The row is placed in the shared rowClient field before ReadRowClient
                            ' and the write calls, none of which take a row argument.
                            rowClient = sqlCurrentRow0
                            Me.ReadRowClient()
                            ' Added rows are always inserted; for other changed rows, _Gxremove,
                            ' read after ReadRowClient has run for that row, picks delete over
                            ' update.
                            If sqlCurrentRow0.RowState = Data.DataRowState.Added Then
                                Me.InsertClient()
				    Else
					    If Me._Gxremove Then
						    Me.Delete
	    				Else
				    		Me.UpdateClient()
				        End If
                    	End If
                       End If
                Next

                 ' Commit comes before AcceptChanges, so row states are cleared only after the
                 ' database has accepted every write.
                 connDefault.Commit()
                dataset.AcceptChanges()
				Catch exception As Exception
					connDefault.Rollback()
					Throw exception
				Finally 
					Me.Cleanup
				End Try
		Else
			' Cleanup is called directly because this branch is outside the Try whose Finally
			' would do it.
			Me.Cleanup
			' The message text comes from the "nulldset" resource entry.
			Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	''' <summary>
	''' Loading a medical-conditions row consists only of adding it through
	''' AddRowClientmedicalconditions.
	''' </summary>
	Private Sub LoadRowClientmedicalconditions()
		Me.AddRowClientmedicalconditions
	End Sub

	''' <summary>
	''' Captures the write mode and key values of rowClientMedicalConditions into fields before that
	''' row is written.
	''' </summary>
	Private Sub ReadRowClientmedicalconditions()
		' The write mode comes from the row's RowState through Mode.FromRowState.
		Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.rowClientMedicalConditions.RowState)
		' Rows that are not Added read the Original version of both key columns, so a row whose
		' keys were edited is still matched on its stored keys.
		If (Not (Me.rowClientMedicalConditions.RowState = Data.DataRowState.Added)) Then
			Me.m__ClientGUIDOriginal = Me.rowClientMedicalConditions("ClientGUID", Data.DataRowVersion.Original)
			Me.m__MedicalConditionGUIDOriginal = Me.rowClientMedicalConditions("MedicalConditionGUID", Data.DataRowVersion.Original)
		Else
			' An Added row has no Original version, and DataRow throws when asked for one, so its
			' current keys serve as the originals.
			Me.m__ClientGUIDOriginal = Me.rowClientMedicalConditions("ClientGUID")
			Me.m__MedicalConditionGUIDOriginal = Me.rowClientMedicalConditions("MedicalConditionGUID")
		End If
		' The delete flag is kept in _Gxremove167, true only for Deleted rows.
		Me._Gxremove167 = Me.rowClientMedicalConditions.RowState = Data.DataRowState.Deleted
		If Me._Gxremove167 Then
			 ' A Deleted row's current values cannot be read, so the field is swapped for a clone
			 ' built from its original values; this follows the key reads, which used the Original
			 ' version that a Deleted row still has.
			 Me.rowClientMedicalConditions = Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowClientMedicalConditions)
		End If
	End Sub

	''' <summary>
	''' Rejects a row whose ClientGUID or ClientMedicalConditionGUID is Guid.Empty; ClientGUID is
	''' checked first, so a row with both empty reports only Client GUID.
	''' </summary>
	Private Sub CheckExtendedTableClientmedicalconditions()
		If System.Guid.Empty.Equals(rowClientMedicalConditions.ClientGUID) Then
			' The "notnullempty" resource text is a format string filled with the readable column
			' name.
			Throw New Deklarit.EmptyNotAllowedException(String.format(Me.resourceManager.GetString("notnullempty"), _
 	               			"Client GUID"))
		End If
		If System.Guid.Empty.Equals(rowClientMedicalConditions.ClientMedicalConditionGUID) Then
			Throw New Deklarit.EmptyNotAllowedException(String.format(Me.resourceManager.GetString("notnullempty"), _
 	               			"Client Medical Condition GUID"))
		End If
	End Sub

	Private Sub CheckIntegrityErrorsClientmedicalconditions()
		' Looks up the row's MedicalConditionGUID in MedicalConditions to confirm the referenced
		' condition exists.
		Dim readCommand1 As ReadWriteCommand = Me.connDefault.GetCommand("SELECT [MedicalConditionGUID] FROM [MedicalConditions] WITH (NOLOCK) WHERE [MedicalConditionGUID] = @MedicalConditionGUID ", False)
		If (readCommand1.IDbCommand.Parameters.Count = 0) Then
			readCommand1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@MedicalConditionGUID", Data.DbType.Guid))
		End If
		' The value is taken from the row by column name, as an Object, and set at position 0.
		readCommand1.SetParameter(0, Me.rowClientMedicalConditions("MedicalConditionGUID"))
		Dim readerCommand1 As Data.IDataReader = readCommand1.FetchData()
		' When the lookup finds no row, the reader is closed before throwing so the connection
		' keeps no open reader.
		If Not readCommand1.HasMoreRows Then
			readerCommand1.Close()
			' The message is formatted with the invariant culture from the "inex" resource and the
			' table name from resourceManagerTables.
			Throw New MedicalConditionsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("MedicalConditions")))
		End If
		readerCommand1.Close()
		Throw New ForeignKeyNotFoundException(Me.resourceManager.GetString("refinterror"))
	End Sub

End Class
End Namespace
