' Reads and writes rows of the AuditLog table of a SQL Server Compact database through a typed
' AuditLogDataSet, on top of the Deklarit data store. Each loading, counting and update method
' first rebuilds its per-call state and data store in InitializeMembers. It then takes a
' read-write connection bound to the adapter's transaction, and disposes the store in Cleanup when
' done. Loads run a SELECT ordered by AuditID into the shared reader AuditLogSelect5 and copy the
' current record into the working row rowAuditLog; LoadDataAuditlog then skips and adds rows for
' paging. Update walks the changed rows inside one transaction, choosing insert, update or delete
' per row, and raises AuditLogUpdating before and AuditLogUpdated after each statement.
Option Strict Off
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Security
Imports vellaLix.MPBF


Namespace MPBF.SQLCE
    ''' <summary>
    ''' Implements both the ADO.NET IDataAdapter contract and IAuditLogDataAdapter. Per-call state
    ''' lives in fields, so the reader, working row and mode of one call are overwritten by the
    ''' next, and overlapping calls on one instance would share them.
    ''' </summary>
    Public Class AuditLogDataAdapter
        Implements System.Data.IDataAdapter, IAuditLogDataAdapter


#Region " Members"
#Region " Private Members"

        ''' <summary>
        ''' Dataset the current call reads into or writes from; InitializeMembers replaces it with a
        ''' fresh AuditLogDataSet, and each public method then points it at the caller's dataset.
        ''' </summary>
        Private AuditLogSet As AuditLogDataSet
        ''' <summary>
        ''' Transaction passed to GetReadWriteConnection; when it is still Nothing at
        ''' initialization, it is taken from the thread's named data slot (see Initialize).
        ''' </summary>
        Dim daCurrentTransaction As System.Data.IDbTransaction
        ''' <summary>
        ''' Working row: scans copy each fetched record into it before it is added, and Update
        ''' points it at the row being saved, or at a clone of a deleted row's original values.
        ''' </summary>
        Private rowAuditLog As AuditLogDataSet.AuditLogRow

        ''' <summary>
        ''' Created lazily by GetFillParameters; when its single AuditID parameter has a value,
        ''' Fill(dataSet) loads only that row.
        ''' </summary>
        Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()

        ''' <summary>
        ''' Column list shared by every SELECT the scan methods build; its order fixes the ordinals
        ''' 0 to 8 read back in ScanLoadAuditlog, so the two must change together.
        ''' </summary>
        Private ReadOnly m_SelectString7 As String = "TM1.[AuditID], TM1.[AuditDateTime], TM1.[AuditUserID], TM1.[AuditItem], TM1.[AuditAction], TM1.[AuditClientGUID], TM1.[AuditFieldName], TM1.[AuditOrigValue], TM1.[AuditCurrValue]"

#End Region

        ''' <summary>
        ''' Builds a new dataset and data store for each call. Cleanup disposes the store at the end
        ''' of every call, so each entry point that touches the database must run this first or it
        ''' would use a disposed store.
        ''' </summary>
        Private Sub InitializeMembers()
            'Initialize dataset
            AuditLogSet = New AuditLogDataSet
            ' Runs before the data store exists; it resets counters and may pick up the thread's
            ' transaction, which GetReadWriteConnection later receives.
            Initialize()

            'Initialize datastore
            dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)

        End Sub
#End Region

#Region " Fill/GetRecordCount Method(s)"


        ''' <summary>
        ''' Not part of IDataAdapter; set it before a load or Update to run inside an existing
        ''' transaction, otherwise Initialize falls back to the value in the thread slot.
        ''' </summary>
        Property Transaction() As System.Data.IDbTransaction
            Get
                Transaction = daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Passthrough; the setter discards assigned values, and no code here reads this
        ''' setting.
        ''' </summary>
        Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                MissingMappingAction = System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; assignments are discarded.
        ''' </summary>
        Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns a new, empty collection on every read, so mappings added through it are not
        ''' kept.
        ''' </summary>
        ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Dim collection As New System.Data.Common.DataTableMappingCollection
                TableMappings = collection
            End Get
        End Property

        ''' <summary>
        ''' Returns the dataset's existing tables as an array without reading any schema from the
        ''' database; schemaType is not used.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim array(dataSet.Tables.Count - 1) As System.Data.DataTable
            dataSet.Tables.CopyTo(array, 0)
            Return array
        End Function

        ''' <summary>
        ''' Reads the AuditID column of the record and loads that single row; a missing column or a
        ''' non-Guid value fails before any database access.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AuditLogDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord("AuditID"), System.Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, taking the key from a DataRow's AuditID column.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AuditLogDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("AuditID"), System.Guid))
        End Function

        ''' <summary>
        ''' Loads the row with this AuditID and throws AuditLogNotFoundException when FillByAuditID
        ''' finds none. The message is built from the shared resource text and the table's display
        ''' name. Returns 0, not a row count.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AuditLogDataSet, ByVal auditID As System.Guid) As Integer Implements IAuditLogDataAdapter.Fill
            If Not FillByAuditID(dataSet, auditID) Then
                Throw New AuditLogNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Audit Log")))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' With a fill parameter value set through GetFillParameters, loads only that AuditID and
        ''' throws if it is absent; otherwise loads the whole table. The value goes through ToString
        ''' into a Guid, so a Guid or a Guid string both work, while other text throws a
        ''' FormatException.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As AuditLogDataSet) As Integer Implements IAuditLogDataAdapter.Fill
            If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
            Else
                Try
                    ' This branch calls InitializeMembers itself; the other branch relies on
                    ' FillByAuditID doing so.
                    Initializemembers()
                    'Get read-write connection
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    AuditLogSet = dataSet
                    ' startRow 0 and maxRows -1 mean no skip and no limit, because the row counter
                    ' in LoadDataAuditlog starts at 0 and never reaches -1.
                    LoadChildAuditlog(0, -1)
                    ' AcceptChanges marks the loaded rows Unchanged, so a later Update on this
                    ' dataset does not treat them as inserts.
                    dataSet.AcceptChanges()
                Finally
                    cleanup()
                End Try
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Puts the search key into a fresh detached row, because ScanByAuditID reads its parameter
        ''' from rowAuditLog. The returned flag is RcdFound7 converted to Boolean, which is True
        ''' when at least one row was loaded.
        ''' </summary>
        Public Overridable Overloads Function FillByAuditID(ByVal dataSet As AuditLogDataSet, ByVal auditID As System.Guid) As Boolean Implements IAuditLogDataAdapter.FillByAuditID
            Initializemembers()

            'Get read-write connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'Reference passed dataset
                AuditLogSet = dataSet
                'Create a new AuditLogRow
                rowAuditLog = AuditLogSet.AuditLog.NewAuditLogRow
                'Set values of key fields
                rowAuditLog.AuditID = auditID
                'Load by primary key
                LoadByAuditID(0, -1)
                dataSet.AcceptChanges()
            Finally
                cleanup()
            End Try
            'Return value if one row was found.
            Return RcdFound7
        End Function

        ''' <summary>
        ''' Loads every row whose AuditClientGUID matches, ordered by AuditID; the search value
        ''' reaches ScanByAuditClientGUID through the detached working row. Returns 0 whether or not
        ''' rows were found.
        ''' </summary>
        Public Overridable Overloads Function FillByAuditClientGUID(ByVal dataSet As AuditLogDataSet, ByVal auditClientGUID As System.Guid) As Integer Implements IAuditLogDataAdapter.FillByAuditClientGUID
            Initializemembers()
            'Get read-write connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'Reference passed dataset
                AuditLogSet = dataSet
                'Create a new AuditLogRow
                rowAuditLog = AuditLogSet.AuditLog.NewAuditLogRow
                'Set values to search by
                rowAuditLog.AuditClientGUID = auditClientGUID
                'Fill rows based on search
                LoadByAuditClientGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByAuditClientGUID: skips startRow matching rows and then loads at most
        ''' maxRows. Example: with 25 matches, startRow 20 and maxRows 10 load rows 21 to 25 in
        ''' AuditID order, while a startRow of 25 or more loads nothing.
        ''' </summary>
        Public Overridable Overloads Function FillPageByAuditClientGUID(ByVal dataSet As AuditLogDataSet, ByVal auditClientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAuditLogDataAdapter.FillPageByAuditClientGUID
            Initializemembers()
            'Get read-write connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'Reference passed dataset
                AuditLogSet = dataSet
                'Create a new AuditLogRow
                rowAuditLog = AuditLogSet.AuditLog.NewAuditLogRow
                'Set values to search by
                rowAuditLog.AuditClientGUID = auditClientGUID
                'Fill rows based on search
                LoadByAuditClientGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Counts matching rows with its own fresh data store, which the Finally block disposes
        ''' even when the query fails.
        ''' </summary>
        Public Overridable Overloads Function GetRecordCountByAuditClientGUID(ByVal auditClientGUID As System.Guid) As Integer Implements IAuditLogDataAdapter.GetRecordCountByAuditClientGUID
            'Initialize properties
            Try
                Initializemembers()
                Return GetInternalRecordCountByAuditClientGUID(auditClientGUID)
            Finally
                cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Runs SELECT COUNT(*) with the client GUID bound as the only parameter. The parameter is
        ''' added only when the command has none, so a command that already carries it keeps a
        ''' single one. A NULL result reads as 0.
        ''' </summary>
        Private Overloads Function GetInternalRecordCountByAuditClientGUID(ByVal auditClientGUID As System.Guid) As Integer
            'Get read-write connection
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            'Get new SELECT command object
            cmAuditLogSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [AuditLog] WHERE [AuditClientGUID] = ? ", False)
            'Create SqlParameter objects for the command
            If cmAuditLogSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditClientGUID", SqlDbType.UniqueIdentifier))
            End If
            'Set the parameters
            cmAuditLogSelect1.SetParameter(0, auditClientGUID)
            'Load rows using command object
            AuditLogSelect1 = cmAuditLogSelect1.FetchData
            'Set recordCount to retrieved value
            If AuditLogSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CInt(AuditLogSelect1.GetInt32(0))
            End If
            'Close reader
            AuditLogSelect1.Close()
            'Return record count
            Return recordCount
        End Function

        ''' <summary>
        ''' Loads every row with this AuditUserID, ordered by AuditID, in the same way as
        ''' FillByAuditClientGUID; returns 0 whatever the result.
        ''' </summary>
        Public Overridable Overloads Function FillByAuditUserID(ByVal dataSet As AuditLogDataSet, ByVal auditUserID As Int32) As Integer Implements IAuditLogDataAdapter.FillByAuditUserID
            Initializemembers()
            'Get read-write connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'Reference passed dataset
                AuditLogSet = dataSet
                'Create a new AuditLogRow
                rowAuditLog = AuditLogSet.AuditLog.NewAuditLogRow
                'Set values to search by
                rowAuditLog.AuditUserID = auditUserID
                'Fill rows based on search
                LoadByAuditUserID(0, -1)
                dataSet.AcceptChanges()
            Finally
                cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByAuditUserID; startRow rows are skipped on the client side, because
        ''' the SELECT itself has no paging clause. Example: startRow 0 and maxRows 10 load the
        ''' first ten matches.
        ''' </summary>
        Public Overridable Overloads Function FillPageByAuditUserID(ByVal dataSet As AuditLogDataSet, ByVal auditUserID As Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAuditLogDataAdapter.FillPageByAuditUserID
            Initializemembers()

            'Get read-write connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'Reference passed dataset
                AuditLogSet = dataSet
                'Create a new AuditLogRow
                rowAuditLog = AuditLogSet.AuditLog.NewAuditLogRow
                'Set values to search by
                rowAuditLog.AuditUserID = auditUserID
                'Fill rows based on search
                LoadByAuditUserID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Counts rows for one user with a per-call data store that Cleanup disposes even if the
        ''' count fails.
        ''' </summary>
        Public Overridable Overloads Function GetRecordCountByAuditUserID(ByVal auditUserID As Int32) As Integer Implements IAuditLogDataAdapter.GetRecordCountByAuditUserID
            'Initialize properties
            Try
                Initializemembers()
                Return GetInternalRecordCountByAuditUserID(auditUserID)
            Finally
                cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Same COUNT(*) pattern as the client GUID count, with the user ID bound as an Int
        ''' parameter; NULL reads as 0.
        ''' </summary>
        Private Overloads Function GetInternalRecordCountByAuditUserID(ByVal auditUserID As Int32) As Integer
            'Get read-write connection
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            'Get new SELECT command object
            cmAuditLogSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [AuditLog] WHERE [AuditUserID] = ? ", False)
            'Create SqlParameter objects for the command
            If cmAuditLogSelect2.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditUserID", SqlDbType.Int))
            End If
            'Set the parameters
            cmAuditLogSelect2.SetParameter(0, auditUserID)
            'Load rows using command object
            AuditLogSelect2 = cmAuditLogSelect2.FetchData
            'Set recordCount to retrieved value
            If AuditLogSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CInt(AuditLogSelect2.GetInt32(0))
            End If
            'Close reader
            AuditLogSelect2.Close()
            'Return record count
            Return recordCount
        End Function

        ''' <summary>
        ''' IDataAdapter entry point. A typed AuditLogDataSet is filled directly and still honours a
        ''' fill parameter value. Any other DataSet gets a new typed set that is filled and merged
        ''' in, and the method then returns 0.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IAuditLogDataAdapter.Fill
            Me.AuditLogSet = TryCast(dataSet, AuditLogDataSet)
            If Not (Me.AuditLogSet Is Nothing) Then
                Return Me.Fill(Me.AuditLogSet)
            Else
                ' Merge copies the AuditLog table and its rows into the caller's DataSet, adding
                ' the table when it is not there yet.
                Me.AuditLogSet = New AuditLogDataSet
                Me.Fill(Me.AuditLogSet)
                dataSet.Merge(Me.AuditLogSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Pages through the whole table: skips startRow rows in AuditID order and loads up to
        ''' maxRows. maxRows -1 removes the limit, and 0 loads none.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As AuditLogDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAuditLogDataAdapter.FillPage
            Initializemembers()
            'Get read-write connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'Reference passed dataset
                Me.AuditLogSet = dataSet
                'Load child records
                LoadChildAuditlog(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Counts all rows of the table with a per-call data store that is disposed afterwards.
        ''' </summary>
        Public Overridable Overloads Function GetRecordCount() As Integer Implements IAuditLogDataAdapter.GetRecordCount
            'Initialize properties
            Try
                Initializemembers()
                Return GetInternalRecordCount()
            Finally
                cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Unfiltered COUNT(*) with no parameters; NULL reads as 0.
        ''' </summary>
        Private Overloads Function GetInternalRecordCount() As Integer
            'Get read-write connection
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            'Get new SELECT command object
            cmAuditLogSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [AuditLog] ", False)
            'Load rows using command object
            AuditLogSelect3 = cmAuditLogSelect3.FetchData
            'Set recordCount to retrieved value
            If AuditLogSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = CInt(AuditLogSelect3.GetInt32(0))
            End If
            'Close reader
            AuditLogSelect3.Close()
            'Return record count
            Return recordCount
        End Function

        ''' <summary>
        ''' Creates the single AuditID parameter on the first call and returns the same array
        ''' afterwards, so a value set on it stays in effect for later Fill(dataSet) calls on this
        ''' adapter.
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If (fillDataParameters Is Nothing) Then
                Dim parameter As SqlCeParameter = New SqlCeParameter("AuditID", SqlDbType.UniqueIdentifier)
                Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {parameter}
            End If
            Return fillDataParameters
        End Function

#End Region

#Region " Update Method(s)"

        ''' <summary>
        ''' Saves each changed row of a typed AuditLogDataSet in one transaction: all statements
        ''' commit together, or any exception rolls everything back and is rethrown. Rows are
        ''' visited in table order, and the dataset keeps its pending changes unless the commit
        ''' succeeds. Returns 0, not the number of rows written.
        ''' </summary>
        Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As Integer _
        Implements System.Data.IDataAdapter.Update, IAuditLogDataAdapter.Update

            'Initialize properties
            Initializemembers()

            ' TryCast yields Nothing for any DataSet that is not an AuditLogDataSet, which leads
            ' to the ArgumentException below.
            AuditLogSet = TryCast(dataSet, AuditLogDataSet)
            'Get read-write connection
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            If Not (AuditLogSet Is Nothing) Then
                Try
                    'Start transaction
                    connDefault.BeginTransaction()
                    ' rowAuditLog is set to each row because ReadRowAuditlog, the key lookup and
                    ' the write methods all read the row from that field rather than from a
                    ' parameter.
                    For Each rowAuditLog2 As AuditLogDataSet.AuditLogRow In AuditLogSet.AuditLog
                        rowAuditLog = rowAuditLog2
                        'Check for modified rows
                        If Helpers.IsRowChanged(rowAuditLog) Then
                            'Read field values from datarow
                            ReadRowAuditlog()
                            'Determine type of update required for the row
                            If (rowAuditLog.RowState = DataRowState.Added) Then
                                'Check if the primary or unique key value exists
                                If Not (Gx_mode = StatementType.Insert) Then
                                    ' For an added row whose mode is not Insert, the key is looked
                                    ' up first. This sets RcdFound7 and, when the row is found,
                                    ' copies the stored values over the row.
                                    GetByPrimaryKey()
                                End If
                                'Inserting a row whose primary key already exists raises AuditLogDuplicateKeyException
                                If (Gx_mode = StatementType.Insert) Then
                                    InsertAuditlog()
                                ElseIf (RcdFound7 <> 0) AndAlso (Gx_mode = StatementType.Update) Then
                                    UpdateAuditlog()
                                End If
                            ElseIf _Gxremove Then
                                ' Deleted rows reach here with rowAuditLog already replaced by a
                                ' clone of their original values, from which Delete reads the key.
                                Delete()
                            Else
                                ' Modified rows are written by AuditID through UpdateAuditlog,
                                ' which sets every non-key column.
                                UpdateAuditlog()
                            End If
                        End If
                    Next rowAuditLog2
                    ' Commit comes after the loop, so a failure on any row, a duplicate key
                    ' included, also rolls back the rows written before it.
                    connDefault.Commit()
                    ' AcceptChanges runs only after Commit, so a failed commit leaves the rows pending
                    ' for another try.
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    ' Rollback undoes every statement of this Update call; the Finally block still
                    ' disposes the data store afterwards.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    cleanup()
                End Try
            Else
                ' The store was already created and a connection taken above, so the store is
                ' disposed here before the argument error is thrown.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function
#End Region


#Region " Row Methods"

        ''' <summary>
        ''' Loading a row means adding the filled working row to the table; the caller then creates
        ''' a new row, so the next record is not written into the one just added.
        ''' </summary>
        Private Sub LoadRowAuditlog()
            'Add row to dataset
            AddRowAuditlog()
        End Sub

        ''' <summary>
        ''' Prepares rowAuditLog for writing: derives Gx_mode from the row state, trims milliseconds
        ''' from AuditDateTime, records the values the row started with, and flags deletions.
        ''' Deleted rows skip the trim because ADO.NET does not allow reading or writing the current
        ''' values of a deleted row.
        ''' </summary>
        Private Sub ReadRowAuditlog()
            'Determine statement type
            Gx_mode = Utils.Mode.FromRowState(rowAuditLog.RowState)
            'If state is added or unchanged, reset all millisecond values in row to zero
            If Not (rowAuditLog.RowState = DataRowState.Deleted) Then
                'Make sure milliseconsd are zeroed out
                rowAuditLog("AuditDateTime") = DateTimeUtil.ResetMillisecondsObject(rowAuditLog("AuditDateTime"))
            End If

            'Save original key values for an existing row to be updated
            If (rowAuditLog.RowState <> DataRowState.Added) Then
                ' Rows that came from the database have an Original version, so the values from
                ' before editing are taken from it.
                m__AuditDateTimeOriginal = rowAuditLog("AuditDateTime", DataRowVersion.Original)
                m__AuditUserIDOriginal = rowAuditLog("AuditUserID", DataRowVersion.Original)
                m__AuditItemOriginal = rowAuditLog("AuditItem", DataRowVersion.Original)
                m__AuditActionOriginal = rowAuditLog("AuditAction", DataRowVersion.Original)
                m__AuditClientGUIDOriginal = rowAuditLog("AuditClientGUID", DataRowVersion.Original)
                m__AuditFieldNameOriginal = rowAuditLog("AuditFieldName", DataRowVersion.Original)
                m__AuditOrigValueOriginal = rowAuditLog("AuditOrigValue", DataRowVersion.Original)
                m__AuditCurrValueOriginal = rowAuditLog("AuditCurrValue", DataRowVersion.Original)
            Else
                ' An added row has no Original version, and reading one would throw, so its
                ' current values are recorded instead.
                m__AuditDateTimeOriginal = rowAuditLog("AuditDateTime")
                m__AuditUserIDOriginal = rowAuditLog("AuditUserID")
                m__AuditItemOriginal = rowAuditLog("AuditItem")
                m__AuditActionOriginal = rowAuditLog("AuditAction")
                m__AuditClientGUIDOriginal = rowAuditLog("AuditClientGUID")
                m__AuditFieldNameOriginal = rowAuditLog("AuditFieldName")
                m__AuditOrigValueOriginal = rowAuditLog("AuditOrigValue")
                m__AuditCurrValueOriginal = rowAuditLog("AuditCurrValue")
            End If

            ' This flag picks the delete branch in Update.
            _Gxremove = (rowAuditLog.RowState = DataRowState.Deleted)
            If (Me._Gxremove = True) Then
                'Clone original row data (so we never update original value row)
                rowAuditLog = DataSetUtil.CloneOriginalDataRow(rowAuditLog)
            End If
        End Sub

        ''' <summary>
        ''' Looks up the stored row with the working row's AuditID through a local command and
        ''' reader. When it is found, RcdFound7 is 1 and all nine columns are copied from the
        ''' database into rowAuditLog, replacing the values the dataset row held. Otherwise
        ''' RcdFound7 is 0 and the row is left as it was.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim AuditLogSelect4 As IDataReader
            Dim cmAuditLogSelect4 As ReadWriteCommand

            'Get new SELECT command object used only to check if row exists
            cmAuditLogSelect4 = connDefault.GetNewCommand("SELECT [AuditID], [AuditDateTime], [AuditUserID], [AuditItem], [AuditAction], [AuditClientGUID], [AuditFieldName], [AuditOrigValue], [AuditCurrValue] FROM [AuditLog] WHERE [AuditID] = ? ", False)
            'Create SqlParameter objects for the command
            If cmAuditLogSelect4.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditID", SqlDbType.UniqueIdentifier))
            End If
            'Set the parameters
            cmAuditLogSelect4.SetParameter(0, rowAuditLog("AuditID"))
            'Load row using command object
            AuditLogSelect4 = cmAuditLogSelect4.FetchData
            ' HasMoreRows tells whether the fetch left the reader on a matching record.
            If cmAuditLogSelect4.HasMoreRows Then
                RcdFound7 = 1
                rowAuditLog("AuditID") = dsDefault.Db.GetGuid(AuditLogSelect4, 0)
                rowAuditLog("AuditDateTime") = dsDefault.Db.GetDateTime(AuditLogSelect4, 1)
                rowAuditLog("AuditUserID") = dsDefault.Db.GetInt32(AuditLogSelect4, 2)
                rowAuditLog("AuditItem") = dsDefault.Db.GetString(AuditLogSelect4, 3)
                rowAuditLog("AuditAction") = dsDefault.Db.GetString(AuditLogSelect4, 4)
                rowAuditLog("AuditClientGUID") = dsDefault.Db.GetGuid(AuditLogSelect4, 5)
                rowAuditLog("AuditFieldName") = dsDefault.Db.GetString(AuditLogSelect4, 6)
                rowAuditLog("AuditOrigValue") = dsDefault.Db.GetString(AuditLogSelect4, 7)
                rowAuditLog("AuditCurrValue") = dsDefault.Db.GetString(AuditLogSelect4, 8)
                ' Gx_mode is saved, set to Select and restored, so it leaves this block with the
                ' value it came in with.
                sMode7 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode7
            Else
                RcdFound7 = 0
            End If
            AuditLogSelect4.Close()
        End Sub

        ''' <summary>
        ''' Inserts the working row: raises AuditLogUpdating, sends all nine columns, turns a
        ''' duplicate AuditID into AuditLogDuplicateKeyException, raises AuditLogUpdated and resets
        ''' IsModified. Inside Update that exception rolls back the whole batch.
        ''' </summary>
        Private Sub InsertAuditlog()
            Dim cmAuditLogInsert As ReadWriteCommand

            ' Handlers of AuditLogUpdating see the row before the INSERT runs, with Gx_mode as the
            ' statement type.
            AfterConfirmAuditlog()

            'Get new INSERT command object
            cmAuditLogInsert = connDefault.GetNewCommand("INSERT INTO [AuditLog] ([AuditID], [AuditDateTime], [AuditUserID], [AuditItem], [AuditAction], [AuditClientGUID], [AuditFieldName], [AuditOrigValue], [AuditCurrValue]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
            'Create SqlParameter objects for the command
            If cmAuditLogInsert.IDbCommand.Parameters.Count = 0 Then
                ' Parameters are positional, so their order must match the nine ? markers of the
                ' INSERT; the sizes limit AuditItem to 50, AuditAction to 1 and AuditFieldName to
                ' 100 characters.
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditID", SqlDbType.UniqueIdentifier))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditDateTime", SqlDbType.DateTime))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditUserID", SqlDbType.Int))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditItem", SqlDbType.NVarChar, 50))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditAction", SqlDbType.NChar, 1))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditClientGUID", SqlDbType.UniqueIdentifier))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditFieldName", SqlDbType.NVarChar, 100))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditOrigValue", SqlDbType.NText))
                cmAuditLogInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditCurrValue", SqlDbType.NText))
            End If
            'Dont raise on duplicate
            cmAuditLogInsert.ErrorMask = cmAuditLogInsert.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
            'Set the parameters
            cmAuditLogInsert.SetParameter(0, rowAuditLog("AuditID"))
            ' AuditDateTime goes through the DateTime-specific setter; ReadRowAuditlog has already
            ' trimmed the value to whole seconds.
            cmAuditLogInsert.SetParameterDateTimeObject(1, rowAuditLog("AuditDateTime"))
            cmAuditLogInsert.SetParameter(2, rowAuditLog("AuditUserID"))
            cmAuditLogInsert.SetParameter(3, rowAuditLog("AuditItem"))
            cmAuditLogInsert.SetParameter(4, rowAuditLog("AuditAction"))
            cmAuditLogInsert.SetParameter(5, rowAuditLog("AuditClientGUID"))
            cmAuditLogInsert.SetParameter(6, rowAuditLog("AuditFieldName"))
            cmAuditLogInsert.SetParameter(7, rowAuditLog("AuditOrigValue"))
            cmAuditLogInsert.SetParameter(8, rowAuditLog("AuditCurrValue"))
            'Execute command
            cmAuditLogInsert.ExecuteStmt()
            ' With DuplicateKey in the error mask, ExecuteStmt reports a duplicate through DupKey
            ' instead of raising, and the adapter's own exception type is thrown here.
            If cmAuditLogInsert.DupKey Then
                'Attempting to insert a duplicate row raises an exception
                Throw New AuditLogDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            'Raise AfterUpdate Event
            OnAuditLogUpdated(New AuditLogEventArgs(rowAuditLog, StatementType.Insert))
            ' Resets the modified counter once the row is written.
            EndLevelAuditlog()
        End Sub

        ''' <summary>
        ''' Updates the stored row that has the working row's AuditID, setting all eight other
        ''' columns; events are raised before and after it, as for the insert.
        ''' </summary>
        Private Sub UpdateAuditlog()
            Dim cmAuditLogUpdate As ReadWriteCommand

            AfterConfirmAuditlog()

            'Get new UPDATE command object
            cmAuditLogUpdate = connDefault.GetNewCommand("UPDATE [AuditLog] SET [AuditDateTime]=?, [AuditUserID]=?, [AuditItem]=?, [AuditAction]=?, [AuditClientGUID]=?, [AuditFieldName]=?, [AuditOrigValue]=?, [AuditCurrValue]=?  WHERE [AuditID] = ?", False)
            'Create SqlParameter objects for the command
            If cmAuditLogUpdate.IDbCommand.Parameters.Count = 0 Then
                ' The order must match the statement: the eight SET values come first, then the
                ' AuditID of the WHERE clause as the ninth parameter.
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditDateTime", SqlDbType.DateTime))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditUserID", SqlDbType.Int))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditItem", SqlDbType.NVarChar, 50))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditAction", SqlDbType.NChar, 1))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditClientGUID", SqlDbType.UniqueIdentifier))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditFieldName", SqlDbType.NVarChar, 100))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditOrigValue", SqlDbType.NText))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditCurrValue", SqlDbType.NText))
                cmAuditLogUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditID", SqlDbType.UniqueIdentifier))
            End If
            'Set values for the parameter objects
            cmAuditLogUpdate.SetParameterDateTimeObject(0, rowAuditLog("AuditDateTime"))
            cmAuditLogUpdate.SetParameter(1, rowAuditLog("AuditUserID"))
            cmAuditLogUpdate.SetParameter(2, rowAuditLog("AuditItem"))
            cmAuditLogUpdate.SetParameter(3, rowAuditLog("AuditAction"))
            cmAuditLogUpdate.SetParameter(4, rowAuditLog("AuditClientGUID"))
            cmAuditLogUpdate.SetParameter(5, rowAuditLog("AuditFieldName"))
            cmAuditLogUpdate.SetParameter(6, rowAuditLog("AuditOrigValue"))
            cmAuditLogUpdate.SetParameter(7, rowAuditLog("AuditCurrValue"))
            ' Index 8 binds the current AuditID to the WHERE clause.
            cmAuditLogUpdate.SetParameter(8, rowAuditLog("AuditID"))
            'Execute the update statement
            cmAuditLogUpdate.ExecuteStmt()
            'Raise AfterUpdate Event
            OnAuditLogUpdated(New AuditLogEventArgs(rowAuditLog, StatementType.Update))
            EndLevelAuditlog()
        End Sub

        ''' <summary>
        ''' Deletes the stored row by AuditID and raises both events with StatementType.Delete. It
        ''' then calls Delete on the working row, which during Update is the clone made in
        ''' ReadRowAuditlog.
        ''' </summary>
        Private Sub Delete()
            Dim cmAuditLogDelete As ReadWriteCommand

            ' Set before AfterConfirmAuditlog, so AuditLogUpdating handlers receive Delete as the
            ' statement type.
            Gx_mode = StatementType.Delete
            AfterConfirmAuditlog()

            'Get new DELETE command object
            cmAuditLogDelete = connDefault.GetNewCommand("DELETE FROM [AuditLog]  WHERE [AuditID] = ?", False)
            'Create SqlParameter objects for the command
            If cmAuditLogDelete.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogDelete.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditID", SqlDbType.UniqueIdentifier))
            End If
            'Ignore NotFound
            cmAuditLogDelete.ErrorMask = cmAuditLogDelete.ErrorMask Or Deklarit.Data.ErrorMask.CommandNotFound
            'Set values for the parameter objects
            cmAuditLogDelete.SetParameter(0, rowAuditLog("AuditID"))
            'Execute the DELETE command
            cmAuditLogDelete.ExecuteStmt()
            'Raise AfterUpdate Event
            OnAuditLogUpdated(New AuditLogEventArgs(rowAuditLog, StatementType.Delete))
            'Delete the row
            rowAuditLog.Delete()
            ' Gx_mode is held at Delete for EndLevelAuditlog and then restored to the value saved
            ' here.
            sMode7 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelAuditlog()
            Gx_mode = sMode7
        End Sub

        ''' <summary>
        ''' Ends the write of one row by clearing IsModified.
        ''' </summary>
        Private Sub EndLevelAuditlog()

            IsModified = 0
        End Sub
#End Region

#Region " Query Building Method(s)"

        ''' <summary>
        ''' Prepares the scan for one AuditID: builds the SELECT, binds the key from rowAuditLog,
        ''' opens AuditLogSelect5 and loads the first record, if any, into the working row. startRow
        ''' and maxRows are not used in the SQL, because LoadDataAuditlog pages on the client.
        ''' </summary>
        Private Sub ScanByAuditID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[AuditID] = ?"
            ' The built text reads SELECT, the column list, FROM [AuditLog] TM1 WHERE
            ' TM1.[AuditID] = ? ORDER BY TM1.[AuditID]; ordering by the key gives paging a stable
            ' row order.
            Dim query As String = "SELECT " + m_SelectString7 + "  FROM [AuditLog] TM1" + m_WhereString + "  ORDER BY TM1.[AuditID] "
            'Get new SELECT command object
            cmAuditLogSelect5 = connDefault.GetNewCommand(query, False)
            'Create SqlParameter objects for the command
            If cmAuditLogSelect5.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditID", SqlDbType.UniqueIdentifier))
            End If
            'Set the parameters
            cmAuditLogSelect5.SetParameter(0, rowAuditLog("AuditID"))
            'Load rows using command object
            AuditLogSelect5 = cmAuditLogSelect5.FetchData
            ' RcdFound7 is cleared, so ScanLoadAuditlog alone decides whether a first record
            ' exists.
            RcdFound7 = 0
            ScanLoadAuditlog()
        End Sub

        ''' <summary>
        ''' Same as ScanByAuditID with AuditClientGUID as the filter, still ordered by AuditID; the
        ''' value comes from the working row that the Fill method set up.
        ''' </summary>
        Private Sub ScanByAuditClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[AuditClientGUID] = ?"
            Dim query As String = "SELECT " + m_SelectString7 + "  FROM [AuditLog] TM1" + m_WhereString + "  ORDER BY TM1.[AuditID] "
            'Get new SELECT command object
            cmAuditLogSelect5 = connDefault.GetNewCommand(query, False)
            'Create SqlParameter objects for the command
            If cmAuditLogSelect5.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditClientGUID", SqlDbType.UniqueIdentifier))
            End If
            'Set the parameters
            cmAuditLogSelect5.SetParameter(0, rowAuditLog("AuditClientGUID"))
            'Load rows using command object
            AuditLogSelect5 = cmAuditLogSelect5.FetchData
            RcdFound7 = 0
            ScanLoadAuditlog()
        End Sub

        ''' <summary>
        ''' Same pattern filtered on AuditUserID, bound as an Int parameter from the working row.
        ''' </summary>
        Private Sub ScanByAuditUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[AuditUserID] = ?"
            Dim query As String = "SELECT " + m_SelectString7 + "  FROM [AuditLog] TM1" + m_WhereString + "  ORDER BY TM1.[AuditID] "
            'Get new SELECT command object
            cmAuditLogSelect5 = connDefault.GetNewCommand(query, False)
            'Create SqlParameter objects for the command
            If cmAuditLogSelect5.IDbCommand.Parameters.Count = 0 Then
                cmAuditLogSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AuditUserID", SqlDbType.Int))
            End If
            'Set the parameters
            cmAuditLogSelect5.SetParameter(0, rowAuditLog("AuditUserID"))
            'Load rows using command object
            AuditLogSelect5 = cmAuditLogSelect5.FetchData
            RcdFound7 = 0
            ScanLoadAuditlog()
        End Sub
#End Region

#Region " Scan Method(s)"

        ''' <summary>
        ''' Unfiltered scan of the whole table in AuditID order; the empty where string leaves the
        ''' query without a WHERE clause.
        ''' </summary>
        Private Sub ScanStartAuditlog(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            Dim query As String = "SELECT " + m_SelectString7 + "  FROM [AuditLog] TM1" + m_WhereString + "  ORDER BY TM1.[AuditID] "
            'Get new SELECT command object
            cmAuditLogSelect5 = connDefault.GetNewCommand(query, False)
            'Load rows using command object
            AuditLogSelect5 = cmAuditLogSelect5.FetchData
            RcdFound7 = 0
            ScanLoadAuditlog()
        End Sub

        ''' <summary>
        ''' Advances the reader and copies the next record into the current working row; RcdFound7
        ''' becomes 0 at the end of the results.
        ''' </summary>
        Private Sub ScanNextAuditlog()
            cmAuditLogSelect5.HasMoreRows = AuditLogSelect5.Read
            RcdFound7 = 0
            ScanLoadAuditlog()
        End Sub

        ''' <summary>
        ''' Advances past a record without copying it, which skips rows before a page; RcdFound7
        ''' reports whether the reader now sits on a record.
        ''' </summary>
        Private Sub SkipNextAuditlog()

            cmAuditLogSelect5.HasMoreRows = AuditLogSelect5.Read
            RcdFound7 = 0
            If (cmAuditLogSelect5.HasMoreRows) Then
                RcdFound7 = 1
            End If
        End Sub

        ''' <summary>
        ''' Copies the reader's current record into rowAuditLog when there is one and sets RcdFound7
        ''' to 1. Otherwise both are left unchanged, which is why callers clear RcdFound7 first.
        ''' </summary>
        Private Sub ScanLoadAuditlog()
            'Set statement type
            Gx_mode = StatementType.Select
            If cmAuditLogSelect5.HasMoreRows Then
                RcdFound7 = 1
                ' Ordinals 0 to 8 follow the column order of m_SelectString7.
                rowAuditLog("AuditID") = dsDefault.Db.GetGuid(AuditLogSelect5, 0)
                rowAuditLog("AuditDateTime") = dsDefault.Db.GetDateTime(AuditLogSelect5, 1)
                rowAuditLog("AuditUserID") = dsDefault.Db.GetInt32(AuditLogSelect5, 2)
                rowAuditLog("AuditItem") = dsDefault.Db.GetString(AuditLogSelect5, 3)
                rowAuditLog("AuditAction") = dsDefault.Db.GetString(AuditLogSelect5, 4)
                rowAuditLog("AuditClientGUID") = dsDefault.Db.GetGuid(AuditLogSelect5, 5)
                rowAuditLog("AuditFieldName") = dsDefault.Db.GetString(AuditLogSelect5, 6)
                rowAuditLog("AuditOrigValue") = dsDefault.Db.GetString(AuditLogSelect5, 7)
                rowAuditLog("AuditCurrValue") = dsDefault.Db.GetString(AuditLogSelect5, 8)
            End If
        End Sub

        ''' <summary>
        ''' Closes the shared reader; LoadDataAuditlog calls it after the last row whether or not
        ''' any rows were loaded.
        ''' </summary>
        Private Sub ScanEndAuditlog()
            AuditLogSelect5.Close()
        End Sub
#End Region

#Region " After Confirm Method(s)"

        ''' <summary>
        ''' Raises AuditLogUpdating with the working row and the current Gx_mode; each write method
        ''' calls it before its statement.
        ''' </summary>
        Private Sub AfterConfirmAuditlog()
            'Raise BeforeUpdate Event
            OnAuditLogUpdating(New AuditLogEventArgs(rowAuditLog, Gx_mode))
        End Sub
#End Region

#Region " Create New Row Method(s)"

        ''' <summary>
        ''' Gives the scan a new detached row to fill, so rows already added to the table are not
        ''' overwritten.
        ''' </summary>
        Private Sub CreateNewRowAuditlog()
            'Create new row
            rowAuditLog = AuditLogSet.AuditLog.NewAuditLogRow
        End Sub
#End Region

#Region " Load Method(s)"

        ''' <summary>
        ''' Loads the whole table: creates a working row, starts the unfiltered scan and hands
        ''' paging to LoadDataAuditlog. BeginLoadData and EndLoadData bracket the load so that
        ''' constraint checks and index upkeep wait until the end, and EnforceConstraints is saved
        ''' and restored around them.
        ''' </summary>
        Private Sub LoadChildAuditlog(ByVal startRow As Integer, ByVal maxRows As Integer)

            'Create new row
            CreateNewRowAuditlog()

            'Enforce constraints in dataset is off
            Dim _enforceConstraints As Boolean = AuditLogSet.EnforceConstraints

            AuditLogSet.AuditLog.BeginLoadData()
            'Prepare data
            ScanStartAuditlog(startRow, maxRows)
            'Load data
            LoadDataAuditlog(startRow, maxRows)
            AuditLogSet.AuditLog.EndLoadData()

            'Reset stricts constraints
            AuditLogSet.EnforceConstraints = _enforceConstraints
        End Sub

        ''' <summary>
        ''' Pages through a scan already opened by a Scan method, whose first record, if any, is in
        ''' rowAuditLog. It skips startRow records, adds rows until the reader ends or maxRows rows
        ''' are added, and closes the reader. Example: rows A to E with startRow 2 and maxRows 2
        ''' skip to C, add C and D, and stop with E read but not added. With maxRows -1 the counter
        ''' never matches, so all remaining rows load.
        ''' </summary>
        Private Sub LoadDataAuditlog(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim nRows As Integer

            ' Each skip moves the reader on by one record; if the results run out first, RcdFound7
            ' drops to 0 and nothing is loaded.
            While ((RcdFound7 <> 0) AndAlso (startRow > 0))
                'Skip rows to start from correct page
                SkipNextAuditlog()
                startRow -= 1
            End While
            'Count rows read
            nRows = 0
            If (RcdFound7 <> 0) Then
                ' Skipping does not copy values, so the record the reader stopped on is copied
                ' into the working row here; with startRow 0 this copies the first record again.
                ScanLoadAuditlog()

                'Reading rows until no rows or maxRows is reached
                While ((RcdFound7 <> 0) AndAlso (nRows <> maxRows))
                    ' The counter is checked before each add, so maxRows 0 adds no row.
                    nRows += 1
                    'Load values of each field in row
                    LoadRowAuditlog()
                    'Create a new row
                    CreateNewRowAuditlog()

                    ' Reads the next record into the fresh row; when the results end, RcdFound7
                    ' becomes 0, the loop stops, and that fresh row is not added.
                    ScanNextAuditlog()
                End While
            End If
            'If rows are loaded, mark as found
            If (nRows > 0) Then
                ' A loop that ends on an empty read leaves RcdFound7 at 0, so it is set back to 1
                ' here when rows were loaded; FillByAuditID returns this flag.
                RcdFound7 = 1
            End If
            'Close reader
            ScanEndAuditlog()
        End Sub

        ''' <summary>
        ''' Loads the rows matching the AuditID held in rowAuditLog. Unlike LoadChildAuditlog, it
        ''' keeps the working row the caller created, because that row carries the search key.
        ''' </summary>
        Private Sub LoadByAuditID(ByVal startRow As Integer, ByVal maxRows As Integer)
            'Enforce constraints in dataset is off
            Dim _enforceConstraints As Boolean = AuditLogSet.EnforceConstraints

            AuditLogSet.AuditLog.BeginLoadData()
            'Prepare data
            ScanByAuditID(startRow, maxRows)
            'Load data
            LoadDataAuditlog(startRow, maxRows)
            AuditLogSet.AuditLog.EndLoadData()

            'Reset stricts constraints
            AuditLogSet.EnforceConstraints = _enforceConstraints
        End Sub

        ''' <summary>
        ''' Same as LoadByAuditID, filtered on the AuditUserID in the working row.
        ''' </summary>
        Private Sub LoadByAuditUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
            'Enforce constraints in dataset is off
            Dim _enforceConstraints As Boolean = AuditLogSet.EnforceConstraints

            AuditLogSet.AuditLog.BeginLoadData()
            'Prepare data
            ScanByAuditUserID(startRow, maxRows)
            'Load data
            LoadDataAuditlog(startRow, maxRows)
            AuditLogSet.AuditLog.EndLoadData()

            'Reset stricts constraints
            AuditLogSet.EnforceConstraints = _enforceConstraints
        End Sub

        ''' <summary>
        ''' Same as LoadByAuditID, filtered on the AuditClientGUID in the working row.
        ''' </summary>
        Private Sub LoadByAuditClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            'Enforce constraints in dataset is off
            Dim _enforceConstraints As Boolean = AuditLogSet.EnforceConstraints

            AuditLogSet.AuditLog.BeginLoadData()
            'Prepare data
            ScanByAuditClientGUID(startRow, maxRows)
            'Load data
            LoadDataAuditlog(startRow, maxRows)
            AuditLogSet.AuditLog.EndLoadData()

            'Reset stricts constraints
            AuditLogSet.EnforceConstraints = _enforceConstraints
        End Sub
#End Region

#Region " Adds Method(s)"

        ''' <summary>
        ''' Adds the filled working row to the AuditLog table of the dataset the current call is
        ''' using.
        ''' </summary>
        Private Sub AddRowAuditlog()
            AuditLogSet.AuditLog.AddAuditLogRow(rowAuditLog)
        End Sub
#End Region

#Region " Events"

        ''' <summary>
        ''' Raised after each INSERT, UPDATE or DELETE with the affected row and the statement type.
        ''' </summary>
        Public Event AuditLogUpdated As AuditLogUpdateEventHandler

        Private Sub OnAuditLogUpdated(ByVal e As AuditLogEventArgs)
            RaiseEvent AuditLogUpdated(Me, e)
        End Sub

        ''' <summary>
        ''' Raised before each INSERT, UPDATE or DELETE; an exception from a handler propagates and,
        ''' during Update, rolls back the batch.
        ''' </summary>
        Public Event AuditLogUpdating As AuditLogUpdateEventHandler

        Private Sub OnAuditLogUpdating(ByVal e As AuditLogEventArgs)
            RaiseEvent AuditLogUpdating(Me, e)
        End Sub
#End Region

        ''' <summary>
        ''' Disposes the data store built by InitializeMembers; the adapter needs another
        ''' InitializeMembers call before it can reach the database again.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub


#Region " Initialize"


        ''' <summary>
        ''' Resets per-call state and the resource managers; the Tables resource manager supplies
        ''' display names for messages. When no transaction was set on the adapter, the one stored
        ''' in the thread's named data slot is used, so code sharing that slot can enlist this
        ''' adapter in its transaction.
        ''' </summary>
        Private Sub Initialize()

            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound7 = 0
            scmdbuf = ""
            recordCount = 0

            _Gxremove = False
            'Get old values
            m__AuditDateTimeOriginal = New Object
            m__AuditUserIDOriginal = New Object
            m__AuditItemOriginal = New Object
            m__AuditActionOriginal = New Object
            m__AuditClientGUIDOriginal = New Object
            m__AuditFieldNameOriginal = New Object
            m__AuditOrigValueOriginal = New Object
            m__AuditCurrValueOriginal = New Object

            IsModified = 0
            m_WhereString = ""
            ' Once set, Transaction stays on the instance, so later calls keep it even if the
            ' thread slot changes.
            If (Transaction Is Nothing) Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

#End Region


#Region " Variables"

        ''' <summary>
        ''' Data store recreated for each call and disposed by Cleanup.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        'Connection
        Private connDefault As Deklarit.Data.ReadWriteConnection

        ''' <summary>
        ''' Found flag: 1 when the scan or key lookup sits on a record or rows were loaded, 0
        ''' otherwise.
        ''' </summary>
        Private RcdFound7 As Short
        ''' <summary>
        ''' Cleared at initialization and after each row write.
        ''' </summary>
        Private IsModified As Short
        ''' <summary>
        ''' Last counted value, reset to 0 by Initialize.
        ''' </summary>
        Private recordCount As Int32
        'local String

        Private scmdbuf As String

        ' local variable
        Private m_WhereString As String

        'remove row
        Private _Gxremove As Boolean

        ''' <summary>
        ''' Command and reader pairs 1 to 3 serve the three COUNT queries, one pair each.
        ''' </summary>
        Private cmAuditLogSelect1 As ReadWriteCommand
        Private AuditLogSelect1 As IDataReader

        Private cmAuditLogSelect2 As ReadWriteCommand
        Private AuditLogSelect2 As IDataReader

        Private cmAuditLogSelect3 As ReadWriteCommand
        Private AuditLogSelect3 As IDataReader

        ''' <summary>
        ''' Command and reader shared by all Scan methods, SkipNextAuditlog, ScanLoadAuditlog and
        ''' ScanEndAuditlog, so only one scan can be open at a time.
        ''' </summary>
        Private cmAuditLogSelect5 As ReadWriteCommand
        Private AuditLogSelect5 As IDataReader

        'mode control
        Dim Gx_mode, sMode7 As System.Data.StatementType
#End Region

#Region " Audit Macro Code"

        ''' <summary>
        ''' Column values a row held before editing, recorded by ReadRowAuditlog for each row that
        ''' Update writes; Initialize resets each of them to a new Object.
        ''' </summary>
        Private m__AuditDateTimeOriginal, m__AuditUserIDOriginal, m__AuditItemOriginal, m__AuditActionOriginal, m__AuditClientGUIDOriginal, m__AuditFieldNameOriginal, m__AuditOrigValueOriginal, m__AuditCurrValueOriginal As Object


#End Region

#Region " Nested Types"

        ''' <summary>
        ''' Event data for AuditLogUpdating and AuditLogUpdated. Row is the adapter's working row at
        ''' the time of the event, so for deletes during Update it is the clone of the original
        ''' values.
        ''' </summary>
        Public Class AuditLogEventArgs
            Inherits System.EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As AuditLogDataSet.AuditLogRow

            Public Sub New(ByVal row As AuditLogDataSet.AuditLogRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
                Get
                    StatementType = m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Settable, so a handler may replace the reference held in the event args; the adapter
            ''' does not read it back.
            ''' </summary>
            Public Property Row() As AuditLogDataSet.AuditLogRow
                Get
                    Row = m_dataRow
                End Get
                Set(ByVal Value As AuditLogDataSet.AuditLogRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Thrown by Fill when no row has the requested AuditID; the protected constructor supports
        ''' deserialization.
        ''' </summary>
        <Serializable()> _
        Public Class AuditLogNotFoundException
            Inherits Deklarit.DataNotFoundException

            Public Sub New()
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

        ''' <summary>
        ''' Thrown by InsertAuditlog when the AuditID already exists; it is serializable like the
        ''' not-found exception.
        ''' </summary>
        <Serializable()> _
        Public Class AuditLogDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException

            Public Sub New()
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

        ''' <summary>
        ''' Signature shared by the AuditLogUpdating and AuditLogUpdated events.
        ''' </summary>
        Public Delegate Sub AuditLogUpdateEventHandler(ByVal sender As Object, ByVal e As AuditLogEventArgs)

#End Region

    End Class

End Namespace
