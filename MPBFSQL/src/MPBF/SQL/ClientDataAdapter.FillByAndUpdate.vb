' Reads and writes the Client table for a ClientDataSet. It counts rows in total or by one column
' value, fills a dataset whole or one page at a time for one column value, and writes changed rows
' back inside one transaction. Each public entry point calls InitializeMembers, gets connDefault
' from dsDefault for the current transaction, works through instance fields (ClientSet, rowClient,
' the cmClientSelect commands and their readers, recordCount), and calls Cleanup in a Finally
' block. Because every call shares those fields, one adapter instance can serve only one call at a
' time.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Text

Namespace MPBF.SQL
''' <summary>
''' Adapter object used to interact with the SQL Server database table <see cref="Client"/>.
''' </summary>
Partial Public Class ClientDataAdapter
    Implements IDataAdapter
    Implements IClientDataAdapter

#Region "Variable Declarations"

#End Region
#Region "Get Record Count By Field"

    ''' <summary>
    ''' Counts Client rows whose PreferredPaymentTypeGUID equals the argument. It expects the caller
    ''' to have run InitializeMembers already, and it leaves the shared connection, command and
    ''' reader fields set for Cleanup to release.
    ''' </summary>
    Private Function GetInternalRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' WITH (NOLOCK) reads without taking shared locks, so the count can include rows written
        ' by transactions that have not yet committed.
        cmClientSelect8 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [PreferredPaymentTypeGUID] = @PreferredPaymentTypeGUID ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one. That keeps index 0 in the next line pointing at the single
        ' parameter.
        If cmClientSelect8.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PreferredPaymentTypeGUID", DbType.Guid))
        End If
        cmClientSelect8.SetParameter(0, preferredPaymentTypeGUID)
        ' FetchData returns the reader that the following lines read column 0 from.
        ClientSelect8 = cmClientSelect8.FetchData

        ' COUNT(*) returns a row holding 0 when nothing matches, so the DBNull branch only guards
        ' against a null in that column and also yields 0.
        If ClientSelect8.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect8.GetInt32(0)
        End If
        ' The reader is closed before returning, so the connection is free for the next command.
        ' The result also stays in the shared recordCount field.
        ClientSelect8.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' Loads every Client row with the given OccupationGUID into the caller's dataset. It returns 0
    ''' whatever number of rows was loaded.
    ''' </summary>
    Public Overridable Function FillByOccupationGUID(ByVal dataSet As ClientDataSet, ByVal occupationGUID As System.Guid) As Integer Implements IClientDataAdapter.FillByOccupationGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ' ClientSet is the shared field the load methods work against. From here on it points
            ' at the caller's dataset, so rows land there directly.
            ClientSet = dataSet

            ' The new row is only created, not added to the table, and serves to carry the filter
            ' value in the shared rowClient field. LoadByOccupationGUID takes only paging
            ' arguments.
            rowClient = ClientSet.Client.NewClientRow
            rowClient.OccupationGUID = occupationGUID

            ' The whole-table variant passes 0 and -1, whereas FillPageByOccupationGUID passes the
            ' caller's startRow and maxRows.
            Me.LoadByOccupationGUID(0, -1)
            ' AcceptChanges marks the loaded rows as unchanged, so a later Update on this dataset
            ' does not write them back as new rows.
            dataSet.AcceptChanges()
        Finally
            ' Cleanup runs even when the load throws. Because InitializeMembers sits before the
            ' Try, Cleanup is not reached if InitializeMembers itself fails.
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same flow as FillByOccupationGUID, but the paging values go straight through. For example,
    ''' startRow 20 and maxRows 10 are passed unchanged to LoadByOccupationGUID.
    ''' </summary>
    Public Overridable Function FillPageByOccupationGUID(ByVal dataSet As ClientDataSet, ByVal occupationGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByOccupationGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            rowClient.OccupationGUID = occupationGUID

            Me.LoadByOccupationGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Here InitializeMembers is inside the Try, so Cleanup also runs if initialization throws. The
    ''' private count method does the query.
    ''' </summary>
    Public Overridable Function GetRecordCountByOccupationGUID(ByVal occupationGUID As System.Guid) As Integer Implements IClientDataAdapter.GetRecordCountByOccupationGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByOccupationGUID(occupationGUID)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Same shape as the other count methods, using its own command field, cmClientSelect9, and
    ''' reader field, ClientSelect9.
    ''' </summary>
    Private Function GetInternalRecordCountByOccupationGUID(ByVal occupationGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        cmClientSelect9 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [OccupationGUID] = @OccupationGUID ", False)
        If cmClientSelect9.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@OccupationGUID", DbType.Guid))
        End If
        ' The value goes in through SetParameterGuid at index 0, which is the @OccupationGUID
        ' parameter added above.
        cmClientSelect9.SetParameterGuid(0, occupationGUID)
        ClientSelect9 = cmClientSelect9.FetchData

        If ClientSelect9.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect9.GetInt32(0)
        End If
        ' Closing here lets the public wrapper return the count while its Finally block runs
        ' Cleanup.
        ClientSelect9.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' Fills by ClientTitleGUID through the shared rowClient and ClientSet fields, then accepts the
    ''' loaded rows. It returns 0 on success.
    ''' </summary>
    Public Overridable Function FillByClientTitleGUID(ByVal dataSet As ClientDataSet, ByVal clientTitleGUID As System.Guid) As Integer Implements IClientDataAdapter.FillByClientTitleGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            ' The filter value is written to an unattached row before LoadByClientTitleGUID is
            ' called. The order matters, because the load call receives only paging values.
            rowClient = ClientSet.Client.NewClientRow
            rowClient.ClientTitleGUID = clientTitleGUID

            Me.LoadByClientTitleGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByClientTitleGUID. startRow and maxRows reach LoadByClientTitleGUID
    ''' unchanged.
    ''' </summary>
    Public Overridable Function FillPageByClientTitleGUID(ByVal dataSet As ClientDataSet, ByVal clientTitleGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientTitleGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            rowClient.ClientTitleGUID = clientTitleGUID

            Me.LoadByClientTitleGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Wraps the private count between InitializeMembers and Cleanup, so callers never touch the
    ''' shared fields directly.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As Integer Implements IClientDataAdapter.GetRecordCountByClientTitleGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientTitleGUID(clientTitleGUID)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows matching ClientTitleGUID, using cmClientSelect10 and ClientSelect10.
    ''' </summary>
    Private Function GetInternalRecordCountByClientTitleGUID(ByVal clientTitleGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        cmClientSelect10 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientTitleGUID] = @ClientTitleGUID ", False)
        If cmClientSelect10.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientTitleGUID", DbType.Guid))
        End If
        cmClientSelect10.SetParameter(0, clientTitleGUID)
        ClientSelect10 = cmClientSelect10.FetchData

        ' A null first column is treated as 0. Otherwise GetInt32 reads the COUNT(*) value.
        If ClientSelect10.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect10.GetInt32(0)
        End If
        ClientSelect10.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' The filter here is the integer ClientEntryTypeID, set on rowClient before
    ''' LoadByClientEntryTypeID runs over all rows.
    ''' </summary>
    Public Overridable Function FillByClientEntryTypeID(ByVal dataSet As ClientDataSet, ByVal clientEntryTypeID As Integer) As Integer Implements IClientDataAdapter.FillByClientEntryTypeID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            ' ClientEntryTypeID is assigned on the detached row, so the table gains no extra row
            ' from this line.
            rowClient.ClientEntryTypeID = clientEntryTypeID

            Me.LoadByClientEntryTypeID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged fill by ClientEntryTypeID. Like the other Fill methods it returns 0 rather than a row
    ''' count.
    ''' </summary>
    Public Overridable Function FillPageByClientEntryTypeID(ByVal dataSet As ClientDataSet, ByVal clientEntryTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientEntryTypeID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            rowClient.ClientEntryTypeID = clientEntryTypeID

            Me.LoadByClientEntryTypeID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Public count by ClientEntryTypeID, bracketed by InitializeMembers and Cleanup.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer Implements IClientDataAdapter.GetRecordCountByClientEntryTypeID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientEntryTypeID(clientEntryTypeID)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Integer-keyed count, so the parameter is created as DbType.Int32 rather than Guid.
    ''' </summary>
    Private Function GetInternalRecordCountByClientEntryTypeID(ByVal clientEntryTypeID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' Each count method has its own numbered command field, so one method's parameter list
        ' never mixes with another's.
        cmClientSelect11 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientEntryTypeID] = @ClientEntryTypeID ", False)
        If cmClientSelect11.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect11.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientEntryTypeID", DbType.Int32))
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

    ''' <summary>
    ''' Fills all rows created by the given ClientCreatedBy value, following the same
    ''' rowClient-then-LoadBy sequence.
    ''' </summary>
    Public Overridable Function FillByClientCreatedBy(ByVal dataSet As ClientDataSet, ByVal clientCreatedBy As Integer) As Integer Implements IClientDataAdapter.FillByClientCreatedBy
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            rowClient.ClientCreatedBy = clientCreatedBy

            Me.LoadByClientCreatedBy(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged fill by ClientCreatedBy. AcceptChanges runs only after the page has loaded without an
    ''' exception.
    ''' </summary>
    Public Overridable Function FillPageByClientCreatedBy(ByVal dataSet As ClientDataSet, ByVal clientCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientCreatedBy
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            rowClient.ClientCreatedBy = clientCreatedBy

            Me.LoadByClientCreatedBy(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Count by ClientCreatedBy, delegating to the private method between InitializeMembers and
    ''' Cleanup.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer Implements IClientDataAdapter.GetRecordCountByClientCreatedBy
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientCreatedBy(clientCreatedBy)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows by ClientCreatedBy through cmClientSelect12, with an Int32 parameter added only
    ''' when the command has none.
    ''' </summary>
    Private Function GetInternalRecordCountByClientCreatedBy(ByVal clientCreatedBy As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        cmClientSelect12 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientCreatedBy] = @ClientCreatedBy ", False)
        If cmClientSelect12.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect12.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientCreatedBy", DbType.Int32))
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

    ''' <summary>
    ''' Fills rows by ClientLastUpdatedBy, with the value carried on the unattached rowClient.
    ''' </summary>
    Public Overridable Function FillByClientLastUpdatedBy(ByVal dataSet As ClientDataSet, ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDataAdapter.FillByClientLastUpdatedBy
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            rowClient.ClientLastUpdatedBy = clientLastUpdatedBy

            Me.LoadByClientLastUpdatedBy(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged fill by ClientLastUpdatedBy. The paging values pass through untouched.
    ''' </summary>
    Public Overridable Function FillPageByClientLastUpdatedBy(ByVal dataSet As ClientDataSet, ByVal clientLastUpdatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByClientLastUpdatedBy
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet

            rowClient = ClientSet.Client.NewClientRow
            rowClient.ClientLastUpdatedBy = clientLastUpdatedBy

            Me.LoadByClientLastUpdatedBy(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function
    ''' <summary>
    ''' Count by ClientLastUpdatedBy, run between InitializeMembers and Cleanup.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer Implements IClientDataAdapter.GetRecordCountByClientLastUpdatedBy
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientLastUpdatedBy(clientLastUpdatedBy)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows by ClientLastUpdatedBy through cmClientSelect13 and its reader.
    ''' </summary>
    Private Function GetInternalRecordCountByClientLastUpdatedBy(ByVal clientLastUpdatedBy As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        cmClientSelect13 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) WHERE [ClientLastUpdatedBy] = @ClientLastUpdatedBy ", False)
        If cmClientSelect13.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect13.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientLastUpdatedBy", DbType.Int32))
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
#Region "Fill Methods"

    ''' <summary>
    ''' Non-ClientDataSet arguments are filled through a new ClientDataSet and merged in.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer
        ' A null argument is rejected before any shared field is touched.
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' TryCast yields Nothing for any DataSet that is not a ClientDataSet, which routes it to
        ' the Else branch.
        ClientSet = TryCast(dataSet, ClientDataSet)

        If (Not ClientSet Is Nothing) Then
            ' A ClientDataSet is handed to the Fill overload for that type, and that overload's
            ' return value is passed back.
            Return Fill(ClientSet)
        Else
            ' create a new ClientDataSet and continue
            ClientSet = New ClientDataSet
            ' A plain DataSet is first filled through a fresh ClientDataSet, which becomes the
            ' shared ClientSet.
            Fill(ClientSet)
            ' Merge copies the loaded Client table and its rows into the caller's DataSet. This
            ' branch returns 0.
            dataSet.Merge(ClientSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Routes IDataAdapter.Fill to the Overridable Fill, so a subclass override also applies to
    ''' interface callers.
    ''' </summary>
    Private Function IDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill
        Return Fill(dataSet)
    End Function
    ''' <summary>
    ''' Routes IClientDataAdapter.Fill to the same Overridable Fill.
    ''' </summary>
    Private Function IClientDataAdapter_Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IClientDataAdapter.Fill
        Return Fill(dataSet)
    End Function


    ''' <summary>
    ''' Loads a page of Client rows with no filter column, then accepts them. It returns 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ClientDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ClientSet = dataSet
            ' No filter value is set on rowClient here. LoadChildClient receives only the paging
            ' values.
            Me.LoadChildClient(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts the whole table, with Cleanup guaranteed by the Finally block.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IClientDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Unlike the filtered counts, this command has no parameters, so there is no parameter setup
    ''' before FetchData.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        cmClientSelect14 = connDefault.GetCommand("SELECT COUNT(*) FROM [Client] WITH (NOLOCK) ", False)
        ClientSelect14 = cmClientSelect14.FetchData

        ' A null first column maps to 0. Otherwise GetInt32 reads the table's row count.
        If ClientSelect14.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientSelect14.GetInt32(0)
        End If
        ClientSelect14.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' Builds the fill parameter list once and keeps it in fillDataParameters. Later calls return
    ''' that same array.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            ' The parameter object comes from the SqlClient provider factory, so it is a SQL
            ' Server parameter.
            Dim mainProviderFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim currentParameter As DbParameter
            currentParameter = mainProviderFactory.CreateParameter
            currentParameter.ParameterName = "ClientGUID"
            currentParameter.DbType = DbType.Guid
            ' ReDim with upper bound 0 makes a one-element array, holding only the ClientGUID
            ' parameter.
            ReDim fillDataParameters(0)
            fillDataParameters(0) = currentParameter
        End If

        Return fillDataParameters
    End Function

#End Region
#Region "Update Methods"

    ''' <summary>
    ''' Writes every changed row of a ClientDataSet to the database in one transaction, then accepts
    ''' the changes. It returns 0 on success.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer

        InitializeMembers()

        ' TryCast gives Nothing for a DataSet that is not a ClientDataSet, so the Else branch
        ' below is reached for it as well as for Nothing, before the transaction starts.
        ClientSet = TryCast(dataSet, ClientDataSet)
        ' The connection is obtained before the type check, so the Else branch's Cleanup has
        ' something to release as well.
        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        If (Not ClientSet Is Nothing) Then

            Try
                ' Start transaction for all updates 
                connDefault.BeginTransaction()
                ' The loop writes each row into the shared rowClient field, and the per-row calls
                ' below take no arguments.
                For Each rowClient In ClientSet.Client
                    ' Rows that report no change are skipped and send no command.
                    If Deklarit.Data.Helpers.IsRowChanged(rowClient) Then
                        ' ReadRowClient runs for every changed row before the insert, delete or
                        ' update decision.
                        ReadRowClient()
                        ' The Added check comes first, so an added row is inserted whatever
                        ' _Gxremove holds.
                        If (rowClient.RowState = DataRowState.Added) Then
                            InsertClient() ' Insert the record
                        ElseIf _Gxremove = True Then
                            Delete()
                        Else
                            UpdateClient() ' Update the record
                        End If
                    End If
                Next
                ' AcceptChanges runs after Commit, so if the commit fails, the Catch rolls the
                ' database back and the dataset keeps its pending changes.
                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch e As Exception
                ' Any exception from any row undoes every write made so far in this call. The
                ' dataset's pending changes are left in place.
                connDefault.Rollback()
                Throw e
            Finally
                ' Cleanup runs after commit or rollback alike.
                Cleanup()
            End Try
        Else
            ' Cleanup releases what InitializeMembers and the connection request set up before the
            ' exception leaves the method.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Routes IDataAdapter.Update to the Overridable Update.
    ''' </summary>
    Private Function IDataAdapter_Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Return Update(dataSet)
    End Function
    ''' <summary>
    ''' Routes IClientDataAdapter.Update to the same Overridable Update.
    ''' </summary>
    Private Function IClientDataAdapter_Update(ByVal dataSet As System.Data.DataSet) As Integer Implements IClientDataAdapter.Update
        Return Update(dataSet)
    End Function


    ''' <summary>
    ''' OnLoadActionsClient runs before AddRowClient, so the load actions happen before the row is
    ''' added.
    ''' </summary>
    Private Sub LoadRowClient()
        OnLoadActionsClient()
        AddRowClient()
    End Sub

#End Region

End Class
End Namespace
