Imports vellaLix.MPBF.SQL
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Text

Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQL.UsersTableAdapters
Imports System.Configuration
Imports vellaLix.MPBF.SQL.TitlesTableAdapters
Imports vellaLix.MPBF.SQL.AccessLevelsTableAdapters


Namespace MPBF.SQL
''' <summary>
''' Loads and saves Users rows between a UsersDataSet and the [Users] table. Most state lives in
''' fields and is shared between calls: rowUsers is the row being worked on, RcdFound73 is the found
''' flag, and dsDefault is the connection store. Every public entry point calls InitializeMembers
''' first and Cleanup afterwards, so one instance must not serve two calls at the same time.
''' </summary>
Public Class UsersDataAdapter

    Implements System.Data.IDataAdapter
    Implements IUsersDataAdapter

#Region "Members"
    Private UsersSet As UsersDataSet
    Private daCurrentTransaction As IDbTransaction
    Private rowUsers As UsersDataSet.UsersRow
    Private fillDataParameters() As DbParameter

    ''' <summary>
    ''' The column order here is the contract for the readers. ScanLoadUsers reads these columns by
    ''' ordinal, 0 for UserID through 31 for UserTitleGUID. Adding, removing or reordering a column
    ''' means changing every GetXxx(…, n) call to match.
    ''' </summary>
    Private ReadOnly m_SelectString73 As String = "TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID"

    ''' <summary>
    ''' Set to 1 when the last scan produced at least one row and 0 when it did not. FillByUserID
    ''' turns this into its True or False result.
    ''' </summary>
    Private RcdFound73 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' True while the row being saved is a deletion. ReadRowUsers sets it from the row state, and
    ''' Update reads it to route the row to Delete.
    ''' </summary>
    Private _Gxremove As Boolean
    Private m__UserReferralNetAccountPasswordIsNull As Boolean
    Private m__UserArgusPasswordIsNull As Boolean
    Private _Condition As Boolean
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmUsersSelect1 As ReadWriteCommand
    Private UsersSelect1 As IDataReader
    Private cmUsersSelect2 As ReadWriteCommand
    Private UsersSelect2 As IDataReader
    Private cmUsersSelect3 As ReadWriteCommand
    Private UsersSelect3 As IDataReader
    Private cmUsersSelect6 As ReadWriteCommand
    Private UsersSelect6 As IDataReader
    Private Gx_mode As StatementType
    Private sMode73 As StatementType
    Private m__UserDateCreatedOriginal As Object
    Private m__MustChangePasswordAtLoginOriginal As Object
    Private m__IsAdminOriginal As Object
    Private m__UserPasswordOriginal As Object
    Private m__UserEnabledOriginal As Object
    Private m__UserFirstnameOriginal As Object
    Private m__UserLastNameOriginal As Object
    Private m__LastLoggedOnOriginal As Object
    Private m__UsersTimestampOriginal As Object
    Private m__UserDateOfBirthOriginal As Object
    Private m__DefaultA4PrinterOriginal As Object
    Private m__DefaultLabelPrinterOriginal As Object
    Private m__UserEmailAddressOriginal As Object
    Private m__PractitionerQualifications1Original As Object
    Private m__PractitionerQualifications2Original As Object
    Private m__UserABNOriginal As Object
    Private m__UserBankBSBOriginal As Object
    Private m__UserBankBranchOriginal As Object
    Private m__UserBankAccountNumberOriginal As Object
    Private m__UserBankAccountNameOriginal As Object
    Private m__UserUseBusinessABNOriginal As Object
    Private m__UserUseBusinessBankingDetailsOriginal As Object
    Private m__UserArgusEmailAddressOriginal As Object
    Private m__UserReferralNetAccountOriginal As Object
    Private m__WindowsUserLogonOriginal As Object
    Private m__UserReferralNetAccountPasswordOriginal As Object
    Private m__UserArgusPasswordOriginal As Object
    Private m__UserSMSTemplateOriginal As Object
    Private m__UserEmailTemplateOriginal As Object
    Private m__AccessLevelIDOriginal As Object
    Private m__UserTitleGUIDOriginal As Object
    Private dktmp_Object1 As Object
    Private dktmp_Object2 As Object

    Public Event UsersUpdated As UsersUpdateEventHandler
    Public Event UsersUpdating As UsersUpdateEventHandler
    Public Delegate Sub UsersUpdateEventHandler(ByVal sender As Object, ByVal e As UsersEventArgs)
#End Region

    ''' <summary>
    ''' Builds a fresh data set, resets all per-call state and opens a new DataStore. Cleanup
    ''' disposes that DataStore at the end of each public call, so this must run again before the
    ''' next database access.
    ''' </summary>
    Private Sub InitializeMembers()
        UsersSet = New UsersDataSet

        ' Must run before the DataStore is built. Initialize is where a missing Transaction is
        ' picked up from the thread slot, and the DataStore is created with that same slot name.
        Initialize()

        'bind to data
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        
    End Sub

    ''' <summary>
    ''' Gets or sets the current database transaction object.
    ''' </summary>
    ''' <returns>A <see cref="System.Data.IDbTransaction"/> object used to represent a database transaction.</returns>
    ''' <remarks>
    ''' This property is used by the data adapter to access the current database transaction object.
    ''' </remarks>
    Public Property Transaction() As IDbTransaction
        Get
            ' When this is Nothing, Initialize fills it from the thread's named data slot. An
            ' adapter created inside an open DeklaritTransaction therefore joins that transaction
            ' without being told.
            Return daCurrentTransaction
        End Get
        Set(value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the MissingMappingAction setting for this data adapter. 
    ''' </summary>
    ''' <remarks>
    ''' This property always returns Passthrough and doesn't support be assigned another value.
    ''' </remarks>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the MissingSchemaAction setting for this data adapter. 
    ''' </summary>
    ''' <remarks>
    ''' This property always returns Ignore and doesn't support be assigned another value.
    ''' </remarks>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' An empty TableMappingCollection to be used for implementing the IDataAdapter interface. 
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new, empty collection is built on every call. Mappings added to it are lost and
            ' have no effect on filling.
            Dim collection As New DataTableMappingCollection()

            Return collection
        End Get
    End Property

    ''' <summary>
    ''' Returns an array holding the tables of the given data set.
    ''' </summary>
    ''' <param name="dataSet">The data set.</param>
    ''' <param name="schemaType">The schema type.</param>
    ''' <returns>An array of data tables.</returns>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(tables, 0)

        Return tables
    End Function

    ''' <summary>
    ''' Fills the <see cref="UsersDataSet"/> with data specified in fill data parameters retrieved from a data record.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="dataRecord">The data record used to load fill paramerers.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <exception cref="ArgumentException">Thrown when incorrect number of fill parameters are specified.</exception>
    ''' <exception cref="ArgumentNullException">Thrown when loading of fill parameters from data record fails.</exception>
    ''' <exception cref="IndexOutOfRangeException">Thrown when the incorrect number of parameters is specified.</exception>
    ''' <exception cref="InvalidCastException">Thrown when loading of fill parameters from data record fails.</exception>
    ''' <remarks>
    ''' This method is normally used on the DataGrid's DataGrid_SelectedIndexChanged event and 
    ''' populates dependant DataGrids and other controls.
    ''' </remarks>
    Public Overridable Function Fill(ByVal dataSet As UsersDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer

        ' The record must have a "UserID" column whose value converts to Integer. A missing column
        ' or a DBNull value throws before any database work starts.
        Return Fill(dataSet, CType(dataRecord("UserID"), Integer))

    End Function

    ''' <summary>
    ''' Fills the <see cref="UsersDataSet"/> with data specified in fill data parameters stored in a data row
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="dataRecord">The data Row used to load fill paramerers.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <exception cref="ArgumentException">Thrown when incorrect number of fill parameters are specified.</exception>
    ''' <exception cref="ArgumentNullException">Thrown when loading of fill parameters from data record fails.</exception>
    ''' <exception cref="IndexOutOfRangeException">Thrown when the incorrect number of parameters is specified.</exception>
    ''' <exception cref="InvalidCastException">Thrown when loading of fill parameters from data record fails.</exception>
    ''' <remarks>
    ''' This method is normally used on the DataGrid's DataGrid_SelectedIndexChanged event and 
    ''' populates dependant DataGrids and other controls.
    ''' </remarks>
    Public Overridable Function Fill(ByVal dataSet As UsersDataSet, ByVal dataRecord As System.Data.DataRow) As Integer

        ' Only the row's "UserID" column is used. The row's state and its other columns are
        ' ignored.
        Return Fill(dataSet, CType(dataRecord("UserID"), Integer))

    End Function

    ''' <summary>
    ''' Fills the <see cref="UsersDataSet"/> with data specified in fill data parameters.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <exception cref="UsersNotFoundException">
    ''' Thrown when no data record is found based on the fill data parameters.
    ''' </exception>
    ''' <remarks>
    ''' This method is normally used on the DataGrid's DataGrid_SelectedIndexChanged event and 
    ''' populates dependant DataGrids and other controls.
    ''' </remarks>
    Public Overridable Function Fill(ByVal dataSet As UsersDataSet, ByVal userID As Integer) As Integer Implements IUsersDataAdapter.Fill

        ' An unmatched key is an error here. Callers that want a True/False answer instead should
        ' call FillByUserID.
        If Not Me.FillByUserID(dataSet, userID) Then
            Throw New UsersNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
        End If

        Return 0


    End Function

    ''' <summary>
    ''' Fills the records of the supplied <see cref="UsersDataSet"/>.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <returns>Always returns zero.</returns>
    Public Overridable Function Fill(ByVal dataSet As UsersDataSet) As Integer Implements IUsersDataAdapter.Fill

        ' Once GetFillParameters has been called and its Value set, this overload fills a single
        ' user by key instead of loading every row.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            ' The key is taken from the first parameter's Value as text; non-numeric text throws
            ' here.
            Me.Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString))
        Else
            Try

                ' Each call rebuilds the DataStore and re-reads the thread transaction. State left
                ' over from an earlier call is not reused.
                InitializeMembers()
                'get database transaction
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                'assign data set
                UsersSet = dataSet

                ' A maxRows of -1 is the "no limit" form. The scan then builds a plain SELECT
                ' ordered by UserID, with no TOP and no row numbering.
                LoadChildUsers(0, -1)
                ' Marks the loaded rows Unchanged. Without this they would stay Added, and a later
                ' Update on the same data set would try to insert them again.
                dataSet.AcceptChanges()

            Finally
                Cleanup()


            End Try
        End If


        Return 0


    End Function

    ''' <summary>
    ''' Fills a record of the <see cref="UsersDataSet"/> based on the primary key.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="userID">The column value.</param>
    ''' <returns>
    ''' True if record was found, false otherwise.
    ''' </returns>
    Public Overridable Function FillByUserID(ByVal dataSet As UsersDataSet, ByVal userID As Integer) As Boolean Implements IUsersDataAdapter.FillByUserID

        InitializeMembers()
        'get database transaction
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'assign data set
            UsersSet = dataSet
            ' This detached row only carries the key into the scan. ScanLoadUsers then overwrites it
            ' with the first row read, and it is added to the table as that row.
            rowUsers = UsersSet.Users.NewUsersRow()

            ' ScanByUserID reads the key back from this row, not from the parameter.
            rowUsers.UserID = userID


            LoadByUserID(0, -1)
            dataSet.AcceptChanges()

        Finally
            Cleanup()


        End Try

        ' RcdFound73 stays 0 when the query returned no row. LoadDataUsers forces it back to 1
        ' after any row was loaded, because the final read past the end resets it to 0.
        If (Me.RcdFound73 = 0) Then
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Fills records of the <see cref="UsersDataSet"/> based on the supplied column value.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="userTitleGUID">The column value.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <remarks>
    ''' This method is normally used on the DataGrid's DataGrid_SelectedIndexChanged event and 
    ''' populates dependant DataGrids and other controls.
    ''' </remarks>
    Public Overridable Function FillByUserTitleGUID(ByVal dataSet As UsersDataSet, ByVal userTitleGUID As System.Guid) As Integer Implements IUsersDataAdapter.FillByUserTitleGUID

        InitializeMembers()
        'get database transaction
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'assign data set
            UsersSet = dataSet
            ' As in FillByUserID, the new row carries the search value and becomes the first row
            ' loaded. Its other columns are overwritten by ScanLoadUsers.
            rowUsers = UsersSet.Users.NewUsersRow()
            rowUsers.UserTitleGUID = userTitleGUID


            LoadByUserTitleGUID(0, -1)
            dataSet.AcceptChanges()

        Finally
            Cleanup()


        End Try

        Return 0


    End Function

    ''' <summary>
    ''' Fills records of the <see cref="UsersDataSet"/> based on the supplied column value only for records
    ''' in the requested range.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="userTitleGUID">The column value.</param>
    ''' <param name="startRow">The first row returned by the query.</param>
    ''' <param name="maxRows">The maximum number of rows returned by the query.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <remarks>
    ''' This method should be used by a DataGrid that has AllowPaging set to true.  Rows
    ''' from startRow to startRow + maxRows are returned.
    ''' </remarks>
    Public Overridable Function FillPageByUserTitleGUID(ByVal dataSet As UsersDataSet, ByVal userTitleGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IUsersDataAdapter.FillPageByUserTitleGUID

        InitializeMembers()
        'get database transaction
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'assign data set
            UsersSet = dataSet
            rowUsers = UsersSet.Users.NewUsersRow()
            rowUsers.UserTitleGUID = userTitleGUID


            ' startRow is zero-based. With startRow 20 and maxRows 10, rows 21 to 30 in UserID
            ' order are returned.
            LoadByUserTitleGUID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            Cleanup()


        End Try

        Return 0


    End Function

    ''' <summary>
    ''' Gets the number of records for <see cref="UsersDataSet"/> based on the supplied
    ''' column value.
    ''' </summary>
    ''' <param name="userTitleGUID">The column's value.</param>
    ''' <returns>An integer value containing the number of records for rows in the <see cref="UsersDataSet"/>.</returns>
    ''' <remarks>
    ''' This method should be used by a DataGrid that has AllowPaging set to true.  It is used to create the
    ''' DataGrid's paging navigator.
    ''' </remarks>
    Public Overridable Function GetRecordCountByUserTitleGUID(ByVal userTitleGUID As System.Guid) As Integer Implements IUsersDataAdapter.GetRecordCountByUserTitleGUID

        Try
            InitializeMembers()
            Return GetInternalRecordCountByUserTitleGUID(userTitleGUID)
        Finally
            Cleanup()


        End Try

    End Function

    ''' <summary>
    ''' Gets an integer value containing the number of rows for the <see cref="UsersDataSet"/> based on
    ''' the given column value.
    ''' </summary>
    ''' <param name="userTitleGUID">The column's value.</param>
    ''' <returns>An integer containing the number of records for rows in the <see cref="UsersDataSet"/>.</returns>
    Private Function GetInternalRecordCountByUserTitleGUID(ByVal userTitleGUID As System.Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' NOLOCK reads without shared locks, so the count can include rows another transaction has
        ' not committed yet. It can therefore differ from what a following page query returns.
        cmUsersSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Users] WITH (NOLOCK) WHERE [UserTitleGUID] = @UserTitleGUID ", False)

        ' Parameters are added only when the command has none. A command object that already
        ' carries them is not given a second copy.
        If (cmUsersSelect1.IDbCommand.Parameters.Count = 0) Then
            cmUsersSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserTitleGUID", DbType.Guid))
        End If

        cmUsersSelect1.SetParameter(0, userTitleGUID)
        UsersSelect1 = cmUsersSelect1.FetchData

        ' COUNT(*) returns 0 rather than NULL when nothing matches, so the 0 branch also covers
        ' that case.
        If UsersSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = UsersSelect1.GetInt32(0)
        End If

        UsersSelect1.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Fills records of the <see cref="UsersDataSet"/> based on the supplied column value.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="accessLevelID">The column value.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <remarks>
    ''' This method is normally used on the DataGrid's DataGrid_SelectedIndexChanged event and 
    ''' populates dependant DataGrids and other controls.
    ''' </remarks>
    Public Overridable Function FillByAccessLevelID(ByVal dataSet As UsersDataSet, ByVal accessLevelID As Integer) As Integer Implements IUsersDataAdapter.FillByAccessLevelID

        InitializeMembers()
        'get database transaction
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'assign data set
            UsersSet = dataSet
            rowUsers = UsersSet.Users.NewUsersRow()
            rowUsers.AccessLevelID = accessLevelID


            LoadByAccessLevelID(0, -1)
            dataSet.AcceptChanges()

        Finally
            Cleanup()


        End Try

        Return 0


    End Function

    ''' <summary>
    ''' Fills records of the <see cref="UsersDataSet"/> based on the supplied column value only for records
    ''' in the requested range.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="accessLevelID">The column value.</param>
    ''' <param name="startRow">The first row returned by the query.</param>
    ''' <param name="maxRows">The maximum number of rows returned by the query.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <remarks>
    ''' This method should be used by a DataGrid that has AllowPaging set to true.  Rows
    ''' from startRow to startRow + maxRows are returned.
    ''' </remarks>
    Public Overridable Function FillPageByAccessLevelID(ByVal dataSet As UsersDataSet, ByVal accessLevelID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IUsersDataAdapter.FillPageByAccessLevelID

        InitializeMembers()
        'get database transaction
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'assign data set
            UsersSet = dataSet
            rowUsers = UsersSet.Users.NewUsersRow()
            rowUsers.AccessLevelID = accessLevelID


            LoadByAccessLevelID(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            Cleanup()


        End Try

        Return 0


    End Function

    ''' <summary>
    ''' Gets the number of records for <see cref="UsersDataSet"/> based on the supplied
    ''' column value.
    ''' </summary>
    ''' <param name="accessLevelID">The column's value.</param>
    ''' <returns>An integer value containing the number of records for rows in the <see cref="UsersDataSet"/>.</returns>
    ''' <remarks>
    ''' This method should be used by a DataGrid that has AllowPaging set to true.  It is used to create the
    ''' DataGrid's paging navigator.
    ''' </remarks>
    Public Overridable Function GetRecordCountByAccessLevelID(ByVal accessLevelID As Integer) As Integer Implements IUsersDataAdapter.GetRecordCountByAccessLevelID

        Try
            InitializeMembers()
            Return GetInternalRecordCountByAccessLevelID(accessLevelID)
        Finally
            Cleanup()


        End Try

    End Function

    ''' <summary>
    ''' Gets an integer value containing the number of rows for the <see cref="UsersDataSet"/> based on
    ''' the given column value.
    ''' </summary>
    ''' <param name="accessLevelID">The column's value.</param>
    ''' <returns>An integer containing the number of records for rows in the <see cref="UsersDataSet"/>.</returns>
    Private Function GetInternalRecordCountByAccessLevelID(ByVal accessLevelID As Integer) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Same pattern as the title count, filtered on AccessLevelID instead.
        cmUsersSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Users] WITH (NOLOCK) WHERE [AccessLevelID] = @AccessLevelID ", False)

        If (cmUsersSelect2.IDbCommand.Parameters.Count = 0) Then
            cmUsersSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", DbType.Int32))
        End If

        cmUsersSelect2.SetParameter(0, accessLevelID)
        UsersSelect2 = cmUsersSelect2.FetchData

        If UsersSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = UsersSelect2.GetInt32(0)
        End If

        UsersSelect2.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Fills the <see cref="UsersDataSet"/> based on the configured <see cref="T:System.Data.Common.DbParameter">fill
    ''' parameters</see>.
    ''' </summary>
    ''' <returns>A value of 0 indicating success.</returns>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IUsersDataAdapter.Fill

        ' Any other DataSet type is filled through a new UsersDataSet and merged.
        UsersSet = TryCast(dataSet, UsersDataSet)

        If Not UsersSet Is Nothing Then
            Return Fill(UsersSet)
        Else
      
            UsersSet = New UsersDataSet
            Fill(UsersSet)
            dataSet.Merge(UsersSet)

        End If

        Return 0


    End Function

    ''' <summary>
    ''' Fills the records of the <see cref="UsersDataSet"/> for the requested range.
    ''' </summary>
    ''' <param name="dataSet">The <see cref="UsersDataSet"/> to fill.</param>
    ''' <param name="startRow">The first row returned by the query.</param>
    ''' <param name="maxRows">The maximum number of rows returned by the query.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <remarks>
    ''' This method should be used by a DataGrid that has AllowPaging set to true.  Rows
    ''' from startRow to startRow + maxRows are returned.
    ''' </remarks>
    Public Overridable Function FillPage(ByVal dataSet As UsersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IUsersDataAdapter.FillPage

        InitializeMembers()
        'get database transaction
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            'assign data set
            UsersSet = dataSet

            LoadChildUsers(startRow, maxRows)
            dataSet.AcceptChanges()

        Finally
            Cleanup()
        End Try
       
        Return 0


    End Function

    ''' <summary>
    ''' Gets the number of records in the <see cref="UsersDataSet"/>.
    ''' </summary>
    ''' <returns>An integer value containing the number of rows in the <see cref="UsersDataSet"/>.</returns>
    ''' <remarks>
    ''' This method should be used by a DataGrid that has AllowPaging set to true.  The information
    ''' obtained from this method is used to create the DataGrid's paging navigator.
    ''' </remarks>
    Public Overridable Function GetRecordCount() As Integer Implements IUsersDataAdapter.GetRecordCount

        Try

            InitializeMembers()
            Return GetInternalRecordCount()

        Finally
            Cleanup()

        End Try

    End Function

    ''' <summary>
    ''' Gets an integer value containing the number of rows in the <see cref="UsersDataSet"/>.
    ''' </summary>
    ''' <returns>An integer containing the number of rows in the <see cref="UsersDataSet"/>.</returns>
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Counts every row in [Users] with no filter, under the same NOLOCK rule as the filtered
        ' counts.
        cmUsersSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [Users] WITH (NOLOCK) ", False)

        UsersSelect3 = cmUsersSelect3.FetchData

        If UsersSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = UsersSelect3.GetInt32(0)
        End If

        UsersSelect3.Close()

        Return recordCount

    End Function

    ''' <summary>
    ''' Gets all configured fill parameters into a System.Data.IDataParameter array.
    ''' </summary>
    ''' <returns>A System.Data.IDataParameter array containing fill paramerers.</returns>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

        Dim databaseFactory As DbProviderFactory
        Dim idParameter As DbParameter

        If fillDataParameters Is Nothing Then

            ' The parameter is built through the SqlClient factory so that its type matches the
            ' provider used by the DataStore.
            databaseFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

            idParameter = databaseFactory.CreateParameter
            idParameter.ParameterName = "UserID"
            idParameter.DbType = DbType.Int32


            ' The array is created once and then cached. Later calls return the same parameter
            ' object, and the Value set on it is what Fill(UsersDataSet) reads.
            fillDataParameters = New DbParameter() {idParameter}
        End If

        Return fillDataParameters

    End Function

    ''' <summary>
    ''' Persist changes to the database based on the data set state. 
    ''' </summary>
    ''' <param name="dataSet">The <see cref="DataSet"/> to persist.</param>
    ''' <returns>Always returns zero.</returns>
    ''' <remarks>This method implements the <see cref="IDataAdapter.Update"/> method of the 
    ''' <see cref="IDataAdapter"/> interface.
    ''' </remarks>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IUsersDataAdapter.Update

        ' Resets per-call state before the connection is obtained, so original-value fields from
        ' an earlier save cannot leak into this one.
        InitializeMembers()

        UsersSet = TryCast(dataSet, UsersDataSet)

        'get database transaction
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


        If Not UsersSet Is Nothing Then

            ' All rows in the data set are written in one transaction. A failure on any row rolls
            ' back every row already written in this call.
            Try

                'begin transaction
                connDefault.BeginTransaction()

                ' The loop variable is the rowUsers field itself, because every helper below works
                ' on that field. ReadRowUsers may replace it with a detached clone, which does not
                ' disturb this enumeration.
                For Each rowUsers In UsersSet.Users

                    ' Unchanged rows are skipped entirely. They raise no events and get no
                    ' concurrency check.
                    If Helpers.IsRowChanged(rowUsers) Then
                        ' Must run before the branch below. It sets _Gxremove, captures the
                        ' original values the concurrency check compares against, and clones
                        ' deleted rows so their columns can still be read.
                        ReadRowUsers()

                        ' Added is tested first. A row that was added and then deleted in the same
                        ' data set is Detached, so it never reaches this point.
                        If rowUsers.RowState = DataRowState.Added Then
                            InsertUsers()
                           
                        ElseIf _Gxremove Then
                            Delete()
                          
                        Else
                            UpdateUsers()
                          
                        End If

                        
                    End If

                   

                Next rowUsers

                ' AcceptChanges runs after the commit. After it, the data set no longer carries
                ' the pending changes or their original values.
                connDefault.Commit()
                dataSet.AcceptChanges()


            Catch e As Exception

                'rollback database changes
                connDefault.Rollback()
                ' The rollback undoes every row written in this call, including rows that were
                ' saved before the failing one.
                Throw e

            Finally
                Cleanup()

            End Try

        Else
            ' Reached when the argument is Nothing, and for any other non-UsersDataSet argument,
            ' which the TryCast turns into Nothing.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))

        End If

        Return 0

    End Function

#Region "Private Methods"

    Private Sub LoadRowUsers()

        OnLoadActionsUsers()

        AddRowUsers()

    End Sub

    Private Sub ReadRowUsers()

        ' Gx_mode drives the concurrency check. Insert skips the check, while Update and Delete
        ' read and compare the stored row.
        Gx_mode = Mode.FromRowState(rowUsers.RowState)

        'neutralize milliseconds for some fields
        If rowUsers.RowState <> DataRowState.Deleted Then
            ' Deleted rows are skipped because reading the current version of a deleted DataRow
            ' throws DeletedRowInaccessibleException. The reset values are written back into the
            ' row, so the caller's data set also shows them.
            rowUsers("LastLoggedOn") = DateTimeUtil.ResetMillisecondsObject(rowUsers("LastLoggedOn"))
            rowUsers("UsersTimestamp") = DateTimeUtil.ResetMillisecondsObject(rowUsers("UsersTimestamp"))
            rowUsers("UserDateOfBirth") = DateTimeUtil.ResetMillisecondsObject(rowUsers("UserDateOfBirth"))
            rowUsers("UserDateCreated") = DateTimeUtil.ResetMillisecondsObject(rowUsers("UserDateCreated"))

        End If
        'get original values
        If rowUsers.RowState <> DataRowState.Added Then

            ' Non-added rows are compared against their Original version, which holds the values
            ' as loaded.
            Me.m__UserDateCreatedOriginal = rowUsers("UserDateCreated", DataRowVersion.Original)
            Me.m__MustChangePasswordAtLoginOriginal = rowUsers("MustChangePasswordAtLogin", DataRowVersion.Original)
            Me.m__IsAdminOriginal = rowUsers("IsAdmin", DataRowVersion.Original)
            Me.m__UserPasswordOriginal = rowUsers("UserPassword", DataRowVersion.Original)
            Me.m__UserEnabledOriginal = rowUsers("UserEnabled", DataRowVersion.Original)
            Me.m__UserFirstnameOriginal = rowUsers("UserFirstname", DataRowVersion.Original)
            Me.m__UserLastNameOriginal = rowUsers("UserLastName", DataRowVersion.Original)
            Me.m__LastLoggedOnOriginal = rowUsers("LastLoggedOn", DataRowVersion.Original)
            Me.m__UsersTimestampOriginal = rowUsers("UsersTimestamp", DataRowVersion.Original)
            Me.m__UserDateOfBirthOriginal = rowUsers("UserDateOfBirth", DataRowVersion.Original)
            Me.m__DefaultA4PrinterOriginal = rowUsers("DefaultA4Printer", DataRowVersion.Original)
            Me.m__DefaultLabelPrinterOriginal = rowUsers("DefaultLabelPrinter", DataRowVersion.Original)
            Me.m__UserEmailAddressOriginal = rowUsers("UserEmailAddress", DataRowVersion.Original)
            Me.m__PractitionerQualifications1Original = rowUsers("PractitionerQualifications1", DataRowVersion.Original)
            Me.m__PractitionerQualifications2Original = rowUsers("PractitionerQualifications2", DataRowVersion.Original)
            Me.m__UserABNOriginal = rowUsers("UserABN", DataRowVersion.Original)
            Me.m__UserBankBSBOriginal = rowUsers("UserBankBSB", DataRowVersion.Original)
            Me.m__UserBankBranchOriginal = rowUsers("UserBankBranch", DataRowVersion.Original)
            Me.m__UserBankAccountNumberOriginal = rowUsers("UserBankAccountNumber", DataRowVersion.Original)
            Me.m__UserBankAccountNameOriginal = rowUsers("UserBankAccountName", DataRowVersion.Original)
            Me.m__UserUseBusinessABNOriginal = rowUsers("UserUseBusinessABN", DataRowVersion.Original)
            Me.m__UserUseBusinessBankingDetailsOriginal = rowUsers("UserUseBusinessBankingDetails", DataRowVersion.Original)
            Me.m__UserArgusEmailAddressOriginal = rowUsers("UserArgusEmailAddress", DataRowVersion.Original)
            Me.m__UserReferralNetAccountOriginal = rowUsers("UserReferralNetAccount", DataRowVersion.Original)
            Me.m__WindowsUserLogonOriginal = rowUsers("WindowsUserLogon", DataRowVersion.Original)
            Me.m__UserReferralNetAccountPasswordOriginal = rowUsers("UserReferralNetAccountPassword", DataRowVersion.Original)
            Me.m__UserArgusPasswordOriginal = rowUsers("UserArgusPassword", DataRowVersion.Original)
            Me.m__UserSMSTemplateOriginal = rowUsers("UserSMSTemplate", DataRowVersion.Original)
            Me.m__UserEmailTemplateOriginal = rowUsers("UserEmailTemplate", DataRowVersion.Original)
            Me.m__AccessLevelIDOriginal = rowUsers("AccessLevelID", DataRowVersion.Original)
            Me.m__UserTitleGUIDOriginal = rowUsers("UserTitleGUID", DataRowVersion.Original)
        Else

            ' An Added row has no Original version, and reading it would throw. The current values
            ' stand in for it, and InsertUsers never compares them.
            Me.m__UserDateCreatedOriginal = rowUsers("UserDateCreated")
            Me.m__MustChangePasswordAtLoginOriginal = rowUsers("MustChangePasswordAtLogin")
            Me.m__IsAdminOriginal = rowUsers("IsAdmin")
            Me.m__UserPasswordOriginal = rowUsers("UserPassword")
            Me.m__UserEnabledOriginal = rowUsers("UserEnabled")
            Me.m__UserFirstnameOriginal = rowUsers("UserFirstname")
            Me.m__UserLastNameOriginal = rowUsers("UserLastName")
            Me.m__LastLoggedOnOriginal = rowUsers("LastLoggedOn")
            Me.m__UsersTimestampOriginal = rowUsers("UsersTimestamp")
            Me.m__UserDateOfBirthOriginal = rowUsers("UserDateOfBirth")
            Me.m__DefaultA4PrinterOriginal = rowUsers("DefaultA4Printer")
            Me.m__DefaultLabelPrinterOriginal = rowUsers("DefaultLabelPrinter")
            Me.m__UserEmailAddressOriginal = rowUsers("UserEmailAddress")
            Me.m__PractitionerQualifications1Original = rowUsers("PractitionerQualifications1")
            Me.m__PractitionerQualifications2Original = rowUsers("PractitionerQualifications2")
            Me.m__UserABNOriginal = rowUsers("UserABN")
            Me.m__UserBankBSBOriginal = rowUsers("UserBankBSB")
            Me.m__UserBankBranchOriginal = rowUsers("UserBankBranch")
            Me.m__UserBankAccountNumberOriginal = rowUsers("UserBankAccountNumber")
            Me.m__UserBankAccountNameOriginal = rowUsers("UserBankAccountName")
            Me.m__UserUseBusinessABNOriginal = rowUsers("UserUseBusinessABN")
            Me.m__UserUseBusinessBankingDetailsOriginal = rowUsers("UserUseBusinessBankingDetails")
            Me.m__UserArgusEmailAddressOriginal = rowUsers("UserArgusEmailAddress")
            Me.m__UserReferralNetAccountOriginal = rowUsers("UserReferralNetAccount")
            Me.m__WindowsUserLogonOriginal = rowUsers("WindowsUserLogon")
            Me.m__UserReferralNetAccountPasswordOriginal = rowUsers("UserReferralNetAccountPassword")
            Me.m__UserArgusPasswordOriginal = rowUsers("UserArgusPassword")
            Me.m__UserSMSTemplateOriginal = rowUsers("UserSMSTemplate")
            Me.m__UserEmailTemplateOriginal = rowUsers("UserEmailTemplate")
            Me.m__AccessLevelIDOriginal = rowUsers("AccessLevelID")
            Me.m__UserTitleGUIDOriginal = rowUsers("UserTitleGUID")
        End If


        ' Must follow the original-value capture above. The clone made below holds only original
        ' values, so it cannot be used to fill the fields.
        _Gxremove = rowUsers.RowState = DataRowState.Deleted

        If (_Gxremove) Then
            ' From here on rowUsers is a detached copy holding the original values. Delete, the
            ' events and CheckDeleteErrorsUsers all read this copy, not the row in the caller's
            ' data set.
            rowUsers = DirectCast(DataSetUtil.CloneOriginalDataRow(rowUsers), UsersDataSet.UsersRow)
        End If

    End Sub

    Private Sub LoadUsers()

        ' Derived display value, recomputed on every load. For "Ann" and "Lee" it gives "Ann Lee",
        ' and an empty first name leaves a leading space.
        rowUsers.UserFullName = (rowUsers.UserFirstname & " " & rowUsers.UserLastName)

    End Sub

    Private Sub OnLoadActionsUsers()

        rowUsers.UserFullName = (rowUsers.UserFirstname & " " & rowUsers.UserLastName)

    End Sub

    Private Sub CheckExtendedTableUsers()

        rowUsers.UserFullName = (rowUsers.UserFirstname & " " & rowUsers.UserLastName)

    End Sub

    ''' <summary>
    ''' Called only after the database reported a foreign key error. It works out which reference
    ''' failed and always ends by throwing, so it never returns normally.
    ''' </summary>
    Private Sub CheckIntegrityErrorsUsers()

        Dim cmLookupUsers As ReadWriteCommand
        Dim rdrLookupUsers As IDataReader
        Dim guidRequiredKeyValue As Guid


        ' A NULL title is allowed and is not looked up.
        If (rowUsers.IsUserTitleGUIDNull = False) Then
            'check for User Title Reference 
            cmLookupUsers = connDefault.GetCommand("SELECT [TitleGUID] AS UserTitleGUID FROM [Titles] WITH (NOLOCK) WHERE [TitleGUID] = @UserTitleGUID ", False)

            If (cmLookupUsers.IDbCommand.Parameters.Count = 0) Then
                cmLookupUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserTitleGUID", DbType.Guid))
            End If

            cmLookupUsers.SetParameter(0, rowUsers("UserTitleGUID"))
            rdrLookupUsers = cmLookupUsers.FetchData

            ' When no title matches, the Titles error is raised only for a non-empty GUID. An
            ' unmatched Guid.Empty falls through to the access level check.
            If Not cmLookupUsers.HasMoreRows Then
                guidRequiredKeyValue = rowUsers.UserTitleGUID
                If (guidRequiredKeyValue <> System.Guid.Empty) Then
                    rdrLookupUsers.Close()
                    Throw (New TitlesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Titles"))))

                End If
            End If


            rdrLookupUsers.Close()
        End If

        'check for AccessLevel Reference 
        cmLookupUsers = connDefault.GetCommand("SELECT [AccessLevelID] FROM [AccessLevels] WITH (NOLOCK) WHERE [AccessLevelID] = @AccessLevelID ", False)

        ' The access level is always checked, because there is no null test around this lookup as
        ' there is for the title.
        If (cmLookupUsers.IDbCommand.Parameters.Count = 0) Then
            cmLookupUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", DbType.Int32))
        End If

        cmLookupUsers.SetParameter(0, rowUsers("AccessLevelID"))
        rdrLookupUsers = cmLookupUsers.FetchData

        ' An unmatched AccessLevelID raises the AccessLevels error before the general one below.
        If Not cmLookupUsers.HasMoreRows Then
            rdrLookupUsers.Close()
            Throw (New AccessLevelsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Access Levels"))))

        End If
        rdrLookupUsers.Close()


        ' Reached when both references exist. The foreign key error the database reported came
        ' from a cause these two lookups do not cover.
        Throw (New ForeignKeyNotFoundException(resourceManager.GetString("refinterror")))

    End Sub

    Private Sub GetByPrimaryKey()

        Dim cmPrimaryKeyUsers As ReadWriteCommand
        Dim rdrUsers As IDataReader

        cmPrimaryKeyUsers = connDefault.GetCommand("SELECT [UserID], [UserDateCreated], [MustChangePasswordAtLogin], [IsAdmin], [UserPassword], [UserEnabled], [UserFirstname], [UserLastName], [LastLoggedOn], [UsersTimestamp], [UserDateOfBirth], [DefaultA4Printer], [DefaultLabelPrinter], [UserEmailAddress], [PractitionerQualifications1], [PractitionerQualifications2], [UserABN], [UserBankBSB], [UserBankBranch], [UserBankAccountNumber], [UserBankAccountName], [UserUseBusinessABN], [UserUseBusinessBankingDetails], [UserArgusEmailAddress], [UserReferralNetAccount], [WindowsUserLogon], [UserReferralNetAccountPassword], [UserArgusPassword], [UserSMSTemplate], [UserEmailTemplate], [AccessLevelID], [UserTitleGUID] AS UserTitleGUID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)

        If (cmPrimaryKeyUsers.IDbCommand.Parameters.Count = 0) Then
            cmPrimaryKeyUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmPrimaryKeyUsers.SetParameter(0, rowUsers("UserID"))
        rdrUsers = cmPrimaryKeyUsers.FetchData

        If (cmPrimaryKeyUsers.HasMoreRows) Then

            RcdFound73 = 1
            rowUsers("UserID") = dsDefault.Db.GetInt32(rdrUsers, 0)
            rowUsers("UserDateCreated") = dsDefault.Db.GetDateTime(rdrUsers, 1)
            rowUsers("MustChangePasswordAtLogin") = dsDefault.Db.GetBoolean(rdrUsers, 2)
            rowUsers("IsAdmin") = dsDefault.Db.GetBoolean(rdrUsers, 3)
            rowUsers("UserPassword") = dsDefault.Db.GetString(rdrUsers, 4)
            rowUsers("UserEnabled") = dsDefault.Db.GetBoolean(rdrUsers, 5)
            rowUsers("UserFirstname") = dsDefault.Db.GetString(rdrUsers, 6)
            rowUsers("UserLastName") = dsDefault.Db.GetString(rdrUsers, 7)
            rowUsers("LastLoggedOn") = dsDefault.Db.GetDateTime(rdrUsers, 8)
            rowUsers("UsersTimestamp") = dsDefault.Db.GetDateTime(rdrUsers, 9)
            rowUsers("UserDateOfBirth") = dsDefault.Db.GetDateTime(rdrUsers, 10)
            rowUsers("DefaultA4Printer") = dsDefault.Db.GetString(rdrUsers, 11)
            rowUsers("DefaultLabelPrinter") = dsDefault.Db.GetString(rdrUsers, 12)
            rowUsers("UserEmailAddress") = dsDefault.Db.GetString(rdrUsers, 13)
            rowUsers("PractitionerQualifications1") = dsDefault.Db.GetString(rdrUsers, 14)
            rowUsers("PractitionerQualifications2") = dsDefault.Db.GetString(rdrUsers, 15)
            rowUsers("UserABN") = dsDefault.Db.GetStringNE(rdrUsers, 16)
            rowUsers("UserBankBSB") = dsDefault.Db.GetString(rdrUsers, 17)
            rowUsers("UserBankBranch") = dsDefault.Db.GetString(rdrUsers, 18)
            rowUsers("UserBankAccountNumber") = dsDefault.Db.GetString(rdrUsers, 19)
            rowUsers("UserBankAccountName") = dsDefault.Db.GetString(rdrUsers, 20)
            rowUsers("UserUseBusinessABN") = dsDefault.Db.GetBoolean(rdrUsers, 21)
            rowUsers("UserUseBusinessBankingDetails") = dsDefault.Db.GetBoolean(rdrUsers, 22)
            rowUsers("UserArgusEmailAddress") = dsDefault.Db.GetString(rdrUsers, 23)
            rowUsers("UserReferralNetAccount") = dsDefault.Db.GetString(rdrUsers, 24)
            rowUsers("WindowsUserLogon") = dsDefault.Db.GetString(rdrUsers, 25)
            rowUsers("UserReferralNetAccountPassword") = dsDefault.Db.GetString(rdrUsers, 26)
            rowUsers("UserArgusPassword") = dsDefault.Db.GetString(rdrUsers, 27)
            rowUsers("UserSMSTemplate") = dsDefault.Db.GetInt32(rdrUsers, 28)
            rowUsers("UserEmailTemplate") = dsDefault.Db.GetInt32(rdrUsers, 29)
            rowUsers("AccessLevelID") = dsDefault.Db.GetInt32(rdrUsers, 30)
            rowUsers("UserTitleGUID") = dsDefault.Db.GetGuid(rdrUsers, 31)
            sMode73 = Gx_mode
            Gx_mode = StatementType.Select
            LoadUsers()
            Gx_mode = sMode73
        Else
            RcdFound73 = 0

        End If

        rdrUsers.Close()
    End Sub

    ''' <summary>
    ''' Compares the row as it was loaded with the row as it is now stored, and throws
    ''' UsersDataChangedException on any difference. For inserts, which have nothing stored yet, it
    ''' does nothing.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyUsers()

        Dim cmOCUsers As ReadWriteCommand
        Dim rdrOCUsers As IDataReader


        'get original values corresponding to latest data for this primary key
        If (Gx_mode <> StatementType.Insert) Then
            ' UPDLOCK holds an update lock on the row until the transaction opened in Update ends.
            ' No other writer can change the row between this comparison and the UPDATE or DELETE
            ' that follows.
            cmOCUsers = connDefault.GetCommand("SELECT [UserID], [UserDateCreated], [MustChangePasswordAtLogin], [IsAdmin], [UserPassword], [UserEnabled], [UserFirstname], [UserLastName], [LastLoggedOn], [UsersTimestamp], [UserDateOfBirth], [DefaultA4Printer], [DefaultLabelPrinter], [UserEmailAddress], [PractitionerQualifications1], [PractitionerQualifications2], [UserABN], [UserBankBSB], [UserBankBranch], [UserBankAccountNumber], [UserBankAccountName], [UserUseBusinessABN], [UserUseBusinessBankingDetails], [UserArgusEmailAddress], [UserReferralNetAccount], [WindowsUserLogon], [UserReferralNetAccountPassword], [UserArgusPassword], [UserSMSTemplate], [UserEmailTemplate], [AccessLevelID], [UserTitleGUID] AS UserTitleGUID FROM [Users] WITH (UPDLOCK) WHERE [UserID] = @UserID ", False)

            If (cmOCUsers.IDbCommand.Parameters.Count = 0) Then
                cmOCUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            End If

            cmOCUsers.SetParameter(0, rowUsers("UserID"))
            rdrOCUsers = cmOCUsers.FetchData

            ' A row locked by another session is reported as UsersDataLockedException. That is a
            ' different case from the data having changed.
            If cmOCUsers.Locked Then
                rdrOCUsers.Close()
                Throw (New UsersDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Users"))))

            End If

            ' _Condition carries a mismatch forward through the chained blocks below. Once it is
            ' True, OrElse short-circuits, so none of the later reader calls run.
            Me._Condition = False


            ' A missing row counts as a change. The short-circuit then keeps the reader from being
            ' read at all for a key that no longer exists.
            If Not cmOCUsers.HasMoreRows OrElse
                Not DateTimeUtil.ObjectDateTimeEquals(Me.m__UserDateCreatedOriginal, dsDefault.Db.GetDateTime(rdrOCUsers, 1)) OrElse
                Not Me.m__MustChangePasswordAtLoginOriginal.Equals(dsDefault.Db.GetBoolean(rdrOCUsers, 2)) OrElse
                Not Me.m__IsAdminOriginal.Equals(dsDefault.Db.GetBoolean(rdrOCUsers, 3)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserPasswordOriginal, dsDefault.Db.GetString(rdrOCUsers, 4)) OrElse
                Not Me.m__UserEnabledOriginal.Equals(dsDefault.Db.GetBoolean(rdrOCUsers, 5)) Then
                Me._Condition = True

            End If

            ' Each block first tests _Condition, so a mismatch found earlier skips these
            ' comparisons.
            If Me._Condition OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserFirstnameOriginal, dsDefault.Db.GetString(rdrOCUsers, 6)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserLastNameOriginal, dsDefault.Db.GetString(rdrOCUsers, 7)) OrElse
                Not DateTimeUtil.ObjectDateTimeEquals(Me.m__LastLoggedOnOriginal, dsDefault.Db.GetDateTime(rdrOCUsers, 8)) OrElse
                Not DateTimeUtil.ObjectDateTimeEquals(Me.m__UsersTimestampOriginal, dsDefault.Db.GetDateTime(rdrOCUsers, 9)) OrElse
                Not DateTimeUtil.ObjectDateTimeEquals(Me.m__UserDateOfBirthOriginal, dsDefault.Db.GetDateTime(rdrOCUsers, 10)) Then
                Me._Condition = True

            End If

            If Me._Condition OrElse
                Not StringUtil.ObjectStringEquals(Me.m__DefaultA4PrinterOriginal, dsDefault.Db.GetString(rdrOCUsers, 11)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__DefaultLabelPrinterOriginal, dsDefault.Db.GetString(rdrOCUsers, 12)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserEmailAddressOriginal, dsDefault.Db.GetString(rdrOCUsers, 13)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__PractitionerQualifications1Original, dsDefault.Db.GetString(rdrOCUsers, 14)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__PractitionerQualifications2Original, dsDefault.Db.GetString(rdrOCUsers, 15)) Then
                Me._Condition = True

            End If

            ' UserABN is read with GetStringNE, as in the load path, so the same conversion is
            ' applied on both sides of the comparison.
            If Me._Condition OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserABNOriginal, dsDefault.Db.GetStringNE(rdrOCUsers, 16)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserBankBSBOriginal, dsDefault.Db.GetString(rdrOCUsers, 17)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserBankBranchOriginal, dsDefault.Db.GetString(rdrOCUsers, 18)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserBankAccountNumberOriginal, dsDefault.Db.GetString(rdrOCUsers, 19)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserBankAccountNameOriginal, dsDefault.Db.GetString(rdrOCUsers, 20)) Then
                Me._Condition = True

            End If

            If Me._Condition OrElse
                Not Me.m__UserUseBusinessABNOriginal.Equals(dsDefault.Db.GetBoolean(rdrOCUsers, 21)) OrElse
                Not Me.m__UserUseBusinessBankingDetailsOriginal.Equals(dsDefault.Db.GetBoolean(rdrOCUsers, 22)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserArgusEmailAddressOriginal, dsDefault.Db.GetString(rdrOCUsers, 23)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserReferralNetAccountOriginal, dsDefault.Db.GetString(rdrOCUsers, 24)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__WindowsUserLogonOriginal, dsDefault.Db.GetString(rdrOCUsers, 25)) Then
                Me._Condition = True

            End If

            If Me._Condition OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserReferralNetAccountPasswordOriginal, dsDefault.Db.GetString(rdrOCUsers, 26)) OrElse
                Not StringUtil.ObjectStringEquals(Me.m__UserArgusPasswordOriginal, dsDefault.Db.GetString(rdrOCUsers, 27)) OrElse
                Not Me.m__UserSMSTemplateOriginal.Equals(dsDefault.Db.GetInt32(rdrOCUsers, 28)) OrElse
                Not Me.m__UserEmailTemplateOriginal.Equals(dsDefault.Db.GetInt32(rdrOCUsers, 29)) OrElse
                Not Me.m__AccessLevelIDOriginal.Equals(dsDefault.Db.GetInt32(rdrOCUsers, 30)) Then
                Me._Condition = True

            End If

            If Me._Condition OrElse Not Me.m__UserTitleGUIDOriginal.Equals(dsDefault.Db.GetGuid(rdrOCUsers, 31)) Then
                rdrOCUsers.Close()
                Throw (New UsersDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Users"))))

            End If

            rdrOCUsers.Close()
        End If


    End Sub

    ''' <summary>
    ''' Order of insert steps: recompute derived fields, raise UsersUpdating, execute the INSERT,
    ''' map key errors, add the calendar, then raise UsersUpdated.
    ''' </summary>
    Private Sub InsertUsers()

        Dim cmUsersInsert As ReadWriteCommand

        ' No database read happens here, because Gx_mode is Insert for an Added row.
        CheckOptimisticConcurrencyUsers()
        CheckExtendedTableUsers()

        ' UsersUpdating is raised before any parameter is bound. Changes a handler makes to e.Row
        ' are what gets inserted, and an exception from a handler rolls back the whole Update.
        AfterConfirmUsers()

        BeforeInsertUsers()
        ' UserID is inserted from the row rather than generated by this statement. The caller must
        ' supply a key, and a taken key surfaces as UsersDuplicateKeyException.
        cmUsersInsert = connDefault.GetCommand("INSERT INTO [Users] ([UserID], [UserDateCreated], [MustChangePasswordAtLogin], [IsAdmin], [UserPassword], [UserEnabled], [UserFirstname], [UserLastName], [LastLoggedOn], [UsersTimestamp], [UserDateOfBirth], [DefaultA4Printer], [DefaultLabelPrinter], [UserEmailAddress], [PractitionerQualifications1], [PractitionerQualifications2], [UserABN], [UserBankBSB], [UserBankBranch], [UserBankAccountNumber], [UserBankAccountName], [UserUseBusinessABN], [UserUseBusinessBankingDetails], [UserArgusEmailAddress], [UserReferralNetAccount], [WindowsUserLogon], [UserReferralNetAccountPassword], [UserArgusPassword], [UserSMSTemplate], [UserEmailTemplate], [AccessLevelID], [UserTitleGUID]) VALUES (@UserID, @UserDateCreated, @MustChangePasswordAtLogin, @IsAdmin, @UserPassword, @UserEnabled, @UserFirstname, @UserLastName, @LastLoggedOn, @UsersTimestamp, @UserDateOfBirth, @DefaultA4Printer, @DefaultLabelPrinter, @UserEmailAddress, @PractitionerQualifications1, @PractitionerQualifications2, @UserABN, @UserBankBSB, @UserBankBranch, @UserBankAccountNumber, @UserBankAccountName, @UserUseBusinessABN, @UserUseBusinessBankingDetails, @UserArgusEmailAddress, @UserReferralNetAccount, @WindowsUserLogon, @UserReferralNetAccountPassword, @UserArgusPassword, @UserSMSTemplate, @UserEmailTemplate, @AccessLevelID, @UserTitleGUID)", False)

        If (cmUsersInsert.IDbCommand.Parameters.Count = 0) Then
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserDateCreated", DbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MustChangePasswordAtLogin", DbType.Boolean))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsAdmin", DbType.Boolean))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserPassword", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserEnabled", DbType.Boolean))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserFirstname", DbType.AnsiString, 40))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserLastName", DbType.AnsiString, 40))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastLoggedOn", DbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UsersTimestamp", DbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserDateOfBirth", DbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultA4Printer", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultLabelPrinter", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserEmailAddress", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerQualifications1", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerQualifications2", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserABN", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankBSB", DbType.AnsiString, 10))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankBranch", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankAccountNumber", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankAccountName", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserUseBusinessABN", DbType.Boolean))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserUseBusinessBankingDetails", DbType.Boolean))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserArgusEmailAddress", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserReferralNetAccount", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@WindowsUserLogon", DbType.AnsiString, 100))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserReferralNetAccountPassword", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserArgusPassword", DbType.AnsiString, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserSMSTemplate", DbType.Int32))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserEmailTemplate", DbType.Int32))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", DbType.Int32))
            cmUsersInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserTitleGUID", DbType.Guid))
        End If

        ' These masks let the statement report foreign key and duplicate key failures through the
        ' ForeignKeyError and DupKey flags checked below.
        cmUsersInsert.ErrorMask = cmUsersInsert.ErrorMask Or ErrorMask.ForeignKey
        cmUsersInsert.ErrorMask = cmUsersInsert.ErrorMask Or ErrorMask.DuplicateKey

        ' Parameter indexes follow the column order in the INSERT text. Adding a column means
        ' adding it in the SQL, in the parameter list and in these calls, all at the same
        ' position.
        cmUsersInsert.SetParameter(0, rowUsers("UserID"))
        ' Date columns go through SetParameterDateTimeObject. Plain SetParameter is not used for
        ' them anywhere in this class.
        cmUsersInsert.SetParameterDateTimeObject(1, rowUsers("UserDateCreated"))
        cmUsersInsert.SetParameter(2, rowUsers("MustChangePasswordAtLogin"))
        cmUsersInsert.SetParameter(3, rowUsers("IsAdmin"))
        cmUsersInsert.SetParameter(4, rowUsers("UserPassword"))
        cmUsersInsert.SetParameter(5, rowUsers("UserEnabled"))
        cmUsersInsert.SetParameter(6, rowUsers("UserFirstname"))
        cmUsersInsert.SetParameter(7, rowUsers("UserLastName"))
        cmUsersInsert.SetParameterDateTimeObject(8, rowUsers("LastLoggedOn"))
        cmUsersInsert.SetParameterDateTimeObject(9, rowUsers("UsersTimestamp"))
        cmUsersInsert.SetParameterDateTimeObject(10, rowUsers("UserDateOfBirth"))
        cmUsersInsert.SetParameter(11, rowUsers("DefaultA4Printer"))
        cmUsersInsert.SetParameter(12, rowUsers("DefaultLabelPrinter"))
        cmUsersInsert.SetParameter(13, rowUsers("UserEmailAddress"))
        cmUsersInsert.SetParameter(14, rowUsers("PractitionerQualifications1"))
        cmUsersInsert.SetParameter(15, rowUsers("PractitionerQualifications2"))
        ' UserABN is bound with SetParameterString, matching the GetStringNE used when it is read
        ' back.
        cmUsersInsert.SetParameterString(16, rowUsers("UserABN"))
        cmUsersInsert.SetParameter(17, rowUsers("UserBankBSB"))
        cmUsersInsert.SetParameter(18, rowUsers("UserBankBranch"))
        cmUsersInsert.SetParameter(19, rowUsers("UserBankAccountNumber"))
        cmUsersInsert.SetParameter(20, rowUsers("UserBankAccountName"))
        cmUsersInsert.SetParameter(21, rowUsers("UserUseBusinessABN"))
        cmUsersInsert.SetParameter(22, rowUsers("UserUseBusinessBankingDetails"))
        cmUsersInsert.SetParameter(23, rowUsers("UserArgusEmailAddress"))
        cmUsersInsert.SetParameter(24, rowUsers("UserReferralNetAccount"))
        cmUsersInsert.SetParameter(25, rowUsers("WindowsUserLogon"))
        cmUsersInsert.SetParameter(26, rowUsers("UserReferralNetAccountPassword"))
        cmUsersInsert.SetParameter(27, rowUsers("UserArgusPassword"))
        cmUsersInsert.SetParameter(28, rowUsers("UserSMSTemplate"))
        cmUsersInsert.SetParameter(29, rowUsers("UserEmailTemplate"))
        cmUsersInsert.SetParameter(30, rowUsers("AccessLevelID"))
        cmUsersInsert.SetParameter(31, rowUsers("UserTitleGUID"))

        cmUsersInsert.ExecuteStmt()

        ' A duplicate key is checked before a foreign key error. A row that fails both reports
        ' only the duplicate.
        If (cmUsersInsert.DupKey) Then
            Throw New UsersDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        ' CheckIntegrityErrorsUsers always throws, so the calendar and the UsersUpdated event
        ' below are never reached when a reference is missing.
        If (cmUsersInsert.ForeignKeyError) Then
            CheckIntegrityErrorsUsers()
        End If


        ' Runs only after the insert succeeded and inside the same Try, before the commit. An
        ' exception thrown here rolls back the new user row as well.
        uNewUser.AddCalendar(rowUsers.UserID)

        ' UsersUpdated carries the row as it was inserted, after any millisecond reset and any
        ' handler changes.
        OnUsersUpdated(New UsersEventArgs(rowUsers, (StatementType.Insert)))
        EndLevelUsers()

    End Sub

    ''' <summary>
    ''' Same sequence as InsertUsers, except that here the concurrency check does read and lock the
    ''' stored row. No calendar is created on update.
    ''' </summary>
    Private Sub UpdateUsers()

        Dim cmUsersUpdate As ReadWriteCommand

        CheckOptimisticConcurrencyUsers()
        CheckExtendedTableUsers()

        AfterConfirmUsers()

        BeforeUpdateUsers()
        ' UserID is only in the WHERE clause, so an update cannot change the key. It is bound
        ' last, at index 31.
        cmUsersUpdate = connDefault.GetCommand("UPDATE [Users] SET [UserDateCreated]=@UserDateCreated, [MustChangePasswordAtLogin]=@MustChangePasswordAtLogin, [IsAdmin]=@IsAdmin, [UserPassword]=@UserPassword, [UserEnabled]=@UserEnabled, [UserFirstname]=@UserFirstname, [UserLastName]=@UserLastName, [LastLoggedOn]=@LastLoggedOn, [UsersTimestamp]=@UsersTimestamp, [UserDateOfBirth]=@UserDateOfBirth, [DefaultA4Printer]=@DefaultA4Printer, [DefaultLabelPrinter]=@DefaultLabelPrinter, [UserEmailAddress]=@UserEmailAddress, [PractitionerQualifications1]=@PractitionerQualifications1, [PractitionerQualifications2]=@PractitionerQualifications2, [UserABN]=@UserABN, [UserBankBSB]=@UserBankBSB, [UserBankBranch]=@UserBankBranch, [UserBankAccountNumber]=@UserBankAccountNumber, [UserBankAccountName]=@UserBankAccountName, [UserUseBusinessABN]=@UserUseBusinessABN, [UserUseBusinessBankingDetails]=@UserUseBusinessBankingDetails, [UserArgusEmailAddress]=@UserArgusEmailAddress, [UserReferralNetAccount]=@UserReferralNetAccount, [WindowsUserLogon]=@WindowsUserLogon, [UserReferralNetAccountPassword]=@UserReferralNetAccountPassword, [UserArgusPassword]=@UserArgusPassword, [UserSMSTemplate]=@UserSMSTemplate, [UserEmailTemplate]=@UserEmailTemplate, [AccessLevelID]=@AccessLevelID, [UserTitleGUID]=@UserTitleGUID  WHERE [UserID] = @UserID", False)


        If (cmUsersUpdate.IDbCommand.Parameters.Count = 0) Then
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserDateCreated", DbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MustChangePasswordAtLogin", DbType.Boolean))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@IsAdmin", DbType.Boolean))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserPassword", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserEnabled", DbType.Boolean))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserFirstname", DbType.AnsiString, 40))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserLastName", DbType.AnsiString, 40))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LastLoggedOn", DbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UsersTimestamp", DbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserDateOfBirth", DbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultA4Printer", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DefaultLabelPrinter", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserEmailAddress", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerQualifications1", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerQualifications2", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserABN", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankBSB", DbType.AnsiString, 10))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankBranch", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankAccountNumber", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserBankAccountName", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserUseBusinessABN", DbType.Boolean))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserUseBusinessBankingDetails", DbType.Boolean))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserArgusEmailAddress", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserReferralNetAccount", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@WindowsUserLogon", DbType.AnsiString, 100))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserReferralNetAccountPassword", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserArgusPassword", DbType.AnsiString, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserSMSTemplate", DbType.Int32))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserEmailTemplate", DbType.Int32))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", DbType.Int32))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserTitleGUID", DbType.Guid))
            cmUsersUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        ' Only foreign key errors are masked. The key is not updated, so the UPDATE does not set
        ' the duplicate key check the INSERT uses.
        cmUsersUpdate.ErrorMask = cmUsersUpdate.ErrorMask Or ErrorMask.ForeignKey

        cmUsersUpdate.SetParameterDateTimeObject(0, rowUsers("UserDateCreated"))
        cmUsersUpdate.SetParameter(1, rowUsers("MustChangePasswordAtLogin"))
        cmUsersUpdate.SetParameter(2, rowUsers("IsAdmin"))
        cmUsersUpdate.SetParameter(3, rowUsers("UserPassword"))
        cmUsersUpdate.SetParameter(4, rowUsers("UserEnabled"))
        cmUsersUpdate.SetParameter(5, rowUsers("UserFirstname"))
        cmUsersUpdate.SetParameter(6, rowUsers("UserLastName"))
        cmUsersUpdate.SetParameterDateTimeObject(7, rowUsers("LastLoggedOn"))
        cmUsersUpdate.SetParameterDateTimeObject(8, rowUsers("UsersTimestamp"))
        cmUsersUpdate.SetParameterDateTimeObject(9, rowUsers("UserDateOfBirth"))
        cmUsersUpdate.SetParameter(10, rowUsers("DefaultA4Printer"))
        cmUsersUpdate.SetParameter(11, rowUsers("DefaultLabelPrinter"))
        cmUsersUpdate.SetParameter(12, rowUsers("UserEmailAddress"))
        cmUsersUpdate.SetParameter(13, rowUsers("PractitionerQualifications1"))
        cmUsersUpdate.SetParameter(14, rowUsers("PractitionerQualifications2"))
        cmUsersUpdate.SetParameterString(15, rowUsers("UserABN"))
        cmUsersUpdate.SetParameter(16, rowUsers("UserBankBSB"))
        cmUsersUpdate.SetParameter(17, rowUsers("UserBankBranch"))
        cmUsersUpdate.SetParameter(18, rowUsers("UserBankAccountNumber"))
        cmUsersUpdate.SetParameter(19, rowUsers("UserBankAccountName"))
        cmUsersUpdate.SetParameter(20, rowUsers("UserUseBusinessABN"))
        cmUsersUpdate.SetParameter(21, rowUsers("UserUseBusinessBankingDetails"))
        cmUsersUpdate.SetParameter(22, rowUsers("UserArgusEmailAddress"))
        cmUsersUpdate.SetParameter(23, rowUsers("UserReferralNetAccount"))
        cmUsersUpdate.SetParameter(24, rowUsers("WindowsUserLogon"))
        cmUsersUpdate.SetParameter(25, rowUsers("UserReferralNetAccountPassword"))
        cmUsersUpdate.SetParameter(26, rowUsers("UserArgusPassword"))
        cmUsersUpdate.SetParameter(27, rowUsers("UserSMSTemplate"))
        cmUsersUpdate.SetParameter(28, rowUsers("UserEmailTemplate"))
        cmUsersUpdate.SetParameter(29, rowUsers("AccessLevelID"))
        cmUsersUpdate.SetParameter(30, rowUsers("UserTitleGUID"))
        ' The key parameter comes last because it follows all 31 SET placeholders in the statement
        ' text.
        cmUsersUpdate.SetParameter(31, rowUsers("UserID"))

        cmUsersUpdate.ExecuteStmt()

        If (cmUsersUpdate.ForeignKeyError) Then
            CheckIntegrityErrorsUsers()
        End If

        OnUsersUpdated(New UsersEventArgs(rowUsers, (StatementType.Update)))
        EndLevelUsers()

    End Sub

    ''' <summary>
    ''' Works on the detached clone holding original values. The concurrency check and the UPDLOCK
    ''' happen before anything is removed, and dependent rows are probed only if the DELETE itself
    ''' fails on a foreign key.
    ''' </summary>
    Private Sub Delete()

        Dim cmUsersDelete As ReadWriteCommand

        ' Set explicitly so the concurrency check and the UsersUpdating event both see a delete.
        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyUsers()

        ' Fills UserFullName on the clone so that event handlers see it.
        OnDeleteControlsUsers()

        AfterConfirmUsers()

        cmUsersDelete = connDefault.GetCommand("DELETE FROM [Users]  WHERE [UserID] = @UserID", False)

        If (cmUsersDelete.IDbCommand.Parameters.Count = 0) Then
            cmUsersDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmUsersDelete.ErrorMask = cmUsersDelete.ErrorMask Or ErrorMask.ForeignKey

        cmUsersDelete.SetParameter(0, rowUsers("UserID"))

        cmUsersDelete.ExecuteStmt()

        ' CheckDeleteErrorsUsers turns the database's foreign key error into a table-specific
        ' exception.
        If (cmUsersDelete.ForeignKeyError) Then
            CheckDeleteErrorsUsers()
        End If

        ' Raised before the clone is marked deleted, so handlers can still read its column values.
        OnUsersUpdated(New UsersEventArgs(rowUsers, (StatementType.Delete)))

        ' Marks only the detached clone. The row in the caller's data set keeps its Deleted state
        ' until AcceptChanges in Update removes it.
        rowUsers.Delete()

        ' Gx_mode is saved and restored around EndLevelUsers, so the mode that was set before this
        ' point is the one left afterwards.
        sMode73 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelUsers()
        Gx_mode = sMode73

    End Sub

    Private Sub OnDeleteControlsUsers()

        rowUsers.UserFullName = (rowUsers.UserFirstname & " " & rowUsers.UserLastName)

    End Sub

    ''' <summary>
    ''' Probes the dependent tables in a fixed order and throws for the first one that references
    ''' this user. The order decides which exception is raised when several tables hold references.
    ''' </summary>
    Private Sub CheckDeleteErrorsUsers()

        Dim cmDependantUsers As ReadWriteCommand
        Dim rdrDependantUsers As IDataReader
        Dim stringErrorMessage As String

        ' TOP 1 is enough, because only the existence of a reference matters here.
        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [GLGUID] FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLPractitionerID] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            ' The "del" resource text takes the dependent table's name as its {0} argument.
            Throw (New GeneralLedgerInvalidDeleteException(String.Format(stringErrorMessage, "GeneralLedger")))

        End If
        rdrDependantUsers.Close()

        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [GLGUID] FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLEntryCreatedBy] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New GeneralLedgerInvalidDeleteException(String.Format(stringErrorMessage, "GeneralLedger")))

        End If
        rdrDependantUsers.Close()

        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientCreatedBy] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New ClientInvalidDeleteException(String.Format(stringErrorMessage, "Client")))

        End If
        rdrDependantUsers.Close()

        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientLastUpdatedBy] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New ClientInvalidDeleteException(String.Format(stringErrorMessage, "Client")))

        End If
        rdrDependantUsers.Close()

        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [ProviderDetailsGUID] FROM [ProviderDetails] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New ProviderDetailsInvalidDeleteException(String.Format(stringErrorMessage, "ProviderDetails")))

        End If
        rdrDependantUsers.Close()

        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [NoteGUID] FROM [Notes] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New NotesInvalidDeleteException(String.Format(stringErrorMessage, "Notes")))

        End If
        rdrDependantUsers.Close()

        ' CalendarVisibility is checked twice, once through PractitionerID and once through
        ' UserID. Either reference blocks the delete.
        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [UserCalendarViewGUID] FROM [CalendarVisibility] WITH (NOLOCK) WHERE [PractitionerID] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New CalendarVisibilityInvalidDeleteException(String.Format(stringErrorMessage, "Calendar Visibility")))

        End If
        rdrDependantUsers.Close()

        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [UserCalendarViewGUID] FROM [CalendarVisibility] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New CalendarVisibilityInvalidDeleteException(String.Format(stringErrorMessage, "Calendar Visibility")))

        End If
        rdrDependantUsers.Close()

        ' Appointments are checked both as practitioner and as creator.
        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [PractitionerID] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New AppointmentsInvalidDeleteException(String.Format(stringErrorMessage, "Appointments")))

        End If
        rdrDependantUsers.Close()

        cmDependantUsers = connDefault.GetCommand("SELECT TOP 1 [AppointmentGUID] FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentCreatedBy] = @UserID ", False)
        If (cmDependantUsers.IDbCommand.Parameters.Count = 0) Then
            cmDependantUsers.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        cmDependantUsers.SetParameter(0, rowUsers("UserID"))
        rdrDependantUsers = cmDependantUsers.FetchData

        If cmDependantUsers.HasMoreRows Then
            rdrDependantUsers.Close()
            stringErrorMessage = resourceManager.GetString("del")

            Throw (New AppointmentsInvalidDeleteException(String.Format(stringErrorMessage, "Appointments")))

        End If
        rdrDependantUsers.Close()
        Throw (New Deklarit.InvalidDeleteException(resourceManager.GetString("refinterror")))

    End Sub

    Private Sub EndLevelUsers()

        IsModified = 0

    End Sub

    ''' <summary>
    ''' Builds one of three query forms. maxRows below 0 gives every row. startRow 0 gives TOP
    ''' maxRows. Any other startRow gives a ROW_NUMBER window. All three are ordered by UserID, so
    ''' the pages stay consistent with one another.
    ''' </summary>
    Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[UserID] = @UserID"

        If maxRows >= 0 Then
            ' TOP is used for the first page to avoid the numbered subquery. maxRows 0 gives TOP
            ' 0, which returns no rows.
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString73 & "  FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID]"
            Else
                ' ROW_NUMBER is 1-based while startRow is 0-based. With startRow 40 and maxRows
                ' 20, rows 41 to 60 are returned. Only integers are concatenated into this text,
                ' and the filter value goes in as a parameter.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString73 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserID] ) AS DK_PAGENUM   FROM [Users] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString73 & " FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID] "
        End If

        cmUsersSelect6 = connDefault.GetCommand(scmdbuf, False)

        If (cmUsersSelect6.IDbCommand.Parameters.Count = 0) Then
            cmUsersSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        ' The filter value is read from rowUsers, which the public Fill method primed before
        ' calling.
        cmUsersSelect6.SetParameter(0, rowUsers("UserID"))
        UsersSelect6 = cmUsersSelect6.FetchData
        ' Reset so that ScanLoadUsers sets the flag only when the reader actually produced a row.
        RcdFound73 = 0
        ScanLoadUsers()
        LoadDataUsers(maxRows)

    End Sub
    Private Sub ScanByUserTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[UserTitleGUID] = @UserTitleGUID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString73 & "  FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString73 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserID] ) AS DK_PAGENUM   FROM [Users] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString73 & " FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID] "
        End If

        cmUsersSelect6 = connDefault.GetCommand(scmdbuf, False)

        If (cmUsersSelect6.IDbCommand.Parameters.Count = 0) Then
            cmUsersSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserTitleGUID", DbType.Guid))
        End If

        cmUsersSelect6.SetParameter(0, rowUsers("UserTitleGUID"))
        UsersSelect6 = cmUsersSelect6.FetchData
        RcdFound73 = 0
        ScanLoadUsers()
        LoadDataUsers(maxRows)

    End Sub
    Private Sub ScanByAccessLevelID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[AccessLevelID] = @AccessLevelID"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString73 & "  FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString73 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserID] ) AS DK_PAGENUM   FROM [Users] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString73 & " FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID] "
        End If

        cmUsersSelect6 = connDefault.GetCommand(scmdbuf, False)

        If (cmUsersSelect6.IDbCommand.Parameters.Count = 0) Then
            cmUsersSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", DbType.Int32))
        End If

        cmUsersSelect6.SetParameter(0, rowUsers("AccessLevelID"))
        UsersSelect6 = cmUsersSelect6.FetchData
        RcdFound73 = 0
        ScanLoadUsers()
        LoadDataUsers(maxRows)

    End Sub
    ''' <summary>
    ''' Unfiltered scan. m_WhereString is empty, so the same three query forms cover the whole
    ''' table.
    ''' </summary>
    Private Sub ScanStartUsers(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString73 & "  FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString73 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserID] ) AS DK_PAGENUM   FROM [Users] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString73 & " FROM [Users] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[UserID] "
        End If

        cmUsersSelect6 = connDefault.GetCommand(scmdbuf, False)

        UsersSelect6 = cmUsersSelect6.FetchData
        RcdFound73 = 0
        ScanLoadUsers()
        LoadDataUsers(maxRows)

    End Sub

    Private Sub ScanNextUsers()

        ' The reader's Read result is copied into HasMoreRows, because ScanLoadUsers decides from
        ' that flag whether the current reader position holds data.
        cmUsersSelect6.HasMoreRows = UsersSelect6.Read()
        RcdFound73 = 0
        ScanLoadUsers()


    End Sub
    ''' <summary>
    ''' Copies the reader's current row into rowUsers by ordinal, following the column order in
    ''' m_SelectString73. It leaves rowUsers untouched when there is no current row.
    ''' </summary>
    Private Sub ScanLoadUsers()

        ' Loaded rows are treated as selects. Any mode left over from an earlier save does not
        ' apply to them.
        Gx_mode = StatementType.Select

        If (cmUsersSelect6.HasMoreRows) Then

            RcdFound73 = 1
            rowUsers("UserID") = dsDefault.Db.GetInt32(UsersSelect6, 0)
            rowUsers("UserDateCreated") = dsDefault.Db.GetDateTime(UsersSelect6, 1)
            rowUsers("MustChangePasswordAtLogin") = dsDefault.Db.GetBoolean(UsersSelect6, 2)
            rowUsers("IsAdmin") = dsDefault.Db.GetBoolean(UsersSelect6, 3)
            rowUsers("UserPassword") = dsDefault.Db.GetString(UsersSelect6, 4)
            rowUsers("UserEnabled") = dsDefault.Db.GetBoolean(UsersSelect6, 5)
            rowUsers("UserFirstname") = dsDefault.Db.GetString(UsersSelect6, 6)
            rowUsers("UserLastName") = dsDefault.Db.GetString(UsersSelect6, 7)
            rowUsers("LastLoggedOn") = dsDefault.Db.GetDateTime(UsersSelect6, 8)
            rowUsers("UsersTimestamp") = dsDefault.Db.GetDateTime(UsersSelect6, 9)
            rowUsers("UserDateOfBirth") = dsDefault.Db.GetDateTime(UsersSelect6, 10)
            rowUsers("DefaultA4Printer") = dsDefault.Db.GetString(UsersSelect6, 11)
            rowUsers("DefaultLabelPrinter") = dsDefault.Db.GetString(UsersSelect6, 12)
            rowUsers("UserEmailAddress") = dsDefault.Db.GetString(UsersSelect6, 13)
            rowUsers("PractitionerQualifications1") = dsDefault.Db.GetString(UsersSelect6, 14)
            rowUsers("PractitionerQualifications2") = dsDefault.Db.GetString(UsersSelect6, 15)
            rowUsers("UserABN") = dsDefault.Db.GetStringNE(UsersSelect6, 16)
            rowUsers("UserBankBSB") = dsDefault.Db.GetString(UsersSelect6, 17)
            rowUsers("UserBankBranch") = dsDefault.Db.GetString(UsersSelect6, 18)
            rowUsers("UserBankAccountNumber") = dsDefault.Db.GetString(UsersSelect6, 19)
            rowUsers("UserBankAccountName") = dsDefault.Db.GetString(UsersSelect6, 20)
            rowUsers("UserUseBusinessABN") = dsDefault.Db.GetBoolean(UsersSelect6, 21)
            rowUsers("UserUseBusinessBankingDetails") = dsDefault.Db.GetBoolean(UsersSelect6, 22)
            rowUsers("UserArgusEmailAddress") = dsDefault.Db.GetString(UsersSelect6, 23)
            rowUsers("UserReferralNetAccount") = dsDefault.Db.GetString(UsersSelect6, 24)
            rowUsers("WindowsUserLogon") = dsDefault.Db.GetString(UsersSelect6, 25)
            rowUsers("UserReferralNetAccountPassword") = dsDefault.Db.GetString(UsersSelect6, 26)
            rowUsers("UserArgusPassword") = dsDefault.Db.GetString(UsersSelect6, 27)
            rowUsers("UserSMSTemplate") = dsDefault.Db.GetInt32(UsersSelect6, 28)
            rowUsers("UserEmailTemplate") = dsDefault.Db.GetInt32(UsersSelect6, 29)
            rowUsers("AccessLevelID") = dsDefault.Db.GetInt32(UsersSelect6, 30)
            rowUsers("UserTitleGUID") = dsDefault.Db.GetGuid(UsersSelect6, 31)
        End If

    End Sub
    Private Sub ScanEndUsers()

        UsersSelect6.Close()

    End Sub

    Private Sub AfterConfirmUsers()

        OnUsersUpdating(New UsersEventArgs(rowUsers, Gx_mode))

    End Sub

    Private Sub BeforeInsertUsers()

    End Sub

    Private Sub BeforeUpdateUsers()

    End Sub

    Private Sub CreateNewRowUsers()

        rowUsers = UsersSet.Users.NewUsersRow()

    End Sub

    ''' <summary>
    ''' Loads rows into UsersSet. Rows already in the table are kept, and the loaded rows are added
    ''' after them.
    ''' </summary>
    Private Sub LoadChildUsers(ByVal startRow As Integer, ByVal maxRows As Integer)

        CreateNewRowUsers()

        Dim oldEnforceConstraints1 As Boolean = UsersSet.EnforceConstraints

        ' BeginLoadData suspends constraints and index upkeep while rows are added. EndLoadData
        ' checks them again, and a loaded row that breaks a constraint throws there.
        UsersSet.Users.BeginLoadData()

        ScanStartUsers(startRow, maxRows)

        UsersSet.Users.EndLoadData()

        ' Restores the caller's EnforceConstraints setting, whatever the load did to it.
        UsersSet.EnforceConstraints = oldEnforceConstraints1

    End Sub

    ''' <summary>
    ''' Adds the rows the scan found, up to maxRows, then closes the reader. A negative maxRows
    ''' never equals the counter, so every row is read.
    ''' </summary>
    Private Sub LoadDataUsers(ByVal maxRows As Integer)

        Dim maxFetched As Integer = 0

        'loop over all the rows
        If RcdFound73 <> 0 Then
            ' Reads the same reader position again. The first row was already copied by the scan
            ' method, so this repeats the copy and the row is added only once.
            ScanLoadUsers()
            ' Example: with maxRows 10 and 25 matching rows, the loop adds 10 rows and stops. The
            ' reader is then closed with the remaining rows unread.
            While (RcdFound73 <> 0 AndAlso maxFetched <> maxRows)
                maxFetched = maxFetched + 1
                ' The current row is added to the table before a fresh row is created for the next
                ' read, so each loaded record gets its own DataRow.
                LoadRowUsers()
                CreateNewRowUsers()
                ScanNextUsers()
            End While
        End If
        ' The final ScanNextUsers past the last row sets RcdFound73 to 0. This restores 1 so that
        ' callers still see that rows were found.
        If (maxFetched > 0) Then
            RcdFound73 = 1

        End If

        ' Closes the reader even when no row matched, so the next command can use the connection.
        ScanEndUsers()

        ' Leaves rowUsers pointing at the last row in the table. That row may be one that was
        ' already there before this load.
        If UsersSet.Users.Count > 0 Then
            rowUsers = UsersSet.Users.Item(UsersSet.Users.Count - 1)

        End If
    End Sub

    Private Sub LoadByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim oldEnforceConstraints2 As Boolean = UsersSet.EnforceConstraints
        ' Same guard as LoadChildUsers. It differs only in the scan used.
        UsersSet.Users.BeginLoadData()
        ScanByUserID(startRow, maxRows)
        UsersSet.Users.EndLoadData()
        UsersSet.EnforceConstraints = oldEnforceConstraints2
        If UsersSet.Users.Count > 0 Then
            rowUsers = UsersSet.Users.Item(UsersSet.Users.Count - 1)

        End If
    End Sub

    Private Sub LoadByAccessLevelID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim oldEnforceConstraints3 As Boolean = UsersSet.EnforceConstraints
        UsersSet.Users.BeginLoadData()
        ScanByAccessLevelID(startRow, maxRows)
        UsersSet.Users.EndLoadData()
        UsersSet.EnforceConstraints = oldEnforceConstraints3
        If UsersSet.Users.Count > 0 Then
            rowUsers = UsersSet.Users.Item(UsersSet.Users.Count - 1)

        End If
    End Sub
    Private Sub LoadByUserTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim oldEnforceConstraints3 As Boolean = UsersSet.EnforceConstraints
        UsersSet.Users.BeginLoadData()
        ScanByUserTitleGUID(startRow, maxRows)
        UsersSet.Users.EndLoadData()
        UsersSet.EnforceConstraints = oldEnforceConstraints3
        If UsersSet.Users.Count > 0 Then
            rowUsers = UsersSet.Users.Item(UsersSet.Users.Count - 1)

        End If
    End Sub

    ''' <summary>
    ''' The typed add raises an exception for a second row with the same UserID when a key
    ''' constraint is in force.
    ''' </summary>
    Private Sub AddRowUsers()

        'add record to data set
        UsersSet.Users.AddUsersRow(rowUsers)

    End Sub

#End Region
#Region "DS Calling Methods"
    Private Sub OnUsersUpdated(ByVal e As UsersEventArgs)

        RaiseEvent UsersUpdated(Me, e)

    End Sub

    Private Sub OnUsersUpdating(ByVal e As UsersEventArgs)

        RaiseEvent UsersUpdating(Me, e)

    End Sub

    Protected Sub Cleanup()

        ' Disposes the DataStore built by InitializeMembers. Any later database call on this
        ' instance needs InitializeMembers again first.
        dsDefault.Dispose()

    End Sub

    Private Sub Initialize()

        ' Row and table messages come from two sources: the DeKlarit resources and the "Tables"
        ' resource in this assembly.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        RcdFound73 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        ' Each original-value field starts as a fresh Object. ReadRowUsers overwrites all of them
        ' before any comparison, so values from a previous row are never compared.
        m__UserDateCreatedOriginal = New Object
        m__MustChangePasswordAtLoginOriginal = New Object
        m__IsAdminOriginal = New Object
        m__UserPasswordOriginal = New Object
        m__UserEnabledOriginal = New Object
        m__UserFirstnameOriginal = New Object
        m__UserLastNameOriginal = New Object
        m__LastLoggedOnOriginal = New Object
        m__UsersTimestampOriginal = New Object
        m__UserDateOfBirthOriginal = New Object
        m__DefaultA4PrinterOriginal = New Object
        m__DefaultLabelPrinterOriginal = New Object
        m__UserEmailAddressOriginal = New Object
        m__PractitionerQualifications1Original = New Object
        m__PractitionerQualifications2Original = New Object
        m__UserABNOriginal = New Object
        m__UserBankBSBOriginal = New Object
        m__UserBankBranchOriginal = New Object
        m__UserBankAccountNumberOriginal = New Object
        m__UserBankAccountNameOriginal = New Object
        m__UserUseBusinessABNOriginal = New Object
        m__UserUseBusinessBankingDetailsOriginal = New Object
        m__UserArgusEmailAddressOriginal = New Object
        m__UserReferralNetAccountOriginal = New Object
        m__WindowsUserLogonOriginal = New Object
        m__UserReferralNetAccountPasswordOriginal = New Object
        m__UserArgusPasswordOriginal = New Object
        m__UserSMSTemplateOriginal = New Object
        m__UserEmailTemplateOriginal = New Object
        m__AccessLevelIDOriginal = New Object
        m__UserTitleGUIDOriginal = New Object
        m__UserReferralNetAccountPasswordIsNull = False
        m__UserArgusPasswordIsNull = False
        _Condition = False
        IsModified = 0
        m_WhereString = ""
        ' Uses the thread's DeklaritTransaction only when no transaction was set explicitly. An
        ' assigned transaction always wins.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

#End Region

#Region "Helper Classes"

    ''' <summary>
    ''' Provides data for <see cref="UsersDataAdapter.UsersUpdated"/>
    ''' and <see cref="UsersDataAdapter.UsersUpdating"/> events
    ''' </summary>
    Public Class UsersEventArgs
        Inherits System.EventArgs

        ''' <summary>
        ''' Carries the row and the statement kind to UsersUpdating and UsersUpdated handlers. For
        ''' deletes the row is the detached clone holding original values.
        ''' </summary>
        Dim m_statementType As StatementType
        Dim m_dataRow As UsersDataSet.UsersRow


        ''' <summary>
        ''' Creates an instance of <see cref="UsersEventArgs"/>.
        ''' </summary>
        ''' <param name="row">The <see cref="UsersDataSet.UsersRow">row</see> that has been updating.</param>
        ''' <param name="statementType">The SQL statement executed.</param>
        Public Sub New(ByVal row As UsersDataSet.UsersRow, ByVal statementType As StatementType)

            m_dataRow = row
            m_statementType = statementType


        End Sub


        ''' <summary>
        ''' Returns the SQL statement executed.
        ''' </summary>
        ''' <returns>SQL statement executed to update the data source.</returns>
        Public ReadOnly Property StatementType() As StatementType

            Get
                Return m_statementType
            End Get

        End Property

        ''' <summary>
        ''' Gets or sets the <see cref="UsersDataSet.UsersRow">UsersRow</see> that has been updated.
        ''' </summary>
        ''' <returns>Returns the <see cref="UsersDataSet.UsersRow">UsersRow</see> involved in the update.</returns>
        Public Property Row() As UsersDataSet.UsersRow

            Get
                Return m_dataRow
            End Get
            Set(ByVal value As UsersDataSet.UsersRow)
                ' Replacing Row changes only what later handlers of this event see. The statement
                ' has already bound its values from rowUsers.
                m_dataRow = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Exception occurring when no Users record matches the requested key.
    ''' </summary>
    <Serializable()> _
    Public Class UsersNotFoundException
        Inherits Deklarit.DataNotFoundException

        ''' <summary>
        ''' Creates an instance of <see cref="UsersNotFoundException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occuring as an attempt to update a row containing a foreign key
    ''' that contains a value that is not found in the associated table.
    ''' </summary>
    <Serializable()> _
    Public Class TitlesForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Creates an instance of <see cref="TitlesForeignKeyNotFoundException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="TitlesForeignKeyNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="TitlesForeignKeyNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occuring as an attempt to update a row containing a foreign key
    ''' that contains a value that is not found in the associated table.
    ''' </summary>
    <Serializable()> _
    Public Class AccessLevelsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Creates an instance of <see cref="AccessLevelsForeignKeyNotFoundException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="AccessLevelsForeignKeyNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="AccessLevelsForeignKeyNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occuring as an attempt to update a row containing a foreign key
    ''' that contains a value that is not found in the associated table.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Creates an instance of <see cref="ForeignKeyNotFoundException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="ForeignKeyNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="ForeignKeyNotFoundException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class


    ''' <summary>
    ''' Exception occuring as a result of updating a database row when the
    ''' <see cref="ReadWriteConnection"/> does a row level locking check and
    ''' finds that the row is beign locked by another user.
    ''' </summary>
    <Serializable()> _
    Public Class UsersDataLockedException
        Inherits Deklarit.DataLockedException

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDataLockedException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDataLockedException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDataLockedException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occurring as a result of updating a database row when row
    ''' level locking is enabled in <see cref="ReadWriteConnection"/> and it is found
    ''' that the original row of data which was retrieved and used to update the database
    ''' table row has been changed by another user.
    ''' </summary>
    <Serializable()> _
    Public Class UsersDataChangedException
        Inherits Deklarit.DataChangedException

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDataChangedException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDataChangedException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDataChangedException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occurring as a result of attempting to update a database row with
    ''' arguments that violate unique keys or otherwise cause a database constraint
    ''' to fail.
    ''' </summary>
    <Serializable()> _
    Public Class UsersDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDuplicateKeyException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDuplicateKeyException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="UsersDuplicateKeyException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub


    End Class


    ''' <summary>
    ''' Exception occurring as a result of attempting to delete a row with
    ''' primary key values that are referenced as foreign keys by dependent database
    ''' rows. 
    ''' </summary>
    <Serializable()> _
    Public Class GeneralLedgerInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Creates an instance of <see cref="GeneralLedgerInvalidDeleteException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="GeneralLedgerInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="GeneralLedgerInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occurring as a result of attempting to delete a row with
    ''' primary key values that are referenced as foreign keys by dependent database
    ''' rows. 
    ''' </summary>
    <Serializable()> _
    Public Class ClientInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Creates an instance of <see cref="ClientInvalidDeleteException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="ClientInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="ClientInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occurring as a result of attempting to delete a row with
    ''' primary key values that are referenced as foreign keys by dependent database
    ''' rows. 
    ''' </summary>
    <Serializable()> _
    Public Class ProviderDetailsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Creates an instance of <see cref="ProviderDetailsInvalidDeleteException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="ProviderDetailsInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="ProviderDetailsInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occurring as a result of attempting to delete a row with
    ''' primary key values that are referenced as foreign keys by dependent database
    ''' rows. 
    ''' </summary>
    <Serializable()> _
    Public Class NotesInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Creates an instance of <see cref="NotesInvalidDeleteException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="NotesInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="NotesInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occurring as a result of attempting to delete a row with
    ''' primary key values that are referenced as foreign keys by dependent database
    ''' rows. 
    ''' </summary>
    <Serializable()> _
    Public Class CalendarVisibilityInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Creates an instance of <see cref="CalendarVisibilityInvalidDeleteException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="CalendarVisibilityInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="CalendarVisibilityInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

    ''' <summary>
    ''' Exception occurring as a result of attempting to delete a row with
    ''' primary key values that are referenced as foreign keys by dependent database
    ''' rows. 
    ''' </summary>
    <Serializable()> _
    Public Class AppointmentsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Creates an instance of <see cref="AppointmentsInvalidDeleteException"/>.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="AppointmentsInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' Creates an instance of <see cref="AppointmentsInvalidDeleteException"/>.
        ''' </summary>
        ''' <param name="message">A message describing the issue at hand.</param>
        ''' <param name="inner">The original exception.</param>
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' This constructor is needed for serialization.
        ''' </summary>
        ''' <param name="info">A System.Runtime.Serialization.SerializationInfo object.</param>
        ''' <param name="context">A System.Runtime.Serialization.StreamingContext object.</param>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub

    End Class

#End Region

End Class

End Namespace
