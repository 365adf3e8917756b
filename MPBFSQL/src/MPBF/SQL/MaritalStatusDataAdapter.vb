' Moves rows of the MaritalStatus table between SQL Server and a typed MaritalStatusDataSet, and
' serves as both a general IDataAdapter and the table-specific adapter interface. Each fill builds
' a fresh data store and a connection that joins the current transaction, runs a keyed, paged or
' full SELECT, copies each reader row into the shared row field and adds it to the set, and then
' Cleanup disposes the store. Update handles the changed rows in one connection transaction and
' sends each one to insert, update or delete. The update and delete paths first re-read the stored
' row under an update lock to detect conflicting edits, and writes raise Updating and Updated
' events around them. The current row, reader, mode and found flag are instance fields that the
' private steps share, so calls on one instance must not overlap.
Option Explicit On
Option Strict On

Imports System.Globalization
Imports System.Data.Common
Imports vellaLix.MPBF
Imports vellaLix.MPBF.Security
Imports DeklaritLibrary
Imports vellaLix.DeklaritTransaction
Imports Deklarit
Imports Deklarit.Data

Namespace MPBF.SQL

''' <summary>
''' Fill(DataSet) and Update(DataSet) satisfy both interfaces, so generic data-binding code and
''' typed callers reach the same load and save paths.
''' </summary>
Public Class MaritalStatusDataAdapter
    Implements System.Data.IDataAdapter
    Implements IMaritalStatusDataAdapter

    ' Data Tables used in this session
    Private MaritalStatusSet As MaritalStatusDataSet

    ' current transaction
    Private daCurrentTransaction As IDbTransaction

    ' Table-level attributes
    Private rowMaritalStatus As MaritalStatusDataSet.MaritalStatusRow

    ' fill data variables
    Private fillDataParameters() As DbParameter

    ' stmt sentences
    Private ReadOnly m_SelectString133 As String = "TM1.[MaritalStatusGUID], TM1.[MaritalStatus]"

    ' Events for changes on the adapter's maritalstatus table.
    Public Event MaritalStatusUpdated As MaritalStatusUpdateEventHandler
    ''' <summary>
    ''' Updating is raised through AfterConfirmMaritalstatus before each INSERT, UPDATE or DELETE
    ''' runs, and Updated after the statement succeeds; both receive the current row and statement
    ''' type.
    ''' </summary>
    Public Event MaritalStatusUpdating As MaritalStatusUpdateEventHandler

    ' method-level variables and arrays
    Private RcdFound133 As Int16
    ''' <summary>
    ''' IsModified is only ever reset to zero, here by Initialize and EndLevelMaritalstatus.
    ''' </summary>
    Private IsModified As Int16
    ''' <summary>
    ''' Holds the result of the last COUNT(*) query so GetInternalRecordCount can return it after
    ''' closing the reader.
    ''' </summary>
    Private recordCount As Integer

    ''' <summary>
    ''' SELECT text assembled by the scan methods from m_SelectString133, m_WhereString and the
    ''' paging clause.
    ''' </summary>
    Private scmdbuf As String

    ''' <summary>
    ''' Empty for a full scan, or a filter on the key for a keyed scan; it is spliced in between
    ''' FROM and ORDER BY.
    ''' </summary>
    Private m_WhereString As String

    ''' <summary>
    ''' True when ReadRowMaritalstatus finds the row in Deleted state; Update uses it to choose the
    ''' Delete path.
    ''' </summary>
    Private _Gxremove As Boolean

    ' Data stores
    Dim dsDefault As DataStore


    ' Resource managers
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Supplies table display names from the "Tables" resource for the exception messages.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager


    ' Connections
    Private connDefault As ReadWriteConnection

    ' Commands
    Private cmMaritalStatusSelect1 As ReadWriteCommand
    ''' <summary>
    ''' Reader for the COUNT(*) query in GetInternalRecordCount.
    ''' </summary>
    Private MaritalStatusSelect1 As IDataReader
    ''' <summary>
    ''' Command shared by the scan methods: ScanStart or ScanBy opens it, ScanNext advances it,
    ''' ScanLoad reads it and ScanEnd closes it, so they must run in that order.
    ''' </summary>
    Private cmMaritalStatusSelect4 As ReadWriteCommand
    ''' <summary>
    ''' Open reader for the current scan; LoadDataMaritalstatus closes it through
    ''' ScanEndMaritalstatus.
    ''' </summary>
    Private MaritalStatusSelect4 As IDataReader

    ''' <summary>
    ''' Statement type of the row being processed. It comes from the row state during Update and is
    ''' Select while loading, it is passed to the Updating event, and a value of Insert skips the
    ''' concurrency check.
    ''' </summary>
    Private Gx_mode As StatementType

    ''' <summary>
    ''' Temporary slot used to save and restore Gx_mode around steps that change it.
    ''' </summary>
    Private sMode133 As StatementType

    ' Concurrency-related variables
    Private m__MaritalStatusOriginal As Object

    '%-Class constructor

    Public Sub New()


    End Sub

    ''' <summary>
    ''' Called at the start of each public operation. It replaces MaritalStatusSet with an empty
    ''' set, which callers then overwrite with their own, resets the per-call state and creates a
    ''' new DataStore tied to the thread's transaction slot. Cleanup disposes that store.
    ''' </summary>
    Private Sub InitializeMembers()
        MaritalStatusSet = New MaritalStatusDataSet()
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    '%-Class constructor ends

    '%-Transactions methods

    Public Property Transaction() As IDbTransaction Implements IMaritalStatusDataAdapter.Transaction
        Get
            ' When no transaction was assigned, Initialize fills this from the thread's named data
            ' slot, and the value then stays for later calls on this instance.
            Return daCurrentTransaction
        End Get
        Set(ByVal Transaction As IDbTransaction)
            daCurrentTransaction = Transaction
        End Set
    End Property

    Public Property MissingMappingAction() As MissingMappingAction Implements IMaritalStatusDataAdapter.MissingMappingAction
        Get
            ' The getter always returns Passthrough and the setter discards its value.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal value As MissingMappingAction)
            ' Nothing
        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements IMaritalStatusDataAdapter.MissingSchemaAction
        Get
            ' The getter always returns Ignore and the setter discards its value.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal value As MissingSchemaAction)
            ' Nothing
        End Set
    End Property

    ' Summary:
    '     Gets a collection that provides the master mapping between a source table
    '     and a System.Data.DataTable.
    '
    ' Returns:
    '     A System.Data.ITableMappingCollection that provides the master mapping between
    '     the returned records and the System.Data.DataTable. The default value is
    '     an empty collection. The default name is "Table". The first table is named
    '     "Table1", and so on.
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IMaritalStatusDataAdapter.TableMappings
        Get
            Dim tableMapping As ITableMappingCollection
            ' A new empty collection is built on every call, so mappings a caller adds to the
            ' returned object are not kept.
            tableMapping = New System.Data.Common.DataTableMappingCollection
            Return tableMapping
        End Get
    End Property

    ' Summary:
    '     Adds a System.Data.DataTable named "Table" to the specified System.Data.DataSet
    '     and configures the schema to match that in the data source based upon the
    '     specified System.Data.SchemaType.
    '
    ' Parameters:
    '   dataSet:
    '     The System.Data.DataSet to be filled with the schema from the data source.
    '
    '   schemaType:
    '     One of the System.Data.SchemaType values that specify how to insert the schema.
    '
    ' Returns:
    '     A reference to a collection of System.Data.DataTable objects that were added
    '     to the System.Data.DataSet.
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IMaritalStatusDataAdapter.FillSchema
        ' No database access happens here and schemaType is not used; the upper bound Count - 1
        ' gives an array of exactly Count tables, and an empty set gives a zero-length array.
        Dim dataTable() As DataTable = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(dataTable, 0)
        Return dataTable
    End Function

    '%-Transactions methods ends

    Public Overridable Overloads Function Fill(ByVal dataSet As MaritalStatusDataSet, ByVal dataRecord As IDataRecord) As Integer
        ' The record must hold a Guid in MaritalStatusGUID, otherwise the cast throws before any
        ' query runs.
        Return Fill(dataSet, CType(dataRecord("MaritalStatusGUID"), Guid))
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As MaritalStatusDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("MaritalStatusGUID"), System.Guid))
    End Function

    ''' <summary>
    ''' Keyed fill that turns a miss into an exception; on success it returns 0, not the number of
    ''' rows loaded.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As MaritalStatusDataSet, ByVal maritalStatusGUID As Guid) As Integer Implements IMaritalStatusDataAdapter.Fill

        If Not FillByMaritalStatusGUID(dataSet, maritalStatusGUID) Then
            ' The message comes from the "inex" format resource, filled in with the table's
            ' display name.
            Throw New MaritalStatusNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("MaritalStatus")))
        End If

        Return 0

    End Function

    '%-Fill version for automated data fillers

    Public Overridable Overloads Function Fill(ByVal dataSet As MaritalStatusDataSet) As Integer Implements IMaritalStatusDataAdapter.Fill


        ' Once GetFillParameters has been called and its Value set, this overload loads a single
        ' row by key, and the Value must be a GUID or its string form.
        If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then

            ' The parameter Value is parsed with the Guid constructor, so any value whose string
            ' form is not a GUID throws a FormatException. The keyed Fill's return value is
            ' dropped.
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))

        Else
            ' No parameters detected. Call the default (all records) implementation

            Try
                ' Resets state and creates the data store that the Finally block's Cleanup
                ' disposes.
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ' The caller's set replaces the empty one from InitializeMembers, so rows are
                ' added directly to it.
                MaritalStatusSet = dataSet
                ' startRow 0 with maxRows -1 selects the unpaged query shape and reads every row.
                LoadChildMaritalstatus(0, -1)
                ' Marks the loaded rows Unchanged so a later Update does not send them back as
                ' inserts.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Returns True when a row with the key was loaded into dataSet, and False when none exists; it
    ''' does not throw on a miss.
    ''' </summary>
    Public Overridable Function FillByMaritalStatusGUID(ByVal dataSet As MaritalStatusDataSet, ByVal maritalStatusGUID As Guid) As Boolean Implements IMaritalStatusDataAdapter.FillByMaritalStatusGUID


        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            MaritalStatusSet = dataSet

            ' Create the new row
            rowMaritalStatus = MaritalStatusSet.MaritalStatus.NewMaritalStatusRow
            ' This row is never added here; ScanByMaritalStatusGUID only reads its key for the
            ' query parameter, then ScanLoad overwrites its columns and LoadRow adds it once a
            ' match is read.
            rowMaritalStatus.MaritalStatusGUID = maritalStatusGUID

            ' maxRows -1 means no TOP clause; the WHERE filter on the key limits the result.
            LoadByMaritalStatusGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' LoadDataMaritalstatus leaves RcdFound133 at 1 when at least one row was read and 0
        ' otherwise.
        Return CType((RcdFound133 <> 0S), Boolean)

    End Function

    ''' <summary>
    ''' Fills the specified DataSet. If we do not get an MaritalStatusDataSet 
    ''' object, copies all the loaded data to the target DataSet.
    ''' </summary>
    ''' <param name="dataSet">DataSet to be filled</param>
    ''' <returns>Result of the fill</returns>
    ''' <remarks><para>The old MP Business Framework automated data filling components generated specific Fill methods for the
    ''' target data set type. This is a special version for those cases.</para>
    ''' </remarks>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IMaritalStatusDataAdapter.Fill
        ' A typed set is filled in place, while any other DataSet takes the merge path below.
        MaritalStatusSet = TryCast(dataSet, MaritalStatusDataSet)
        If Not (MaritalStatusSet Is Nothing) Then
            Return Fill(MaritalStatusSet)
        Else
            ' All rows are loaded into a temporary typed set and then merged; with Merge's default
            ' schema handling, the MaritalStatus table and its columns are added to the target if
            ' they are missing.
            MaritalStatusSet = New MaritalStatusDataSet()
            ' Create the Tables DataSet with all the table schemas
            Fill(MaritalStatusSet)
            ' Merge them into the target DataSet parameter
            dataSet.Merge(MaritalStatusSet)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' startRow is the zero-based number of rows to skip and maxRows the page size, with a negative
    ''' value meaning all rows. For example, startRow 20 with maxRows 10 loads the rows numbered 21
    ''' through 30 in key order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As MaritalStatusDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IMaritalStatusDataAdapter.FillPage

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            MaritalStatusSet = dataSet
            LoadChildMaritalstatus(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Each call sets up its own data store, runs the count and disposes the store again.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IMaritalStatusDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            GetRecordCount = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' NOLOCK lets the count read without taking shared locks, so it can include rows from
        ' transactions that are not yet committed.
        cmMaritalStatusSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [MaritalStatus] WITH (NOLOCK) ", False)
        MaritalStatusSelect1 = cmMaritalStatusSelect1.FetchData()
        If MaritalStatusSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = MaritalStatusSelect1.GetInt32(0)
        End If

        MaritalStatusSelect1.Close()
        Return recordCount

    End Function

    ''' <summary>
    ''' Creates one Guid parameter named MaritalStatusGUID on first call and then returns the same
    ''' cached array. A caller sets its Value so that Fill(MaritalStatusDataSet) loads that single
    ''' row, and the Value stays set for later fills on this instance.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IMaritalStatusDataAdapter.GetFillParameters

        If fillDataParameters Is Nothing Then

            Dim dFactorySql = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim MaritalStatusGUIDParameter As DbParameter = dFactorySql.CreateParameter
            MaritalStatusGUIDParameter.ParameterName = "MaritalStatusGUID"
            MaritalStatusGUIDParameter.DbType = DbType.Guid

            ' ReDim with upper bound 0 gives an array of exactly one element.
            ReDim fillDataParameters(0)
            fillDataParameters(0) = MaritalStatusGUIDParameter
        End If

        Return fillDataParameters

    End Function

    '%-Update command
    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IMaritalStatusDataAdapter.Update

        ' Update: returns 0 in every successful case, not the number of rows written.
        InitializeMembers()

        Try
            ' A non-typed DataSet makes the cast throw, and the store is disposed before
            ' rethrowing; a Nothing argument casts to Nothing and reaches the ArgumentException
            ' branch below.
            MaritalStatusSet = CType(dataSet, MaritalStatusDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Catch
            Cleanup()
            Throw
        End Try

        Dim maritalstatusEnumerator As IEnumerator

        If Not (MaritalStatusSet Is Nothing) Then


            Try

                ' All row writes share this transaction, so one failing row rolls back the writes
                ' of every row before it.
                connDefault.BeginTransaction()

                Try

                    'MaritalStatus
                    maritalstatusEnumerator = MaritalStatusSet.MaritalStatus.GetEnumerator
                    While maritalstatusEnumerator.MoveNext
                        rowMaritalStatus = CType(maritalstatusEnumerator.Current, MaritalStatusDataSet.MaritalStatusRow)
                        ' Only rows that Helpers.IsRowChanged reports are written. Added rows are
                        ' inserted, Deleted rows are removed and any other changed row is updated.
                        If Helpers.IsRowChanged(rowMaritalStatus) Then
                            ' Must run before the dispatch, because it sets Gx_mode, captures the
                            ' original MaritalStatus value for the concurrency check and sets
                            ' _Gxremove.
                            ReadRowMaritalstatus()
                            If rowMaritalStatus.RowState = DataRowState.Added Then
                                InsertMaritalstatus()
                            ElseIf _Gxremove Then
                                Delete()
                            Else
                                UpdateMaritalstatus()
                            End If
                        End If
                    End While

                Finally
                    ' Enforce Using disposal of the enumerator
                    If TypeOf maritalstatusEnumerator Is IDisposable Then DirectCast(maritalstatusEnumerator, IDisposable).Dispose()
                End Try

                ' Changes are accepted only after the transaction commits. A failure earlier
                ' leaves the row states intact, so the same DataSet can be submitted again.
                connDefault.Commit()

                ' After commit, AcceptChanges removes the deleted rows from the caller's set and
                ' marks the rest Unchanged.
                dataSet.AcceptChanges()

            Catch ex As Exception

                connDefault.Rollback()

                Throw ex

            Finally

                Cleanup()

            End Try

        Else
            Cleanup()
            ' Message text comes from the "nulldset" resource.
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0

    End Function

    Private Sub LoadRowMaritalstatus()

        ' Add the marital status row to the tables DataSet
        AddRowMaritalstatus()

    End Sub

    Private Sub ReadRowMaritalstatus()

        ' Utils.Mode.FromRowState turns the DataRow state into the statement type used by the
        ' events and the concurrency check.
        Gx_mode = Utils.Mode.FromRowState(rowMaritalStatus.RowState)

        If rowMaritalStatus.RowState <> DataRowState.Added Then
            ' Rows that are not newly added are compared against the value they had when loaded.
            ' Added rows have no Original version, and reading it would throw, so their current
            ' value is used instead.
            m__MaritalStatusOriginal = rowMaritalStatus("MaritalStatus", DataRowVersion.Original)
        Else
            m__MaritalStatusOriginal = rowMaritalStatus("MaritalStatus")
        End If

        _Gxremove = rowMaritalStatus.RowState = DataRowState.Deleted

        If _Gxremove Then
            ' Current values of a Deleted row cannot be read, so later steps work on a row built
            ' from its original values for the key and the event arguments.
            rowMaritalStatus = CType(Utils.DataSetUtil.CloneOriginalDataRow(rowMaritalStatus), MaritalStatusDataSet.MaritalStatusRow)
        End If

    End Sub

    Private Sub CheckExtendedTableMaritalstatus()

        ' An all-empty key is refused for inserts and updates; Delete does not call this check.
        If Guid.Empty.Equals(rowMaritalStatus.MaritalStatusGUID) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Marital Status GUID"))
        End If

    End Sub

    ''' <summary>
    ''' Reads the row whose key is in rowMaritalStatus back into that row, setting RcdFound133 to 1
    ''' on a hit and 0 on a miss.
    ''' </summary>
    Private Sub GetByPrimaryKey()

        Dim selectSql As ReadWriteCommand
        selectSql = connDefault.GetCommand("SELECT [MaritalStatusGUID], [MaritalStatus] FROM [MaritalStatus] WITH (NOLOCK) WHERE [MaritalStatusGUID] = @MaritalStatusGUID ", False)
        ' The parameter is only added when the command has none, so a command returned with its
        ' parameters already in place is not given a second set.
        If selectSql.IDbCommand.Parameters.Count = 0 Then
            selectSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If
        CType(selectSql, Command).SetParameterGuid(0, rowMaritalStatus("MaritalStatusGUID"))
        Dim reader As IDataReader = selectSql.FetchData
        If CType(selectSql, Command).HasMoreRows Then
            RcdFound133 = 1
            rowMaritalStatus("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(reader, 0) 'pk
            rowMaritalStatus("MaritalStatus") = dsDefault.Db.GetString(reader, 1)
            sMode133 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode133
        Else
            RcdFound133 = 0
        End If
        reader.Close()

    End Sub

    ''' <summary>
    ''' Skipped for inserts. For updates and deletes it re-reads the stored row WITH (UPDLOCK)
    ''' inside the transaction, which keeps it locked until commit. A lock conflict raises
    ''' MaritalStatusDataLockedException, while a missing row or a different MaritalStatus raises
    ''' MaritalStatusDataChangedException. For example, a row loaded as "Single" and changed in the
    ''' database to "Married" before this user's edit is saved will throw.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyMaritalstatus()

        If Gx_mode <> StatementType.Insert Then


            Dim selectSql As ReadWriteCommand
            selectSql = connDefault.GetCommand("SELECT [MaritalStatusGUID], [MaritalStatus] FROM [MaritalStatus] WITH (UPDLOCK) WHERE [MaritalStatusGUID] = @MaritalStatusGUID ", False)
            If selectSql.IDbCommand.Parameters.Count = 0 Then
                selectSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
            End If
            CType(selectSql, Command).SetParameterGuid(0, rowMaritalStatus("MaritalStatusGUID"))

            Dim reader As IDataReader = selectSql.FetchData

            If CType(selectSql, Command).Locked Then
                reader.Close()
                Throw New MaritalStatusDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("MaritalStatus")))

            ElseIf (Not CType(selectSql, Command).HasMoreRows) OrElse (Not Utils.StringUtil.ObjectStringEquals(m__MaritalStatusOriginal, dsDefault.Db.GetString(reader, 1))) Then
                reader.Close()
                Throw New MaritalStatusDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("MaritalStatus")))

            End If

            reader.Close()

        End If

    End Sub

    ''' <summary>
    ''' Order of steps: concurrency check, empty-key check, then the Updating event, so handlers
    ''' only see rows that passed validation, and finally the INSERT.
    ''' </summary>
    Private Sub InsertMaritalstatus()

        Dim insertSql As ReadWriteCommand
        CheckOptimisticConcurrencyMaritalstatus()
        CheckExtendedTableMaritalstatus()
        AfterConfirmMaritalstatus()
        insertSql = connDefault.GetCommand("INSERT INTO [MaritalStatus] ([MaritalStatusGUID], [MaritalStatus]) VALUES (@MaritalStatusGUID, @MaritalStatus)", False)
        If insertSql.IDbCommand.Parameters.Count = 0 Then
            insertSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
            ' The text parameter is sent as a non-Unicode string with size 50.
            insertSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatus", DbType.AnsiString, 50))
        End If
        ' The error mask is widened before execution, and a duplicate key is then read from DupKey
        ' and raised as MaritalStatusDuplicateKeyException.
        CType(insertSql, Command).ErrorMask = CType(CType(insertSql, Command).ErrorMask Or ErrorMask.noUpdate Or ErrorMask.DuplicateKey, ErrorMask)
        CType(insertSql, Command).SetParameterGuid(0, rowMaritalStatus("MaritalStatusGUID"))
        CType(insertSql, Command).SetParameter(1, rowMaritalStatus("MaritalStatus"))

        insertSql.ExecuteStmt()

        If insertSql.DupKey Then
            Throw New MaritalStatusDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        OnMaritalStatusUpdated(New MaritalStatusEventArgs(rowMaritalStatus, StatementType.Insert))
        EndLevelMaritalstatus()


    End Sub

    ''' <summary>
    ''' Follows the same check, validate and Updating order as the insert. Only MaritalStatus is
    ''' written, and the row is located by its current key value.
    ''' </summary>
    Private Sub UpdateMaritalstatus()

        Dim updateSql As ReadWriteCommand
        CheckOptimisticConcurrencyMaritalstatus()
        CheckExtendedTableMaritalstatus()
        AfterConfirmMaritalstatus()
        updateSql = connDefault.GetCommand("UPDATE [MaritalStatus] SET [MaritalStatus]=@MaritalStatus  WHERE [MaritalStatusGUID] = @MaritalStatusGUID", False)
        If updateSql.IDbCommand.Parameters.Count = 0 Then
            updateSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatus", DbType.AnsiString, 50))
            updateSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If
        CType(updateSql, Command).SetParameter(0, rowMaritalStatus("MaritalStatus"))
        CType(updateSql, Command).SetParameterGuid(1, rowMaritalStatus("MaritalStatusGUID"))

        updateSql.ExecuteStmt()

        OnMaritalStatusUpdated(New MaritalStatusEventArgs(rowMaritalStatus, StatementType.Update))
        EndLevelMaritalstatus()

    End Sub

    ''' <summary>
    ''' Gx_mode is forced to Delete so the concurrency check runs and the Updating event reports a
    ''' delete. There is no empty-key check on this path.
    ''' </summary>
    Private Sub Delete()

        Dim deleteSql As ReadWriteCommand

        Gx_mode = StatementType.Delete

        CheckOptimisticConcurrencyMaritalstatus()
        AfterConfirmMaritalstatus()
        deleteSql = connDefault.GetCommand("DELETE FROM [MaritalStatus]  WHERE [MaritalStatusGUID] = @MaritalStatusGUID", False)
        If deleteSql.IDbCommand.Parameters.Count = 0 Then
            deleteSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If
        ' With ForeignKey in the mask, a reference violation is reported through ForeignKeyError
        ' instead of failing the statement outright, so CheckDeleteErrorsMaritalstatus can name
        ' the referencing table.
        CType(deleteSql, Command).ErrorMask = CType(CType(deleteSql, Command).ErrorMask Or ErrorMask.noDelete Or ErrorMask.ForeignKey, ErrorMask)
        CType(deleteSql, Command).SetParameterGuid(0, rowMaritalStatus("MaritalStatusGUID"))

        deleteSql.ExecuteStmt()

        If deleteSql.ForeignKeyError Then
            CheckDeleteErrorsMaritalstatus()
        End If

        OnMaritalStatusUpdated(New MaritalStatusEventArgs(rowMaritalStatus, StatementType.Delete))
        ' rowMaritalStatus here is the row built from original values in ReadRowMaritalstatus, so
        ' this Delete acts on that copy; the caller's row is removed later by AcceptChanges after
        ' commit.
        rowMaritalStatus.Delete()
        sMode133 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelMaritalstatus()
        Gx_mode = sMode133

    End Sub

    ''' <summary>
    ''' Looks for any Client row still pointing at this marital status. If one exists it throws
    ''' ClientInvalidDeleteException, with the message from the "del" resource, which rolls back the
    ''' whole Update.
    ''' </summary>
    Private Sub CheckDeleteErrorsMaritalstatus()

        Dim GXdrerrorList As IDataReader
        Dim checkIfExistsSql As ReadWriteCommand
        checkIfExistsSql = connDefault.GetCommand("SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [MaritalStatusGUID] = @MaritalStatusGUID ", False)
        If checkIfExistsSql.IDbCommand.Parameters.Count = 0 Then
            checkIfExistsSql.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If
        CType(checkIfExistsSql, Command).SetParameterGuid(0, rowMaritalStatus("MaritalStatusGUID"))
        GXdrerrorList = checkIfExistsSql.FetchData
        If (CType(checkIfExistsSql, Command).HasMoreRows) Then
            GXdrerrorList.Close()
            Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
        End If
        GXdrerrorList.Close()

    End Sub

    ' End of Update level

    Private Sub EndLevelMaritalstatus()

        ' Closes the write step for one row by clearing IsModified.
        IsModified = 0S

    End Sub

    ''' <summary>
    ''' Keyed variant of ScanStartMaritalstatus that builds the same three query shapes, plus the
    ''' key filter and its parameter.
    ''' </summary>
    Private Sub ScanByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)


        m_WhereString = " WHERE TM1.[MaritalStatusGUID] = @MaritalStatusGUID"

        ' maxRows 0 or more with startRow 0 uses TOP maxRows. With startRow above 0 it numbers
        ' rows with ROW_NUMBER and keeps the range startRow+1 to startRow+maxRows, so startRow 5
        ' with maxRows 5 keeps rows 6 to 10. A negative maxRows drops the limit.
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString133 + "  FROM [MaritalStatus] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaritalStatusGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString133 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MaritalStatusGUID] ) AS DK_PAGENUM   FROM [MaritalStatus] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString133 + " FROM [MaritalStatus] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaritalStatusGUID] "
        End If

        cmMaritalStatusSelect4 = connDefault.GetCommand(scmdbuf, False)

        If cmMaritalStatusSelect4.IDbCommand.Parameters.Count = 0 Then
            cmMaritalStatusSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MaritalStatusGUID", DbType.Guid))
        End If
        ' Uses the key placed on rowMaritalStatus by FillByMaritalStatusGUID.
        CType(cmMaritalStatusSelect4, Command).SetParameterGuid(0, rowMaritalStatus("MaritalStatusGUID"))

        MaritalStatusSelect4 = cmMaritalStatusSelect4.FetchData

        ' ScanLoad sets RcdFound133 from whether the reader has a first row, and
        ' LoadDataMaritalstatus then loops while it stays non-zero.
        RcdFound133 = 0
        ScanLoadMaritalstatus()
        LoadDataMaritalstatus(maxRows)


    End Sub

    ''' <summary>
    ''' Opens the unfiltered scan; the paging shapes and bounds match ScanByMaritalStatusGUID, but
    ''' there is no parameter to bind.
    ''' </summary>
    Private Sub ScanStartMaritalstatus(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString133 + "  FROM [MaritalStatus] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaritalStatusGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString133 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[MaritalStatusGUID] ) AS DK_PAGENUM   FROM [MaritalStatus] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString133 + " FROM [MaritalStatus] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[MaritalStatusGUID] "
        End If

        cmMaritalStatusSelect4 = connDefault.GetCommand(scmdbuf, False)

        MaritalStatusSelect4 = cmMaritalStatusSelect4.FetchData

        RcdFound133 = 0
        ScanLoadMaritalstatus()
        LoadDataMaritalstatus(maxRows)


    End Sub

    Private Sub ScanNextMaritalstatus()

        ' Advances the reader and records whether a row is present, which ScanLoad then reads.
        ' This must happen before each ScanLoad after the first.
        CType(cmMaritalStatusSelect4, Command).HasMoreRows = MaritalStatusSelect4.Read()
        RcdFound133 = 0
        ScanLoadMaritalstatus()

    End Sub

    Private Sub ScanLoadMaritalstatus()

        Gx_mode = StatementType.Select

        ' When the reader is past its last row, RcdFound133 stays 0 and the current row is left
        ' untouched.
        If CType(cmMaritalStatusSelect4, Command).HasMoreRows Then
            RcdFound133 = 1
            rowMaritalStatus("MaritalStatusGUID") = dsDefault.Db.GetGuidNE(MaritalStatusSelect4, 0) 'pk
            rowMaritalStatus("MaritalStatus") = dsDefault.Db.GetString(MaritalStatusSelect4, 1)
        End If

    End Sub

    Private Sub ScanEndMaritalstatus()

        MaritalStatusSelect4.Close()

    End Sub

    Private Sub AfterConfirmMaritalstatus()
        OnMaritalStatusUpdating(New MaritalStatusEventArgs(rowMaritalStatus, Gx_mode))

    End Sub

    ''' <summary>
    ''' A fresh detached row for each record keeps every added table row a distinct object.
    ''' </summary>
    Private Sub CreateNewRowMaritalstatus()

        rowMaritalStatus = MaritalStatusSet.MaritalStatus.NewMaritalStatusRow()

    End Sub

    ''' <summary>
    ''' BeginLoadData turns off notifications, index upkeep and constraints during the bulk add, and
    ''' EndLoadData turns them back on. The EnforceConstraints setting saved beforehand is then put
    ''' back.
    ''' </summary>
    Private Sub LoadChildMaritalstatus(ByVal startRow As Integer, ByVal maxRows As Integer)

        CreateNewRowMaritalstatus()

        Dim bEnforce As Boolean
        bEnforce = MaritalStatusSet.EnforceConstraints
        MaritalStatusSet.MaritalStatus.BeginLoadData()

        ScanStartMaritalstatus(startRow, maxRows)

        MaritalStatusSet.MaritalStatus.EndLoadData()
        MaritalStatusSet.EnforceConstraints = bEnforce

    End Sub

    ''' <summary>
    ''' Adds up to maxRows rows. With maxRows -1 the count never equals it, so every row is read,
    ''' and with maxRows 10 the loop stops after 10 rows even if the reader has more.
    ''' </summary>
    Private Sub LoadDataMaritalstatus(ByVal maxRows As Integer)

        Dim rowsRead As Integer

        rowsRead = 0
        If RcdFound133 <> 0 Then
            ' Reloads the row the reader is already on into the current row before the loop adds
            ' it.
            ScanLoadMaritalstatus()
            While (RcdFound133 <> 0) AndAlso rowsRead <> maxRows

                rowsRead = rowsRead + 1

                LoadRowMaritalstatus()
                CreateNewRowMaritalstatus()

                ScanNextMaritalstatus()
            End While
        End If

        ' Reaching the end of the reader sets RcdFound133 back to 0 in ScanNext, so it is raised
        ' to 1 again when any row was read. FillByMaritalStatusGUID depends on this to report a
        ' hit.
        If rowsRead > 0 Then
            RcdFound133 = 1
        End If

        ScanEndMaritalstatus()

        If MaritalStatusSet.MaritalStatus.Count > 0 Then
            ' After the loop rowMaritalStatus points at an unused detached row, so it is pointed
            ' back at the last row in the table.
            rowMaritalStatus = MaritalStatusSet.MaritalStatus.Item(MaritalStatusSet.MaritalStatus.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Keyed counterpart of LoadChildMaritalstatus, using the same load-mode wrapping. It leaves
    ''' rowMaritalStatus on the last loaded row when any exist.
    ''' </summary>
    Private Sub LoadByMaritalStatusGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim bEnforce As Boolean
        bEnforce = MaritalStatusSet.EnforceConstraints
        MaritalStatusSet.MaritalStatus.BeginLoadData()

        ScanByMaritalStatusGUID(startRow, maxRows)

        MaritalStatusSet.MaritalStatus.EndLoadData()
        MaritalStatusSet.EnforceConstraints = bEnforce

        If MaritalStatusSet.MaritalStatus.Count > 0 Then
            rowMaritalStatus = MaritalStatusSet.MaritalStatus.Item(MaritalStatusSet.MaritalStatus.Count - 1)
        End If

    End Sub


    Private Sub AddRowMaritalstatus()

        ' Attaches the current detached row to the set's MaritalStatus table.
        MaritalStatusSet.MaritalStatus.AddMaritalStatusRow(rowMaritalStatus)

    End Sub

    ''' <summary>
    ''' Thrown by the keyed Fill when FillByMaritalStatusGUID reports no row. Like the other nested
    ''' exceptions it is marked Serializable and has the protected serialization constructor.
    ''' </summary>
    <System.Serializable()> Public Class MaritalStatusNotFoundException
        Inherits Deklarit.DataNotFoundException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    ''' <summary>
    ''' Thrown by the concurrency check when the update-lock read reports the row as locked.
    ''' </summary>
    <System.Serializable()> Public Class MaritalStatusDataLockedException
        Inherits Deklarit.DataLockedException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by the concurrency check when the stored row is gone or its MaritalStatus no longer
    ''' matches the original value.
    ''' </summary>
    <System.Serializable()> Public Class MaritalStatusDataChangedException
        Inherits Deklarit.DataChangedException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Thrown by InsertMaritalstatus when the INSERT reports a duplicate key.
    ''' </summary>
    <System.Serializable()> Public Class MaritalStatusDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class


    ''' <summary>
    ''' Thrown by CheckDeleteErrorsMaritalstatus when a Client row still references the marital
    ''' status being deleted.
    ''' </summary>
    <System.Serializable()> Public Class ClientInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As System.Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    Private Sub OnMaritalStatusUpdated(ByVal e As MaritalStatusEventArgs)
        ' Tests the implicit backing field that VB declares for the event, so the event is only
        ' raised when a handler is attached.
        If MaritalStatusUpdatedEvent IsNot Nothing Then
            RaiseEvent MaritalStatusUpdated(Me, e)
        End If
    End Sub

    Private Sub OnMaritalStatusUpdating(ByVal e As MaritalStatusEventArgs)
        If MaritalStatusUpdatingEvent IsNot Nothing Then
            RaiseEvent MaritalStatusUpdating(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Carries the affected row and statement type to Updating and Updated handlers. The adapter
    ''' never reads Row back after raising an event, so a handler that replaces it does not change
    ''' what is written.
    ''' </summary>
    Public Class MaritalStatusEventArgs
        Inherits EventArgs

        Private m_statementType As StatementType
        Private m_dataRow As MaritalStatusDataSet.MaritalStatusRow

        Public Sub New(ByVal row As MaritalStatusDataSet.MaritalStatusRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As MaritalStatusDataSet.MaritalStatusRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As MaritalStatusDataSet.MaritalStatusRow)
                m_dataRow = Value
            End Set
        End Property

    End Class


    '%-Class cleanup
    Protected Sub Cleanup()
        ' Disposes the data store created by InitializeMembers; each public operation pairs the
        ' two, so no store outlives a call.
        dsDefault.Dispose()
    End Sub
    '%-Class cleanup ends

    '%- Initialize data for members

    Private Sub Initialize()

        ' Message formats such as "inex", "lock", "waschg" and "noupdate" come from this shared
        ' manager.
        resourceManager = Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.[Assembly].GetExecutingAssembly())

        RcdFound133 = 0S
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        ' A fresh Object equals no string value, which ensures a value left over from a previous
        ' call cannot be taken for the current row's original value.
        m__MaritalStatusOriginal = New Object()
        IsModified = 0S
        m_WhereString = ""
        ' A transaction already set on this instance wins; otherwise the adapter joins any
        ' transaction stored in the thread's named slot, which may be Nothing.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

    '% Member data Initialization ends here

    Public Delegate Sub MaritalStatusUpdateEventHandler(ByVal sender As Object, ByVal e As MaritalStatusEventArgs)

End Class

End Namespace
