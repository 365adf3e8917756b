' Reads and writes rows of the AppointmentAlterations table in SQL Server through the Deklarit
' DataStore layer. It fills a typed AppointmentAlterationsDataSet and writes that set's changes
' back to the database. Each public entry point starts with InitializeMembers, which builds a
' fresh DataStore and may adopt a transaction stored on the thread, and ends with Cleanup, which
' disposes that store. Reads run from Fill or FillPage through a Load method and a Scan method
' into LoadData, all sharing one command, one reader and the current-row field. Update walks the
' changed rows, records their original values, then inserts, updates or deletes each one behind an
' optimistic concurrency check, with Updating and Updated events around the write.
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Resources
Imports System.Reflection
Imports System.Globalization
Imports System.Threading
Imports System.Xml.XPath
Imports System.Configuration
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Runtime.Serialization
Imports System.Security.Permissions

Namespace MPBF.SQL
''' <summary>
''' Per-call state lives in fields that every public method resets: the row, the reader, the
''' command, the store and the flags. One instance therefore cannot serve two calls at the same
''' time.
''' </summary>
Public Class AppointmentAlterationsDataAdapter
    Implements IDataAdapter, IAppointmentAlterationsDataAdapter

#Region " Interface implementation "

    ''' <summary>
    ''' Typed set the current operation reads into or writes from. InitializeMembers replaces it
    ''' with an empty set, so each Fill or Update must assign the caller's set after calling
    ''' InitializeMembers.
    ''' </summary>
    Private AppointmentAlterationsSet As AppointmentAlterationsDataSet

    ''' <summary>
    ''' Holds the transaction passed to GetReadWriteConnection. When it is left Nothing, Initialize
    ''' fills it from the thread's named data slot, so a value set here takes precedence over the
    ''' thread's.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements IAppointmentAlterationsDataAdapter.Transaction
        Get
            Dim dbTran As IDbTransaction
            dbTran = DaCurrentTransaction

            Return dbTran
        End Get
        Set(ByVal Value As IDbTransaction)
            DaCurrentTransaction = Value
        End Set
    End Property
    Dim DaCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' The getter returns Passthrough whatever was assigned, and the setter keeps nothing.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get

            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The getter returns Ignore whatever was assigned, and the setter keeps nothing.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get

            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each read builds a new, empty collection, so mappings a caller adds are not kept and never
    ''' affect filling.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim dtBC As New System.Data.Common.DataTableMappingCollection()
            Return dtBC
        End Get
    End Property

    ''' <summary>
    ''' No query is run; the tables already in dataSet are copied into an array and schemaType is
    ''' unused. For an empty set the bound is 0 - 1 = -1, so New DataTable(-1) {} yields an array of
    ''' length zero.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim arrDT() As DataTable
        arrDT = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(arrDT, 0)
        Return arrDT

    End Function

    ''' <summary>
    ''' The key comes from the record's AppointmentAlterationID column. CInt throws if that value is
    ''' DBNull or cannot be converted, and a missing key ends in
    ''' AppointmentAlterationsNotFoundException.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As AppointmentAlterationsDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord("AppointmentAlterationID")))
    End Function

    ''' <summary>
    ''' DataRow twin of the IDataRecord overload, with the same CInt conversion and not-found
    ''' behaviour.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As AppointmentAlterationsDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord("AppointmentAlterationID")))
    End Function

    ''' <summary>
    ''' Turns a False from FillByAppointmentAlterationID into
    ''' AppointmentAlterationsNotFoundException. Its message is the 'inex' text formatted with the
    ''' localized table name. The return value is 0, not a row count.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As AppointmentAlterationsDataSet, ByVal appointmentAlterationID As Integer) As Integer Implements IAppointmentAlterationsDataAdapter.Fill
        If Not Me.FillByAppointmentAlterationID(dataSet, appointmentAlterationID) Then
            Throw New AppointmentAlterationsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointment Alterations")))
        End If

        Return 0
    End Function

    ''' <summary>
    ''' There are two routes. If GetFillParameters has been called and its single parameter given a
    ''' value, that value's text is parsed and the keyed fill runs, throwing when the row is absent.
    ''' Otherwise every row of the table is loaded, with maxRows -1 meaning no limit.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As AppointmentAlterationsDataSet) As Integer Implements IAppointmentAlterationsDataAdapter.Fill

        If fillDataParameters IsNot Nothing AndAlso fillDataParameters(0).Value IsNot Nothing Then
            ' Integer.Parse throws on text that is not a whole number or lies outside the Int32
            ' range.
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(DaCurrentTransaction)

                AppointmentAlterationsSet = dataSet
                LoadChildAppointmentalterations(0, -1)
                ' AcceptChanges marks the loaded rows Unchanged, so a later Update does not write
                ' them back as inserts.
                DirectCast(dataSet, DataSet).AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If

        Return 0
    End Function

    ''' <summary>
    ''' The new row is never added to the table; it only carries the key that
    ''' ScanByAppointmentAlterationID binds as its parameter. The result comes from RcdFound5, which
    ''' the scan sets and which is still readable after Cleanup because Cleanup disposes only the
    ''' store.
    ''' </summary>
    Public Overridable Overloads Function FillByAppointmentAlterationID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal appointmentAlterationID As Integer) As Boolean Implements IAppointmentAlterationsDataAdapter.FillByAppointmentAlterationID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(DaCurrentTransaction)

            AppointmentAlterationsSet = dataSet

            rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
            rowAppointmentAlterations.AppointmentAlterationID = appointmentAlterationID

            LoadByAppointmentAlterationID(0, -1)
            DirectCast(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try

        If RcdFound5 = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads every row of one client, ordered by AppointmentAlterationID. A GUID with no rows
    ''' leaves the set as it was and still returns 0.
    ''' </summary>
    Public Overridable Overloads Function FillByClientGUID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal clientGUID As Guid) As Integer Implements IAppointmentAlterationsDataAdapter.FillByClientGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(DaCurrentTransaction)

            AppointmentAlterationsSet = dataSet
            rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
            rowAppointmentAlterations.ClientGUID = clientGUID

            LoadByClientGUID(0, -1)
            DirectCast(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Paged form of FillByClientGUID, where startRow is zero-based and maxRows is the page size.
    ''' For example, startRow 20 with maxRows 10 loads the 21st to 30th matching rows.
    ''' </summary>
    Public Overridable Overloads Function FillPageByClientGUID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentAlterationsDataAdapter.FillPageByClientGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(DaCurrentTransaction)

            AppointmentAlterationsSet = dataSet
            rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
            rowAppointmentAlterations.ClientGUID = clientGUID

            LoadByClientGUID(startRow, maxRows)
            DirectCast(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' The Return value is computed before the Finally runs Cleanup, so the count is not affected
    ''' by disposing the store.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IAppointmentAlterationsDataAdapter.GetRecordCountByClientGUID
        Try
            InitializeMembers()
            Return Me.GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.DaCurrentTransaction)
        ' NOLOCK reads without taking shared locks, so the count can include rows from other
        ' transactions that have not committed yet.
        cmAppointmentAlterationsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [AppointmentAlterations] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        ' A parameter is added only when the command has none, so a command that already carries
        ' one is just bound again and does not get a duplicate.
        If cmAppointmentAlterationsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentAlterationsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmAppointmentAlterationsSelect1.SetParameterGuid(0, clientGUID)

        AppointmentAlterationsSelect1 = cmAppointmentAlterationsSelect1.FetchData()

        ' A DBNull result is mapped to 0.
        If (AppointmentAlterationsSelect1.IsDBNull(0)) Then
            recordCount = 0
        Else
            recordCount = AppointmentAlterationsSelect1.GetInt32(0)
        End If
        ' The reader is closed before returning so the connection is free for the next command.
        AppointmentAlterationsSelect1.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' A typed set is filled in place. Any other DataSet is filled through a new typed set and merged.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IAppointmentAlterationsDataAdapter.Fill
        ' On the typed path, Fill(AppointmentAlterationsDataSet) calls InitializeMembers, which
        ' replaces this field, and then sets it back to the same set.
        AppointmentAlterationsSet = TryCast(dataSet, AppointmentAlterationsDataSet)
        If Not AppointmentAlterationsSet Is Nothing Then
            Return Fill(AppointmentAlterationsSet)
        Else
            AppointmentAlterationsSet = New AppointmentAlterationsDataSet()
            Fill(AppointmentAlterationsSet)
            ' Merge copies the loaded rows into the caller's plain DataSet and adds the table if
            ' it is absent; the return value is 0 on both paths.
            dataSet.Merge(AppointmentAlterationsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same whole-table scan as Fill, limited by paging. maxRows -1 means no limit, startRow 0 uses
    ''' TOP, and a later startRow uses ROW_NUMBER.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As AppointmentAlterationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentAlterationsDataAdapter.FillPage
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.DaCurrentTransaction)

            AppointmentAlterationsSet = dataSet

            LoadChildAppointmentalterations(startRow, maxRows)
            DirectCast(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IAppointmentAlterationsDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return Me.GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as the per-client count, without a WHERE clause or parameters.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(Me.DaCurrentTransaction)
        cmAppointmentAlterationsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [AppointmentAlterations] WITH (NOLOCK) ", False)

        AppointmentAlterationsSelect2 = cmAppointmentAlterationsSelect2.FetchData()

        If (AppointmentAlterationsSelect2.IsDBNull(0)) Then
            recordCount = 0
        Else
            recordCount = AppointmentAlterationsSelect2.GetInt32(0)
        End If
        AppointmentAlterationsSelect2.Close()

        Return recordCount
    End Function

    ''' <summary>
    ''' Created lazily by GetFillParameters and read by Fill(dataSet). While it is Nothing, that
    ''' Fill loads every row.
    ''' </summary>
    Private fillDataParameters As DbParameter()
    ''' <summary>
    ''' The single Int32 parameter is built once through the SqlClient provider factory, and the
    ''' same array is returned on later calls. A value the caller sets on element 0 is therefore
    ''' what the next Fill(dataSet) uses.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IAppointmentAlterationsDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim AppointmentAlterationIDParam As DbParameter = dbFactory.CreateParameter()
            AppointmentAlterationIDParam.ParameterName = "AppointmentAlterationID"
            AppointmentAlterationIDParam.DbType = DbType.Int32
            fillDataParameters = New DbParameter() {AppointmentAlterationIDParam}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Writes each Added, Modified or Deleted row of a typed set inside one connection transaction.
    ''' Any exception rolls back every row already written and is rethrown, and the set's changes
    ''' are accepted only after Commit. A set that is not an AppointmentAlterationsDataSet,
    ''' including Nothing, raises ArgumentException with the 'nulldset' message.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IAppointmentAlterationsDataAdapter.Update
        InitializeMembers()

        AppointmentAlterationsSet = TryCast(dataSet, AppointmentAlterationsDataSet)
        connDefault = dsDefault.GetReadWriteConnection(Me.DaCurrentTransaction)

        If Not AppointmentAlterationsSet Is Nothing Then

            Try
                connDefault.BeginTransaction()
                ' The loop variable is the field rowAppointmentAlterations itself, so the insert,
                ' update and delete helpers all act on it without needing parameters.
                For Each rowAppointmentAlterations In AppointmentAlterationsSet.AppointmentAlterations
                    If Deklarit.Data.Helpers.IsRowChanged(rowAppointmentAlterations) Then

                        ' ReadRow must run first. It sets Gx_mode and _Gxremove, trims the date,
                        ' and records the original values that the concurrency check compares
                        ' against.
                        ReadRowAppointmentalterations()
                        If (rowAppointmentAlterations.RowState = DataRowState.Added) Then
                            InsertAppointmentalterations()
                        Else
                            ' _Gxremove is True only for Deleted rows; any other changed row that
                            ' is not Added goes through the UPDATE.
                            If (_Gxremove = True) Then
                                Me.Delete()
                            Else
                                UpdateAppointmentalterations()
                            End If
                        End If
                    End If
                Next

                connDefault.Commit()

                ' AcceptChanges after Commit clears row states: inserted rows keep the identity
                ' written into them, and rows marked Deleted leave the set.
                dataSet.AcceptChanges()
            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            ' This branch has no Try, so the store is disposed here before the exception leaves.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If

        Return 0
    End Function

#End Region

#Region "Row procedures"

    ''' <summary>
    ''' The scan has already filled the row's columns; this only attaches the row to the typed
    ''' table.
    ''' </summary>
    Private Sub LoadRowAppointmentalterations()
        AddRowAppointmentalterations()
    End Sub

    ''' <summary>
    ''' Gx_mode is derived from the row state by Mode.FromRowState. It is later passed to the
    ''' Updating event and tested against Insert in the concurrency check.
    ''' </summary>
    Private Sub ReadRowAppointmentalterations()
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowAppointmentAlterations.RowState)
        If Not rowAppointmentAlterations.RowState = DataRowState.Deleted Then
            ' Milliseconds are dropped from the date before anything is written or compared.
            ' Deleted rows are skipped because the current values of a Deleted row cannot be read.
            rowAppointmentAlterations("AppointmentAlteredDate") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowAppointmentAlterations("AppointmentAlteredDate"))
        End If

        ' For existing rows, the Original version holds what was read from the database, which is
        ' what the concurrency check must match. An Added row has no Original version, so its
        ' current values are recorded instead.
        If Not rowAppointmentAlterations.RowState = DataRowState.Added Then
            m__AppointmentID_OriginalOriginal = rowAppointmentAlterations("AppointmentID_Original", DataRowVersion.Original)
            m__AppointmentID_NewOriginal = rowAppointmentAlterations("AppointmentID_New", DataRowVersion.Original)
            m__AppointmentAlteredDateOriginal = rowAppointmentAlterations("AppointmentAlteredDate", DataRowVersion.Original)
            m__AppointmentAlteredByOriginal = rowAppointmentAlterations("AppointmentAlteredBy", DataRowVersion.Original)
            m__AppointmentAlterationReasonOriginal = rowAppointmentAlterations("AppointmentAlterationReason", DataRowVersion.Original)
            m__ClientGUIDOriginal = rowAppointmentAlterations("ClientGUID", DataRowVersion.Original)
        Else
            m__AppointmentID_OriginalOriginal = rowAppointmentAlterations("AppointmentID_Original")
            m__AppointmentID_NewOriginal = rowAppointmentAlterations("AppointmentID_New")
            m__AppointmentAlteredDateOriginal = rowAppointmentAlterations("AppointmentAlteredDate")
            m__AppointmentAlteredByOriginal = rowAppointmentAlterations("AppointmentAlteredBy")
            m__AppointmentAlterationReasonOriginal = rowAppointmentAlterations("AppointmentAlterationReason")
            m__ClientGUIDOriginal = rowAppointmentAlterations("ClientGUID")
        End If
        _Gxremove = (rowAppointmentAlterations.RowState = DataRowState.Deleted)

        ' Later steps cannot read a Deleted row's current values, so they work on the copy that
        ' CloneOriginalDataRow builds from its original values.
        If _Gxremove Then
            rowAppointmentAlterations = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowAppointmentAlterations), AppointmentAlterationsDataSet.AppointmentAlterationsRow)
        End If
    End Sub

    ''' <summary>
    ''' Guid.Empty is rejected before any write, with EmptyNotAllowedException carrying the
    ''' 'notnullempty' text and the caption Client GUID.
    ''' </summary>
    Private Sub CheckExtendedTableAppointmentalterations()
        If Guid.Empty.Equals(rowAppointmentAlterations.ClientGUID) Then
            ' Table:'Client', FK:'Clientguid' 
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Runs only after the database has flagged a foreign key error. If the ClientGUID is missing
    ''' from Client, it throws ClientForeignKeyNotFoundException; if the client exists, it raises
    ''' the generic ForeignKeyNotFoundException. It never returns normally.
    ''' </summary>
    Private Sub CheckIntegrityErrorsAppointmentalterations()
        ' Table: 'Client', FK: 'clientguid'


        Dim cmCheck As ReadWriteCommand
        Dim rdCheck As IDataReader

        cmCheck = connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        If cmCheck.IDbCommand.Parameters.Count = 0 Then
            cmCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmCheck.SetParameterGuid(0, rowAppointmentAlterations("ClientGUID"))

        rdCheck = cmCheck.FetchData()

        If Not cmCheck.HasMoreRows Then
            rdCheck.Close()
            Throw New ClientForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
        End If

        rdCheck.Close()

        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

    ''' <summary>
    ''' Reads one row by key into the current row, copying the columns by position, and sets
    ''' RcdFound5 to 1 when the row exists or 0 when it does not.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        ' Primary Key Command
        Dim cmUpdateLock As ReadWriteCommand
        Dim rdUpdateLock As IDataReader

        cmUpdateLock = connDefault.GetCommand("SELECT [AppointmentAlterationID], [AppointmentID_Original], [AppointmentID_New], [AppointmentAlteredDate], [AppointmentAlteredBy], [AppointmentAlterationReason], [ClientGUID] FROM [AppointmentAlterations] WITH (NOLOCK) WHERE [AppointmentAlterationID] = @AppointmentAlterationID ", False)

        If cmUpdateLock.IDbCommand.Parameters.Count = 0 Then
            cmUpdateLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationID", DbType.Int32))

        End If

        cmUpdateLock.SetParameter(0, rowAppointmentAlterations("AppointmentAlterationID"))

        rdUpdateLock = cmUpdateLock.FetchData()

        If cmUpdateLock.HasMoreRows Then

            RcdFound5 = 1
            rowAppointmentAlterations("AppointmentAlterationID") = dsDefault.Db.GetInt32(rdUpdateLock, 0)
            rowAppointmentAlterations("AppointmentID_Original") = dsDefault.Db.GetInt32(rdUpdateLock, 1)
            rowAppointmentAlterations("AppointmentID_New") = dsDefault.Db.GetInt32(rdUpdateLock, 2)
            rowAppointmentAlterations("AppointmentAlteredDate") = dsDefault.Db.GetDateTime(rdUpdateLock, 3)
            rowAppointmentAlterations("AppointmentAlteredBy") = dsDefault.Db.GetInt32(rdUpdateLock, 4)
            rowAppointmentAlterations("AppointmentAlterationReason") = dsDefault.Db.GetInt32(rdUpdateLock, 5)
            rowAppointmentAlterations("ClientGUID") = dsDefault.Db.GetGuidNE(rdUpdateLock, 6)

            sMode5 = Gx_mode
            Gx_mode = System.Data.StatementType.Select

            Gx_mode = sMode5


        Else

            RcdFound5 = 0

        End If
        rdUpdateLock.Close()
    End Sub

    ''' <summary>
    ''' Inserts skip the check. Updates and deletes read the stored row WITH (UPDLOCK), which holds
    ''' an update lock until the surrounding transaction ends, so no other writer can change the row
    ''' between this check and the write that follows.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyAppointmentalterations()

        If Not Gx_mode = StatementType.Insert Then

            ' Optimistic Concurrency Control
            Dim cmOptimisticConcurrency As ReadWriteCommand
            Dim rdOptimisticConcurrency As IDataReader

            cmOptimisticConcurrency = connDefault.GetCommand("SELECT [AppointmentAlterationID], [AppointmentID_Original], [AppointmentID_New], [AppointmentAlteredDate], [AppointmentAlteredBy], [AppointmentAlterationReason], [ClientGUID] FROM [AppointmentAlterations] WITH (UPDLOCK) WHERE [AppointmentAlterationID] = @AppointmentAlterationID ", False)

            If cmOptimisticConcurrency.IDbCommand.Parameters.Count = 0 Then

                cmOptimisticConcurrency.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationID", DbType.Int32))

            End If

            cmOptimisticConcurrency.SetParameter(0, rowAppointmentAlterations("AppointmentAlterationID"))

            rdOptimisticConcurrency = cmOptimisticConcurrency.FetchData()

            ' When the command reports Locked, the reader is closed and
            ' AppointmentAlterationsDataLockedException is thrown with the 'lock' message.
            If cmOptimisticConcurrency.Locked Then
                rdOptimisticConcurrency.Close()
                Throw New AppointmentAlterationsDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("AppointmentAlterations")))

            End If

            Me._Condition = False

            ' A missing row, for example one deleted by another user, counts as changed, and so
            ' does any column that differs from the value ReadRow recorded. Dates are compared
            ' with DateTimeUtil.ObjectDateTimeEquals, and ClientGUID is tested separately below.
            If Not cmOptimisticConcurrency.HasMoreRows() _
                OrElse Not m__AppointmentID_OriginalOriginal.Equals(dsDefault.Db.GetInt32(rdOptimisticConcurrency, 1)) _
                OrElse Not m__AppointmentID_NewOriginal.Equals(dsDefault.Db.GetInt32(rdOptimisticConcurrency, 2)) _
                OrElse Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(m__AppointmentAlteredDateOriginal, dsDefault.Db.GetDateTime(rdOptimisticConcurrency, 3)) _
                OrElse Not m__AppointmentAlteredByOriginal.Equals(dsDefault.Db.GetInt32(rdOptimisticConcurrency, 4)) _
                OrElse Not m__AppointmentAlterationReasonOriginal.Equals(dsDefault.Db.GetInt32(rdOptimisticConcurrency, 5)) Then

                _Condition = True

            End If

            ' A change in any column, or a ClientGUID mismatch, closes the reader and throws
            ' AppointmentAlterationsDataChangedException with the 'waschg' message.
            If (Me._Condition OrElse (Not m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(rdOptimisticConcurrency, 6)))) Then

                rdOptimisticConcurrency.Close()
                Throw New AppointmentAlterationsDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("AppointmentAlterations")))

            End If

            rdOptimisticConcurrency.Close()
        End If
    End Sub

    ''' <summary>
    ''' The order matters. The concurrency call (which does nothing in insert mode), the empty-GUID
    ''' check and the Updating event all run before the INSERT, so a check or an event handler can
    ''' stop the write by throwing.
    ''' </summary>
    Private Sub InsertAppointmentalterations()
        Dim cmInsert As ReadWriteCommand
        Dim rdInsert As IDataReader

        CheckOptimisticConcurrencyAppointmentalterations()

        CheckExtendedTableAppointmentalterations()

        AfterConfirmAppointmentalterations()

        ' SCOPE_IDENTITY() returns the identity created by this INSERT in the same scope, so
        ' inserts done by triggers do not affect it. It comes back as a decimal, hence GetDecimal
        ' followed by Convert.ToInt32.
        cmInsert = connDefault.GetCommand("INSERT INTO [AppointmentAlterations] ([AppointmentID_Original], [AppointmentID_New], [AppointmentAlteredDate], [AppointmentAlteredBy], [AppointmentAlterationReason], [ClientGUID]) VALUES (@AppointmentID_Original, @AppointmentID_New, @AppointmentAlteredDate, @AppointmentAlteredBy, @AppointmentAlterationReason, @ClientGUID); SELECT SCOPE_IDENTITY()", False)
        If cmInsert.IDbCommand.Parameters.Count = 0 Then
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentID_Original", DbType.Int32))
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentID_New", DbType.Int32))
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlteredDate", DbType.DateTime))
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlteredBy", DbType.Int32))
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationReason", DbType.Int32))
            cmInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If

        ' With DupKey and ForeignKeyError in the mask, these two errors are read from the
        ' command's flags below.
        cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.DupKey
        cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError
        cmInsert.SetParameter(0, rowAppointmentAlterations("AppointmentID_Original"))
        cmInsert.SetParameter(1, rowAppointmentAlterations("AppointmentID_New"))
        cmInsert.SetParameterDateTimeObject(2, rowAppointmentAlterations("AppointmentAlteredDate"))
        cmInsert.SetParameter(3, rowAppointmentAlterations("AppointmentAlteredBy"))
        cmInsert.SetParameter(4, rowAppointmentAlterations("AppointmentAlterationReason"))
        cmInsert.SetParameterGuid(5, rowAppointmentAlterations("ClientGUID"))

        rdInsert = cmInsert.FetchData()

        ' The new key is read only when neither flag is set, since a failed insert produces no
        ' identity. It is written into the row so the caller's set holds the database key.
        If Not cmInsert.ForeignKeyError AndAlso Not cmInsert.DupKey Then
            rowAppointmentAlterations.AppointmentAlterationID = Convert.ToInt32(rdInsert.GetDecimal(0))
        End If
        If rdInsert IsNot Nothing Then
            rdInsert.Close()
        End If
        ' A foreign key failure ends in CheckIntegrityErrors, which always throws. A duplicate key
        ' raises DuplicateKeyException with the 'noupdate' message.
        If cmInsert.ForeignKeyError Then
            CheckIntegrityErrorsAppointmentalterations()
        End If
        If cmInsert.DupKey Then
            Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        ' Fires only after a successful insert, carrying the row with its new key.
        OnAppointmentAlterationsUpdated(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, StatementType.Insert))

        EndLevelAppointmentalterations()

    End Sub

    ''' <summary>
    ''' Follows the same sequence as the insert, but here the concurrency check really runs under
    ''' UPDLOCK. The key is bound last, at index 6, to match the seventh parameter added, which is
    ''' the one in the WHERE clause.
    ''' </summary>
    Private Sub UpdateAppointmentalterations()
        Dim cmUpdate As ReadWriteCommand

        CheckOptimisticConcurrencyAppointmentalterations()

        CheckExtendedTableAppointmentalterations()

        AfterConfirmAppointmentalterations()

        cmUpdate = connDefault.GetCommand("UPDATE [AppointmentAlterations] SET [AppointmentID_Original]=@AppointmentID_Original, [AppointmentID_New]=@AppointmentID_New, [AppointmentAlteredDate]=@AppointmentAlteredDate, [AppointmentAlteredBy]=@AppointmentAlteredBy, [AppointmentAlterationReason]=@AppointmentAlterationReason, [ClientGUID]=@ClientGUID  WHERE [AppointmentAlterationID] = @AppointmentAlterationID", False)
        If cmUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentID_Original", DbType.Int32))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentID_New", DbType.Int32))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlteredDate", DbType.DateTime))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlteredBy", DbType.Int32))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationReason", DbType.Int32))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            cmUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationID", DbType.Int32))
        End If

        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.DupKey
        cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError

        cmUpdate.SetParameter(0, rowAppointmentAlterations("AppointmentID_Original"))
        cmUpdate.SetParameter(1, rowAppointmentAlterations("AppointmentID_New"))
        cmUpdate.SetParameterDateTimeObject(2, rowAppointmentAlterations("AppointmentAlteredDate"))
        cmUpdate.SetParameter(3, rowAppointmentAlterations("AppointmentAlteredBy"))
        cmUpdate.SetParameter(4, rowAppointmentAlterations("AppointmentAlterationReason"))
        cmUpdate.SetParameterGuid(5, rowAppointmentAlterations("ClientGUID"))
        cmUpdate.SetParameter(6, rowAppointmentAlterations("AppointmentAlterationID"))

        cmUpdate.ExecuteStmt()

        ' Only the foreign key flag is checked after the statement; when it is set,
        ' CheckIntegrityErrors throws.
        If cmUpdate.ForeignKeyError Then
            CheckIntegrityErrorsAppointmentalterations()
        End If
        OnAppointmentAlterationsUpdated(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, StatementType.Update))

        EndLevelAppointmentalterations()
    End Sub

    ''' <summary>
    ''' Works on the copy ReadRow made from the original values. The concurrency check compares it
    ''' with the stored row, the Updating event fires, the DELETE runs, the Updated event fires, and
    ''' the copy is then marked deleted. Gx_mode is restored from sMode5 at the end.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete

        Dim cmDelete As ReadWriteCommand

        CheckOptimisticConcurrencyAppointmentalterations()

        AfterConfirmAppointmentalterations()

        cmDelete = connDefault.GetCommand("DELETE FROM [AppointmentAlterations]  WHERE [AppointmentAlterationID] = @AppointmentAlterationID", False)
        If cmDelete.IDbCommand.Parameters.Count = 0 Then
            cmDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationID", DbType.Int32))
        End If

        cmDelete.ErrorMask = cmDelete.ErrorMask Or Deklarit.Data.ErrorMask.DupKey

        cmDelete.SetParameter(0, rowAppointmentAlterations("AppointmentAlterationID"))


        cmDelete.ExecuteStmt()
        OnAppointmentAlterationsUpdated(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, StatementType.Delete))

        rowAppointmentAlterations.Delete()

        sMode5 = Gx_mode
        Gx_mode = StatementType.Delete

        EndLevelAppointmentalterations()
        Gx_mode = sMode5
    End Sub

    ''' <summary>
    ''' IsModified is reset to 0 here.
    ''' </summary>
    Private Sub EndLevelAppointmentalterations()
        IsModified = 0
    End Sub

#End Region

#Region "Scan procedures"

    ''' <summary>
    ''' Builds the SELECT text in one of three shapes from startRow and maxRows. maxRows -1 gives an
    ''' unlimited query, and startRow 0 with maxRows 5 gives SELECT TOP 5. startRow 10 with maxRows
    ''' 5 numbers the rows with ROW_NUMBER ordered by AppointmentAlterationID and keeps DK_PAGENUM
    ''' 11 to 15. Only these integers are joined into the text; the key is bound as a parameter.
    ''' </summary>
    Private Sub ScanByAppointmentAlterationID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Using cursor Appointmentalterations
        m_WhereString = " WHERE TM1.[AppointmentAlterationID] = @AppointmentAlterationID"


        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString5 & "  FROM [AppointmentAlterations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AppointmentAlterationID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString5 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentAlterationID] ) AS DK_PAGENUM   FROM [AppointmentAlterations] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString5 & " FROM [AppointmentAlterations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AppointmentAlterationID] "

        End If

        cmAppointmentAlterationsSelect5 = connDefault.GetCommand(scmdbuf, False)
        If cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentAlterationID", DbType.Int32))

        End If

        cmAppointmentAlterationsSelect5.SetParameter(0, rowAppointmentAlterations("AppointmentAlterationID"))

        AppointmentAlterationsSelect5 = cmAppointmentAlterationsSelect5.FetchData()

        ' ScanLoad uses HasMoreRows as left by FetchData: it copies the first row, if there is
        ' one, and sets RcdFound5 to 1. LoadData then walks the remaining rows.
        RcdFound5 = 0
        ScanLoadAppointmentalterations()
        LoadDataAppointmentalterations(maxRows)

    End Sub

    ''' <summary>
    ''' Uses the same three query shapes as ScanByAppointmentAlterationID, filtered by the
    ''' ClientGUID of the detached row the caller prepared.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Using cursor Appointmentalterations
        m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"


        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString5 & "  FROM [AppointmentAlterations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AppointmentAlterationID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString5 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentAlterationID] ) AS DK_PAGENUM   FROM [AppointmentAlterations] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString5 & " FROM [AppointmentAlterations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AppointmentAlterationID] "

        End If

        cmAppointmentAlterationsSelect5 = connDefault.GetCommand(scmdbuf, False)
        If cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))

        End If

        cmAppointmentAlterationsSelect5.SetParameterGuid(0, rowAppointmentAlterations("ClientGUID"))

        AppointmentAlterationsSelect5 = cmAppointmentAlterationsSelect5.FetchData()

        RcdFound5 = 0
        ScanLoadAppointmentalterations()
        LoadDataAppointmentalterations(maxRows)

    End Sub

    ''' <summary>
    ''' Whole-table variant: m_WhereString is empty, so no parameter is added or bound.
    ''' </summary>
    Private Sub ScanStartAppointmentalterations(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Using cursor Appointmentalterations
        m_WhereString = ""


        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString5 & "  FROM [AppointmentAlterations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AppointmentAlterationID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString5 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentAlterationID] ) AS DK_PAGENUM   FROM [AppointmentAlterations] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString5 & " FROM [AppointmentAlterations] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[AppointmentAlterationID] "

        End If

        cmAppointmentAlterationsSelect5 = connDefault.GetCommand(scmdbuf, False)

        AppointmentAlterationsSelect5 = cmAppointmentAlterationsSelect5.FetchData()

        RcdFound5 = 0
        ScanLoadAppointmentalterations()
        LoadDataAppointmentalterations(maxRows)
    End Sub

    ''' <summary>
    ''' Moves the shared reader on and stores whether a row was read in HasMoreRows, which ScanLoad
    ''' tests. At the end of the data RcdFound5 stays 0, and that stops the LoadData loop.
    ''' </summary>
    Private Sub ScanNextAppointmentalterations()
        cmAppointmentAlterationsSelect5.HasMoreRows = AppointmentAlterationsSelect5.Read()
        RcdFound5 = 0

        ScanLoadAppointmentalterations()
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into rowAppointmentAlterations by ordinal, following the
    ''' order of m_SelectString5. The extra DK_PAGENUM column of the paged query comes last and is
    ''' never read.
    ''' </summary>
    Private Sub ScanLoadAppointmentalterations()
        Gx_mode = StatementType.Select

        If cmAppointmentAlterationsSelect5.HasMoreRows Then

            RcdFound5 = 1
            rowAppointmentAlterations("AppointmentAlterationID") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 0)
            rowAppointmentAlterations("AppointmentID_Original") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 1)
            rowAppointmentAlterations("AppointmentID_New") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 2)
            rowAppointmentAlterations("AppointmentAlteredDate") = dsDefault.Db.GetDateTime(AppointmentAlterationsSelect5, 3)
            rowAppointmentAlterations("AppointmentAlteredBy") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 4)
            rowAppointmentAlterations("AppointmentAlterationReason") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 5)
            rowAppointmentAlterations("ClientGUID") = dsDefault.Db.GetGuidNE(AppointmentAlterationsSelect5, 6)
        End If
    End Sub

    ''' <summary>
    ''' Closes the shared reader, freeing the connection for the next command.
    ''' </summary>
    Private Sub ScanEndAppointmentalterations()
        AppointmentAlterationsSelect5.Close()
    End Sub

#End Region

#Region "After Confirm procedures"

    ''' <summary>
    ''' Raises Updating with the current row and Gx_mode before each write. A handler that throws
    ''' stops the write and, inside Update, causes a rollback.
    ''' </summary>
    Private Sub AfterConfirmAppointmentalterations()
        OnAppointmentAlterationsUpdating(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, Gx_mode))
    End Sub

#End Region

#Region "Create Row procedures"

    ''' <summary>
    ''' Creates a detached row for the next reader row to fill; it joins the table only through
    ''' AddRow.
    ''' </summary>
    Private Sub CreateNewRowAppointmentalterations()
        rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
    End Sub

#End Region

#Region "Load Childs procedures"

    ''' <summary>
    ''' EnforceConstraints is saved before the load and restored after it. BeginLoadData and
    ''' EndLoadData around the scan suspend notifications, index maintenance and constraints while
    ''' rows arrive.
    ''' </summary>
    Private Sub LoadChildAppointmentalterations(ByVal startRow As Integer, ByVal maxRows As Integer)

        CreateNewRowAppointmentalterations()

        Dim isRowChangeTrackingEnabled As Boolean = AppointmentAlterationsSet.EnforceConstraints
        AppointmentAlterationsSet.AppointmentAlterations.BeginLoadData()
        ScanStartAppointmentalterations(startRow, maxRows)
        AppointmentAlterationsSet.AppointmentAlterations.EndLoadData()
        AppointmentAlterationsSet.EnforceConstraints = isRowChangeTrackingEnabled
    End Sub

    ''' <summary>
    ''' First copies the current reader row again, then loops: add the row, create a new one, read
    ''' the next. The loop stops at the end of the data or when actualRows equals maxRows, and with
    ''' maxRows -1 it never equals, so every row loads. For example, with 5 matching rows and
    ''' maxRows 2, two rows are added. RcdFound5 ends at 1 whenever at least one row was added.
    ''' </summary>
    Private Sub LoadDataAppointmentalterations(ByVal maxRows As Integer)
        Dim actualRows As Integer
        actualRows = 0
        If RcdFound5 <> 0 Then
            ScanLoadAppointmentalterations()
            Do While RcdFound5 <> 0 AndAlso actualRows <> maxRows
                actualRows += 1
                LoadRowAppointmentalterations()
                CreateNewRowAppointmentalterations()
                ScanNextAppointmentalterations()
            Loop
        End If
        If actualRows > 0 Then
            RcdFound5 = 1
        End If

        ScanEndAppointmentalterations()
        ' The field is pointed at the table's last row, so it refers to a row in the set rather
        ' than the unused one left by the final CreateNewRow.
        If Me.AppointmentAlterationsSet.AppointmentAlterations.Count > 0 Then
            Me.rowAppointmentAlterations = Me.AppointmentAlterationsSet.AppointmentAlterations.Item(Me.AppointmentAlterationsSet.AppointmentAlterations.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same load bracket as LoadChild, with the caller's detached row supplying the key.
    ''' The field ends on the last row of the table.
    ''' </summary>
    Private Sub LoadByAppointmentAlterationID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim isRowChangeTrackingEnabled As Boolean = AppointmentAlterationsSet.EnforceConstraints
        AppointmentAlterationsSet.AppointmentAlterations.BeginLoadData()
        ScanByAppointmentAlterationID(startRow, maxRows)
        AppointmentAlterationsSet.AppointmentAlterations.EndLoadData()
        AppointmentAlterationsSet.EnforceConstraints = isRowChangeTrackingEnabled

        If Me.AppointmentAlterationsSet.AppointmentAlterations.Count > 0 Then
            Me.rowAppointmentAlterations = Me.AppointmentAlterationsSet.AppointmentAlterations.Item(Me.AppointmentAlterationsSet.AppointmentAlterations.Count - 1)
        End If

    End Sub

    ''' <summary>
    ''' Client variant of LoadByAppointmentAlterationID, with the ClientGUID coming from the
    ''' caller's detached row.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim isRowChangeTrackingEnabled As Boolean = AppointmentAlterationsSet.EnforceConstraints
        AppointmentAlterationsSet.AppointmentAlterations.BeginLoadData()
        ScanByClientGUID(startRow, maxRows)
        AppointmentAlterationsSet.AppointmentAlterations.EndLoadData()
        AppointmentAlterationsSet.EnforceConstraints = isRowChangeTrackingEnabled

        If Me.AppointmentAlterationsSet.AppointmentAlterations.Count > 0 Then
            Me.rowAppointmentAlterations = Me.AppointmentAlterationsSet.AppointmentAlterations.Item(Me.AppointmentAlterationsSet.AppointmentAlterations.Count - 1)
        End If

    End Sub

#End Region

#Region "Add Row procedures"

    Private Sub AddRowAppointmentalterations()
        AppointmentAlterationsSet.AppointmentAlterations.AddAppointmentAlterationsRow(rowAppointmentAlterations)
    End Sub

#End Region

    ''' <summary>
    ''' Raised after each successful insert, update or delete, with the row and the StatementType of
    ''' the write.
    ''' </summary>
    Public Event AppointmentAlterationsUpdated As AppointmentAlterationsUpdateEventHandler

    Private Sub OnAppointmentAlterationsUpdated(ByVal e As AppointmentAlterationsEventArgs)
        If Not AppointmentAlterationsUpdatedEvent Is Nothing Then
            RaiseEvent AppointmentAlterationsUpdated(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Raised before each write from AfterConfirm; handlers run inside the Update transaction.
    ''' </summary>
    Public Event AppointmentAlterationsUpdating As AppointmentAlterationsUpdateEventHandler

    Private Sub OnAppointmentAlterationsUpdating(ByVal e As AppointmentAlterationsEventArgs)
        If Not AppointmentAlterationsUpdatingEvent Is Nothing Then
            RaiseEvent AppointmentAlterationsUpdating(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Carries the row being written and the kind of write. A handler may reassign Row, but the
    ''' adapter keeps working on its own field.
    ''' </summary>
    Public Class AppointmentAlterationsEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As AppointmentAlterationsDataSet.AppointmentAlterationsRow, ByVal statementType As StatementType)
            Me.m_dataRow = row
            Me.m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property
        Private m_statementType As StatementType

        Public Property Row() As AppointmentAlterationsDataSet.AppointmentAlterationsRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As AppointmentAlterationsDataSet.AppointmentAlterationsRow)
                m_dataRow = Value
            End Set
        End Property
        Private m_dataRow As AppointmentAlterationsDataSet.AppointmentAlterationsRow
    End Class

    ''' <summary>
    ''' Signature shared by both the Updating and the Updated events.
    ''' </summary>
    Public Delegate Sub AppointmentAlterationsUpdateEventHandler( _
       ByVal sender As Object, _
       ByVal e As AppointmentAlterationsEventArgs)

#Region "Cleanup"
    ''' <summary>
    ''' External Cleanup.
    ''' Can be accessed by BLL
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub Cleanup()
        ' Disposes the DataStore made by InitializeMembers. Each public method calls this when it
        ' finishes, so every call builds a new store.
        dsDefault.Dispose()
    End Sub
#End Region

#Region " Data Access Methods "

    ''' <summary>
    ''' Deklarit message texts, looked up by keys such as 'inex', 'lock', 'waschg' and 'noupdate'.
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Localized table names from the "Tables" resource of this assembly, used to fill in those
    ''' messages.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' SQL text most recently built by a Scan method.
    ''' </summary>
    Private scmdbuf As String
    Private recordCount As Integer
    ''' <summary>
    ''' Original column values recorded by ReadRow and compared by the concurrency check. Initialize
    ''' sets each one to a new Object, so nothing carries over from an earlier call.
    ''' </summary>
    Private m__AppointmentID_OriginalOriginal As Object
    Private m__AppointmentID_NewOriginal As Object
    Private m__AppointmentAlteredDateOriginal As Object
    Private m__AppointmentAlteredByOriginal As Object
    Private m__AppointmentAlterationReasonOriginal As Object
    Private m__ClientGUIDOriginal As Object
    ''' <summary>
    ''' Statement kind of the current step, derived from the row state in ReadRow and set to Select
    ''' or Delete by the scan and delete paths.
    ''' </summary>
    Private Gx_mode As StatementType
    Private _Gxremove As Boolean
    Private _Condition As Boolean
    ''' <summary>
    ''' 1 when the last scan or load found at least one row, 0 otherwise;
    ''' FillByAppointmentAlterationID returns it as a Boolean.
    ''' </summary>
    Private RcdFound5 As System.Int16
    Private IsModified As System.Int16

    ''' <summary>
    ''' Holds Gx_mode while Delete changes it, so the earlier value can be put back.
    ''' </summary>
    Private sMode5 As StatementType
    ''' <summary>
    ''' Column list shared by every Scan query; its order fixes the ordinals 0 to 6 that ScanLoad
    ''' and GetByPrimaryKey read.
    ''' </summary>
    Private ReadOnly m_SelectString5 As String = "TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID]"
    ''' <summary>
    ''' WHERE clause of the current scan, or empty for the whole-table scan.
    ''' </summary>
    Private m_WhereString As String

    ''' <summary>
    ''' Connection obtained from the store for the current transaction; it is reassigned on each
    ''' call.
    ''' </summary>
    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' Command and reader for the per-client count.
    ''' </summary>
    Private cmAppointmentAlterationsSelect1 As ReadWriteCommand
    Private AppointmentAlterationsSelect1 As IDataReader
    ''' <summary>
    ''' Command and reader for the whole-table count.
    ''' </summary>
    Private cmAppointmentAlterationsSelect2 As ReadWriteCommand
    Private AppointmentAlterationsSelect2 As IDataReader
    ''' <summary>
    ''' Command and reader shared by the Scan methods, ScanNext and ScanEnd, so only one scan can be
    ''' open at a time.
    ''' </summary>
    Private cmAppointmentAlterationsSelect5 As ReadWriteCommand
    Private AppointmentAlterationsSelect5 As IDataReader


    ''' <summary>
    ''' The row every helper reads and writes: a detached row while scanning, a table row during
    ''' Update, or the clone during a delete.
    ''' </summary>
    Private rowAppointmentAlterations As AppointmentAlterationsDataSet.AppointmentAlterationsRow


    ''' <summary>
    ''' Store created per call by InitializeMembers and disposed by Cleanup.
    ''' </summary>
    Private dsDefault As DataStore

    ''' <summary>
    ''' Resets all state, then builds a new store from the configured connection string and the
    ''' transaction slot name. It must run before GetReadWriteConnection, and callers reassign
    ''' AppointmentAlterationsSet afterwards, since this assigns an empty set.
    ''' </summary>
    Private Sub InitializeMembers()
        AppointmentAlterationsSet = New AppointmentAlterationsDataSet()
        Initialize()

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Clears the flags, the SQL buffers and the recorded originals, and loads both resource
    ''' managers.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
        RcdFound5 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__AppointmentID_OriginalOriginal = New Object
        m__AppointmentID_NewOriginal = New Object
        m__AppointmentAlteredDateOriginal = New Object
        m__AppointmentAlteredByOriginal = New Object
        m__AppointmentAlterationReasonOriginal = New Object
        m__ClientGUIDOriginal = New Object
        _Condition = False
        IsModified = 0
        m_WhereString = ""

        ' With no transaction set on the adapter, the one stored in the thread's named data slot
        ' is adopted, so work started elsewhere on the same thread joins it. If that slot holds
        ' Nothing, the adapter runs without a transaction.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)

        End If
    End Sub

#End Region

#Region " GeneXus Exceptions "

    ''' <summary>
    ''' Thrown by the keyed Fill when no row has the requested key. The protected constructor taking
    ''' SerializationInfo lets the exception be rebuilt when it is deserialized.
    ''' </summary>
    <Serializable()> _
   Public Class AppointmentAlterationsNotFoundException
        Inherits Deklarit.DataNotFoundException

#Region "Standard Constructors"
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)

        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub
#End Region

#Region "Security Serialization"
        ''' <summary>
        '''  Override inherited serialization security
        ''' </summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        ''' <remarks> </remarks>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
#End Region
    End Class

    ''' <summary>
    ''' Thrown when a written row's ClientGUID has no matching row in Client.
    ''' </summary>
    <Serializable()> _
   Public Class ClientForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

#Region "Standard Constructors"
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)

        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub
#End Region

#Region "Security Serialization"
        ''' <summary>
        '''  Override inherited serialization security
        ''' </summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        ''' <remarks> </remarks>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
#End Region
    End Class

    ''' <summary>
    ''' Thrown after a foreign key error when the referenced client does exist.
    ''' </summary>
    <Serializable()> _
   Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

#Region "Standard Constructors"
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)

        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub
#End Region

#Region "Security Serialization"
        ''' <summary>
        '''  Override inherited serialization security
        ''' </summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        ''' <remarks> </remarks>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
#End Region
    End Class

    ''' <summary>
    ''' Thrown when the concurrency check's UPDLOCK read reports the row as locked.
    ''' </summary>
    <Serializable()> _
   Public Class AppointmentAlterationsDataLockedException
        Inherits Deklarit.DataLockedException
#Region "Standard Constructors"
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)

        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub
#End Region

#Region "Security Serialization"
        ''' <summary>
        '''  Override inherited serialization security
        ''' </summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        ''' <remarks> </remarks>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
#End Region
    End Class

    ''' <summary>
    ''' Thrown when the stored row is missing or differs from the original values recorded before an
    ''' update or delete.
    ''' </summary>
    <Serializable()> _
   Public Class AppointmentAlterationsDataChangedException
        Inherits Deklarit.DataChangedException
#Region "Standard Constructors"
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)

        End Sub

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)

        End Sub
#End Region

#Region "Security Serialization"
        ''' <summary>
        '''  Override inherited serialization security
        ''' </summary>
        ''' <param name="info"></param>
        ''' <param name="context"></param>
        ''' <remarks> </remarks>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
#End Region
    End Class

#End Region

End Class 'Appointment_alterations

End Namespace
