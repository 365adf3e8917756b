' Reads and writes the rows of an AppointmentAlterations typed dataset against a SQL Server
' Compact database through a Deklarit DataStore, and is compiled only when PocketPC is not
' defined. Every public entry point first calls InitializeMembers, which builds a fresh DataStore
' and resets the shared fields, then opens a connection tied to the current or thread-slot
' transaction, and finally disposes the store through Cleanup. Reads open one reader and copy each
' record into the shared rowAppointmentAlterations field, while LoadDataAppointmentalterations
' applies skip-and-take paging in memory. Update walks the changed rows inside one database
' transaction, sends each row to the insert, update or delete path, raises Updating before and
' Updated after each statement, and then commits or rolls back.
#If Not PocketPC Then
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports Microsoft.Practices.EnterpriseLibrary.Security
Imports System.Threading

Namespace MPBF.SQLCE
''' <summary>
''' Implements both the standard IDataAdapter contract and the typed adapter interface. Each call
''' reinitialises the fields below, so one call must finish before another starts on the same
''' instance.
''' </summary>
Public Class AppointmentAlterationsDataAdapter
    Implements System.Data.IDataAdapter,
        IAppointmentAlterationsDataAdapter

#Region " Variable Declarations "
    '**************************************
    ' Member variables associated with the DataSet
    Private AppointmentAlterationsSet As AppointmentAlterationsDataSet
    ''' <summary>
    ''' Set by callers through Transaction or, when left empty, picked up from the thread's named
    ''' data slot in Initialize. It is passed to GetReadWriteConnection on every call.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Works as the cursor row for the whole adapter: the scan methods fill it, the Load methods
    ''' add it to the table, and the Update loop points it at each changed row in turn.
    ''' </summary>
    Private rowAppointmentAlterations As AppointmentAlterationsDataSet.AppointmentAlterationsRow
    '**************************************

    '**************************************
    ' Parameter to use if we are returning a single object
    Private fillDataParameters() As SqlCeParameter
    '**************************************
#End Region

#Region " BOF Variable Declarations "
    ' Variables to execute an SQL Statement ( multiple times )
    ' ----------------------------------------------------
    ' resettable cursor prepared statements
    '
    '
    Private AppointmentAlterationsSelect1 As IDataReader
    ''' <summary>
    ''' Single-value reader for the unfiltered COUNT(*) query in GetInternalRecordCount.
    ''' </summary>
    Private AppointmentAlterationsSelect2 As IDataReader
    ''' <summary>
    ''' Shared reader for every row scan (by ID, by client or unfiltered). ScanNext and SkipNext
    ''' advance it, and ScanEnd closes it.
    ''' </summary>
    Private AppointmentAlterationsSelect5 As IDataReader


    ' resettable cursor standard sql statements
    '
    Private ReadOnly m_SelectString5 As String = "TM1.[AppointmentAlterationID], TM1.[AppointmentID_Original], TM1.[AppointmentID_New], TM1.[AppointmentAlteredDate], TM1.[AppointmentAlteredBy], TM1.[AppointmentAlterationReason], TM1.[ClientGUID]"

    ''' <summary>
    ''' Handler signature shared by both events; the args carry the affected row and the statement
    ''' type.
    ''' </summary>
    Public Delegate Sub AppointmentAlterationsUpdateEventHandler(ByVal sender As Object, ByVal e As AppointmentAlterationsEventArgs)

    ''' <summary>
    ''' Raised after each insert, update or delete statement runs, and before the row is treated as
    ''' finished.
    ''' </summary>
    Public Event AppointmentAlterationsUpdated As AppointmentAlterationsUpdateEventHandler
    ''' <summary>
    ''' Raised through AfterConfirmAppointmentalterations before each write statement, with Gx_mode
    ''' as the statement type.
    ''' </summary>
    Public Event AppointmentAlterationsUpdating As AppointmentAlterationsUpdateEventHandler

    ''' <summary>
    ''' Pre-edit column values captured by ReadRowAppointmentalterations. They come from the
    ''' Original row version for existing rows and from the current values for added rows.
    ''' </summary>
    Private m__AppointmentID_OriginalOriginal As Object
    Private m__AppointmentID_NewOriginal As Object
    Private m__AppointmentAlteredDateOriginal As Object
    Private m__AppointmentAlteredByOriginal As Object
    Private m__AppointmentAlterationReasonOriginal As Object
    Private m__ClientGUIDOriginal As Object

    ''' <summary>
    ''' Set to 1 when the current reader position holds a record and to 0 when the reader is
    ''' exhausted or empty. FillByAppointmentAlterationID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound5 As Short
    Private IsModified As Short
    ''' <summary>
    ''' Last value read by either COUNT(*) query; a NULL result is stored as 0.
    ''' </summary>
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private _Gxremove As Boolean

    ''' <summary>
    ''' Rebuilt on every public call by InitializeMembers and disposed by Cleanup, so it never
    ''' outlives one call.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmAppointmentAlterationsSelect1 As ReadWriteCommand
    Private cmAppointmentAlterationsSelect2 As ReadWriteCommand
    Private cmAppointmentAlterationsSelect5 As ReadWriteCommand

    ''' <summary>
    ''' Current statement kind. It is derived from the row state in ReadRowAppointmentalterations
    ''' and forced to Select while scanning or to Delete while deleting.
    ''' </summary>
    Dim Gx_mode As StatementType
    Dim sMode5 As StatementType
#End Region

#Region " Initialization "
    ''' <summary>
    ''' Discards any earlier typed dataset, resets the fields through Initialize, and then builds
    ''' the DataStore. The store is built last because Initialize may first copy the thread-slot
    ''' transaction into Transaction.
    ''' </summary>
    Private Sub InitializeMembers()
        AppointmentAlterationsSet = New AppointmentAlterationsDataSet()
        Initialize()

        ' The store combines the SQL Server Compact handler, the configured connection string and
        ' the transaction slot name that Initialize also reads.
        dsDefault = New DataStore( _
                New SqlCeHandler(), _
                Configuration.ConnectionString, _
                DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <summary>
    ''' Setting this before a call makes every later connection request join that transaction
    ''' instead of the one in the thread slot.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements IAppointmentAlterationsDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Passthrough, and the setter discards whatever value it receives.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is built on each read, so mappings added to it are never kept or
    ''' used.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Returns an array copy of the tables already in the dataset. It ignores schemaType and adds
    ''' no schema of its own.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function
#End Region

#Region " Fill "
    ' Fill Logic
    '
    Public Overridable Function Fill(ByVal dataSet As AppointmentAlterationsDataSet, ByVal dataRecord As IDataRecord) As Integer
        ' Both overloads take AppointmentAlterationID from the record, convert it with CInt, and
        ' hand it to the ID overload, which throws when no row matches.
        Return Fill(dataSet, CInt(dataRecord.Item("AppointmentAlterationID")))
    End Function
    Public Overridable Function Fill(ByVal dataSet As AppointmentAlterationsDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord.Item("AppointmentAlterationID")))
    End Function

    ''' <summary>
    ''' Turns the Boolean result of FillByAppointmentAlterationID into an exception. On success it
    ''' always returns 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AppointmentAlterationsDataSet, ByVal appointmentAlterationID As Integer) As Integer Implements IAppointmentAlterationsDataAdapter.Fill
        If Not (FillByAppointmentAlterationID(dataSet, appointmentAlterationID)) Then
            ' Formats the shared "inex" message with the localised table name from the Tables
            ' resources.
            Throw New AppointmentAlterationsNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointment Alterations")))

        End If
        Return 0
    End Function

    Public Overridable Function Fill(ByVal dataSet As AppointmentAlterationsDataSet) As Integer Implements IAppointmentAlterationsDataAdapter.Fill
        ' Takes this branch only after GetFillParameters has created the parameter array and a
        ' caller has set its value. The value's text must parse as an Integer, and the call then
        ' throws when that ID is missing.
        If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Try
                ' Here the setup sits inside the Try, so Cleanup also runs when InitializeMembers
                ' or the connection request fails.
                InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                AppointmentAlterationsSet = dataSet
                ' Start row 0 with maxRows -1 loads every record, because the take loop in
                ' LoadDataAppointmentalterations stops only when rows equals maxRows.
                LoadChildAppointmentalterations(0, -1)
                dataSet.AcceptChanges()

            Finally
                Cleanup()

            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The detached row created here only carries the key into the ScanByAppointmentAlterationID
    ''' parameter. It joins the table only if a record is found.
    ''' </summary>
    Public Overridable Function FillByAppointmentAlterationID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal appointmentAlterationID As Integer) As Boolean Implements IAppointmentAlterationsDataAdapter.FillByAppointmentAlterationID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            AppointmentAlterationsSet = dataSet

            ' The new row is not yet added to the table, so when nothing matches it is simply
            ' dropped.
            rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
            rowAppointmentAlterations.AppointmentAlterationID = appointmentAlterationID

            LoadByAppointmentAlterationID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' RcdFound5 stays 1 after a successful load because LoadDataAppointmentalterations sets it
        ' back to 1 whenever at least one row was added.
        If (RcdFound5 = 0) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads every row for the given client. The GUID goes into a detached row, and
    ''' ScanByClientGUID reads it from there as the parameter.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal clientGUID As Guid) As Integer Implements IAppointmentAlterationsDataAdapter.FillByClientGUID
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            AppointmentAlterationsSet = dataSet

            rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
            rowAppointmentAlterations.ClientGUID = clientGUID

            LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same as FillByClientGUID but passes startRow and maxRows on. For example, startRow 10 with
    ''' maxRows 5 loads the 11th to 15th matches in ID order.
    ''' </summary>
    Public Overridable Function FillPageByClientGUID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentAlterationsDataAdapter.FillPageByClientGUID

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            AppointmentAlterationsSet = dataSet

            rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
            rowAppointmentAlterations.ClientGUID = clientGUID

            LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts the rows for one client, and its Finally disposes the store even if the query throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IAppointmentAlterationsDataAdapter.GetRecordCountByClientGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmAppointmentAlterationsSelect1 = connDefault.GetNewCommand( _
            "SELECT COUNT(*) " & _
            "FROM [AppointmentAlterations] WHERE [ClientGUID] = ? ", False)
        ' Parameters are added only when the command has none, so a command that already has its
        ' parameter is not given a second one.
        If (cmAppointmentAlterationsSelect1.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentAlterationsSelect1.IDbCommand.Parameters.Add( _
                New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If

        cmAppointmentAlterationsSelect1.SetParameterGuid(0, clientGUID)
        AppointmentAlterationsSelect1 = cmAppointmentAlterationsSelect1.FetchData()

        ' COUNT(*) is read from column 0, and a NULL there is treated as 0.
        If (AppointmentAlterationsSelect1.IsDBNull(0)) Then
            recordCount = 0
        Else
            recordCount = AppointmentAlterationsSelect1.GetInt32(0)
        End If

        AppointmentAlterationsSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' A plain DataSet is loaded through a temporary typed dataset and then merged in, so callers
    ''' may pass either kind.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, _
        IAppointmentAlterationsDataAdapter.Fill
        AppointmentAlterationsSet = TryCast(dataSet, AppointmentAlterationsDataSet)
        If Not (AppointmentAlterationsSet Is Nothing) Then
            Return Fill(AppointmentAlterationsSet)
        Else
            ' If AppointmentAlterationsSet is nothing we should create a new
            ' dataset of type AppointmentAlterationsDataSet and fill it. 
            ' This is done for making life more easy for the users of the adapter.

            AppointmentAlterationsSet = New AppointmentAlterationsDataSet()
            Fill(AppointmentAlterationsSet)
            ' Merge copies the loaded rows into the caller's dataset. Their row state comes from
            ' the temporary set, which Fill has already accepted.
            dataSet.Merge(AppointmentAlterationsSet)
            Return 0
        End If

    End Function
#End Region

#Region " Fill Page "
    ' Fill Logic
    '
    Public Overridable Function FillPage(ByVal dataSet As AppointmentAlterationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IAppointmentAlterationsDataAdapter.FillPage
        ' Loads the unfiltered table page by page. Skipping and limiting happen in
        ' LoadDataAppointmentalterations, and the SQL always reads from the first row.
        InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            AppointmentAlterationsSet = dataSet
            LoadChildAppointmentalterations(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IAppointmentAlterationsDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function


    ''' <summary>
    ''' Counts all rows with no filter. Along with FillPage, it lets a caller work out how many
    ''' pages there are.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmAppointmentAlterationsSelect2 = connDefault.GetNewCommand( _
            "SELECT COUNT(*) " & _
            "FROM [AppointmentAlterations] ", False)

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
    ''' Creates a single Int parameter named AppointmentAlterationID only once and returns the same
    ''' array after that. Setting its Value makes Fill(dataSet) load that one ID.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim param As SqlCeParameter
            param = New SqlCeParameter("AppointmentAlterationID", SqlDbType.Int)
            fillDataParameters = New SqlCeParameter() {param}
        End If

        Return fillDataParameters
    End Function
#End Region

#Region " Update "
    ''' <summary>
    ''' Saves every changed row of the typed dataset in one database transaction and accepts the
    ''' changes only after the commit succeeds.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, _
        IAppointmentAlterationsDataAdapter.Update
        InitializeMembers()
        AppointmentAlterationsSet = TryCast(dataSet, AppointmentAlterationsDataSet)
        ' The connection is requested before the type check, so the Nothing branch below still
        ' calls Cleanup to dispose the store.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' TryCast gives Nothing for a DataSet of another type, so this ArgumentException covers
        ' it as well as Nothing.
        If Not (AppointmentAlterationsSet Is Nothing) Then
            Try
                ' Every insert, update and delete below runs inside this transaction, so an
                ' exception on any row undoes the earlier ones.
                connDefault.BeginTransaction()

                For Each rowAppointmentAlterations In AppointmentAlterationsSet.AppointmentAlterations

                    ' Unchanged rows are skipped, so the Updating and Updated events fire only for
                    ' rows that are actually saved.
                    If (Helpers.IsRowChanged(rowAppointmentAlterations)) Then
                        ReadRowAppointmentalterations()

                        ' Added rows are checked first. Deleted rows are found through _Gxremove,
                        ' which ReadRowAppointmentalterations sets, and any other changed row is
                        ' treated as modified.
                        If (rowAppointmentAlterations.RowState = DataRowState.Added) Then
                            InsertAppointmentalterations()
                        ElseIf (_Gxremove) Then
                            Delete()
                        Else
                            UpdateAppointmentalterations()
                        End If
                    End If

                Next rowAppointmentAlterations

                ' AcceptChanges runs only after a successful commit, so a failed save leaves the
                ' dataset's pending changes in place for another try.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch exc As Exception
                ' Rolls back all rows written so far before the exception goes back to the caller.
                ' Cleanup still runs in Finally.
                connDefault.Rollback()
                Throw exc
            Finally
                Cleanup()
            End Try

        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function
#End Region

#Region " Insert Update Delete Select "

    Private Sub LoadRowAppointmentalterations()

        AddRowAppointmentalterations()
    End Sub
    ''' <summary>
    ''' Prepares the current row for writing. It sets Gx_mode from the row state, trims milliseconds
    ''' from the date, saves the original values and, for deletions, swaps in a readable copy.
    ''' </summary>
    Private Sub ReadRowAppointmentalterations()
        
            ' mode.FromRowState maps the DataRow state to the statement type passed to the
            ' Updating event.
            Gx_mode = mode.FromRowState(rowAppointmentAlterations.RowState)
                 ' A deleted row's current values cannot be read or written, so the millisecond
                 ' reset is applied only to rows that still exist.
                 if not (rowAppointmentAlterations.RowState = DataRowState.Deleted)
                rowAppointmentAlterations.Item("AppointmentAlteredDate") = DateTimeUtil.ResetMillisecondsObject(rowAppointmentAlterations.Item("AppointmentAlteredDate"))
            end if

            ' Added rows have no Original version, so their current values are recorded as the
            ' originals instead.
            If Not (rowAppointmentAlterations.RowState = DataRowState.Added) Then
                m__AppointmentID_OriginalOriginal = rowAppointmentAlterations.Item("AppointmentID_Original", System.Data.DataRowVersion.Original)
                m__AppointmentID_NewOriginal = rowAppointmentAlterations.Item("AppointmentID_New", System.Data.DataRowVersion.Original)
                m__AppointmentAlteredDateOriginal = rowAppointmentAlterations.Item("AppointmentAlteredDate", System.Data.DataRowVersion.Original)
                m__AppointmentAlteredByOriginal = rowAppointmentAlterations.Item("AppointmentAlteredBy", System.Data.DataRowVersion.Original)
                m__AppointmentAlterationReasonOriginal = rowAppointmentAlterations.Item("AppointmentAlterationReason", System.Data.DataRowVersion.Original)
                m__ClientGUIDOriginal = rowAppointmentAlterations.Item("ClientGUID", System.Data.DataRowVersion.Original)
            Else
                m__AppointmentID_OriginalOriginal = rowAppointmentAlterations.Item("AppointmentID_Original")
                m__AppointmentID_NewOriginal = rowAppointmentAlterations.Item("AppointmentID_New")
                m__AppointmentAlteredDateOriginal = rowAppointmentAlterations.Item("AppointmentAlteredDate")
                m__AppointmentAlteredByOriginal = rowAppointmentAlterations.Item("AppointmentAlteredBy")
                m__AppointmentAlterationReasonOriginal = rowAppointmentAlterations.Item("AppointmentAlterationReason")
                m__ClientGUIDOriginal = rowAppointmentAlterations.Item("ClientGUID")
            End If

            ' The row is replaced by a clone built from its Original values. This lets Delete read
            ' AppointmentAlterationID from a row whose current version no longer exists.
            _Gxremove = (rowAppointmentAlterations.RowState = DataRowState.Deleted)
            If (_Gxremove) Then
                rowAppointmentAlterations = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowAppointmentAlterations), AppointmentAlterationsDataSet.AppointmentAlterationsRow)
            End If
    End Sub
    ''' <summary>
    ''' Runs on insert and update but not on delete, and refuses an empty ClientGUID before any SQL
    ''' is sent.
    ''' </summary>
    Private Sub CheckExtendedTableAppointmentalterations()
        Dim zeroGuid As Guid = Guid.Empty
        If (zeroGuid.Equals(rowAppointmentAlterations.ClientGUID)) Then
            Throw New Deklarit.EmptyNotAllowedException(System.String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
    End Sub
    ''' <summary>
    ''' Called only after a write reports a foreign-key error. It looks up the client to choose
    ''' which exception to throw, and every path through it ends in an exception.
    ''' </summary>
    Private Sub CheckIntegrityErrorsAppointmentalterations()
        Dim dr As IDataReader

        Dim cmCheck As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
        If (cmCheck.IDbCommand.Parameters.Count = 0) Then
            cmCheck.IDbCommand.Parameters.Add( _
                New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmCheck.SetParameterGuid(0, rowAppointmentAlterations.Item("ClientGUID"))
        dr = cmCheck.FetchData()

        ' With no matching Client row, the error is reported as a missing client, using the
        ' localised Client table name.
        If Not (cmCheck.HasMoreRows) Then
            dr.Close()
            Throw New ClientForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))

        End If

        dr.Close()
        ' Reached only when the client does exist; the generic foreign-key exception with the
        ' refinterror message is thrown in that case.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Reads the row whose AppointmentAlterationID is in the current row and copies all seven
    ''' columns into it. It sets RcdFound5 to 1 on a hit and to 0 on a miss.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim DataReaderAppointmentAlterations As IDataReader

        Dim cmAppointmentAlterationsSelectPrimaryKey As ReadWriteCommand = connDefault.GetNewCommand("SELECT [AppointmentAlterationID], [AppointmentID_Original], [AppointmentID_New], [AppointmentAlteredDate], [AppointmentAlteredBy], [AppointmentAlterationReason], [ClientGUID] FROM [AppointmentAlterations] WHERE [AppointmentAlterationID] = ? ", False)
        If (cmAppointmentAlterationsSelectPrimaryKey.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentAlterationsSelectPrimaryKey.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlterationID", SqlDbType.Int))
        End If
        cmAppointmentAlterationsSelectPrimaryKey.SetParameter(0, rowAppointmentAlterations.Item("AppointmentAlterationID"))
        DataReaderAppointmentAlterations = cmAppointmentAlterationsSelectPrimaryKey.FetchData()

        If (cmAppointmentAlterationsSelectPrimaryKey.HasMoreRows) Then
            RcdFound5 = 1
            rowAppointmentAlterations.Item("AppointmentAlterationID") = dsDefault.Db.GetInt32(DataReaderAppointmentAlterations, 0)
            rowAppointmentAlterations.Item("AppointmentID_Original") = dsDefault.Db.GetInt32(DataReaderAppointmentAlterations, 1)
            rowAppointmentAlterations.Item("AppointmentID_New") = dsDefault.Db.GetInt32(DataReaderAppointmentAlterations, 2)
            rowAppointmentAlterations.Item("AppointmentAlteredDate") = dsDefault.Db.GetDateTime(DataReaderAppointmentAlterations, 3)
            rowAppointmentAlterations.Item("AppointmentAlteredBy") = dsDefault.Db.GetInt32(DataReaderAppointmentAlterations, 4)
            rowAppointmentAlterations.Item("AppointmentAlterationReason") = dsDefault.Db.GetInt32(DataReaderAppointmentAlterations, 5)
            rowAppointmentAlterations.Item("ClientGUID") = dsDefault.Db.GetGuidNE(DataReaderAppointmentAlterations, 6)
            sMode5 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode5
        Else
            RcdFound5 = 0
        End If
        DataReaderAppointmentAlterations.Close()
    End Sub

    ''' <summary>
    ''' Checks the client GUID, raises Updating, computes the next ID, inserts the row, maps
    ''' duplicate-key and foreign-key failures to exceptions, and then raises Updated.
    ''' </summary>
    Private Sub InsertAppointmentalterations()
        CheckExtendedTableAppointmentalterations()
        AfterConfirmAppointmentalterations()
        ' Calculated AutoIncrement PrimaryKey
        Dim dr As IDataReader
        ' The new key is one more than the largest existing ID, read inside the save transaction.
        ' Any AppointmentAlterationID already in the row is overwritten.
        Dim IDCMD As ReadWriteCommand = connDefault.GetNewCommand("SELECT  MAX(AppointmentAlterationID) FROM [AppointmentAlterations] ", true)
        dr = IDCMD.FetchData()

        If (dr.IsDBNull(0)) Then
            rowAppointmentAlterations.AppointmentAlterationID = 1
        Else
            ' For example, if the highest stored ID is 41, the new row gets 42. An empty table
            ' returns NULL for MAX, which takes the branch above and gives 1.
            rowAppointmentAlterations.AppointmentAlterationID = CInt(dr.GetInt64(0) + 1)
        End If
        dr.Close()

        Dim cmAppointmentAlterationsInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [AppointmentAlterations] ([AppointmentAlterationID], [AppointmentID_Original], [AppointmentID_New], [AppointmentAlteredDate], [AppointmentAlteredBy], [AppointmentAlterationReason], [ClientGUID]) VALUES (?, ?, ?, ?, ?, ?, ?)", False)
        If (cmAppointmentAlterationsInsert.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentAlterationsInsert.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlterationID", SqlDbType.Int))
            cmAppointmentAlterationsInsert.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentID_Original", SqlDbType.Int))
            cmAppointmentAlterationsInsert.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentID_New", SqlDbType.Int))
            cmAppointmentAlterationsInsert.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlteredDate", SqlDbType.DateTime))
            cmAppointmentAlterationsInsert.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlteredBy", SqlDbType.Int))
            cmAppointmentAlterationsInsert.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlterationReason", SqlDbType.Int))
            cmAppointmentAlterationsInsert.IDbCommand.Parameters.Add( _
                New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Both flags are set before ExecuteStmt, and the code reads the matching DupKey and
        ' ForeignKeyError properties right after it runs.
        cmAppointmentAlterationsInsert.ErrorMask = cmAppointmentAlterationsInsert.ErrorMask Or ErrorMask.ErrorOnForeignKey
        cmAppointmentAlterationsInsert.ErrorMask = cmAppointmentAlterationsInsert.ErrorMask Or ErrorMask.ErrorOnDupKey
        cmAppointmentAlterationsInsert.SetParameter(0, rowAppointmentAlterations.Item("AppointmentAlterationID"))
        cmAppointmentAlterationsInsert.SetParameter(1, rowAppointmentAlterations.Item("AppointmentID_Original"))
        cmAppointmentAlterationsInsert.SetParameter(2, rowAppointmentAlterations.Item("AppointmentID_New"))
        cmAppointmentAlterationsInsert.SetParameterDateTimeObject(3, rowAppointmentAlterations.Item("AppointmentAlteredDate"))
        cmAppointmentAlterationsInsert.SetParameter(4, rowAppointmentAlterations.Item("AppointmentAlteredBy"))
        cmAppointmentAlterationsInsert.SetParameter(5, rowAppointmentAlterations.Item("AppointmentAlterationReason"))
        cmAppointmentAlterationsInsert.SetParameterGuid(6, rowAppointmentAlterations.Item("ClientGUID"))
        cmAppointmentAlterationsInsert.ExecuteStmt()
        ' A duplicate key becomes a DuplicateKeyException with the noupdate message, and the
        ' Updated event is not raised.
        If (cmAppointmentAlterationsInsert.DupKey) Then
            Throw New Deklarit.DuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' On a foreign-key error CheckIntegrityErrorsAppointmentalterations always throws, so the
        ' Updated event below is not reached.
        If (cmAppointmentAlterationsInsert.ForeignKeyError) Then
            CheckIntegrityErrorsAppointmentalterations()
        End If
        ' The event carries the row with its newly assigned ID.
        OnAppointmentAlterationsUpdated(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, StatementType.Insert))
        EndLevelAppointmentalterations()
    End Sub
    ''' <summary>
    ''' Writes every non-key column of the current row, matched by AppointmentAlterationID. It runs
    ''' the same client checks and raises the same events as the insert path.
    ''' </summary>
    Private Sub UpdateAppointmentalterations()
        CheckExtendedTableAppointmentalterations()
        AfterConfirmAppointmentalterations()
        ' get reference of ReadWriteCommand
        '
        Dim cmAppointmentAlterationsUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [AppointmentAlterations] SET [AppointmentID_Original]=?, [AppointmentID_New]=?, [AppointmentAlteredDate]=?, [AppointmentAlteredBy]=?, [AppointmentAlterationReason]=?, [ClientGUID]=?  WHERE [AppointmentAlterationID] = ?", False)
        If (cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentID_Original", SqlDbType.Int))
            cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentID_New", SqlDbType.Int))
            cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlteredDate", SqlDbType.DateTime))
            cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlteredBy", SqlDbType.Int))
            cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlterationReason", SqlDbType.Int))
            cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Add( _
                New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            cmAppointmentAlterationsUpdate.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlterationID", SqlDbType.Int))
        End If
        cmAppointmentAlterationsUpdate.ErrorMask = cmAppointmentAlterationsUpdate.ErrorMask Or ErrorMask.ErrorOnForeignKey


        cmAppointmentAlterationsUpdate.SetParameter(0, rowAppointmentAlterations.Item("AppointmentID_Original"))
        cmAppointmentAlterationsUpdate.SetParameter(1, rowAppointmentAlterations.Item("AppointmentID_New"))
        cmAppointmentAlterationsUpdate.SetParameterDateTimeObject(2, rowAppointmentAlterations.Item("AppointmentAlteredDate"))
        cmAppointmentAlterationsUpdate.SetParameter(3, rowAppointmentAlterations.Item("AppointmentAlteredBy"))
        cmAppointmentAlterationsUpdate.SetParameter(4, rowAppointmentAlterations.Item("AppointmentAlterationReason"))
        cmAppointmentAlterationsUpdate.SetParameterGuid(5, rowAppointmentAlterations.Item("ClientGUID"))
        ' The key is bound last because it fills the WHERE placeholder, which follows the six SET
        ' placeholders in the SQL text.
        cmAppointmentAlterationsUpdate.SetParameter(6, rowAppointmentAlterations.Item("AppointmentAlterationID"))
        cmAppointmentAlterationsUpdate.ExecuteStmt()

        If (cmAppointmentAlterationsUpdate.ForeignKeyError) Then
            CheckIntegrityErrorsAppointmentalterations()
        End If
        OnAppointmentAlterationsUpdated(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, StatementType.Update))
        EndLevelAppointmentalterations()
    End Sub
    ''' <summary>
    ''' Deletes by the key taken from the cloned original row. It raises Updating and Updated around
    ''' the statement, and then marks the clone deleted.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        ' Gx_mode is forced to Delete here so the Updating event reports a delete.
        AfterConfirmAppointmentalterations()
        ' get reference of Delete Command
        Dim cmAppointmentAlterationsDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [AppointmentAlterations]  WHERE [AppointmentAlterationID] = ?", False)
        If (cmAppointmentAlterationsDelete.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentAlterationsDelete.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlterationID", SqlDbType.Int))
        End If
        cmAppointmentAlterationsDelete.ErrorMask = cmAppointmentAlterationsDelete.ErrorMask Or ErrorMask.ErrorOnForeignKey

        cmAppointmentAlterationsDelete.SetParameter(0, rowAppointmentAlterations.Item("AppointmentAlterationID"))
        cmAppointmentAlterationsDelete.ExecuteStmt()

        OnAppointmentAlterationsUpdated(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, StatementType.Delete))
        ' This marks the clone made in ReadRowAppointmentalterations as deleted. The row in the
        ' dataset is settled later by AcceptChanges in Update.
        rowAppointmentAlterations.Delete()
        sMode5 = Gx_mode
        Gx_mode = StatementType.Delete

        EndLevelAppointmentalterations()
        Gx_mode = sMode5
    End Sub
    ''' <summary>
    ''' Ends the save of one row by clearing IsModified.
    ''' </summary>
    Private Sub EndLevelAppointmentalterations()

        IsModified = 0
    End Sub
    ''' <summary>
    ''' Runs the select for one AppointmentAlterationID and loads the first record into the current
    ''' row. The paging arguments are only passed on, since paging happens in
    ''' LoadDataAppointmentalterations.
    ''' </summary>
    Private Sub ScanByAppointmentAlterationID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[AppointmentAlterationID] = ?"

        Dim m_SelectCmdBuffer As String = "SELECT " + m_SelectString5 + "  FROM [AppointmentAlterations] TM1" + m_WhereString + "  ORDER BY TM1.[AppointmentAlterationID] "
        cmAppointmentAlterationsSelect5 = connDefault.GetNewCommand(m_SelectCmdBuffer, False)
        If (cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Add( _
                New SqlCeParameter("AppointmentAlterationID", SqlDbType.Int))
        End If

        ' The key comes from the detached row set up by FillByAppointmentAlterationID.
        cmAppointmentAlterationsSelect5.SetParameter(0, rowAppointmentAlterations.Item("AppointmentAlterationID"))

        AppointmentAlterationsSelect5 = cmAppointmentAlterationsSelect5.FetchData()
        ' RcdFound5 is cleared first so that ScanLoad sets it to 1 only when the reader actually
        ' has a record.
        RcdFound5 = 0
        ScanLoadAppointmentalterations()
    End Sub
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientGUID] = ?"

        Dim m_SelectCmdBuffer As String = "SELECT " + m_SelectString5 + "  FROM [AppointmentAlterations] TM1" + m_WhereString + "  ORDER BY TM1.[AppointmentAlterationID] "
        cmAppointmentAlterationsSelect5 = connDefault.GetNewCommand(m_SelectCmdBuffer, False)
        If (cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentAlterationsSelect5.IDbCommand.Parameters.Add( _
                New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If

        cmAppointmentAlterationsSelect5.SetParameterGuid(0, rowAppointmentAlterations.Item("ClientGUID"))

        AppointmentAlterationsSelect5 = cmAppointmentAlterationsSelect5.FetchData()
        RcdFound5 = 0
        ScanLoadAppointmentalterations()
    End Sub
    ''' <summary>
    ''' Same as the other scans but with an empty WHERE, so it reads every row ordered by
    ''' AppointmentAlterationID.
    ''' </summary>
    Private Sub ScanStartAppointmentalterations(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""

        Dim m_SelectCmdBuffer As String = "SELECT " + m_SelectString5 + "  FROM [AppointmentAlterations] TM1" + m_WhereString + "  ORDER BY TM1.[AppointmentAlterationID] "
        cmAppointmentAlterationsSelect5 = connDefault.GetNewCommand(m_SelectCmdBuffer, False)

        AppointmentAlterationsSelect5 = cmAppointmentAlterationsSelect5.FetchData()
        RcdFound5 = 0
        ScanLoadAppointmentalterations()
    End Sub

    ''' <summary>
    ''' Moves the reader forward and copies the new record into the current row. After the last
    ''' record, RcdFound5 stays 0, which ends the load loop.
    ''' </summary>
    Private Sub ScanNextAppointmentalterations()
        cmAppointmentAlterationsSelect5.HasMoreRows = AppointmentAlterationsSelect5.Read()
        RcdFound5 = 0
        ScanLoadAppointmentalterations()
    End Sub
    ''' <summary>
    ''' Moves the reader forward without copying any columns. The skip loop uses it to pass over
    ''' rows before startRow.
    ''' </summary>
    Private Sub SkipNextAppointmentalterations()
        cmAppointmentAlterationsSelect5.HasMoreRows = AppointmentAlterationsSelect5.Read()
        RcdFound5 = 0
        If (cmAppointmentAlterationsSelect5.HasMoreRows) Then
            RcdFound5 = 1
        End If
    End Sub
    ''' <summary>
    ''' Copies the reader's current record into the current row only when HasMoreRows is set. It
    ''' relies on FetchData or a Read having set HasMoreRows beforehand.
    ''' </summary>
    Private Sub ScanLoadAppointmentalterations()
        Gx_mode = StatementType.Select
        If (cmAppointmentAlterationsSelect5.HasMoreRows) Then
            RcdFound5 = 1
            rowAppointmentAlterations.Item("AppointmentAlterationID") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 0)
            rowAppointmentAlterations.Item("AppointmentID_Original") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 1)
            rowAppointmentAlterations.Item("AppointmentID_New") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 2)
            rowAppointmentAlterations.Item("AppointmentAlteredDate") = dsDefault.Db.GetDateTime(AppointmentAlterationsSelect5, 3)
            rowAppointmentAlterations.Item("AppointmentAlteredBy") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 4)
            rowAppointmentAlterations.Item("AppointmentAlterationReason") = dsDefault.Db.GetInt32(AppointmentAlterationsSelect5, 5)
            rowAppointmentAlterations.Item("ClientGUID") = dsDefault.Db.GetGuidNE(AppointmentAlterationsSelect5, 6)
        End If
    End Sub
    ''' <summary>
    ''' Closes the shared scan reader. LoadDataAppointmentalterations always calls it, even when no
    ''' row was loaded.
    ''' </summary>
    Private Sub ScanEndAppointmentalterations()

        AppointmentAlterationsSelect5.Close()
    End Sub
    ''' <summary>
    ''' Raises Updating with the current row and Gx_mode. Because it runs before each statement,
    ''' handlers see the row before it is written.
    ''' </summary>
    Private Sub AfterConfirmAppointmentalterations()
        OnAppointmentAlterationsUpdating(New AppointmentAlterationsEventArgs(rowAppointmentAlterations, Gx_mode))
    End Sub
    ''' <summary>
    ''' Gives the next scanned record a new detached row to fill. Without it, the following record
    ''' would overwrite a row already added to the table.
    ''' </summary>
    Private Sub CreateNewRowAppointmentalterations()
        rowAppointmentAlterations = AppointmentAlterationsSet.AppointmentAlterations.NewAppointmentAlterationsRow()
    End Sub

    ''' <summary>
    ''' Loads the unfiltered table. It needs a blank row before scanning because ScanLoad writes
    ''' into rowAppointmentAlterations.
    ''' </summary>
    Private Sub LoadChildAppointmentalterations(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowAppointmentalterations()
        ' The dataset's EnforceConstraints value is saved here and written back after EndLoadData,
        ' so the load leaves the caller's setting as it was.
        Dim _EnforceConstraints As Boolean = AppointmentAlterationsSet.EnforceConstraints
        AppointmentAlterationsSet.AppointmentAlterations.BeginLoadData()
        ScanStartAppointmentalterations(startRow, maxRows)
        LoadDataAppointmentalterations(startRow, maxRows)
        AppointmentAlterationsSet.AppointmentAlterations.EndLoadData()
        AppointmentAlterationsSet.EnforceConstraints = _EnforceConstraints
    End Sub
    ''' <summary>
    ''' Does the skip-and-take paging over the open reader, adding each kept record to the table.
    ''' For example, with 10 records, startRow 2 and maxRows 3, it skips records 1 and 2 and adds
    ''' records 3 to 5.
    ''' </summary>
    Private Sub LoadDataAppointmentalterations(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Each pass moves one record forward without loading it. If the reader runs out first,
        ' RcdFound5 becomes 0 and nothing is added.
        While ((RcdFound5 <> 0) AndAlso (startRow > 0))
            SkipNextAppointmentalterations()
            startRow = startRow - 1
        End While
        Dim rows As Integer = 0
        If (RcdFound5 <> 0) Then
            ScanLoadAppointmentalterations()
            ' maxRows -1 never equals the count, which starts at 0 and only goes up, so -1 means
            ' no limit. ScanNext reads one record past the last one kept.
            While (RcdFound5 <> 0 AndAlso rows <> maxRows)
                rows = rows + 1
                LoadRowAppointmentalterations()
                CreateNewRowAppointmentalterations()
                ScanNextAppointmentalterations()
            End While
        End If
        ' When the loop stops because the reader is exhausted, RcdFound5 is 0. Setting it back to
        ' 1 here means any added row counts as found, which is what FillByAppointmentAlterationID
        ' needs.
        If rows > 0 Then
            RcdFound5 = 1
        End If
        ScanEndAppointmentalterations()
    End Sub

    ''' <summary>
    ''' Same structure as LoadChildAppointmentalterations but filtered by ID. It does not create a
    ''' row first because the caller already created one to hold the key.
    ''' </summary>
    Private Sub LoadByAppointmentAlterationID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim _EnforceConstraints As Boolean = AppointmentAlterationsSet.EnforceConstraints
        AppointmentAlterationsSet.AppointmentAlterations.BeginLoadData()
        ScanByAppointmentAlterationID(startRow, maxRows)
        LoadDataAppointmentalterations(startRow, maxRows)
        AppointmentAlterationsSet.AppointmentAlterations.EndLoadData()
        AppointmentAlterationsSet.EnforceConstraints = _EnforceConstraints
    End Sub
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim _EnforceConstraints As Boolean = AppointmentAlterationsSet.EnforceConstraints
        AppointmentAlterationsSet.AppointmentAlterations.BeginLoadData()
        ScanByClientGUID(startRow, maxRows)
        LoadDataAppointmentalterations(startRow, maxRows)
        AppointmentAlterationsSet.AppointmentAlterations.EndLoadData()
        AppointmentAlterationsSet.EnforceConstraints = _EnforceConstraints
    End Sub
    ''' <summary>
    ''' Adds the filled row to the typed table. It is called once per kept record during loading.
    ''' </summary>
    Private Sub AddRowAppointmentalterations()
        AppointmentAlterationsSet.AppointmentAlterations.AddAppointmentAlterationsRow(rowAppointmentAlterations)
    End Sub
#End Region

#Region " Private Functions and Subs "
    ''' <summary>
    ''' Both helpers raise their event with this adapter as sender. With no handlers attached,
    ''' nothing happens.
    ''' </summary>
    Private Sub OnAppointmentAlterationsUpdated(ByVal e As AppointmentAlterationsEventArgs)
        RaiseEvent AppointmentAlterationsUpdated(Me, e)
    End Sub
    Private Sub OnAppointmentAlterationsUpdating(ByVal e As AppointmentAlterationsEventArgs)
        RaiseEvent AppointmentAlterationsUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Disposes the per-call DataStore. Every public entry point reaches it, either in a Finally
    ''' block or before throwing.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-call state: resource managers, the found flag, the count, the removal flag,
    ''' the holders for original values and the WHERE text.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound5 = 0
        scmdbuf = ""
        recordCount = 0

        _Gxremove = False
        m__AppointmentID_OriginalOriginal = New Object()
        m__AppointmentID_NewOriginal = New Object()
        m__AppointmentAlteredDateOriginal = New Object()
        m__AppointmentAlteredByOriginal = New Object()
        m__AppointmentAlterationReasonOriginal = New Object()
        m__ClientGUIDOriginal = New Object()

        IsModified = 0

        m_WhereString = ""
        ' Picks up the transaction the Deklarit layer keeps in the thread's named data slot, but
        ' only when no transaction was set on the adapter.
        If (Me.Transaction Is Nothing) Then
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
#End Region

#Region " Exception Classes "

    ''' <summary>
    ''' Carries the affected row and its statement type to Updating and Updated handlers.
    ''' </summary>
    Public Class AppointmentAlterationsEventArgs
        Inherits EventArgs
        Dim m_statementType As StatementType
        Dim m_dataRow As AppointmentAlterationsDataSet.AppointmentAlterationsRow
        Sub New(ByVal row As AppointmentAlterationsDataSet.AppointmentAlterationsRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As AppointmentAlterationsDataSet.AppointmentAlterationsRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As AppointmentAlterationsDataSet.AppointmentAlterationsRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Thrown by Fill when the requested AppointmentAlterationID has no row. It keeps the standard
    ''' constructors so it can cross serialization boundaries.
    ''' </summary>
    <Serializable()> _
    Public Class AppointmentAlterationsNotFoundException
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

        ' Deserialization constructor.
        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Thrown when a write fails its foreign-key check because the referenced Client row does not
    ''' exist.
    ''' </summary>
    <Serializable()> _
        Public Class ClientForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ' Deserialization constructor.
        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown for foreign-key failures in which the referenced Client row does exist.
    ''' </summary>
    <Serializable()> _
        Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ' Deserialization constructor.
        Protected Sub New( _
            ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
#End Region

End Class
End Namespace
#End If
