' Moves rows of the ReferralReason table between SQL Server and a typed ReferralReasonDataSet,
' through the standard IDataAdapter contract and a typed interface. The reading, counting and
' updating methods start with InitializeMembers, which builds a fresh DataStore and resets the
' per-call fields. They then take a connection bound to the current transaction, work through the
' row held in rowReferralReason, and dispose the store in Cleanup. Reads go through a scan path
' (ScanStart or ScanByReferralReasonGUID, then LoadDataReferralreason) that copies reader columns
' into a buffer row and adds it to the set. Update walks changed rows inside one database
' transaction, checks optimistic concurrency against the original values, then runs INSERT, UPDATE
' or DELETE with Updating and Updated events around each statement. Because all this state lives
' in instance fields, calls on one instance must not overlap.
Imports System.Data.SqlClient
Imports DeKlarit.Common.Transaction
Imports System.Reflection
Imports System.Resources
Imports System.Threading
Imports DeKlarit
Imports DeKlarit.Data
Imports DeKlarit.Utils
Imports System.Globalization
Imports System.Runtime.Serialization
Imports vellaLix.MPBF.SQL


Namespace MPBF.SQL
Public Class ReferralReasonDataAdapter
    Implements IDataAdapter, IReferralReasonDataAdapter
    ''' <summary>
    ''' Target set of the current call; loading methods point it at the caller's dataset, so scanned
    ''' rows are added there directly.
    ''' </summary>
    Private ReferralReasonSet As ReferralReasonDataSet

    ''' <summary>
    ''' Transaction set by the caller or, when none is set, taken from the thread's named data slot
    ''' in Initialize; it is passed to GetReadWriteConnection so reads and writes join it.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Shared current row used by every private helper. During a scan it is a buffer: filled from
    ''' the reader, added to the table, then replaced by a new row.
    ''' </summary>
    Private rowReferralReason As ReferralReasonDataSet.ReferralReasonRow
    ''' <summary>
    ''' Created on first use by GetFillParameters; a non-Nothing Value on its single parameter
    ''' switches Fill(ReferralReasonDataSet) to a single-key load.
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter
    ''' <summary>
    ''' Column order here gives ordinals 0, 1 and 2, which ScanLoadReferralreason reads back by
    ''' position.
    ''' </summary>
    Private ReadOnly m_SelectString123 As String = "TM1.[ReferralReasonGUID], TM1.[ReferralReasonAbbreviation], TM1.[ReferralReason]"

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Must run before anything touches dsDefault or connDefault. It also replaces
    ''' ReferralReasonSet with an empty set, which callers then overwrite with their own dataset.
    ''' </summary>
    Private Sub InitializeMembers()
        ReferralReasonSet = New ReferralReasonDataSet
        Initialize()

        dsDefault = New DataStore(New SqlServer2005Handler, _
                                                "System.Data.SqlClient", _
                                                Configuration.ConnectionString, _
                                                DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Once set, explicitly or by Initialize from the thread slot, the value stays for later calls
    ''' on this instance.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements IReferralReasonDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Reads nothing from the database: it returns the tables already present in the given dataset,
    ''' so an empty dataset gives an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim ar(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(ar, 0)
        Return ar
    End Function

    ''' <summary>
    ''' The cast fails with an exception when the ReferralReasonGUID column holds DBNull or a
    ''' non-Guid value.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord.Item("ReferralReasonGUID"), System.Guid))
    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord.Item("ReferralReasonGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' A miss becomes ReferralReasonNotFoundException, whose message is the "inex" format filled
    ''' with the localized table name. The return value is 0, not a row count.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet, ByVal referralReasonGUID As Guid) As Integer Implements IReferralReasonDataAdapter.Fill
        If Not FillByReferralReasonGUID(dataSet, referralReasonGUID) Then
            Throw New ReferralReasonNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ReferralReason")))
        End If
        Return 0
    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As ReferralReasonDataSet) As Integer Implements IReferralReasonDataAdapter.Fill
        ' Once GetFillParameters has been called and its Value set, this overload loads only the
        ' row whose key is in that parameter. The value must be a GUID or its string form.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' The Guid constructor parses the string form; a value that is not a GUID string
            ' raises FormatException here.
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ReferralReasonSet = dataSet
                ' Starting row 0 with maxRows -1 makes ScanStartReferralreason build the unpaged
                ' SELECT, so every row is loaded in key order.
                LoadChildReferralreason(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update does not treat them as
                ' inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Seeds rowReferralReason with only the key, because ScanByReferralReasonGUID binds its query
    ''' parameter from that row. The seed row is filled from the reader and added to the dataset
    ''' only when a match exists. Returns True when the row was found.
    ''' </summary>
    Public Overridable Function FillByReferralReasonGUID(ByVal dataSet As ReferralReasonDataSet, ByVal referralReasonGUID As Guid) As Boolean Implements IReferralReasonDataAdapter.FillByReferralReasonGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ReferralReasonSet = dataSet
            rowReferralReason = ReferralReasonSet.ReferralReason.NewReferralReasonRow

            rowReferralReason.ReferralReasonGUID = referralReasonGUID

            LoadByReferralReasonGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        ' LoadDataReferralreason leaves RcdFound123 at 1 when at least one row was added, and at 0
        ' when the reader was empty.
        If RcdFound123 = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' A typed set is filled in place. Any other dataset gets a temporary typed set, and its tables
    ''' reach the caller's set through Merge.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IReferralReasonDataAdapter.Fill
        ReferralReasonSet = TryCast(dataSet, ReferralReasonDataSet)
        If Not ReferralReasonSet Is Nothing Then
            Return Fill(ReferralReasonSet)
        Else
            ReferralReasonSet = New ReferralReasonDataSet
            Fill(ReferralReasonSet)
            dataSet.Merge(ReferralReasonSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' startRow is zero-based and maxRows caps the count. For example, startRow 20 with maxRows 10
    ''' selects ROW_NUMBER 21 through 30; startRow 0 uses TOP 10; a negative maxRows loads all rows.
    ''' Returns 0, not the number of rows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As ReferralReasonDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IReferralReasonDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ReferralReasonSet = dataSet
            LoadChildReferralreason(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IReferralReasonDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' NOLOCK reads without shared locks, so the count can include uncommitted changes of other
        ' transactions.
        cmReferralReasonSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [ReferralReason] WITH (NOLOCK) ", False)
        ReferralReasonSelect1 = cmReferralReasonSelect1.FetchData()

        ' A DBNull result maps to 0.
        If ReferralReasonSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ReferralReasonSelect1.GetInt32(0)
        End If

        ReferralReasonSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Builds one Guid parameter named ReferralReasonGUID through the SqlClient provider factory on
    ''' the first call, then returns the same array. A Value the caller sets on it is therefore seen
    ''' by the next Fill(ReferralReasonDataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbFactory As System.Data.Common.DbProviderFactory
            Dim param As System.Data.Common.DbParameter
            dbFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            param = dbFactory.CreateParameter
            param.ParameterName = "ReferralReasonGUID"
            param.DbType = System.Data.DbType.Guid
            fillDataParameters = New System.Data.Common.DbParameter() {param}
        End If
        Return fillDataParameters
    End Function

    ' Update DataSet
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IReferralReasonDataAdapter.Update
        ' The connection is taken before the type check, so a dataset of another type still opens
        ' it; Cleanup releases it before the ArgumentException is thrown.
        InitializeMembers()
        ReferralReasonSet = TryCast(dataSet, ReferralReasonDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not ReferralReasonSet Is Nothing Then
            Try
                ' All row statements share one transaction: the first exception rolls back every
                ' change made so far and is rethrown. AcceptChanges runs only after Commit, so
                ' after a failure the rows keep their pending states.
                connDefault.BeginTransaction()
                ' The loop variable is the shared field rowReferralReason, so each helper below
                ' works on the current row without parameters.
                For Each rowReferralReason In ReferralReasonSet.ReferralReason
                    If Helpers.IsRowChanged(rowReferralReason) Then
                        ReadRowReferralreason()
                        ' Added rows are inserted. For other rows, the flag set by
                        ' ReadRowReferralreason picks delete for Deleted rows and update for the
                        ' rest.
                        If rowReferralReason.RowState = DataRowState.Added Then
                            InsertReferralreason()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateReferralreason()
                        End If
                    End If
                Next
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    Private Sub LoadRowReferralreason()
        AddRowReferralreason()
    End Sub
    ''' <summary>
    ''' Captures the values the concurrency check compares against. Existing rows use their Original
    ''' version; added rows use current values, since they have no Original version. A Deleted
    ''' DataRow throws when its current values are read, so such a row is swapped for the row
    ''' CloneOriginalDataRow returns, and the delete path reads its key from that.
    ''' </summary>
    Private Sub ReadRowReferralreason()
        Gx_mode = Mode.FromRowState(rowReferralReason.RowState)
        If rowReferralReason.RowState <> DataRowState.Added Then
            m__ReferralReasonAbbreviationOriginal = rowReferralReason.Item("ReferralReasonAbbreviation", DataRowVersion.Original)
            m__ReferralReasonOriginal = rowReferralReason.Item("ReferralReason", DataRowVersion.Original)
        Else
            m__ReferralReasonAbbreviationOriginal = rowReferralReason.Item("ReferralReasonAbbreviation")
            m__ReferralReasonOriginal = rowReferralReason.Item("ReferralReason")
        End If
        _Gxremove = (rowReferralReason.RowState = DataRowState.Deleted)
        If _Gxremove Then
            rowReferralReason = DirectCast(DataSetUtil.CloneOriginalDataRow(rowReferralReason), ReferralReasonDataSet.ReferralReasonRow)
        End If
    End Sub
    ''' <summary>
    ''' Rejects Guid.Empty as the key before insert or update; the message names the field "Referral
    ''' Reason GUID".
    ''' </summary>
    Private Sub CheckExtendedTableReferralreason()
        If (System.Guid.Empty.Equals(rowReferralReason.ReferralReasonGUID)) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Referral Reason GUID"))
        End If
    End Sub
    Private Sub GetByPrimaryKey()
        Dim cm As ReadWriteCommand
        cm = connDefault.GetCommand("SELECT [ReferralReasonGUID], [ReferralReasonAbbreviation], [ReferralReason] FROM [ReferralReason] WITH (NOLOCK) WHERE [ReferralReasonGUID] = @ReferralReasonGUID ", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
        End If
        cm.SetParameterGuid(0, rowReferralReason("ReferralReasonGUID"))
        Dim dr As IDataReader = cm.FetchData
        If cm.HasMoreRows Then
            RcdFound123 = 1
            rowReferralReason("ReferralReasonGUID") = dsDefault.Db.GetGuidNE(dr, 0)
            rowReferralReason("ReferralReasonAbbreviation") = dsDefault.Db.GetString(dr, 1)
            rowReferralReason("ReferralReason") = dsDefault.Db.GetString(dr, 2)
            sMode123 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode123
        Else
            RcdFound123 = 0
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Rereads the stored row under UPDLOCK, which keeps an update lock inside the open transaction
    ''' so no other writer can change the row before the following statement runs. Does nothing when
    ''' Gx_mode is Insert. A lock reported by the command raises DataLockedException; a missing row
    ''' or any text difference raises DataChangedException.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyReferralreason()
        If Gx_mode = StatementType.Insert Then Return
        Dim cm As ReadWriteCommand
        cm = connDefault.GetCommand("SELECT [ReferralReasonGUID], [ReferralReasonAbbreviation], [ReferralReason] FROM [ReferralReason] WITH (UPDLOCK) WHERE [ReferralReasonGUID] = @ReferralReasonGUID ", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
        End If
        cm.SetParameterGuid(0, rowReferralReason("ReferralReasonGUID"))
        Dim dr As IDataReader = cm.FetchData
        If cm.Locked Then
            dr.Close()
            Throw New ReferralReasonDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("ReferralReason")))
        End If
        ' The empty Then branch is the success case. For example, a row loaded with abbreviation
        ' "A" that was changed to "B" in the database since then fails here, even if this caller
        ' edited only the reason column.
        If (cm.HasMoreRows) AndAlso (StringUtil.ObjectStringEquals(m__ReferralReasonAbbreviationOriginal, dsDefault.Db.GetString(dr, 1))) AndAlso (StringUtil.ObjectStringEquals(m__ReferralReasonOriginal, dsDefault.Db.GetString(dr, 2))) Then
        Else
            dr.Close()
            Throw New ReferralReasonDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("ReferralReason")))
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Order: concurrency check (a no-op for Insert), empty-key check, Updating event, then the
    ''' INSERT. Values are bound after the event, so changes a handler makes to the row are written.
    ''' </summary>
    Private Sub InsertReferralreason()
        CheckOptimisticConcurrencyReferralreason()
        CheckExtendedTableReferralreason()
        AfterConfirmReferralreason()
        Dim cm As ReadWriteCommand
        cm = connDefault.GetCommand("INSERT INTO [ReferralReason] ([ReferralReasonGUID], [ReferralReasonAbbreviation], [ReferralReason]) VALUES (@ReferralReasonGUID, @ReferralReasonAbbreviation, @ReferralReason)", False)
        ' Parameters are added only when the command has none, so a command that already has them
        ' is reused by ordinal. The order here must match the SetParameter indexes below: the
        ' abbreviation binds as a 10-character and the reason as a 100-character non-Unicode
        ' string.
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))

            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonAbbreviation", System.Data.DbType.AnsiString, 10))

            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReason", System.Data.DbType.AnsiString, 100))

        End If
        ' With DuplicateKey in the mask, a key clash is checked through DupKey after ExecuteStmt
        ' and raised as ReferralReasonDuplicateKeyException.
        cm.ErrorMask = cm.ErrorMask Or ErrorMask.setdModified Or ErrorMask.DuplicateKey
        cm.SetParameterGuid(0, rowReferralReason("ReferralReasonGUID"))
        cm.SetParameter(1, rowReferralReason("ReferralReasonAbbreviation"))
        cm.SetParameter(2, rowReferralReason("ReferralReason"))
        cm.ExecuteStmt()
        If cm.DupKey Then
            Throw New ReferralReasonDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' Updated fires only after the statement ran, still inside the open transaction, so a
        ' later failure in the loop rolls back work a handler has already seen.
        OnReferralReasonUpdated(New ReferralReasonEventArgs(rowReferralReason, StatementType.Insert))
        EndLevelReferralreason()
    End Sub
    ''' <summary>
    ''' The WHERE matches on the GUID alone, so the UPDLOCK concurrency check is what keeps this
    ''' from overwriting another writer's change; the key column itself is never changed.
    ''' </summary>
    Private Sub UpdateReferralreason()
        CheckOptimisticConcurrencyReferralreason()
        CheckExtendedTableReferralreason()
        AfterConfirmReferralreason()
        Dim cm As ReadWriteCommand
        cm = connDefault.GetCommand("UPDATE [ReferralReason] SET [ReferralReasonAbbreviation]=@ReferralReasonAbbreviation, [ReferralReason]=@ReferralReason  WHERE [ReferralReasonGUID] = @ReferralReasonGUID", False)
        ' Here the key parameter comes last, matching its place in the SQL and ordinal 2 below.
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonAbbreviation", System.Data.DbType.AnsiString, 10))

            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReason", System.Data.DbType.AnsiString, 100))

            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
        End If
        cm.SetParameter(0, rowReferralReason("ReferralReasonAbbreviation"))
        cm.SetParameter(1, rowReferralReason("ReferralReason"))
        cm.SetParameterGuid(2, rowReferralReason("ReferralReasonGUID"))
        cm.ExecuteStmt()
        OnReferralReasonUpdated(New ReferralReasonEventArgs(rowReferralReason, StatementType.Update))
        EndLevelReferralreason()
    End Sub
    ''' <summary>
    ''' Gx_mode is set to Delete first, so the concurrency check runs and the Updating event reports
    ''' a delete.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyReferralreason()

        Dim cm As ReadWriteCommand
        AfterConfirmReferralreason()

        cm = connDefault.GetCommand("DELETE FROM [ReferralReason]  WHERE [ReferralReasonGUID] = @ReferralReasonGUID", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
        End If
        ' With ForeignKey in the mask, a reference violation is reported through ForeignKeyError
        ' and examined by CheckDeleteErrorsReferralreason.
        cm.ErrorMask = cm.ErrorMask Or ErrorMask.setdDeleted Or ErrorMask.ForeignKey
        cm.SetParameterGuid(0, rowReferralReason("ReferralReasonGUID"))
        cm.ExecuteStmt()
        If cm.ForeignKeyError Then CheckDeleteErrorsReferralreason()
        OnReferralReasonUpdated(New ReferralReasonEventArgs(rowReferralReason, StatementType.Delete))
        rowReferralReason.Delete()
        sMode123 = Gx_mode
        Gx_mode = System.Data.StatementType.Delete
        EndLevelReferralreason()
        Gx_mode = sMode123
    End Sub
    ''' <summary>
    ''' Looks for any one Referral row that still uses this reason; if one exists, the delete is
    ''' rejected with a message naming Referral.
    ''' </summary>
    Private Sub CheckDeleteErrorsReferralreason()
        Dim dr As IDataReader
        Dim cm As ReadWriteCommand
        cm = connDefault.GetCommand("SELECT TOP 1 [ReferralGUID] FROM [Referral] WITH (NOLOCK) WHERE [ReferralReasonGUID] = @ReferralReasonGUID ", False)
        If cm.IDbCommand.Parameters.Count = 0 Then
            cm.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
        End If
        cm.SetParameterGuid(0, rowReferralReason("ReferralReasonGUID"))
        dr = cm.FetchData
        If cm.HasMoreRows Then
            dr.Close()
            Throw New ReferralInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Referral"))
        End If
        dr.Close()
    End Sub
    Private Sub EndLevelReferralreason()
        IsModified = 0
    End Sub
    ''' <summary>
    ''' Builds one of three SELECT forms. A negative maxRows reads all matches; startRow 0 uses TOP
    ''' maxRows; otherwise ROW_NUMBER over the key order bounds the page. Only the key is a bound
    ''' parameter, and the paging numbers are integers formatted into the text.
    ''' </summary>
    Private Sub ScanByReferralReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ReferralReasonGUID] = @ReferralReasonGUID"
        If maxRows < 0 Then
            scmdbuf = "SELECT " + m_SelectString123 + " FROM [ReferralReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ReferralReasonGUID] "
        ElseIf startRow = 0 Then
            scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString123 + "  FROM [ReferralReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ReferralReasonGUID]"
        Else
            ' Example: startRow 40 and maxRows 20 give BETWEEN 41 AND 60. The extra DK_PAGENUM
            ' column lands at ordinal 3, which the loader never reads.
            scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString123 + ", ROW_NUMBER() OVER " _
            + " (  ORDER BY TM1.[ReferralReasonGUID] ) AS DK_PAGENUM  " + " FROM [ReferralReason] TM1 WITH (NOLOCK) " _
            + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() _
            + " AND " + (startRow + maxRows).ToString()
        End If
        cmReferralReasonSelect4 = connDefault.GetCommand(scmdbuf, False)

        If cmReferralReasonSelect4.IDbCommand.Parameters.Count = 0 Then
            cmReferralReasonSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralReasonGUID", System.Data.DbType.Guid))
        End If
        ' The key comes from the seed row set up by FillByReferralReasonGUID.
        cmReferralReasonSelect4.SetParameterGuid(0, rowReferralReason("ReferralReasonGUID"))
        ReferralReasonSelect4 = cmReferralReasonSelect4.FetchData()
        ' RcdFound123 is reset so that ScanLoadReferralreason sets it to 1 only if the reader
        ' holds a first row.
        RcdFound123 = 0
        ScanLoadReferralreason()
        LoadDataReferralreason(maxRows)

    End Sub

    ''' <summary>
    ''' Same query shapes as ScanByReferralReasonGUID but with an empty WHERE, so the whole table is
    ''' read in key order and no parameter is bound.
    ''' </summary>
    Private Sub ScanStartReferralreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        If maxRows < 0 Then
            scmdbuf = "SELECT " + m_SelectString123 + " FROM [ReferralReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ReferralReasonGUID] "
        ElseIf startRow = 0 Then
            scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString123 + "  FROM [ReferralReason] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[ReferralReasonGUID]"
        Else
            scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString123 + ", ROW_NUMBER() OVER " _
            + " (  ORDER BY TM1.[ReferralReasonGUID] ) AS DK_PAGENUM  " + " FROM [ReferralReason] TM1 WITH (NOLOCK) " _
            + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() _
            + " AND " + (startRow + maxRows).ToString()
        End If
        cmReferralReasonSelect4 = connDefault.GetCommand(scmdbuf, False)
        ReferralReasonSelect4 = cmReferralReasonSelect4.FetchData()
        RcdFound123 = 0
        ScanLoadReferralreason()
        LoadDataReferralreason(maxRows)
    End Sub
    ''' <summary>
    ''' Advances the reader, stores in HasMoreRows whether a record exists, and copies that record
    ''' into the fresh rowReferralReason.
    ''' </summary>
    Private Sub ScanNextReferralreason()
        cmReferralReasonSelect4.HasMoreRows = ReferralReasonSelect4.Read()
        RcdFound123 = 0
        ScanLoadReferralreason()
    End Sub
    ''' <summary>
    ''' Copies columns 0 to 2 of the current record into rowReferralReason and sets RcdFound123 to
    ''' 1. Once the reader is exhausted, the row is left untouched and RcdFound123 keeps the 0 its
    ''' caller set.
    ''' </summary>
    Private Sub ScanLoadReferralreason()
        Gx_mode = StatementType.Select

        If cmReferralReasonSelect4.HasMoreRows Then
            RcdFound123 = 1
            rowReferralReason("ReferralReasonGUID") = dsDefault.Db.GetGuidNE(ReferralReasonSelect4, 0)
            rowReferralReason("ReferralReasonAbbreviation") = dsDefault.Db.GetString(ReferralReasonSelect4, 1)
            rowReferralReason("ReferralReason") = dsDefault.Db.GetString(ReferralReasonSelect4, 2)
        End If
    End Sub

    Private Sub ScanEndReferralreason()
        ReferralReasonSelect4.Close()
    End Sub
    ''' <summary>
    ''' Raises Updating with the current row and Gx_mode just before each INSERT, UPDATE or DELETE
    ''' is built.
    ''' </summary>
    Private Sub AfterConfirmReferralreason()
        OnReferralReasonUpdating(New ReferralReasonEventArgs(rowReferralReason, Gx_mode))
    End Sub
    Private Sub CreateNewRowReferralreason()
        rowReferralReason = ReferralReasonSet.ReferralReason.NewReferralReasonRow
    End Sub
    ' Load Data
    Private Sub LoadChildReferralreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowReferralreason()
        Dim currentSetting As Boolean = ReferralReasonSet.EnforceConstraints
        ReferralReasonSet.ReferralReason.BeginLoadData()
        ScanStartReferralreason(startRow, maxRows)
        ReferralReasonSet.ReferralReason.EndLoadData()
        ReferralReasonSet.EnforceConstraints = currentSetting
    End Sub
    ''' <summary>
    ''' The first ScanLoad copies the current record again. Each pass then adds the filled row,
    ''' makes a new buffer row and reads the next record, stopping when the reader is exhausted or
    ''' rowCount reaches maxRows. With maxRows -1 the count never matches, so all rows are read.
    ''' Example: 3 matching rows with maxRows 10 add 3 rows, and the loop ends when the fourth Read
    ''' returns False.
    ''' </summary>
    Private Sub LoadDataReferralreason(ByVal maxRows As Integer)
        Dim rowCount As Integer = 0
        If Not (RcdFound123 = 0) Then
            ScanLoadReferralreason()
            While (Not (RcdFound123 = 0)) AndAlso Not (rowCount = maxRows)
                rowCount += 1
                LoadRowReferralreason()
                CreateNewRowReferralreason()
                ScanNextReferralreason()
            End While
        End If
        ' After the loop, RcdFound123 is 0 when the last read found nothing; this line restores 1
        ' whenever any row was added, which FillByReferralReasonGUID relies on.
        If rowCount > 0 Then RcdFound123 = 1
        ScanEndReferralreason()
        ' The last buffer row, never added, is dropped by pointing rowReferralReason at the last
        ' row in the table.
        If ReferralReasonSet.ReferralReason.Count > 0 Then rowReferralReason = ReferralReasonSet.ReferralReason(ReferralReasonSet.ReferralReason.Count - 1)
    End Sub

    ''' <summary>
    ''' Unlike LoadChildReferralreason, it keeps the seed row that already holds the key, because
    ''' the scan binds its parameter from that row.
    ''' </summary>
    Private Sub LoadByReferralReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim currentSetting As Boolean = ReferralReasonSet.EnforceConstraints

        ReferralReasonSet.ReferralReason.BeginLoadData()
        ScanByReferralReasonGUID(startRow, maxRows)
        ReferralReasonSet.ReferralReason.EndLoadData()
        ReferralReasonSet.EnforceConstraints = currentSetting
        If ReferralReasonSet.ReferralReason.Count > 0 Then rowReferralReason = ReferralReasonSet.ReferralReason(ReferralReasonSet.ReferralReason.Count - 1)
    End Sub
    Private Sub AddRowReferralreason()
        ReferralReasonSet.ReferralReason.AddReferralReasonRow(rowReferralReason)
    End Sub
    ''' <summary>
    ''' Carries the row being written and the statement kind. The adapter keeps using its own field
    ''' after the event, so assigning Row in a handler does not change what is written.
    ''' </summary>
    Public Class ReferralReasonEventArgs
        Inherits EventArgs

        Private m_statementType As StatementType
        Private m_dataRow As ReferralReasonDataSet.ReferralReasonRow

        Public Sub New(ByVal row As ReferralReasonDataSet.ReferralReasonRow, ByVal statementType As StatementType)
            MyBase.New()
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As ReferralReasonDataSet.ReferralReasonRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ReferralReasonDataSet.ReferralReasonRow)
                m_dataRow = Value
            End Set
        End Property
    End Class
    Public Event ReferralReasonUpdated As ReferralReasonUpdateEventHandler
    ''' <summary>
    ''' Raises only when a handler is attached. Handlers run synchronously inside the open database
    ''' transaction, so an exception from one rolls back the whole Update.
    ''' </summary>
    Private Sub OnReferralReasonUpdated(ByVal e As ReferralReasonEventArgs)
        If ReferralReasonUpdatedEvent Is Nothing Then Return
        RaiseEvent ReferralReasonUpdated(Me, e)
    End Sub

    Public Event ReferralReasonUpdating As ReferralReasonUpdateEventHandler
    ''' <summary>
    ''' Fires before each statement, with the row whose values are bound afterwards; a handler that
    ''' throws cancels and rolls back the whole Update.
    ''' </summary>
    Private Sub OnReferralReasonUpdating(ByVal e As ReferralReasonEventArgs)
        If ReferralReasonUpdatingEvent Is Nothing Then Return
        RaiseEvent ReferralReasonUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Disposes the per-call DataStore. The reading and updating methods call this in a Finally
    ''' block, so the store is released even after an exception.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the message resources and resets the per-call fields. When no transaction was set, it
    ''' adopts the one stored in the named thread slot, so adapters join that transaction without it
    ''' being passed explicitly.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = DeKlarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        RcdFound123 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__ReferralReasonAbbreviationOriginal = New Object
        m__ReferralReasonOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        If Transaction Is Nothing Then
            Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
    ''' <summary>
    ''' 1 when the last scan or lookup step found a row, 0 otherwise; read by
    ''' FillByReferralReasonGUID.
    ''' </summary>
    Dim RcdFound123 As Short
    Dim IsModified As Short
    Dim recordCount As Integer
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' True while the row being processed was Deleted; it selects the delete branch in Update.
    ''' </summary>
    Dim _Gxremove As Boolean
    Private dsDefault As DataStore
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Connection from dsDefault for the current call, bound to daCurrentTransaction.
    ''' </summary>
    Dim connDefault As ReadWriteConnection
    Private cmReferralReasonSelect1 As ReadWriteCommand
    Private ReferralReasonSelect1 As IDataReader
    ''' <summary>
    ''' Command and reader of the running scan, shared by the scan starters, ScanNext, ScanLoad and
    ''' ScanEnd.
    ''' </summary>
    Private cmReferralReasonSelect4 As ReadWriteCommand
    Private ReferralReasonSelect4 As IDataReader
    ''' <summary>
    ''' Statement kind of the current step; passed to the Updating event and tested by the
    ''' concurrency check.
    ''' </summary>
    Dim Gx_mode As StatementType
    Dim sMode123 As StatementType
    ''' <summary>
    ''' Originals captured by ReadRowReferralreason for the concurrency comparison.
    ''' </summary>
    Dim m__ReferralReasonAbbreviationOriginal As Object
    Dim m__ReferralReasonOriginal As Object

    ''' <summary>
    ''' Raised when a keyed Fill finds no row. Like the other exceptions below, it is serializable
    ''' and has the protected serialization constructor.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ReferralReasonNotFoundException
        Inherits DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Raised when the concurrency reread reports the row as locked.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ReferralReasonDataLockedException
        Inherits DataLockedException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Raised when the row is missing or its stored values differ from the captured originals.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ReferralReasonDataChangedException
        Inherits DataChangedException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Raised when an INSERT reports a duplicate key.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ReferralReasonDuplicateKeyException
        Inherits DuplicateKeyException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Raised when a Referral row still references the reason being deleted.
    ''' </summary>
    <System.SerializableAttribute()> _
    Public Class ReferralInvalidDeleteException
        Inherits InvalidDeleteException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub ReferralReasonUpdateEventHandler(ByVal sender As Object, ByVal e As ReferralReasonEventArgs)

End Class
End Namespace
