' Counts, loads and saves GeneralLedger rows for a typed GeneralLedgerDataSet through the Deklarit
' connection and command wrappers held in dsDefault. Each filter column has a full fill, a paged
' fill and a row count, and GLPaymentTypeGUID has a count only. Every public entry point calls
' InitializeMembers, takes a connection with daCurrentTransaction, and then works through shared
' fields such as connDefault, GeneralLedgerSet, rowGeneralLedger and recordCount, so those fields
' only mean something during one call. Update runs every changed row inside one transaction:
' ReadRowGeneralledger captures the row's original values and delete flag, and only then is
' insert, delete or update chosen.
Option Strict Off
Option Explicit On

Imports System
Imports System.Resources
Imports System.Data
Imports System.Data.Common
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQL
Partial Public Class GeneralLedgerDataAdapter
	Implements IGeneralLedgerDataAdapter

#Region "Select Methods"

    ''' <summary>
    ''' Cleanup sits in Finally, so it runs after the count is computed and also when the query
    ''' throws. InitializeMembers is inside the Try, so Cleanup runs even if initialisation fails.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLPaymentTypeGUID(ByVal gLPaymentTypeGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter.GetRecordCountByGLPaymentTypeGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLPaymentTypeGUID(gLPaymentTypeGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Runs COUNT(*) with the NOLOCK table hint, so the result can include rows written by other
    ''' uncommitted SQL Server transactions. The value is stored in the shared recordCount field and
    ''' then returned.
    ''' </summary>
    Private Function GetInternalRecordCountByGLPaymentTypeGUID(ByVal gLPaymentTypeGUID As Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmGeneralLedgerSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLPaymentTypeGUID] = @GLPaymentTypeGUID ", False)
        ' When the command comes back already holding its parameter, the parameter is not added a
        ' second time, so index 0 always addresses that single parameter.
        If cmGeneralLedgerSelect2.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentTypeGUID", System.Data.DbType.Guid))
        End If
        cmGeneralLedgerSelect2.SetParameter(0, gLPaymentTypeGUID)

        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()
        ' A DBNull in the first column is reported as a count of 0 rather than raising a cast
        ' error from GetInt32.
        If GeneralLedgerSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect2.GetInt32(0)
        End If
        ' The reader is kept in a field, so it is closed here before the value leaves the method.
        GeneralLedgerSelect2.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Loads every row for one client into the caller's set. It always returns 0, not the number of
    ''' rows loaded.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal clientGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter.FillByClientGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            ' The new row is only created, never added to the table. LoadByClientGUID takes only
            ' paging arguments, so the client GUID reaches it through the rowGeneralLedger field
            ' set here.
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.ClientGUID = clientGUID
            ' Passes 0 and -1 where FillPageByClientGUID passes the caller's values; for example,
            ' FillPageByClientGUID(ds, g, 20, 10) hands 20 and 10 to the same loader.
            LoadByClientGUID(0, -1)
            ' Marks the loaded rows Unchanged so they do not reach Update's Added branch and get
            ' inserted again.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same steps as FillByClientGUID, but startRow and maxRows go straight to LoadByClientGUID
    ''' without being checked here.
    ''' </summary>
    Public Overridable Function FillPageByClientGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillPageByClientGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.ClientGUID = clientGUID
            LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same Try/Finally shape as the other count methods; the work is done by
    ''' GetInternalRecordCountByClientGUID.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter.GetRecordCountByClientGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmGeneralLedgerSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        ' Uses SetParameterGuid, whereas the payment-type count uses SetParameter for the same
        ' Guid type; both write parameter 0.
        cmGeneralLedgerSelect3.SetParameterGuid(0, clientGUID)

        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.FetchData()
        If GeneralLedgerSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect3.GetInt32(0)
        End If
        GeneralLedgerSelect3.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' The practitioner ID is placed on a detached carrier row, as in the client fill. It returns 0
    ''' whatever is loaded.
    ''' </summary>
    Public Overridable Function FillByGLPractitionerID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLPractitionerID As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillByGLPractitionerID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.GLPractitionerID = gLPractitionerID
            LoadByGLPractitionerID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByGLPractitionerID; the caller's startRow and maxRows are passed through
    ''' unchanged.
    ''' </summary>
    Public Overridable Function FillPageByGLPractitionerID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLPractitionerID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillPageByGLPractitionerID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.GLPractitionerID = gLPractitionerID
            LoadByGLPractitionerID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCountByGLPractitionerID(ByVal gLPractitionerID As Integer) As Integer Implements IGeneralLedgerDataAdapter.GetRecordCountByGLPractitionerID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLPractitionerID(gLPractitionerID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' The parameter is declared as DbType.Int32 to match the Integer argument.
    ''' </summary>
    Private Function GetInternalRecordCountByGLPractitionerID(ByVal gLPractitionerID As Integer) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmGeneralLedgerSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLPractitionerID] = @GLPractitionerID ", False)
        If cmGeneralLedgerSelect4.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPractitionerID", System.Data.DbType.Int32))
        End If
        cmGeneralLedgerSelect4.SetParameter(0, gLPractitionerID)

        GeneralLedgerSelect4 = cmGeneralLedgerSelect4.FetchData()
        If GeneralLedgerSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect4.GetInt32(0)
        End If
        GeneralLedgerSelect4.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Filters on GLEntryCreatedBy through the carrier row, then accepts changes so the fetched
    ''' rows are not treated as new.
    ''' </summary>
    Public Overridable Function FillByGLEntryCreatedBy(ByVal dataSet As GeneralLedgerDataSet, ByVal gLEntryCreatedBy As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillByGLEntryCreatedBy
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.GLEntryCreatedBy = gLEntryCreatedBy
            LoadByGLEntryCreatedBy(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByGLEntryCreatedBy; only the paging arguments differ from the full fill.
    ''' </summary>
    Public Overridable Function FillPageByGLEntryCreatedBy(ByVal dataSet As GeneralLedgerDataSet, ByVal gLEntryCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillPageByGLEntryCreatedBy
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.GLEntryCreatedBy = gLEntryCreatedBy
            LoadByGLEntryCreatedBy(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCountByGLEntryCreatedBy(ByVal gLEntryCreatedBy As Integer) As Integer Implements IGeneralLedgerDataAdapter.GetRecordCountByGLEntryCreatedBy
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLEntryCreatedBy(gLEntryCreatedBy)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same count pattern as the other filters, using its own command and reader fields.
    ''' </summary>
    Private Function GetInternalRecordCountByGLEntryCreatedBy(ByVal gLEntryCreatedBy As Integer) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmGeneralLedgerSelect5 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLEntryCreatedBy] = @GLEntryCreatedBy ", False)
        If cmGeneralLedgerSelect5.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLEntryCreatedBy", System.Data.DbType.Int32))
        End If
        cmGeneralLedgerSelect5.SetParameter(0, gLEntryCreatedBy)

        GeneralLedgerSelect5 = cmGeneralLedgerSelect5.FetchData()
        If GeneralLedgerSelect5.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect5.GetInt32(0)
        End If
        GeneralLedgerSelect5.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Filters on GLLocationID in the same way; the Finally clause releases members even if the
    ''' load throws.
    ''' </summary>
    Public Overridable Function FillByGLLocationID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLLocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillByGLLocationID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.GLLocationID = gLLocationID
            LoadByGLLocationID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByGLLocationID.
    ''' </summary>
    Public Overridable Function FillPageByGLLocationID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLLocationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillPageByGLLocationID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
            Me.rowGeneralLedger.GLLocationID = gLLocationID
            LoadByGLLocationID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCountByGLLocationID(ByVal gLLocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter.GetRecordCountByGLLocationID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLLocationID(gLLocationID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' The count for GLLocationID; a null scalar gives 0.
    ''' </summary>
    Private Function GetInternalRecordCountByGLLocationID(ByVal gLLocationID As Integer) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmGeneralLedgerSelect6 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLLocationID] = @GLLocationID ", False)
        If cmGeneralLedgerSelect6.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLocationID", System.Data.DbType.Int32))
        End If
        cmGeneralLedgerSelect6.SetParameter(0, gLLocationID)

        GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData()
        If GeneralLedgerSelect6.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect6.GetInt32(0)
        End If
        GeneralLedgerSelect6.Close()
        Return recordCount
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements Global.System.Data.IDataAdapter.Fill, IGeneralLedgerDataAdapter.Fill
        ' A DataSet that is not a GeneralLedgerDataSet leaves GeneralLedgerSet Nothing here, and is
        ' filled through a typed set merged into it below.
        If (dataSet Is Nothing) Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' A typed set returns whatever the typed Fill overload returns.
        Me.GeneralLedgerSet = TryCast(dataSet, GeneralLedgerDataSet)
        If Not (Me.GeneralLedgerSet Is Nothing) Then
            Return Me.Fill(Me.GeneralLedgerSet)
        End If
        ' A fresh typed set is filled and then merged into the caller's untyped DataSet, so the
        ' caller's tables receive the GeneralLedger rows. This path always returns 0.
        Me.GeneralLedgerSet = New GeneralLedgerDataSet
        Me.Fill(Me.GeneralLedgerSet)
        dataSet.Merge(Me.GeneralLedgerSet)
        Return 0
    End Function

    ''' <summary>
    ''' Unfiltered paged load, so no carrier row is created; GeneralLedgerSet is the only input
    ''' LoadChildGeneralledger gets from this method besides the paging pair.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter.FillPage
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.GeneralLedgerSet = dataSet
            LoadChildGeneralledger(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IGeneralLedgerDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Counts the whole table, so the command has no parameter to add or set.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmGeneralLedgerSelect7 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) ", False)

        GeneralLedgerSelect7 = cmGeneralLedgerSelect7.FetchData()
        If GeneralLedgerSelect7.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect7.GetInt32(0)
        End If
        GeneralLedgerSelect7.Close()
        Return recordCount
    End Function

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IGeneralLedgerDataAdapter.GetFillParameters
        ' The parameter array is built on the first call and cached in fillDataParameters, so
        ' later calls return the same array object.
        If (fillDataParameters Is Nothing) Then
            Dim f As DbProviderFactory
            ' The parameter comes from the SqlClient provider factory, not from dsDefault as the
            ' command parameters do.
            f = DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim p1 As DbParameter
            p1 = f.CreateParameter()
            ' The name has no @ prefix, unlike the parameter names the commands use.
            p1.ParameterName = "GLGUID"
            p1.DbType = System.Data.DbType.Guid
            fillDataParameters = New DbParameter() {p1}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Saves all pending changes of a typed set and returns 0 on success.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements Global.System.Data.IDataAdapter.Update, IGeneralLedgerDataAdapter.Update
        InitializeMembers()
        ' An untyped DataSet gives Nothing here and, like Nothing, is refused below before the
        ' transaction starts.
        Me.GeneralLedgerSet = TryCast(dataSet, GeneralLedgerDataSet)

        ' The connection is requested before the set is checked; both branches below end in
        ' Cleanup.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If (Not (Me.GeneralLedgerSet) Is Nothing) Then
            Try
                ' All inserts, deletes and updates for the set share this one transaction, so one
                ' failing row undoes the rows already written.
                connDefault.BeginTransaction()
                ' Deleted rows stay in the table's row collection until AcceptChanges, so they are
                ' visited here too.
                For Each row As GeneralLedgerDataSet.GeneralLedgerRow In Me.GeneralLedgerSet.GeneralLedger
                    Me.rowGeneralLedger = row
                    If Helpers.IsRowChanged(Me.rowGeneralLedger) Then
                        ' This must run before the branch below, because it sets _Gxremove and,
                        ' for deleted rows, swaps rowGeneralLedger for a copy of the original
                        ' values.
                        Me.ReadRowGeneralledger()
                        ' The Added test comes first. A row that is not Added goes to Delete when
                        ' ReadRowGeneralledger flagged it deleted, and to UpdateGeneralledger
                        ' otherwise.
                        If (Me.rowGeneralLedger.RowState = System.Data.DataRowState.Added) Then
                            InsertGeneralledger()
                        ElseIf Me._Gxremove Then
                            Me.Delete()
                        Else
                            UpdateGeneralledger()
                        End If

                    End If
                Next
                connDefault.Commit()
                ' Changes are accepted only after the commit succeeds. On failure the caller's
                ' rows keep their pending states, and the same set can be passed to Update again.
                dataSet.AcceptChanges()
            Catch e As Exception
                ' The transaction is rolled back before the exception is rethrown to the caller.
                connDefault.Rollback()
                Throw e
            Finally
                Cleanup()
            End Try
        Else
            ' This branch is outside the Try, so Cleanup is called explicitly before the
            ' ArgumentException is raised.
            Cleanup()
            Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

#End Region

#Region "Private methods"

    ''' <summary>
    ''' The on-load action runs before the row is added.
    ''' </summary>
    Private Sub LoadRowGeneralledger()
        OnLoadActionsGeneralledger()
        AddRowGeneralledger()
    End Sub

    ''' <summary>
    ''' Prepares rowGeneralLedger for writing by setting Gx_mode, copying the 22 m__...Original
    ''' fields and setting the _Gxremove flag.
    ''' </summary>
    Private Sub ReadRowGeneralledger()
        ' The mode comes from the row's state, so the same row can lead to an insert, an update or
        ' a delete.
        Gx_mode = Utils.Mode.FromRowState(Me.rowGeneralLedger.RowState)

		' A deleted DataRow cannot be written, so milliseconds are reset only on rows that are not
		' deleted.
		If (Me.rowGeneralLedger.RowState <> System.Data.DataRowState.Deleted) Then
            Me.rowGeneralLedger.Item("GLTransactionDateTime") = Utils.DateTimeUtil.ResetMillisecondsObject(Me.rowGeneralLedger.Item("GLTransactionDateTime"))
            Me.rowGeneralLedger.Item("GLPaymentBankedDate") = Utils.DateTimeUtil.ResetMillisecondsObject(Me.rowGeneralLedger.Item("GLPaymentBankedDate"))
        End If

		' Rows that are not Added have an Original version, and their originals are read from it.
		If (Me.rowGeneralLedger.RowState <> System.Data.DataRowState.Added) Then
            Me.m__InvoicePrintedOriginal = Me.rowGeneralLedger.Item("InvoicePrinted", System.Data.DataRowVersion.Original)
            Me.m__InvoiceStatusOriginal = Me.rowGeneralLedger.Item("InvoiceStatus", System.Data.DataRowVersion.Original)
            Me.m__GLTransactionDateTimeOriginal = Me.rowGeneralLedger.Item("GLTransactionDateTime", System.Data.DataRowVersion.Original)
            Me.m__GLTransactionTypeIDOriginal = Me.rowGeneralLedger.Item("GLTransactionTypeID", System.Data.DataRowVersion.Original)
            Me.m__GLAmountOriginal = Me.rowGeneralLedger.Item("GLAmount", System.Data.DataRowVersion.Original)
            Me.m__GLTransactionNotesOriginal = Me.rowGeneralLedger.Item("GLTransactionNotes", System.Data.DataRowVersion.Original)
            Me.m__GLPaymentBankedOriginal = Me.rowGeneralLedger.Item("GLPaymentBanked", System.Data.DataRowVersion.Original)
            Me.m__GLPaymentBankedDateOriginal = Me.rowGeneralLedger.Item("GLPaymentBankedDate", System.Data.DataRowVersion.Original)
            Me.m__GLIDOriginal = Me.rowGeneralLedger.Item("GLID", System.Data.DataRowVersion.Original)
            Me.m__ChequeNumberOriginal = Me.rowGeneralLedger.Item("ChequeNumber", System.Data.DataRowVersion.Original)
            Me.m__GLPaidByClientEntryTypeIDOriginal = Me.rowGeneralLedger.Item("GLPaidByClientEntryTypeID", System.Data.DataRowVersion.Original)
            Me.m__GLFullPartialPaymentOriginal = Me.rowGeneralLedger.Item("GLFullPartialPayment", System.Data.DataRowVersion.Original)
            Me.m__GLAutoGeneratedPaymentGUIDOriginal = Me.rowGeneralLedger.Item("GLAutoGeneratedPaymentGUID", System.Data.DataRowVersion.Original)
            Me.m__GLAutoGeneratePaymentOriginal = Me.rowGeneralLedger.Item("GLAutoGeneratePayment", System.Data.DataRowVersion.Original)
            Me.m__GLAutoGeneratePaymentAmountOriginal = Me.rowGeneralLedger.Item("GLAutoGeneratePaymentAmount", System.Data.DataRowVersion.Original)
            Me.m__GLLinkToInvoiceOriginal = Me.rowGeneralLedger.Item("GLLinkToInvoice", System.Data.DataRowVersion.Original)
            Me.m__GLTransactionNotes_PrivateOriginal = Me.rowGeneralLedger.Item("GLTransactionNotes_Private", System.Data.DataRowVersion.Original)
            Me.m__ClientGUIDOriginal = Me.rowGeneralLedger.Item("ClientGUID", System.Data.DataRowVersion.Original)
            Me.m__GLEntryCreatedByOriginal = Me.rowGeneralLedger.Item("GLEntryCreatedBy", System.Data.DataRowVersion.Original)
            Me.m__GLPractitionerIDOriginal = Me.rowGeneralLedger.Item("GLPractitionerID", System.Data.DataRowVersion.Original)
            Me.m__GLLocationIDOriginal = Me.rowGeneralLedger.Item("GLLocationID", System.Data.DataRowVersion.Original)
            Me.m__GLPaymentTypeGUIDOriginal = Me.rowGeneralLedger.Item("GLPaymentTypeGUID", System.Data.DataRowVersion.Original)
        Else
            ' An Added row has no Original version, and reading one would throw, so its current
            ' values serve as the originals.
            Me.m__InvoicePrintedOriginal = Me.rowGeneralLedger.Item("InvoicePrinted")
            Me.m__InvoiceStatusOriginal = Me.rowGeneralLedger.Item("InvoiceStatus")
            Me.m__GLTransactionDateTimeOriginal = Me.rowGeneralLedger.Item("GLTransactionDateTime")
            Me.m__GLTransactionTypeIDOriginal = Me.rowGeneralLedger.Item("GLTransactionTypeID")
            Me.m__GLAmountOriginal = Me.rowGeneralLedger.Item("GLAmount")
            Me.m__GLTransactionNotesOriginal = Me.rowGeneralLedger.Item("GLTransactionNotes")
            Me.m__GLPaymentBankedOriginal = Me.rowGeneralLedger.Item("GLPaymentBanked")
            Me.m__GLPaymentBankedDateOriginal = Me.rowGeneralLedger.Item("GLPaymentBankedDate")
            Me.m__GLIDOriginal = Me.rowGeneralLedger.Item("GLID")
            Me.m__ChequeNumberOriginal = Me.rowGeneralLedger.Item("ChequeNumber")
            Me.m__GLPaidByClientEntryTypeIDOriginal = Me.rowGeneralLedger.Item("GLPaidByClientEntryTypeID")
            Me.m__GLFullPartialPaymentOriginal = Me.rowGeneralLedger.Item("GLFullPartialPayment")
            Me.m__GLAutoGeneratedPaymentGUIDOriginal = Me.rowGeneralLedger.Item("GLAutoGeneratedPaymentGUID")
            Me.m__GLAutoGeneratePaymentOriginal = Me.rowGeneralLedger.Item("GLAutoGeneratePayment")
            Me.m__GLAutoGeneratePaymentAmountOriginal = Me.rowGeneralLedger.Item("GLAutoGeneratePaymentAmount")
            Me.m__GLLinkToInvoiceOriginal = Me.rowGeneralLedger.Item("GLLinkToInvoice")
            Me.m__GLTransactionNotes_PrivateOriginal = Me.rowGeneralLedger.Item("GLTransactionNotes_Private")
            Me.m__ClientGUIDOriginal = Me.rowGeneralLedger.Item("ClientGUID")
            Me.m__GLEntryCreatedByOriginal = Me.rowGeneralLedger.Item("GLEntryCreatedBy")
            Me.m__GLPractitionerIDOriginal = Me.rowGeneralLedger.Item("GLPractitionerID")
            Me.m__GLLocationIDOriginal = Me.rowGeneralLedger.Item("GLLocationID")
            Me.m__GLPaymentTypeGUIDOriginal = Me.rowGeneralLedger.Item("GLPaymentTypeGUID")
        End If

		' Recorded in a field so that Update can choose Delete after this method returns.
		_Gxremove = (Me.rowGeneralLedger.RowState = System.Data.DataRowState.Deleted)

		If (_Gxremove) Then
            ' The current values of a deleted row cannot be read, so later steps work on a clone
            ' built from its original version.
            Me.rowGeneralLedger = DirectCast(Utils.DataSetUtil.CloneOriginalDataRow(Me.rowGeneralLedger), GeneralLedgerDataSet.GeneralLedgerRow)
		End If
	End Sub

    ''' <summary>
    ''' Only calls GetInvoiceGSTTotal with the row's GLGUID, exactly as OnLoadActionsGeneralledger
    ''' does.
    ''' </summary>
    Private Sub LoadGeneralledger()
        Me.GetInvoiceGSTTotal(Me.rowGeneralLedger.GLGUID)
    End Sub

    ''' <summary>
    ''' Runs from LoadRowGeneralledger before the row is added.
    ''' </summary>
    Private Sub OnLoadActionsGeneralledger()
        Me.GetInvoiceGSTTotal(Me.rowGeneralLedger.GLGUID)
    End Sub

    ''' <summary>
    ''' Calls GetInvoiceGSTTotal first and only then validates the keys, so a failing key check
    ''' still follows that call.
    ''' </summary>
    Private Sub CheckExtendedTableGeneralledger()
        Me.GetInvoiceGSTTotal(Me.rowGeneralLedger.GLGUID)

        ' CType(Nothing, Guid) gives the default Guid value, so a GLGUID that was never assigned
        ' fails this test.
        Dim guid0000 As Guid = CType(Nothing, Guid)
        If (guid0000.Equals(Me.rowGeneralLedger.GLGUID)) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "GLGUID"))
        End If
        ' Re-creates the same default value before the ClientGUID test.
        guid0000 = CType(Nothing, Guid)
        If (guid0000.Equals(Me.rowGeneralLedger.ClientGUID)) Then
            ' The message uses the label "Client GUID", not the column name, as the argument to
            ' the notnullempty resource format.
            Throw New Deklarit.EmptyNotAllowedException(String.Format(Me.resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
    End Sub


#End Region

#Region "Database declaration"

#End Region

#Region "ExtendedProperties"

#End Region

End Class
End Namespace
