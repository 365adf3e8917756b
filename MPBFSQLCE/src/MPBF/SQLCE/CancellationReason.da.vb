' Moves rows of the CancellationReason table between a SQL Server Compact database and a
' CancellationReasonDataSet, acting as an IDataAdapter. Each public Fill, FillPage, GetRecordCount
' or Update call first runs InitializeMembers to build a fresh data store and reset the per-call
' fields, then takes a connection bound to the current transaction, and ends with Cleanup
' disposing that store. Reads go through a scan cursor (ScanStart or ScanBy, then ScanLoad,
' ScanNext or SkipNext, then ScanEnd) that copies each record into the working row
' rowCancellationReason before it is added to the table. Update walks the table's changed rows
' inside one transaction, choosing insert, update or delete per row state and raising Updating
' before and Updated after each statement.
Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
''' <summary>
''' Every operation works through shared instance fields, notably rowCancellationReason as the one
''' current row and RcdFound125 as the found flag, so overlapping calls on one instance would
''' disturb each other's state.
''' </summary>
Public Class CancellationReasonDataAdapter
    Implements IDataAdapter, ICancellationReasonDataAdapter
    ''' <summary>
    ''' Dataset the current call reads into or writes from; each public entry point reassigns it
    ''' before scanning.
    ''' </summary>
    Private CancellationReasonSet As CancellationReasonDataSet
    Private daCurrentTransaction As System.Data.IDbTransaction
    Private rowCancellationReason As CancellationReasonDataSet.CancellationReasonRow
    ''' <summary>
    ''' Created on first call to GetFillParameters; once its first value is set, the parameterless
    ''' typed Fill loads only that GUID instead of the whole table.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Runs at the start of each public operation: replaces the working dataset, resets per-call
    ''' fields through Initialize, then builds a new data store from the configured connection
    ''' string, which Cleanup later disposes. Initialize runs before the store and connection are
    ''' made because it may take the transaction from thread data, and that transaction is what
    ''' GetReadWriteConnection receives.
    ''' </summary>
    Private Sub InitializeMembers()
        CancellationReasonSet = New CancellationReasonDataSet
        Initialize()
        dsDefault = New DataStore(New deklarit.Data.SqlCeHandler, vellaLix.MPBF.SQLCE.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Transaction passed to GetReadWriteConnection by every operation; when it is Nothing,
    ''' Initialize tries to take one from the thread's named data slot.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements ICancellationReasonDataAdapter.Transaction
        Get
            Transaction = daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    '
    Public Property MissingMappingAction() As MissingMappingAction Implements ICancellationReasonDataAdapter.MissingMappingAction
        Get
            ' Fixed at Passthrough; values assigned through the setter are discarded.
            MissingMappingAction = MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property
    '
    Public Property MissingSchemaAction() As MissingSchemaAction Implements ICancellationReasonDataAdapter.MissingSchemaAction
        Get
            ' Fixed at Ignore; values assigned through the setter are discarded.
            MissingSchemaAction = MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements ICancellationReasonDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each read, so mappings added to it do not
            ' carry over to any later call.
            Dim myDataTableMappingCollection As New System.Data.Common.DataTableMappingCollection()
            TableMappings = myDataTableMappingCollection
        End Get
    End Property
    '
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements ICancellationReasonDataAdapter.FillSchema
        ' Builds no schema: returns the dataset's existing tables as an array and ignores
        ' schemaType; an empty dataset gives a zero-length array because the upper bound is -1.
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        FillSchema = tables
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As CancellationReasonDataSet, ByVal dataRecord As IDataRecord) As Integer
        ' Reads the key from the record's CancellationReasonGUID column and delegates to the GUID
        ' overload, so a missing record raises the not-found exception; the cast throws if the
        ' column holds DBNull.
        Return Fill(dataSet, CType(dataRecord("CancellationReasonGUID"), System.Guid))
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As CancellationReasonDataSet, ByVal dataRecord As DataRow) As Integer
        ' Same as the IDataRecord overload, but for a DataRow.
        Return Fill(dataSet, CType(dataRecord("CancellationReasonGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Strict single-record fill: unlike FillByCancellationReasonGUID it turns a miss into
    ''' CancellationReasonNotFoundException, with a message built from the "inex" resource and the
    ''' localized table name. When it returns, the result is 0.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As CancellationReasonDataSet, ByVal cancellationReasonGUID As System.Guid) As Integer Implements ICancellationReasonDataAdapter.Fill
        If Not FillByCancellationReasonGUID(dataSet, cancellationReasonGUID) Then
            Throw New CancellationReasonNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("CancellationReason")))
        End If
        Return 0
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As CancellationReasonDataSet) As Integer Implements ICancellationReasonDataAdapter.Fill
        ' When GetFillParameters has been called and its GUID parameter given a value, that value
        ' is parsed back from text into a Guid and only that record is loaded, throwing if absent.
        ' Otherwise the whole table is read from row 0 with maxRows -1, a count the load loop
        ' never reaches, so no limit applies.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                CancellationReasonSet = dataSet
                LoadChildCancellationreason(0, -1)
                ' AcceptChanges marks the loaded rows Unchanged, so they do not count as pending
                ' inserts for a later Update on this dataset.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        '
        Return 0
    End Function
    ''' <summary>
    ''' Builds a detached row holding only the requested key so the scan has a GUID to bind; the
    ''' scan copies the found values into that same row, and LoadDataCancellationreason adds it to
    ''' the table. A miss is reported through the Boolean result instead of an exception.
    ''' </summary>
    Public Overridable Overloads Function FillByCancellationReasonGUID(ByVal dataSet As CancellationReasonDataSet, ByVal cancellationReasonGUID As System.Guid) As Boolean Implements ICancellationReasonDataAdapter.FillByCancellationReasonGUID
        '
        ' Reads records from the database and adds them to the DataSet
        '    with limitations placed on the * WhereString. Typically
        '    designed to select records based on LookUp Screen
        '    or on Related entity
        ' dataSet          - The DataSet to be updated with the retrieved
        '    data
        ' Returns true if the record has been Found, false in other case
        '
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            CancellationReasonSet = dataSet
            rowCancellationReason = CancellationReasonSet.CancellationReason.NewCancellationReasonRow()
            rowCancellationReason.CancellationReasonGUID = cancellationReasonGUID
            LoadByCancellationReasonGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' LoadDataCancellationreason leaves RcdFound125 at 1 when at least one row was loaded and
        ' at 0 when the keyed scan found nothing.
        If RcdFound125 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Any other DataSet is filled through a new CancellationReasonDataSet and merged.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements ICancellationReasonDataAdapter.Fill, System.Data.IDataAdapter.Fill
        '
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' A typed dataset is filled directly and that fill's result is returned.
        CancellationReasonSet = TryCast(dataSet, CancellationReasonDataSet)
        If Not CancellationReasonSet Is Nothing Then
            Return Fill(CancellationReasonSet)
        Else
            ' Any other dataset receives a temporary typed dataset's tables and rows through
            ' Merge, which with its default schema action also adds the CancellationReason table
            ' when the target lacks it.
            CancellationReasonSet = New CancellationReasonDataSet
            Fill(CancellationReasonSet)
            dataSet.Merge(CancellationReasonSet)
        End If
        '
        Return 0
    End Function

    ''' <summary>
    ''' Loads one page in GUID order: skips startRow records, then adds up to maxRows. Example:
    ''' startRow 20 and maxRows 10 add records 21 to 30; maxRows 0 adds none, a negative maxRows
    ''' adds all remaining, and a startRow past the end adds nothing.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As CancellationReasonDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICancellationReasonDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            CancellationReasonSet = dataSet
            LoadChildCancellationreason(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        '
        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements ICancellationReasonDataAdapter.GetRecordCount
        ' Counts with its own store and connection, disposed in the Finally even when the query
        ' throws.
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmCancellationReasonSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [CancellationReason] ", False)
        CancellationReasonSelect1 = cmCancellationReasonSelect1.FetchData
        ' A null result is mapped to 0 rather than read as an integer.
        If CancellationReasonSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = CancellationReasonSelect1.GetInt32(0)
        End If
        CancellationReasonSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Creates the one-element array once and returns the same instance afterwards, so a caller can
    ''' set its Value and then call the parameterless typed Fill to load just that record.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements ICancellationReasonDataAdapter.GetFillParameters
        '
        ' Gets the parameters used by Fill procedure.
        ' returns an array of IDataParameters
        '
        If fillDataParameters Is Nothing Then
            Dim dataParamCancellationReasonGUID As SqlCeParameter = New SqlCeParameter("CancellationReasonGUID", SqlDbType.UniqueIdentifier)
            fillDataParameters = New SqlCeParameter() {dataParamCancellationReasonGUID}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Writes each changed row of the typed dataset in one transaction; any exception rolls every
    ''' statement back and is rethrown, and AcceptChanges runs only after the commit. A dataset of
    ''' any other type, or Nothing, makes it dispose the store and throw ArgumentException with the
    ''' "nulldset" message.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements ICancellationReasonDataAdapter.Update, System.Data.IDataAdapter.Update
        InitializeMembers()
        CancellationReasonSet = TryCast(dataSet, CancellationReasonDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not CancellationReasonSet Is Nothing Then
            Try
                connDefault.BeginTransaction()
                ' Rows are handled one at a time in table order, so statements run in that order
                ' rather than grouped by kind.
                Dim cancellationReasonRowEnumerator As IEnumerator = CancellationReasonSet.CancellationReason.GetEnumerator()
                Try
                    While cancellationReasonRowEnumerator.MoveNext()
                        Dim currentCancellationReasonRow As CancellationReasonDataSet.CancellationReasonRow = CType(cancellationReasonRowEnumerator.Current, CancellationReasonDataSet.CancellationReasonRow)
                        rowCancellationReason = currentCancellationReasonRow
                        If Deklarit.Data.Helpers.IsRowChanged(rowCancellationReason) Then
                            ' ReadRowCancellationreason must run before the branch below because
                            ' it sets the mode, the delete flag and, for deleted rows, swaps in a
                            ' readable copy.
                            ReadRowCancellationreason()
                            ' Added rows are inserted; any other changed row becomes a delete when
                            ' ReadRowCancellationreason flagged it as deleted, otherwise an
                            ' update.
                            If rowCancellationReason.RowState = DataRowState.Added Then
                                InsertCancellationreason()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    ' Main table code
                                    UpdateCancellationreason()
                                    '
                                End If
                            End If
                        End If
                    End While
                Finally
                    ' The enumerator is disposed when it supports it, even if a statement failed.
                    If TypeOf cancellationReasonRowEnumerator Is IDisposable Then
                        TryCast(cancellationReasonRowEnumerator, IDisposable).Dispose()
                    End If
                End Try
                connDefault.Commit()
                '
                dataSet.AcceptChanges()
            Catch ex As Exception
                ' Rollback undoes every statement of this call, including rows written before the
                ' failing one.
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        '
        Return 0
    End Function
    ' Main table one To one
    Private Sub LoadRowCancellationreason()
        ' Adds the filled working row to the table; the caller must create a new working row
        ' before the next scan step, or the next record would overwrite the row just added.
        AddRowCancellationreason()
        ' As the table is extended, subcalls for each child table should be made here
    End Sub
    Private Sub ReadRowCancellationreason()
        ' The mode derived from the row state is what the Updating event later reports.
        Gx_mode = Mode.FromRowState(rowCancellationReason.RowState)
        If rowCancellationReason.RowState <> DataRowState.Added Then
            ' Existing rows keep their original text; an Added row has no Original version, so its
            ' current value is used.
            m__CancellationReasonOriginal = rowCancellationReason("CancellationReason", DataRowVersion.Original)
        Else
            m__CancellationReasonOriginal = rowCancellationReason("CancellationReason")
        End If
        _Gxremove = (rowCancellationReason.RowState = DataRowState.Deleted)
        If _Gxremove Then
            ' A Deleted row's fields cannot be read in their current version, so the working row
            ' becomes a copy holding the original values, which the delete statement and events
            ' then use.
            rowCancellationReason = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowCancellationReason), CancellationReasonDataSet.CancellationReasonRow)
        End If
    End Sub
    Private Sub CheckExtendedTableCancellationreason()
        ' An empty GUID key is rejected with EmptyNotAllowedException before insert or update; the
        ' delete path does not call this check.
        If Guid.Empty.Equals(rowCancellationReason.CancellationReasonGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Cancellation Reason GUID"))
        End If
    End Sub
    ''' <summary>
    ''' Looks up the working row's key; when found, overwrites its GUID and text with the stored
    ''' values and sets RcdFound125 to 1, otherwise sets 0 and leaves the row as it was. Gx_mode is
    ''' saved and restored around the Select assignment, so it ends as it started.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim CancellationReason As IDataReader
        Dim cmCancellationReason As ReadWriteCommand
        cmCancellationReason = connDefault.GetNewCommand("SELECT [CancellationReasonGUID], [CancellationReason] FROM [CancellationReason] WHERE [CancellationReasonGUID] = ? ", False)
        ' Parameters are added only when the command arrives without any, keeping one entry per
        ' placeholder.
        If cmCancellationReason.IDbCommand.Parameters.Count = 0 Then
            cmCancellationReason.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmCancellationReason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        CancellationReason = cmCancellationReason.FetchData
        If cmCancellationReason.HasMoreRows Then
            RcdFound125 = 1
            rowCancellationReason("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(CancellationReason, 0)
            rowCancellationReason("CancellationReason") = dsDefault.Db.GetString(CancellationReason, 1)
            sMode125 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode125
        Else
            RcdFound125 = 0
        End If
        CancellationReason.Close()
    End Sub

    Private Sub InsertCancellationreason()
        ' Validation and the Updating event both come before the INSERT, so a handler or the
        ' empty-key check can still stop the write.
        CheckExtendedTableCancellationreason()
        AfterConfirmCancellationreason()
        Dim cmCancellationReason As ReadWriteCommand
        cmCancellationReason = connDefault.GetNewCommand("INSERT INTO [CancellationReason] ([CancellationReasonGUID], [CancellationReason]) VALUES (?, ?)", False)
        If cmCancellationReason.IDbCommand.Parameters.Count = 0 Then
            cmCancellationReason.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", System.Data.SqlDbType.UniqueIdentifier))
            ' Text parameter of 50 characters, the same size used by the update statement.
            cmCancellationReason.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReason", System.Data.SqlDbType.NVarChar, 50))
        End If
        ' The DupKey bit asks the command to report a primary-key clash through its DupKey flag,
        ' which is then raised as CancellationReasonDuplicateKeyException with the "noupdate"
        ' message before Updated fires.
        cmCancellationReason.ErrorMask = cmCancellationReason.ErrorMask Or ErrorMask.DupKey
        cmCancellationReason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        cmCancellationReason.SetParameter(1, rowCancellationReason("CancellationReason"))
        cmCancellationReason.ExecuteStmt()
        If cmCancellationReason.DupKey Then
            Throw New CancellationReasonDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        OnCancellationReasonUpdated(New CancellationReasonEventArgs(rowCancellationReason, StatementType.Insert))
        EndLevelCancellationreason()
    End Sub
    ''' <summary>
    ''' Parameter order follows the placeholders: text first, then the key in the WHERE clause. The
    ''' affected-row count is not read, so Updated is raised whether or not a row with that key
    ''' exists.
    ''' </summary>
    Private Sub UpdateCancellationreason()
        CheckExtendedTableCancellationreason()
        AfterConfirmCancellationreason()
        Dim cmCancellationReason As ReadWriteCommand
        cmCancellationReason = connDefault.GetNewCommand("UPDATE [CancellationReason] SET [CancellationReason]=?  WHERE [CancellationReasonGUID] = ?", False)
        If cmCancellationReason.IDbCommand.Parameters.Count = 0 Then
            cmCancellationReason.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReason", System.Data.SqlDbType.NVarChar, 50))
            cmCancellationReason.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmCancellationReason.SetParameter(0, rowCancellationReason("CancellationReason"))
        cmCancellationReason.SetParameterGuid(1, rowCancellationReason("CancellationReasonGUID"))
        cmCancellationReason.ExecuteStmt()
        OnCancellationReasonUpdated(New CancellationReasonEventArgs(rowCancellationReason, StatementType.Update))
        EndLevelCancellationreason()
    End Sub

    ''' <summary>
    ''' Deletes by key with the foreign-key bit set in ErrorMask; when the command reports a
    ''' violation, CheckDeleteErrorsCancellationreason looks for referencing appointments before
    ''' Updated is raised. The row then deleted is the working row set by ReadRowCancellationreason.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        AfterConfirmCancellationreason()
        Dim cmCancellationReason As ReadWriteCommand
        cmCancellationReason = connDefault.GetNewCommand("DELETE FROM [CancellationReason]  WHERE [CancellationReasonGUID] = ?", False)
        If cmCancellationReason.IDbCommand.Parameters.Count = 0 Then
            cmCancellationReason.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmCancellationReason.ErrorMask = cmCancellationReason.ErrorMask Or ErrorMask.FKViolation
        cmCancellationReason.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        cmCancellationReason.ExecuteStmt()
        If cmCancellationReason.ForeignKeyError Then
            CheckDeleteErrorsCancellationreason()
        End If
        OnCancellationReasonUpdated(New CancellationReasonEventArgs(rowCancellationReason, StatementType.Delete))
        rowCancellationReason.Delete()
        sMode125 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelCancellationreason()
        Gx_mode = sMode125
    End Sub
    ''' <summary>
    ''' Runs only after the database reports a foreign-key error; if any Appointments row still
    ''' references this reason, AppointmentsInvalidDeleteException is thrown with the "del" message
    ''' and the surrounding Update rolls back.
    ''' </summary>
    Private Sub CheckDeleteErrorsCancellationreason()
        Dim Appointments As IDataReader
        Dim cmAppointments As ReadWriteCommand
        cmAppointments = connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [CancellationReasonGUID] = ? ", False)
        If cmAppointments.IDbCommand.Parameters.Count = 0 Then
            cmAppointments.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmAppointments.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        Appointments = cmAppointments.FetchData
        If cmAppointments.HasMoreRows Then
            ' The reader is closed before throwing so it is not left open on the connection.
            Appointments.Close()
            Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
        End If
        Appointments.Close()
    End Sub

    ''' <summary>
    ''' Resets the modified flag after each insert, update or delete.
    ''' </summary>
    Private Sub EndLevelCancellationreason()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Opens the key-filtered cursor with the same column list and ordering as
    ''' ScanStartCancellationreason, binding the working row's GUID to the single placeholder, then
    ''' loads the first record, if any, into the working row. startRow and maxRows are applied later
    ''' by LoadDataCancellationreason, not in the SQL.
    ''' </summary>
    Private Sub ScanByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        'This method loads data from database
        m_WhereString = " WHERE TM1.[CancellationReasonGUID] = ?"

        Dim scmdbuf As String
        scmdbuf = "SELECT " & m_SelectString125 & "  FROM [CancellationReason] TM1" & m_WhereString & "  ORDER BY TM1.[CancellationReasonGUID] "
        cmCancellationReasonSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        If cmCancellationReasonSelect3.IDbCommand.Parameters.Count = 0 Then
            cmCancellationReasonSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("CancellationReasonGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmCancellationReasonSelect3.SetParameterGuid(0, rowCancellationReason("CancellationReasonGUID"))
        CancellationReasonSelect3 = cmCancellationReasonSelect3.FetchData
        RcdFound125 = 0
        ScanLoadCancellationreason()
    End Sub
    ''' <summary>
    ''' Opens an unfiltered cursor over the whole table ordered by GUID, which keeps page boundaries
    ''' in the same place across calls while the data is unchanged.
    ''' </summary>
    Private Sub ScanStartCancellationreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        'This method loads data from database
        m_WhereString = ""

        Dim scmdbuf As String
        scmdbuf = "SELECT " & m_SelectString125 & "  FROM [CancellationReason] TM1" & m_WhereString & "  ORDER BY TM1.[CancellationReasonGUID] "
        cmCancellationReasonSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        CancellationReasonSelect3 = cmCancellationReasonSelect3.FetchData
        RcdFound125 = 0
        ScanLoadCancellationreason()
    End Sub

    Private Sub ScanNextCancellationreason()
        ' Records in HasMoreRows whether Read found another record, then copies it into the
        ' working row through ScanLoadCancellationreason.
        cmCancellationReasonSelect3.HasMoreRows = CancellationReasonSelect3.Read()
        RcdFound125 = 0
        ScanLoadCancellationreason()
    End Sub
    Private Sub SkipNextCancellationreason()
        ' Advances past a record without copying it, used to skip rows before startRow;
        ' RcdFound125 then reports whether the cursor still stands on a record.
        cmCancellationReasonSelect3.HasMoreRows = CancellationReasonSelect3.Read()
        RcdFound125 = 0
        If cmCancellationReasonSelect3.HasMoreRows Then
            RcdFound125 = 1
        End If
    End Sub

    ''' <summary>
    ''' When the cursor holds a record, copies its two columns into the working row and sets
    ''' RcdFound125 to 1; callers reset the flag to 0 first, so it stays 0 at end of data.
    ''' </summary>
    Private Sub ScanLoadCancellationreason()
        Gx_mode = StatementType.Select
        If cmCancellationReasonSelect3.HasMoreRows Then
            RcdFound125 = 1
            rowCancellationReason("CancellationReasonGUID") = dsDefault.Db.GetGuidNE(CancellationReasonSelect3, 0)
            rowCancellationReason("CancellationReason") = dsDefault.Db.GetString(CancellationReasonSelect3, 1)
        End If
    End Sub
    Private Sub ScanEndCancellationreason()
        ' Closes the scan reader once loading is done.
        CancellationReasonSelect3.Close()

    End Sub
    ''' <summary>
    ''' Raised before each write with the working row and current mode, so handlers see the values
    ''' before the statement runs.
    ''' </summary>
    Private Sub AfterConfirmCancellationreason()
        ' AfterConfirm
        OnCancellationReasonUpdating(New CancellationReasonEventArgs(rowCancellationReason, Gx_mode))
    End Sub
    ''' <summary>
    ''' The new row is detached; it joins the table only through AddRowCancellationreason.
    ''' </summary>
    Private Sub CreateNewRowCancellationreason()
        'create a new CancellationReason row
        rowCancellationReason = CancellationReasonSet.CancellationReason.NewCancellationReasonRow
    End Sub

    ''' <summary>
    ''' A new working row is created first because ScanStartCancellationreason writes the first
    ''' record into it. BeginLoadData suspends notifications, index upkeep and constraints for the
    ''' bulk load, and EnforceConstraints is set back to its earlier value afterwards.
    ''' </summary>
    Private Sub LoadChildCancellationreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowCancellationreason()
        Dim prevEnforce As Boolean
        prevEnforce = CancellationReasonSet.EnforceConstraints
        CancellationReasonSet.CancellationReason.BeginLoadData()
        ScanStartCancellationreason(startRow, maxRows)
        'get the data
        LoadDataCancellationreason(startRow, maxRows)
        CancellationReasonSet.CancellationReason.EndLoadData()
        CancellationReasonSet.EnforceConstraints = prevEnforce
    End Sub
    ''' <summary>
    ''' Trace for startRow 2, maxRows 3 over records A to E: the scan start has loaded A; two skips
    ''' move to C; ScanLoad copies C, then the loop adds C, D and E, creating a new row and reading
    ''' ahead each time, and stops at rows 3. RcdFound125 ends at 1 when any row was added.
    ''' </summary>
    Private Sub LoadDataCancellationreason(ByVal startRow As Integer, ByVal maxRows As Integer)
        While RcdFound125 <> 0 AndAlso startRow > 0
            SkipNextCancellationreason()
            startRow = startRow - 1
        End While
        Dim rows As Integer
        rows = 0
        If RcdFound125 <> 0 Then
            ScanLoadCancellationreason()
            ' Stops at end of data or once rows equals maxRows; a negative maxRows is never
            ' reached, so only end of data stops it.
            While RcdFound125 <> 0 AndAlso rows <> maxRows
                rows = rows + 1
                LoadRowCancellationreason()
                ' A fresh row is needed before reading ahead, since the previous one now belongs
                ' to the table.
                CreateNewRowCancellationreason()
                ScanNextCancellationreason()
            End While
        End If
        ' The loop exits with RcdFound125 at 0 when it hit end of data, so it is set back to 1
        ' whenever rows were added; FillByCancellationReasonGUID reads this flag.
        If rows > 0 Then
            RcdFound125 = 1
        End If
        ScanEndCancellationreason()
    End Sub
    ''' <summary>
    ''' Same load wrapper as LoadChildCancellationreason but over the keyed scan; no new row is
    ''' created here because the caller has already prepared the working row with the key to bind.
    ''' </summary>
    Private Sub LoadByCancellationReasonGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim prevEnforce As Boolean
        prevEnforce = CancellationReasonSet.EnforceConstraints
        CancellationReasonSet.CancellationReason.BeginLoadData()
        ScanByCancellationReasonGUID(startRow, maxRows)
        'get the data
        LoadDataCancellationreason(startRow, maxRows)
        CancellationReasonSet.CancellationReason.EndLoadData()
        CancellationReasonSet.EnforceConstraints = prevEnforce
    End Sub
    ' As the table is extended, subcalls for each child table should be made here
    Private Sub AddRowCancellationreason()
        ' Adds the working row itself, not a copy, so the next record needs a new working row.
        CancellationReasonSet.CancellationReason.AddCancellationReasonRow(rowCancellationReason)
    End Sub

    ' The Updated event.
    Public Event CancellationReasonUpdated As CancellationReasonUpdateEventHandler
    ''' <summary>
    ''' Raised after each successful insert, update or delete with the row and statement kind.
    ''' </summary>
    Private Sub OnCancellationReasonUpdated(ByVal e As CancellationReasonEventArgs)
        ' if CancellationReasonUpdatedEvent is not nothing, that is,
        '     at least one object has registered to receive the event then
        '     call the delegate represented by CancellationReasonUpdatedEvent.
        '     The CancellationReasonUpdatedEvent delegate in its turn will
        '     call the methods of the registered objects.
        If Not (CancellationReasonUpdatedEvent Is Nothing) Then
            RaiseEvent CancellationReasonUpdated(Me, e)
        End If
    End Sub ' End of On_CancellationReasonUpdated

    ' Raise the updating event.
    Public Event CancellationReasonUpdating As CancellationReasonUpdateEventHandler

    ''' <summary>
    ''' Raises Updating only when at least one handler is registered.
    ''' </summary>
    Private Sub OnCancellationReasonUpdating(ByVal e As CancellationReasonEventArgs)
        If Not (CancellationReasonUpdatingEvent Is Nothing) Then
            RaiseEvent CancellationReasonUpdating(Me, e)
        End If
    End Sub ' End of On_CancellationReasonUpdating

    ''' <summary>
    ''' Disposes the store built by InitializeMembers; each public operation calls it, which is why
    ''' each call builds a new store.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ' Variable Declarations 
    Private dsDefault As deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmCancellationReasonSelect1 As ReadWriteCommand
    Private CancellationReasonSelect1 As IDataReader
    Private cmCancellationReasonSelect3 As ReadWriteCommand
    Private CancellationReasonSelect3 As IDataReader
    ''' <summary>
    ''' Column list shared by both scans; its order gives column 0 as the GUID and column 1 as the
    ''' text, as ScanLoadCancellationreason reads them.
    ''' </summary>
    Private ReadOnly m_SelectString125 As String = "TM1.[CancellationReasonGUID], TM1.[CancellationReason]"
    '
    Private Gx_mode As System.Data.StatementType
    Private sMode125 As System.Data.StatementType
    ''' <summary>
    ''' 1 when the last lookup or cursor step found a record, 0 otherwise.
    ''' </summary>
    Private RcdFound125 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True while the current Update row is a deletion.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Text of the row before its change, taken in ReadRowCancellationreason.
    ''' </summary>
    Private m__CancellationReasonOriginal As Object
    Public Sub New()
        MyBase.New()
        ' The Constructor does not initialize anything
        '   The initialization is done into the InitializeMembers method because
        '   the members have to be reinitialized before each call and the Constructor
        '   is only called once
    End Sub

    ''' <summary>
    ''' Resets per-call state; the ResourceManager for "Tables" supplies localized table names used
    ''' in the not-found message.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound125 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__CancellationReasonOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        ' Only when no transaction was set, one is taken from the thread's named data slot, so
        ' adapters called on the same thread share it.
        If Me.Transaction Is Nothing Then
            ' This is only done for COM compatibility
            ' If transaction is started outside the DataAdapter (but inside Enterprise Services)
            ' And DataAdapters are called more than once within the same Transaction, when ADO.NET
            ' is used. 
            ' Retrieves the transaction from the Thread Local Data Store 
            Me.Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub


    ''' <summary>
    ''' Carries the row and statement kind to Updating and Updated handlers; replacing Row changes
    ''' only this object, while the adapter keeps using its own working row.
    ''' </summary>
    Public Class CancellationReasonEventArgs
        Inherits EventArgs
        Dim m_statementType As System.Data.StatementType
        Dim m_dataRow As CancellationReasonDataSet.CancellationReasonRow
        Public Sub New(ByVal row As CancellationReasonDataSet.CancellationReasonRow, ByVal statementType As StatementType)
            Me.m_dataRow = row
            Me.m_statementType = statementType
        End Sub
        Public ReadOnly Property StatementType() As StatementType
            Get
                StatementType = m_statementType
            End Get
        End Property
        Public Property Row() As CancellationReasonDataSet.CancellationReasonRow
            Get
                Row = m_dataRow
            End Get
            Set(ByVal Value As CancellationReasonDataSet.CancellationReasonRow)
                m_dataRow = Value
            End Set
        End Property
    End Class ' End of EventArgs

    ' Delegate declaration.
    Public Delegate Sub CancellationReasonUpdateEventHandler(ByVal sender As Object, ByVal e As CancellationReasonEventArgs)
#Region "CancellationReasonNotFoundException"
    ''' <summary>
    ''' Thrown by the strict GUID Fill when no record matches.
    ''' </summary>
    <Serializable()> _
    Public Class CancellationReasonNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Serialization constructor used when the exception is deserialized.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region
#Region "CancellationReasonDuplicateKeyException"
    ''' <summary>
    ''' Thrown by InsertCancellationreason when the command reports a duplicate key.
    ''' </summary>
    <Serializable()> _
    Public Class CancellationReasonDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region
#Region "AppointmentsInvalidDeleteException"
    ''' <summary>
    ''' Thrown when a cancellation reason cannot be deleted because Appointments rows still
    ''' reference it.
    ''' </summary>
    <Serializable()> _
    Public Class AppointmentsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

End Class

End Namespace
