' Loads rows of the Users table from a SQL Server Compact database into a typed UsersDataSet and
' writes the data set's changes back, through Deklarit DataStore connections. Each public call
' that touches the database builds a fresh DataStore in InitializeMembers and disposes it in
' Cleanup. In between, the private Scan, Load and row methods share one rowUsers row buffer and
' one scan command and reader, cmUsersSelect5 and UsersSelect5. A fill runs a Scan method that
' opens a filtered SELECT ordered by UserID, then LoadDataUsers skips rows for paging and copies
' the rest into UsersSet.Users. Update walks the changed rows inside one transaction and routes
' each to InsertUsers, UpdateUsers or Delete, which raise UsersUpdating before their SQL runs and
' UsersUpdated after it succeeds.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization
Imports System.Globalization
Imports System.Resources

Imports Deklarit.PolicyInjection
Imports Deklarit.Data
Imports Deklarit.DataClass
Imports Deklarit.Utils
Imports System.Threading

Imports vellaLix.MPLicenseSRE


Namespace MPBF.SQLCE
''' <summary>
''' Implements both the standard IDataAdapter contract and IUsersDataAdapter; the IDataAdapter
''' members for mappings and schema return fixed values, while the typed overloads do the work
''' against the Users table.
''' </summary>
Public Class UsersDataAdapter
    Implements System.Data.IDataAdapter, IUsersDataAdapter
	


	''' <summary>
	''' Every public database call runs this before GetReadWriteConnection, because Cleanup disposes
	''' the DataStore at the end of each call and a new one is needed every time.
	''' </summary>
	Private Sub InitializeMembers()

		' This placeholder is replaced by the caller's data set in every path that reads or writes
		' rows, before any row is loaded or written.
		UsersSet = New UsersDataSet()

		Initialize()
		' The slot name passed here is the same one Initialize uses to read a transaction from the
		' current thread.
		dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)


	End Sub

	''' <summary>
	''' The typed data set of the current operation; set from the caller's argument and written to
	''' by the Load methods through UsersSet.Users.
	''' </summary>
	Private UsersSet As UsersDataSet

#Region "Transaction Members and Methods"
	''' <summary>
	''' Transaction handed to every GetReadWriteConnection call in this class; it is either set by
	''' the caller or taken from the thread slot by Initialize.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction

	' <summary>
	' Safely sets or gets the value currently set as an IDbTransaction for the DataAdapter object to perform database tasks on.
	' </summary>
	' <value>The IDbTransaction to perform database actions on</value>
	Public Property Transaction() As IDbTransaction
		Get
			' Set this before a Fill or Update to have the connection obtained with that
			' transaction; if it is left Nothing, Initialize reads the thread's named data slot on
			' the next call.
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			' Once a value is stored, Initialize no longer looks at the thread slot, since it
			' reads the slot only while this property is Nothing.
			daCurrentTransaction = Value
		End Set
	End Property
#End Region

	
	''' <summary>
	''' Always reports Passthrough, and the setter discards its value; no fill path here consults
	''' table or column mappings.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			Return MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' Always reports Ignore, and assignments are dropped; the fill paths write into the typed
	''' Users table and add no tables or columns.
	''' </summary>
	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Returns a new, empty collection on every get, so mappings added through it are not kept and
	''' play no part in filling.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Reads nothing from the database and ignores schemaType; it copies the data set's current
	''' tables into an array. With 3 tables the array is declared with upper bound 3 - 1 = 2, giving
	''' 3 slots; with no tables the bound is -1, which gives an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IDataAdapter.FillSchema
		Dim retTables As DataTable()
		retTables = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(retTables, 0)
        Return retTables
 	End Function

	'	<summary>
	'Fills the given UsersDataSet with the provided data in the datarow, the datarow must contain the UserID column as this column serves as the PRIMARY KEY of the data returned.
	'</summary>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	'	<param name="dataRecord">A reference to a data record holding the UserID column</param>
	Public Overridable Function Fill(ByVal dataSet As UsersDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		' CInt converts the UserID value, so DBNull or a non-numeric value throws before any
		' database work; the call ends in Fill(dataSet, userID), which throws
		' UsersNotFoundException when no row matches.
		Return Fill(dataSet, CInt(dataRecord.Item("UserID")))
	End Function

	'	<summary>
	'Fills the given UsersDataSet with the provided data in the datarow, the datarow must contain the UserID column as this column serves as the PRIMARY KEY of the data returned.
	'</summary>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	'	<param name="dataRecord">A reference to a DataRow holding the UserID column</param>
	Public Overridable Function Fill(ByVal dataSet As UsersDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		' Takes the same path as the IDataRecord overload, reading UserID through the DataRow
		' indexer.
		Return Fill(dataSet, CInt(dataRecord.Item("UserID")))
	End Function

	''' <summary>
	''' Turns FillByUserID's Boolean result into an exception: a missing row throws
	''' UsersNotFoundException, whose message formats the 'inex' resource with the localized 'Users'
	''' table name. On success the result is always 0, not a row count.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As UsersDataSet, ByVal userID As Integer) As Integer Implements IUsersDataAdapter.Fill

		If Not FillByUserID(dataSet, userID) Then
			Throw New UsersNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
		End If
		Return 0

	End Function

	'	<summary>
	'Fills the given UsersDataSet using data supplied by the UsersSelect PreparedStatement.
	'</summary>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	Public Overridable Function Fill(ByVal dataSet As UsersDataSet) As Integer Implements IUsersDataAdapter.Fill

		' When GetFillParameters has been called and the caller set a Value on its UserID
		' parameter, the fill becomes a single-user lookup. Example: Value = 42 gives ToString
		' "42", Integer.Parse gives 42, and Fill(dataSet, 42) loads that user or throws
		' UsersNotFoundException; a Value of "abc" makes Integer.Parse throw FormatException.
		If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
			' The result of this call is discarded, and the method still returns 0 below.
			Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
		Else
			Try

				InitializeMembers()

				' The connection has to be taken after InitializeMembers, because that call
				' replaces dsDefault.
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				UsersSet = dataSet


				' Start row 0 with maxRows -1 loads every row: the row counter in LoadDataUsers
				' starts at 0 and is compared only after it has been incremented, so it never
				' equals -1.
				LoadChildUsers(0, -1)

				' AcceptChanges moves the loaded rows out of RowState Added, so a later Update on
				' this data set does not send them back as inserts.
				dataSet.AcceptChanges()
			Finally
				' Cleanup disposes the DataStore created by InitializeMembers, whether the scan
				' succeeded or threw.
				Cleanup()
			End Try
		End If
		Return 0

	End Function

	'	<summary>
	'Fills the given UsersDataSet using data supplied by the UsersSelect PreparedStatement.
	'</summary>
	'	<returns>True if the row was found in the data store</returns>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
    '	<param name="UserID">Value for primary key dataSet </param>
	Public Overridable Function FillByUserID(ByVal dataSet As UsersDataSet, ByVal userID As Integer) As Boolean Implements IUsersDataAdapter.FillByUserID

		' InitializeMembers runs before the Try here, so if it throws, Cleanup is not reached for
		' this call.
		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			UsersSet = dataSet

			' A detached key row is created and given the requested UserID. ScanByUserID reads its
			' parameter from this row, ScanLoadUsers fills the same row, and LoadRowUsers adds it
			' to the table when a match exists.
			rowUsers = UsersSet.Users.NewUsersRow()


			rowUsers.UserID = userID


			' A primary key lookup needs no paging, so it passes start 0 and maxRows -1.
			LoadByUserID(0, -1)


			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try

		' LoadDataUsers leaves RcdFound73 at 1 when at least one row was loaded and at 0
		' otherwise. Example: for an absent UserID 7 the reader is empty, ScanLoadUsers leaves the
		' flag at 0, the load loop never runs, and this returns False.
		If (RcdFound73 = 0) Then
			Return False
		End If
		Return True

	End Function

	'	<summary>
	'Fills the given UsersDataSet using data supplied by the UsersSelect PreparedStatement.
	'</summary>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	Public Overridable Function FillByUserTitleGUID(ByVal dataSet As UsersDataSet, ByVal userTitleGUID As System.Guid) As Integer Implements IUsersDataAdapter.FillByUserTitleGUID

		' Loads every user whose UserTitleGUID equals the argument, in UserID order. An empty
		' result is not an error, and the method returns 0 either way.
		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			UsersSet = dataSet

			rowUsers = UsersSet.Users.NewUsersRow()

			rowUsers.UserTitleGUID = userTitleGUID


			LoadByUserTitleGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0

	End Function

	'	<summary>
	'Fills the given UsersDataSet using data supplied by the UsersSelect PreparedStatement.
	'</summary>
	' <param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	Public Overridable Function FillPageByUserTitleGUID(ByVal dataSet As UsersDataSet, ByVal userTitleGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IUsersDataAdapter.FillPageByUserTitleGUID

		' Runs the same query as FillByUserTitleGUID, but LoadDataUsers skips startRow matches and
		' loads at most maxRows. Example: with 10 matches, startRow 4 and maxRows 3 load the 5th,
		' 6th and 7th users in UserID order.
		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			UsersSet = dataSet

			rowUsers = UsersSet.Users.NewUsersRow()

			rowUsers.UserTitleGUID = userTitleGUID


			' Paging is done on the client: the SELECT returns all matches, and the skipped rows
			' are read and dropped one at a time.
			LoadByUserTitleGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0

	End Function

    '	<summary>
    'Retrieves the number of records in the Users table matching a given UserTitleGUID value
    '</summary>
    Public Overridable Function GetRecordCountByUserTitleGUID(ByVal userTitleGUID As System.Guid) As Integer Implements IUsersDataAdapter.GetRecordCountByUserTitleGUID
        ' The count runs its own SELECT COUNT(*) and loads nothing into a data set; the Finally
        ' block disposes the store after the return value has been computed.
        Try
            InitializeMembers()
            Return GetInternalRecordCountByUserTitleGUID(userTitleGUID)
        Finally
            Cleanup()
        End Try
    End Function


	'	<summary>
	'Retrieves the number of records in the Users table matching a given UserTitleGUID value
	'</summary>
	Private Function GetInternalRecordCountByUserTitleGUID(ByVal userTitleGUID As System.Guid) As Integer

		' Uses dsDefault, which the public caller has just rebuilt, so this must run only after
		' InitializeMembers.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' The ? is a positional marker; SetParameter(0, ...) below binds the GUID to it by index,
		' not by the name given to SqlCeParameter.
		cmUsersSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Users] WHERE [UserTitleGUID] = ? ", False)

		' The parameter is added only when the command has none yet, so the positional parameter
		' is never added twice.
		If cmUsersSelect1.IDbCommand.Parameters.Count = 0 Then
			cmUsersSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserTitleGUID", SqlDbType.UniqueIdentifier))
		End If


		cmUsersSelect1.SetParameter(0, userTitleGUID)

		' Column 0 is read right after FetchData, with no Read call, so this relies on FetchData
		' leaving the reader on the first row. COUNT(*) yields one row, and a NULL in it is mapped
		' to 0.
		UsersSelect1 = cmUsersSelect1.FetchData()
		If UsersSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = UsersSelect1.GetInt32(0)
		End If
		' The reader is closed here on the normal path, before the count is returned.
		UsersSelect1.Close()
		GetInternalRecordCountByUserTitleGUID = recordCount
		Exit Function
	End Function


	'	<summary>
	'Fills the given UsersDataSet using data supplied by the UsersSelect PreparedStatement.
	'</summary>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	Public Overridable Function FillByAccessLevelID(ByVal dataSet As UsersDataSet, ByVal accessLevelID As Integer) As Integer Implements IUsersDataAdapter.FillByAccessLevelID

		' Loads all users with the given AccessLevelID in UserID order. With no matches the table
		' is left unchanged, and the method still returns 0.
		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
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

	'	<summary>
	'Fills the given UsersDataSet using data supplied by the UsersSelect PreparedStatement.
	'</summary>
	' <param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	Public Overridable Function FillPageByAccessLevelID(ByVal dataSet As UsersDataSet, ByVal accessLevelID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IUsersDataAdapter.FillPageByAccessLevelID

		' Paged variant. Example: startRow 0 with maxRows 25 loads at most the first 25 matches;
		' maxRows -1 loads every match after the skipped ones.
		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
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

	'	<summary>
	'Retrieves the number of records in the Users table matching a given AccessLevelID value
	'</summary>
	Public Overridable Function GetRecordCountByAccessLevelID(ByVal accessLevelID As Integer) As Integer Implements IUsersDataAdapter.GetRecordCountByAccessLevelID

		Try

			' Wraps the private count between InitializeMembers and Cleanup, so the DataStore
			' exists for the query and is disposed afterwards.
			InitializeMembers()
			Return GetInternalRecordCountByAccessLevelID(accessLevelID)
		Finally
			Cleanup()
		End Try

 	End Function

	'	<summary>
	'Retrieves the number of records in the Users table matching a given AccessLevelID value
	'</summary>
	Private Function GetInternalRecordCountByAccessLevelID(ByVal accessLevelID As Integer) As Integer

		' Follows the same pattern as the UserTitleGUID count, with the key bound as
		' SqlDbType.Int.
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		cmUsersSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Users] WHERE [AccessLevelID] = ? ", False)

		If cmUsersSelect2.IDbCommand.Parameters.Count = 0 Then
			cmUsersSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccessLevelID", SqlDbType.Int))
		End If


		cmUsersSelect2.SetParameter(0, accessLevelID)

		UsersSelect2 = cmUsersSelect2.FetchData()
		If UsersSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = UsersSelect2.GetInt32(0)
		End If
		UsersSelect2.Close()
		GetInternalRecordCountByAccessLevelID = recordCount
		Exit Function
	End Function


	'	<summary>
	'Fills the given UsersDataSet using data supplied by the UsersSelect PreparedStatement.
	'</summary>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
	Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IUsersDataAdapter.Fill
    	' A typed UsersDataSet is filled directly. Any other DataSet gets a new UsersDataSet
    	' filled with every user, which is then merged in, so the caller's data set receives a
    	' Users table with those rows.
    	UsersSet = TryCast(dataSet, UsersDataSet)
    	If (Not UsersSet Is Nothing) Then
        	Return Fill(UsersSet)
    	Else
        	UsersSet = New UsersDataSet()
        	Fill(UsersSet)
        	dataSet.Merge(UsersSet)
    		' The untyped path returns 0 however many rows were merged.
    		Return 0
		End If
 	End Function

	'	<summary>
	'Fills the given UsersDataSet using child data items loaded by the UsersSelect PreparedStatement.
	'</summary>
	'	<param name="dataSet">A reference to the strongly typed UsersDataSet</param>
   Public Overridable Function FillPage(ByVal dataSet As UsersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IUsersDataAdapter.FillPage

		' Pages over the whole Users table in UserID order. Example: startRow 20 with maxRows 10
		' reads and discards the first 20 rows and loads rows 21 to 30; if the table holds only 25
		' rows, rows 21 to 25 are loaded.
		InitializeMembers()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			UsersSet = dataSet


			' LoadChildUsers creates the row buffer itself, because there is no key row on this
			' path.
			LoadChildUsers(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		Return 0

	End Function

	'	<summary>
	'Retrieves the number of records in the Users table.
	'</summary>
    Public Overridable Function GetRecordCount() As Integer Implements IUsersDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            ' Counts the whole Users table; GetInternalRecordCount maps a NULL result to 0.
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try

    End Function


	'	<summary>
	'Retrieves the number of records in the Users table
	'</summary>
	Private Function GetInternalRecordCount() As Integer

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' The statement has no WHERE clause, so no parameter is added or bound.
		cmUsersSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Users] ", False)


		UsersSelect3 = cmUsersSelect3.FetchData()
		If UsersSelect3.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = UsersSelect3.GetInt32(0)
		End If
		UsersSelect3.Close()
		GetInternalRecordCount = recordCount
		Exit Function
	End Function

    'The following array stores the list of parameters for the Fill Method
    Private fillDataParameters() As SqlCeParameter

	'	<summary>
	'Returns the array of parameters for the Fill method.
	'</summary>
	'	<returns>Returns an array of SqlCeParameters.</returns>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

        ' The array is built once and cached in fillDataParameters, so every call returns the same
        ' array. Setting Value on its UserID entry is what makes Fill(UsersDataSet) load a single
        ' user.
        If fillDataParameters Is Nothing Then

        ' The only fill parameter is UserID, typed Int, which matches the key lookup done by
        ' FillByUserID.
        Dim paramsUsersSelect1() As SqlCeParameter = {New SqlCeParameter("UserID", SqlDbType.Int)}


        fillDataParameters = paramsUsersSelect1
	   End If
	   Return fillDataParameters

	End Function


#Region "Update"
	'	<summary>
	' Updates all the changes from the DataSet into the relational store as a single transactional event.
	' If any update encounters an error, all other updates that have already occured in the transaction will be rolled back.
	' If all updates occur successfully, the transaction is committed at the end of this method.
	'	</summary>
	'	<remarks>
	'	Deleted children will be included in the DataSet as deleted rows.  This is required so the update process issues the appropriate
	' DELETE statements against the relational store.
	'	</remarks>
	' <param name="dataSet">A reference to the strongly typed UsersDataSet to update from</param>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IUsersDataAdapter.Update

        ' InitializeMembers runs before the type check, so even a wrong argument creates a
        ' DataStore, which the Else branch disposes through Cleanup before it throws.
        InitializeMembers()

        ' TryCast gives Nothing for a DataSet that is not a UsersDataSet, and it reaches the
        ' ArgumentException below as Nothing does.
        UsersSet = TryCast(dataSet, UsersDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' If the DataSet is not null, begin the update process, otherwise throw an exception.
        If Not UsersSet Is Nothing Then
            Try
                ' All row statements below run inside this one transaction, which is committed
                ' only after the last row and rolled back on the first exception.
                connDefault.BeginTransaction()


                ' The loop variable is the rowUsers field itself, so each iteration makes that row
                ' the one ReadRowUsers, InsertUsers, UpdateUsers and Delete work on.
                For Each rowUsers In UsersSet.Users
                    ' Only update those rows that have changed.
                    If Deklarit.Data.Helpers.IsRowChanged(rowUsers) Then
                        ' ReadRowUsers sets Gx_mode from the row state, captures the original
                        ' values and sets _Gxremove; it must run before the branch below, which
                        ' depends on _Gxremove.
                        ReadRowUsers()
                        If (rowUsers.RowState = DataRowState.Added) Then

                            InsertUsers()

                        Else
                            ' Rows that are neither Added nor Deleted go to UpdateUsers. Deleted
                            ' rows go to Delete, which works on the original-value copy that
                            ' ReadRowUsers put into rowUsers.
                            If _Gxremove Then

                                Delete()

                            Else

                                UpdateUsers()

                            End If

                        End If
                    End If
                Next

                ' Commit comes before AcceptChanges: if the commit throws, the Catch rolls back
                ' and the data set keeps its pending changes.
                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch e As Exception
                ' Any failure undoes every row already written in this call and is then passed on
                ' to the caller. This includes the typed duplicate-key, foreign key and delete
                ' exceptions.
                connDefault.Rollback()

                Throw e
            Finally

                Cleanup()
            End Try

        Else
            Cleanup()
            ' Reached when the argument is Nothing or is not a UsersDataSet; the message comes
            ' from the 'nulldset' resource.
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        ' Returns 0, not the number of rows written.
        Return 0

    End Function
#End Region
 
#Region "Row Level Methods"

 	''' <summary>
 	''' The row buffer shared by all row-level methods. During a fill it is the row being loaded;
 	''' during Update it is the row being written, or its original-value copy for a deletion.
 	''' </summary>
 	Private rowUsers As UsersDataSet.UsersRow
 	' Create the field level variables to hold the original values from the existing row

	#Region "Original Field Values Member Variables"
	''' <summary>
	''' ReadRowUsers sets these before each write: from the Original row version for rows that came
	''' from the store, or from the current values for Added rows.
	''' </summary>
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
	#End Region
    Private m__UserReferralNetAccountPasswordIsNull As Boolean
    Private m__UserArgusPasswordIsNull As Boolean


	#Region "Level Member Variables"
	#End Region

	''' <summary>
	''' Cleared by Initialize and by EndLevelUsers after each row write.
	''' </summary>
	Private IsModified As Short
 	#Region "Select, Insert, Update And Delete Methods"
	' Declare the command objects that will be used to retrieve, insert and delete users objects
	' in the data store.
    Private m_WhereString As String
    ''' <summary>
    ''' The column order here fixes the ordinal each value is read from in ScanLoadUsers: UserID is
    ''' 0, UserDateCreated 1, and so on to UserTitleGUID at 31. Inserting a column in the middle
    ''' shifts every later ordinal there.
    ''' </summary>
    Private ReadOnly m_SelectString73 As String = "TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID"
    ''' <summary>
    ''' True while the row being written is a deletion; set by ReadRowUsers and tested in Update.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Recreated by InitializeMembers and disposed by Cleanup on every public database call; its Db
    ''' helper converts reader values in ScanLoadUsers and GetByPrimaryKey.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore

    ''' <summary>
    ''' Message resources looked up by the keys 'inex', 'noupdate', 'nulldset', 'refinterror' and
    ''' 'del' in this class.
    ''' </summary>
    Dim resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Loaded under the resource base name 'Tables' from the executing assembly; it supplies the
    ''' table names placed in not-found and foreign key messages.
    ''' </summary>
    Dim resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Row-found flag: 1 while the scan or lookup is on a row, 0 otherwise. The Scan methods reset
    ''' it, ScanLoadUsers, SkipNextUsers and GetByPrimaryKey set it, and LoadDataUsers and
    ''' FillByUserID decide on it.
    ''' </summary>
    Private RcdFound73 As Short
    ''' <summary>
    ''' The connection from the current DataStore, taken at the start of each operation and used by
    ''' every command built in this class.
    ''' </summary>
    Dim connDefault As Deklarit.Data.ReadWriteConnection

	' Declare the primary command classes used to execute SQL statements.

    Private cmUsersSelect1 As Deklarit.Data.ReadWriteCommand
    Private UsersSelect1 As IDataReader

	Private scmdbuf As String
	''' <summary>
	''' Holds the last COUNT(*) result until the count function returns it.
	''' </summary>
	Private recordCount As Integer

    Private cmUsersSelect2 As Deklarit.Data.ReadWriteCommand
    Private UsersSelect2 As IDataReader

    Private cmUsersSelect3 As Deklarit.Data.ReadWriteCommand
    Private UsersSelect3 As IDataReader


    ''' <summary>
    ''' Command and reader of the active row scan: a Scan method opens them, ScanNextUsers and
    ''' SkipNextUsers advance the reader, and ScanEndUsers closes it. All Scan methods share these
    ''' two fields, so only one scan is open at a time.
    ''' </summary>
    Private cmUsersSelect5 As Deklarit.Data.ReadWriteCommand
    Private UsersSelect5 As IDataReader


 	''' <summary>
 	''' Statement kind of the current row operation. AfterConfirmUsers passes it to UsersEventArgs,
 	''' so it has to be set before that call.
 	''' </summary>
 	Private Gx_mode As StatementType

    ''' <summary>
    ''' Holds Gx_mode while a step temporarily sets it to Select or Delete, so the outer value can
    ''' be put back.
    ''' </summary>
    Private sMode73 As StatementType
   
#Region "Select Users Methods"

#Region "ScanByUserID"

      ''' <summary>
      ''' startRow and maxRows are not used here; LoadDataUsers does the paging. The key is read
      ''' from rowUsers, so the caller must create that row and set its UserID first, as
      ''' FillByUserID does.
      ''' </summary>
      Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' m_WhereString is a field that every Scan method overwrites before building its SQL.
        m_WhereString = " WHERE TM1.[UserID] = ?"

        ' ORDER BY UserID gives a fixed row order, so for unchanged data the skip count in
        ' LoadDataUsers lands on the same page each time.
        Dim selectString As String =
        "SELECT " & m_SelectString73 & _
        "  FROM [Users] TM1" & _
        m_WhereString & _
        "  ORDER BY TM1.[UserID] "

        cmUsersSelect5 = connDefault.GetNewCommand(selectString, False)
 
        If cmUsersSelect5.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If

 
        ' The bound value comes from rowUsers, not from a parameter of this method.
        cmUsersSelect5.SetParameter(0, rowUsers("UserID"))

        UsersSelect5 = cmUsersSelect5.FetchData()

        ' The flag is reset before ScanLoadUsers, which sets it to 1 only if FetchData left the
        ' reader on a row.
        RcdFound73 = 0

        ' Copies the first match, if any, into rowUsers; LoadDataUsers continues from that
        ' position.
        ScanLoadUsers()

    End Sub
#End Region

#Region "ScanByUserTitleGUID"

    ''' <summary>
    ''' Same flow as ScanByUserID but matching on UserTitleGUID, which can return many rows.
    ''' </summary>
    Private Sub ScanByUserTitleGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[UserTitleGUID] = ?"

        Dim selectString As String =
        "SELECT " & m_SelectString73 & _
        "  FROM [Users] TM1" & _
        m_WhereString & _
        "  ORDER BY TM1.[UserID] "

        cmUsersSelect5 = connDefault.GetNewCommand(selectString, False)
 
        If cmUsersSelect5.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserTitleGUID", SqlDbType.UniqueIdentifier))
        End If

 
        ' rowUsers must already hold the GUID; both UserTitleGUID fill methods set it on a new
        ' detached row.
        cmUsersSelect5.SetParameter(0, rowUsers("UserTitleGUID"))

        UsersSelect5 = cmUsersSelect5.FetchData()

        RcdFound73 = 0

        ScanLoadUsers()

    End Sub
#End Region

#Region "ScanByAccessLevelID"

    ''' <summary>
    ''' Same flow, matching on AccessLevelID, which is read from rowUsers.
    ''' </summary>
    Private Sub ScanByAccessLevelID(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = " WHERE TM1.[AccessLevelID] = ?"

        Dim selectString As String =
        "SELECT " & m_SelectString73 & _
        "  FROM [Users] TM1" & _
        m_WhereString & _
        "  ORDER BY TM1.[UserID] "

        cmUsersSelect5 = connDefault.GetNewCommand(selectString, False)
 
        If cmUsersSelect5.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect5.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccessLevelID", SqlDbType.Int))
        End If

 
        cmUsersSelect5.SetParameter(0, rowUsers("AccessLevelID"))

        UsersSelect5 = cmUsersSelect5.FetchData()

        RcdFound73 = 0

        ScanLoadUsers()

    End Sub
#End Region

#Region "ScanStart"
    ''' <summary>
    ''' Unfiltered scan over the whole table, used by LoadChildUsers; with the empty WHERE string
    ''' the SQL is just the column list, FROM and ORDER BY.
    ''' </summary>
    Private Sub ScanStartUsers(ByVal startRow As Integer, ByVal maxRows As Integer)

        m_WhereString = ""

        Dim selectString As String =
        "SELECT " & m_SelectString73 & _
        "  FROM [Users] TM1" & _
        m_WhereString & _
        "  ORDER BY TM1.[UserID] "

        ' No parameter is bound, because the statement contains no ? marker.
        cmUsersSelect5 = connDefault.GetNewCommand(selectString, False)

        ' Execute the SELECT command.

        UsersSelect5 = cmUsersSelect5.FetchData()

        RcdFound73 = 0

        ScanLoadUsers()

    End Sub

    ''' <summary>
    ''' Advances the shared reader and, when a row is there, copies it into rowUsers through
    ''' ScanLoadUsers. At the end of data HasMoreRows is False and RcdFound73 stays 0, which ends
    ''' the load loop.
    ''' </summary>
    Private Sub ScanNextUsers()

        ' Reads the next row and sets the "RcdFound" flag accordingly.

        cmUsersSelect5.HasMoreRows = UsersSelect5.Read()

        RcdFound73 = 0

        ScanLoadUsers()

    End Sub

    ''' <summary>
    ''' Advances the reader without copying any values, so rows passed over for paging never reach
    ''' rowUsers.
    ''' </summary>
    Private Sub SkipNextUsers()

        cmUsersSelect5.HasMoreRows = UsersSelect5.Read()

        RcdFound73 = 0
        If (cmUsersSelect5.HasMoreRows) Then
            RcdFound73 = 1
        End If

    End Sub

    ''' <summary>
    ''' Copies the reader's current row into rowUsers by ordinal, in the order of m_SelectString73,
    ''' and sets RcdFound73 to 1. When there is no current row it leaves rowUsers unchanged. Gx_mode
    ''' is set to Select in both cases.
    ''' </summary>
    Private Sub ScanLoadUsers()
        Gx_mode = StatementType.Select
        If (cmUsersSelect5.HasMoreRows) Then
            RcdFound73 = 1
            ' Values go through the dsDefault.Db converters; the getter used at each ordinal
            ' matches that column's type in the select list.
            rowUsers("UserID") = dsDefault.Db.GetInt32(UsersSelect5, 0)
            rowUsers("UserDateCreated") = dsDefault.Db.GetDateTime(UsersSelect5, 1)
            rowUsers("MustChangePasswordAtLogin") = dsDefault.Db.GetBoolean(UsersSelect5, 2)
            rowUsers("IsAdmin") = dsDefault.Db.GetBoolean(UsersSelect5, 3)
            rowUsers("UserPassword") = dsDefault.Db.GetString(UsersSelect5, 4)
            rowUsers("UserEnabled") = dsDefault.Db.GetBoolean(UsersSelect5, 5)
            rowUsers("UserFirstname") = dsDefault.Db.GetString(UsersSelect5, 6)
            rowUsers("UserLastName") = dsDefault.Db.GetString(UsersSelect5, 7)
            rowUsers("LastLoggedOn") = dsDefault.Db.GetDateTime(UsersSelect5, 8)
            rowUsers("UsersTimestamp") = dsDefault.Db.GetDateTime(UsersSelect5, 9)
            rowUsers("UserDateOfBirth") = dsDefault.Db.GetDateTime(UsersSelect5, 10)
            rowUsers("DefaultA4Printer") = dsDefault.Db.GetString(UsersSelect5, 11)
            rowUsers("DefaultLabelPrinter") = dsDefault.Db.GetString(UsersSelect5, 12)
            rowUsers("UserEmailAddress") = dsDefault.Db.GetString(UsersSelect5, 13)
            rowUsers("PractitionerQualifications1") = dsDefault.Db.GetString(UsersSelect5, 14)
            rowUsers("PractitionerQualifications2") = dsDefault.Db.GetString(UsersSelect5, 15)
            ' UserABN is read with GetStringNE while the other text columns use GetString; the
            ' insert and update bind it with SetParameterString.
            rowUsers("UserABN") = dsDefault.Db.GetStringNE(UsersSelect5, 16)
            rowUsers("UserBankBSB") = dsDefault.Db.GetString(UsersSelect5, 17)
            rowUsers("UserBankBranch") = dsDefault.Db.GetString(UsersSelect5, 18)
            rowUsers("UserBankAccountNumber") = dsDefault.Db.GetString(UsersSelect5, 19)
            rowUsers("UserBankAccountName") = dsDefault.Db.GetString(UsersSelect5, 20)
            rowUsers("UserUseBusinessABN") = dsDefault.Db.GetBoolean(UsersSelect5, 21)
            rowUsers("UserUseBusinessBankingDetails") = dsDefault.Db.GetBoolean(UsersSelect5, 22)
            rowUsers("UserArgusEmailAddress") = dsDefault.Db.GetString(UsersSelect5, 23)
            rowUsers("UserReferralNetAccount") = dsDefault.Db.GetString(UsersSelect5, 24)
            rowUsers("WindowsUserLogon") = dsDefault.Db.GetString(UsersSelect5, 25)
            rowUsers("UserReferralNetAccountPassword") = dsDefault.Db.GetString(UsersSelect5, 26)
            rowUsers("UserArgusPassword") = dsDefault.Db.GetString(UsersSelect5, 27)
            rowUsers("UserSMSTemplate") = dsDefault.Db.GetInt32(UsersSelect5, 28)
            rowUsers("UserEmailTemplate") = dsDefault.Db.GetInt32(UsersSelect5, 29)
            rowUsers("AccessLevelID") = dsDefault.Db.GetInt32(UsersSelect5, 30)
            rowUsers("UserTitleGUID") = dsDefault.Db.GetGuid(UsersSelect5, 31)

        End If
    End Sub


    ''' <summary>
    ''' Closes the shared scan reader; LoadDataUsers calls this once at the end of every load.
    ''' </summary>
    Private Sub ScanEndUsers()

        UsersSelect5.Close()

    End Sub

#End Region

#End Region

#Region "AfterConfirm Method"
 
	''' <summary>
	''' Raises UsersUpdating with the live rowUsers before any parameter is bound, so column changes
	''' a handler makes to that row are the values that get written.
	''' </summary>
	Private Sub AfterConfirmUsers()


        ' Call OnUsersUpdating() delegate method to broadcast the event to any listeners.

        OnUsersUpdating(New UsersEventArgs(rowUsers, Gx_mode))

	End Sub

#End Region
 
#Region "Insert & Update Methods"
	''' <summary>
	''' Empty hooks, called after UsersUpdating and before the INSERT or UPDATE command is built.
	''' </summary>
	Private Sub BeforeInsertUsers()

	End Sub

	Private Sub BeforeUpdateUsers()

	End Sub


#End Region

	' Called by the Update(dataSet As DataSet) method.  This method reads the rowUsers DataRow loading
	' the member variables needed to properly perform update operations against the Users table.
	Private Sub ReadRowUsers()

        ' Mode.FromRowState derives the statement kind that AfterConfirmUsers later reports to
        ' UsersUpdating.
        Gx_mode = Mode.FromRowState(rowUsers.RowState)

        ' Normalize the dates (removes millisecond portion).

        If (rowUsers.RowState <> DataRowState.Deleted) Then
            ' Skipped for deleted rows, because ADO.NET throws when the current version of a
            ' deleted row is read. Example: a LastLoggedOn of 09:30:15.250 is written back as
            ' 09:30:15.000.
            rowUsers("LastLoggedOn") = DateTimeUtil.ResetMillisecondsObject(rowUsers("LastLoggedOn"))
            rowUsers("UsersTimestamp") = DateTimeUtil.ResetMillisecondsObject(rowUsers("UsersTimestamp"))
            rowUsers("UserDateOfBirth") = DateTimeUtil.ResetMillisecondsObject(rowUsers("UserDateOfBirth"))
            rowUsers("UserDateCreated") = DateTimeUtil.ResetMillisecondsObject(rowUsers("UserDateCreated"))

        End If
         
        ' Acquire the original field values.
        If Not rowUsers.RowState = DataRowState.Added Then
            ' Only rows that came from the store have an Original version; Added rows have none
            ' and reading it would throw, which is why the Else branch uses current values.
            m__UserDateCreatedOriginal = rowUsers("UserDateCreated", DataRowVersion.Original)
            m__MustChangePasswordAtLoginOriginal = rowUsers("MustChangePasswordAtLogin", DataRowVersion.Original)
            m__IsAdminOriginal = rowUsers("IsAdmin", DataRowVersion.Original)
            m__UserPasswordOriginal = rowUsers("UserPassword", DataRowVersion.Original)
            m__UserEnabledOriginal = rowUsers("UserEnabled", DataRowVersion.Original)
            m__UserFirstnameOriginal = rowUsers("UserFirstname", DataRowVersion.Original)
            m__UserLastNameOriginal = rowUsers("UserLastName", DataRowVersion.Original)
            m__LastLoggedOnOriginal = rowUsers("LastLoggedOn", DataRowVersion.Original)
            m__UsersTimestampOriginal = rowUsers("UsersTimestamp", DataRowVersion.Original)
            m__UserDateOfBirthOriginal = rowUsers("UserDateOfBirth", DataRowVersion.Original)
            m__DefaultA4PrinterOriginal = rowUsers("DefaultA4Printer", DataRowVersion.Original)
            m__DefaultLabelPrinterOriginal = rowUsers("DefaultLabelPrinter", DataRowVersion.Original)
            m__UserEmailAddressOriginal = rowUsers("UserEmailAddress", DataRowVersion.Original)
            m__PractitionerQualifications1Original = rowUsers("PractitionerQualifications1", DataRowVersion.Original)
            m__PractitionerQualifications2Original = rowUsers("PractitionerQualifications2", DataRowVersion.Original)
            m__UserABNOriginal = rowUsers("UserABN", DataRowVersion.Original)
            m__UserBankBSBOriginal = rowUsers("UserBankBSB", DataRowVersion.Original)
            m__UserBankBranchOriginal = rowUsers("UserBankBranch", DataRowVersion.Original)
            m__UserBankAccountNumberOriginal = rowUsers("UserBankAccountNumber", DataRowVersion.Original)
            m__UserBankAccountNameOriginal = rowUsers("UserBankAccountName", DataRowVersion.Original)
            m__UserUseBusinessABNOriginal = rowUsers("UserUseBusinessABN", DataRowVersion.Original)
            m__UserUseBusinessBankingDetailsOriginal = rowUsers("UserUseBusinessBankingDetails", DataRowVersion.Original)
            m__UserArgusEmailAddressOriginal = rowUsers("UserArgusEmailAddress", DataRowVersion.Original)
            m__UserReferralNetAccountOriginal = rowUsers("UserReferralNetAccount", DataRowVersion.Original)
            m__WindowsUserLogonOriginal = rowUsers("WindowsUserLogon", DataRowVersion.Original)
            m__UserReferralNetAccountPasswordOriginal = rowUsers("UserReferralNetAccountPassword", DataRowVersion.Original)
            m__UserArgusPasswordOriginal = rowUsers("UserArgusPassword", DataRowVersion.Original)
            m__UserSMSTemplateOriginal = rowUsers("UserSMSTemplate", DataRowVersion.Original)
            m__UserEmailTemplateOriginal = rowUsers("UserEmailTemplate", DataRowVersion.Original)
            m__AccessLevelIDOriginal = rowUsers("AccessLevelID", DataRowVersion.Original)
            m__UserTitleGUIDOriginal = rowUsers("UserTitleGUID", DataRowVersion.Original)

        Else
            m__UserDateCreatedOriginal = rowUsers("UserDateCreated")
            m__MustChangePasswordAtLoginOriginal = rowUsers("MustChangePasswordAtLogin")
            m__IsAdminOriginal = rowUsers("IsAdmin")
            m__UserPasswordOriginal = rowUsers("UserPassword")
            m__UserEnabledOriginal = rowUsers("UserEnabled")
            m__UserFirstnameOriginal = rowUsers("UserFirstname")
            m__UserLastNameOriginal = rowUsers("UserLastName")
            m__LastLoggedOnOriginal = rowUsers("LastLoggedOn")
            m__UsersTimestampOriginal = rowUsers("UsersTimestamp")
            m__UserDateOfBirthOriginal = rowUsers("UserDateOfBirth")
            m__DefaultA4PrinterOriginal = rowUsers("DefaultA4Printer")
            m__DefaultLabelPrinterOriginal = rowUsers("DefaultLabelPrinter")
            m__UserEmailAddressOriginal = rowUsers("UserEmailAddress")
            m__PractitionerQualifications1Original = rowUsers("PractitionerQualifications1")
            m__PractitionerQualifications2Original = rowUsers("PractitionerQualifications2")
            m__UserABNOriginal = rowUsers("UserABN")
            m__UserBankBSBOriginal = rowUsers("UserBankBSB")
            m__UserBankBranchOriginal = rowUsers("UserBankBranch")
            m__UserBankAccountNumberOriginal = rowUsers("UserBankAccountNumber")
            m__UserBankAccountNameOriginal = rowUsers("UserBankAccountName")
            m__UserUseBusinessABNOriginal = rowUsers("UserUseBusinessABN")
            m__UserUseBusinessBankingDetailsOriginal = rowUsers("UserUseBusinessBankingDetails")
            m__UserArgusEmailAddressOriginal = rowUsers("UserArgusEmailAddress")
            m__UserReferralNetAccountOriginal = rowUsers("UserReferralNetAccount")
            m__WindowsUserLogonOriginal = rowUsers("WindowsUserLogon")
            m__UserReferralNetAccountPasswordOriginal = rowUsers("UserReferralNetAccountPassword")
            m__UserArgusPasswordOriginal = rowUsers("UserArgusPassword")
            m__UserSMSTemplateOriginal = rowUsers("UserSMSTemplate")
            m__UserEmailTemplateOriginal = rowUsers("UserEmailTemplate")
            m__AccessLevelIDOriginal = rowUsers("AccessLevelID")
            m__UserTitleGUIDOriginal = rowUsers("UserTitleGUID")

        End If
        ' Check to see if the row has been marked for Deletion, if so, indicate the
        ' _remove member variable is set to True, copy the original data row values
        ' to the current datarow so the primary keys and concurrency fields have
        ' the values in the database.  This code insures the update command will
        ' locate the appropriate row using the data that existed before the deletion process.

        _Gxremove = (rowUsers.RowState = DataRowState.Deleted)
        ' The current values of a deleted row cannot be read, so rowUsers is replaced by a copy
        ' built from the original values. Delete then takes UserID from that copy and raises its
        ' events with it.
        If Me._Gxremove Then
            rowUsers = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowUsers), UsersDataSet.UsersRow)
        End If

	End Sub

	''' <summary>
	''' Derives UserFullName as first name, one space, then last name; "First" and "Last" give
	''' "First Last". GetByPrimaryKey calls this.
	''' </summary>
	Private Sub LoadUsers()
        rowUsers.UserFullName = rowUsers.UserFirstname & " " & rowUsers.UserLastName

    End Sub


    ''' <summary>
    ''' Same derivation, run by LoadRowUsers on each loaded row just before it is added, so
    ''' UserFullName is filled in even though it is not a selected column.
    ''' </summary>
    Private Sub OnLoadActionsUsers()
        rowUsers.UserFullName = rowUsers.UserFirstname & " " & rowUsers.UserLastName

    End Sub

    ''' <summary>
    ''' Same derivation, run first in InsertUsers and UpdateUsers so the row carries UserFullName
    ''' when UsersUpdating is raised.
    ''' </summary>
    Private Sub CheckExtendedTableUsers()
        rowUsers.UserFullName = rowUsers.UserFirstname & " " & rowUsers.UserLastName

    End Sub

    ' This method checks the update or insert statement against the referential integrities specified
    ' by the database for the users table.
    Private Sub CheckIntegrityErrorsUsers()
        ' If the statement failed with a violation constraint we need to
        ' try to determine which object caused the constraint and return
        ' it.  We check for Foreign Key violations (RefIntegrity) and insure the
        ' enforced foreign key exists in the parent table.  If a foreign key
        ' doesn't exist, the specific key that failed is reported.  If the FKs exist,
        ' a more generic message is thrown.

        If (Not rowUsers.IsUserTitleGUIDNull()) Then
            ' Called only after a statement reported ForeignKeyError, and it always ends by
            ' throwing: a missing title or access level gives its typed exception, otherwise the
            ' general exception at the end.
            Dim cmTitlesSelect1 As Deklarit.Data.ReadWriteCommand
            cmTitlesSelect1 = connDefault.GetNewCommand("SELECT [TitleGUID] AS UserTitleGUID FROM [Titles] WHERE [TitleGUID] = ? ", False)
            If cmTitlesSelect1.IDbCommand.Parameters.Count = 0 Then
                cmTitlesSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserTitleGUID", SqlDbType.UniqueIdentifier))
            End If
            cmTitlesSelect1.SetParameter(0, rowUsers("UserTitleGUID"))
            Dim TitlesSelect1 As IDataReader = cmTitlesSelect1.FetchData()
            If Not cmTitlesSelect1.HasMoreRows Then
                ' A missing Titles row throws only when the GUID differs from Guid.Empty; with
                ' Guid.Empty the method falls through to the access level check.
                If Not rowUsers.UserTitleGUID.Equals(System.Guid.Empty) Then
                    TitlesSelect1.Close()
                    Throw New TitlesForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Titles")))
                End If
            End If
            TitlesSelect1.Close()
        End If

        ' AccessLevelID is checked every time, with no null test like the one on the title GUID.
        Dim cmAccessLevelsSelect1 As Deklarit.Data.ReadWriteCommand
		cmAccessLevelsSelect1 = connDefault.GetNewCommand("SELECT [AccessLevelID] FROM [AccessLevels] WHERE [AccessLevelID] = ? ", False)
		If cmAccessLevelsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmAccessLevelsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccessLevelID", SqlDbType.Int))
		End If
		cmAccessLevelsSelect1.SetParameter(0, rowUsers("AccessLevelID"))
		Dim AccessLevelsSelect1 As IDataReader = cmAccessLevelsSelect1.FetchData()
		If Not cmAccessLevelsSelect1.HasMoreRows Then
			AccessLevelsSelect1.Close()
			Throw New AccessLevelsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture,resourceManager.GetString("inex"),resourceManagerTables.GetString("Access Levels")))
		End If
		AccessLevelsSelect1.Close()

        ' Inside this class, ForeignKeyNotFoundException resolves to the nested class declared
        ' below, which derives from Deklarit.ForeignKeyNotFoundException, so a catch for the
        ' Deklarit type also catches it.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

#Region "GetByPrimaryKey() Method"
 
    ''' <summary>
    ''' Reloads one row by the UserID in rowUsers into rowUsers itself, setting RcdFound73 to 1 or
    ''' 0. Gx_mode is switched to Select around LoadUsers and then restored from sMode73.
    ''' </summary>
    Private Sub GetByPrimaryKey()

        Dim cmUsersSelect4 As Deklarit.Data.ReadWriteCommand
        Dim UsersSelect4 As IDataReader

        ' Lists the columns without the TM1 alias but in the same order as m_SelectString73, so
        ' ordinals 0 to 31 match those in ScanLoadUsers.
        cmUsersSelect4 = connDefault.GetNewCommand("SELECT [UserID], [UserDateCreated], [MustChangePasswordAtLogin], [IsAdmin], [UserPassword], [UserEnabled], [UserFirstname], [UserLastName], [LastLoggedOn], [UsersTimestamp], [UserDateOfBirth], [DefaultA4Printer], [DefaultLabelPrinter], [UserEmailAddress], [PractitionerQualifications1], [PractitionerQualifications2], [UserABN], [UserBankBSB], [UserBankBranch], [UserBankAccountNumber], [UserBankAccountName], [UserUseBusinessABN], [UserUseBusinessBankingDetails], [UserArgusEmailAddress], [UserReferralNetAccount], [WindowsUserLogon], [UserReferralNetAccountPassword], [UserArgusPassword], [UserSMSTemplate], [UserEmailTemplate], [AccessLevelID], [UserTitleGUID] AS UserTitleGUID FROM [Users] WHERE [UserID] = ? ", False)
        If cmUsersSelect4.IDbCommand.Parameters.Count = 0 Then
		    cmUsersSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
		End If
        
        cmUsersSelect4.SetParameter(0, rowUsers("UserID"))

        UsersSelect4 = cmUsersSelect4.FetchData()
        If cmUsersSelect4.HasMoreRows() Then
            RcdFound73 = 1

            rowUsers("UserID") = dsDefault.Db.GetInt32(UsersSelect4, 0)
            rowUsers("UserDateCreated") = dsDefault.Db.GetDateTime(UsersSelect4, 1)
            rowUsers("MustChangePasswordAtLogin") = dsDefault.Db.GetBoolean(UsersSelect4, 2)
            rowUsers("IsAdmin") = dsDefault.Db.GetBoolean(UsersSelect4, 3)
            rowUsers("UserPassword") = dsDefault.Db.GetString(UsersSelect4, 4)
            rowUsers("UserEnabled") = dsDefault.Db.GetBoolean(UsersSelect4, 5)
            rowUsers("UserFirstname") = dsDefault.Db.GetString(UsersSelect4, 6)
            rowUsers("UserLastName") = dsDefault.Db.GetString(UsersSelect4, 7)
            rowUsers("LastLoggedOn") = dsDefault.Db.GetDateTime(UsersSelect4, 8)
            rowUsers("UsersTimestamp") = dsDefault.Db.GetDateTime(UsersSelect4, 9)
            rowUsers("UserDateOfBirth") = dsDefault.Db.GetDateTime(UsersSelect4, 10)
            rowUsers("DefaultA4Printer") = dsDefault.Db.GetString(UsersSelect4, 11)
            rowUsers("DefaultLabelPrinter") = dsDefault.Db.GetString(UsersSelect4, 12)
            rowUsers("UserEmailAddress") = dsDefault.Db.GetString(UsersSelect4, 13)
            rowUsers("PractitionerQualifications1") = dsDefault.Db.GetString(UsersSelect4, 14)
            rowUsers("PractitionerQualifications2") = dsDefault.Db.GetString(UsersSelect4, 15)
            rowUsers("UserABN") = dsDefault.Db.GetStringNE(UsersSelect4, 16)
            rowUsers("UserBankBSB") = dsDefault.Db.GetString(UsersSelect4, 17)
            rowUsers("UserBankBranch") = dsDefault.Db.GetString(UsersSelect4, 18)
            rowUsers("UserBankAccountNumber") = dsDefault.Db.GetString(UsersSelect4, 19)
            rowUsers("UserBankAccountName") = dsDefault.Db.GetString(UsersSelect4, 20)
            rowUsers("UserUseBusinessABN") = dsDefault.Db.GetBoolean(UsersSelect4, 21)
            rowUsers("UserUseBusinessBankingDetails") = dsDefault.Db.GetBoolean(UsersSelect4, 22)
            rowUsers("UserArgusEmailAddress") = dsDefault.Db.GetString(UsersSelect4, 23)
            rowUsers("UserReferralNetAccount") = dsDefault.Db.GetString(UsersSelect4, 24)
            rowUsers("WindowsUserLogon") = dsDefault.Db.GetString(UsersSelect4, 25)
            rowUsers("UserReferralNetAccountPassword") = dsDefault.Db.GetString(UsersSelect4, 26)
            rowUsers("UserArgusPassword") = dsDefault.Db.GetString(UsersSelect4, 27)
            rowUsers("UserSMSTemplate") = dsDefault.Db.GetInt32(UsersSelect4, 28)
            rowUsers("UserEmailTemplate") = dsDefault.Db.GetInt32(UsersSelect4, 29)
            rowUsers("AccessLevelID") = dsDefault.Db.GetInt32(UsersSelect4, 30)
            rowUsers("UserTitleGUID") = dsDefault.Db.GetGuid(UsersSelect4, 31)

            sMode73 = Gx_mode
            Gx_mode = StatementType.Select
 
            LoadUsers()

            Gx_mode = sMode73

        Else
            RcdFound73 = 0

        End If

        UsersSelect4.Close()

	End Sub

#End Region

	''' <summary>
	''' Steps per row, in order: derive UserFullName, raise UsersUpdating, run the INSERT, turn the
	''' error flags into typed exceptions, call uNewUser.AddCalendar with the new UserID, raise
	''' UsersUpdated, clear IsModified. An exception at any step skips the rest and makes Update
	''' roll back.
	''' </summary>
	Private Sub InsertUsers()
 
        CheckExtendedTableUsers()


        AfterConfirmUsers()

		BeforeInsertUsers()

        Dim cmUsersInsert As Deklarit.Data.ReadWriteCommand
		' UserID is inserted from the row, so the key comes from the data set; there are 32
		' columns and 32 ? markers, in the same order.
		cmUsersInsert = connDefault.GetNewCommand("INSERT INTO [Users] ([UserID], [UserDateCreated], [MustChangePasswordAtLogin], [IsAdmin], [UserPassword], [UserEnabled], [UserFirstname], [UserLastName], [LastLoggedOn], [UsersTimestamp], [UserDateOfBirth], [DefaultA4Printer], [DefaultLabelPrinter], [UserEmailAddress], [PractitionerQualifications1], [PractitionerQualifications2], [UserABN], [UserBankBSB], [UserBankBranch], [UserBankAccountNumber], [UserBankAccountName], [UserUseBusinessABN], [UserUseBusinessBankingDetails], [UserArgusEmailAddress], [UserReferralNetAccount], [WindowsUserLogon], [UserReferralNetAccountPassword], [UserArgusPassword], [UserSMSTemplate], [UserEmailTemplate], [AccessLevelID], [UserTitleGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)

        ' Parameters are appended in column order and bound by position, so index 0 is UserID and
        ' index 31 is UserTitleGUID, matching the SetParameter calls below.
        If cmUsersInsert.IDbCommand.Parameters.Count = 0 Then
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserDateCreated", SqlDbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MustChangePasswordAtLogin", SqlDbType.Bit))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("IsAdmin", SqlDbType.Bit))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserPassword", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserEnabled", SqlDbType.Bit))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserFirstname", SqlDbType.NVarChar, 40))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserLastName", SqlDbType.NVarChar, 40))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("LastLoggedOn", SqlDbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UsersTimestamp", SqlDbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserDateOfBirth", SqlDbType.DateTime))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DefaultA4Printer", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DefaultLabelPrinter", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserEmailAddress", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PractitionerQualifications1", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PractitionerQualifications2", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserABN", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankBSB", SqlDbType.NVarChar, 10))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankBranch", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankAccountNumber", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankAccountName", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserUseBusinessABN", SqlDbType.Bit))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserUseBusinessBankingDetails", SqlDbType.Bit))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserArgusEmailAddress", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserReferralNetAccount", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("WindowsUserLogon", SqlDbType.NVarChar, 100))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserReferralNetAccountPassword", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserArgusPassword", SqlDbType.NVarChar, 50))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserSMSTemplate", SqlDbType.Int))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserEmailTemplate", SqlDbType.Int))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccessLevelID", SqlDbType.Int))
            cmUsersInsert.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserTitleGUID", SqlDbType.UniqueIdentifier))
        End If

        ' Both flags are OR'd in, so existing bits are kept; these are the conditions tested
        ' through DupKey and ForeignKeyError after ExecuteStmt.
        cmUsersInsert.ErrorMask = cmUsersInsert.ErrorMask Or Deklarit.Data.ErrorMask.RefIntegrity
        cmUsersInsert.ErrorMask = cmUsersInsert.ErrorMask Or Deklarit.Data.ErrorMask.Duplicates

        cmUsersInsert.SetParameter(0, rowUsers("UserID"))
        ' Date columns are bound with SetParameterDateTimeObject, after ReadRowUsers has dropped
        ' their milliseconds.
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

        ' DupKey is tested before ForeignKeyError, so UsersDuplicateKeyException is the one thrown
        ' when both are set.
        If (cmUsersInsert.DupKey) Then
            Throw New UsersDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If

        ' CheckIntegrityErrorsUsers never returns normally, so the calendar call and UsersUpdated
        ' below run only when the insert raised neither flag.
        If (cmUsersInsert.ForeignKeyError) Then
            CheckIntegrityErrorsUsers()
        End If
            
            
            ' Runs after the INSERT succeeded and before UsersUpdated; if it throws, Update's
            ' Catch rolls back the insert as well.
            uNewUser.AddCalendar(rowUsers.UserID)
          ' call the OnUsersUpdated() delegate method to broadcast the update event to any listeners

		OnUsersUpdated(New UsersEventArgs(rowUsers, StatementType.Insert))

		' EndLevelUsers resets IsModified before the next row.
		EndLevelUsers()

	End Sub

	''' <summary>
	''' Follows the same sequence as InsertUsers but without a duplicate-key check: the UPDATE
	''' writes every non-key column from the current row values and finds the row by UserID.
	''' </summary>
	Private Sub UpdateUsers()

        CheckExtendedTableUsers()
        AfterConfirmUsers()

        BeforeUpdateUsers()

        ' Update the default level using the passed parameteres from the dataSet
        ' so the WHERE clause of the update function only affect the intended row.

        Dim cmUsersUpdate As ReadWriteCommand
        ' 31 SET markers are followed by the WHERE marker, making 32 positional parameters.
        cmUsersUpdate = connDefault.GetNewCommand("UPDATE [Users] SET [UserDateCreated]=?, [MustChangePasswordAtLogin]=?, [IsAdmin]=?, [UserPassword]=?, [UserEnabled]=?, [UserFirstname]=?, [UserLastName]=?, [LastLoggedOn]=?, [UsersTimestamp]=?, [UserDateOfBirth]=?, [DefaultA4Printer]=?, [DefaultLabelPrinter]=?, [UserEmailAddress]=?, [PractitionerQualifications1]=?, [PractitionerQualifications2]=?, [UserABN]=?, [UserBankBSB]=?, [UserBankBranch]=?, [UserBankAccountNumber]=?, [UserBankAccountName]=?, [UserUseBusinessABN]=?, [UserUseBusinessBankingDetails]=?, [UserArgusEmailAddress]=?, [UserReferralNetAccount]=?, [WindowsUserLogon]=?, [UserReferralNetAccountPassword]=?, [UserArgusPassword]=?, [UserSMSTemplate]=?, [UserEmailTemplate]=?, [AccessLevelID]=?, [UserTitleGUID]=?  WHERE [UserID] = ?", False)

        If cmUsersUpdate.IDbCommand.Parameters.Count = 0 Then
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserDateCreated", SqlDbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("MustChangePasswordAtLogin", SqlDbType.Bit))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("IsAdmin", SqlDbType.Bit))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserPassword", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserEnabled", SqlDbType.Bit))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserFirstname", SqlDbType.NVarChar, 40))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserLastName", SqlDbType.NVarChar, 40))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("LastLoggedOn", SqlDbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UsersTimestamp", SqlDbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserDateOfBirth", SqlDbType.DateTime))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DefaultA4Printer", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DefaultLabelPrinter", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserEmailAddress", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PractitionerQualifications1", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("PractitionerQualifications2", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserABN", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankBSB", SqlDbType.NVarChar, 10))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankBranch", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankAccountNumber", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserBankAccountName", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserUseBusinessABN", SqlDbType.Bit))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserUseBusinessBankingDetails", SqlDbType.Bit))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserArgusEmailAddress", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserReferralNetAccount", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("WindowsUserLogon", SqlDbType.NVarChar, 100))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserReferralNetAccountPassword", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserArgusPassword", SqlDbType.NVarChar, 50))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserSMSTemplate", SqlDbType.Int))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserEmailTemplate", SqlDbType.Int))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccessLevelID", SqlDbType.Int))
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserTitleGUID", SqlDbType.UniqueIdentifier))
            ' UserID is added last because its ? is the last one in the statement, after the 31
            ' SET values.
            cmUsersUpdate.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If

        ' Only RefIntegrity is added here; DupKey is not checked after this statement.
        cmUsersUpdate.ErrorMask = cmUsersUpdate.ErrorMask Or Deklarit.Data.ErrorMask.RefIntegrity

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
        ' Index 31 binds the value for WHERE [UserID].
        cmUsersUpdate.SetParameter(31, rowUsers("UserID"))

        cmUsersUpdate.ExecuteStmt()

         ' As in InsertUsers, this call always throws, so UsersUpdated below follows only a write
         ' without a foreign key error.
         If cmUsersUpdate.ForeignKeyError Then
              CheckIntegrityErrorsUsers()
         End If

        ' call the OnUsersUpdated() delegate method to broadcast the update event to any listeners
        OnUsersUpdated(New UsersEventArgs(rowUsers, StatementType.Update))

        EndLevelUsers()

   End Sub
 
	''' <summary>
	''' Deletes the stored row with the UserID of rowUsers, which here is the original-value copy
	''' set up by ReadRowUsers. It raises UsersUpdating and UsersUpdated with StatementType.Delete,
	''' then marks that copy deleted.
	''' </summary>
	Private Sub Delete()

		Gx_mode = StatementType.Delete

		' Sets UserFullName on the copy before UsersUpdating, so handlers see the same derived
		' field as for inserts and updates.
		OnDeleteControlsUsers()

		AfterConfirmUsers()

 
		' Delete the User Object from the database
		Dim cmUsersDelete As Deklarit.Data.ReadWriteCommand
		cmUsersDelete = connDefault.GetNewCommand("DELETE FROM [Users]  WHERE [UserID] = ?", False)

		If cmUsersDelete.IDbCommand.Parameters.Count = 0 Then
			cmUsersDelete.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
		End If

		' With RefIntegrity in the mask, a reference from another table shows up as
		' ForeignKeyError after ExecuteStmt, which the branch below turns into a typed exception.
		cmUsersDelete.ErrorMask = cmUsersDelete.ErrorMask Or Deklarit.Data.ErrorMask.RefIntegrity

		cmUsersDelete.SetParameter(0, rowUsers("UserID"))
		cmUsersDelete.ExecuteStmt()

        If (cmUsersDelete.ForeignKeyError) Then
            ' Dependent tables are checked in a fixed order and the first match throws its typed
            ' exception. If none match, a general delete exception is thrown.
            CheckDeleteErrorsUsers()
        End If
        
        	' call the OnUsersUpdated() delegate method to broadcast the update event to any listeners
		OnUsersUpdated(New UsersEventArgs(rowUsers, StatementType.Delete))

		' Marks the copy deleted in memory. The row in UsersSet is already Deleted, and the
		' AcceptChanges call in Update removes it after the commit.
		rowUsers.Delete()
		' Gx_mode holds Delete both before and after this save, set and restore around
		' EndLevelUsers.
		sMode73 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelUsers()
		Gx_mode = sMode73
 

	End Sub


	''' <summary>
	''' Same UserFullName derivation as OnLoadActionsUsers, applied to the row being deleted.
	''' </summary>
	Private Sub OnDeleteControlsUsers()
		rowUsers.UserFullName = rowUsers.UserFirstname & " " & rowUsers.UserLastName

	End Sub

	''' <summary>
	''' Each probe selects from one dependent table where a user-reference column equals this
	''' UserID, and the message formats the 'del' resource with that table's name. GeneralLedger is
	''' probed on GLPractitionerID and GLEntryCreatedBy, Client on ClientCreatedBy and
	''' ClientLastUpdatedBy, CalendarVisibility on PractitionerID and UserID, and Appointments on
	''' PractitionerID and AppointmentCreatedBy. The method never returns normally.
	''' </summary>
	Private Sub CheckDeleteErrorsUsers()
        
        Dim cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand
        cmGeneralLedgerSelect1 = connDefault.GetNewCommand("SELECT [GLGUID] FROM [GeneralLedger] WHERE [GLPractitionerID] = ? ", False)
        If cmGeneralLedgerSelect1.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmGeneralLedgerSelect1.SetParameter(0, rowUsers("UserID"))
        Dim GeneralLedgerSelect1 As IDataReader = cmGeneralLedgerSelect1.FetchData()
        If cmGeneralLedgerSelect1.HasMoreRows() Then
            GeneralLedgerSelect1.Close()
            ' This String.Format uses the current culture, unlike the InvariantCulture formatting
            ' of the not-found and foreign key messages.
            Throw New GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
        End If
        GeneralLedgerSelect1.Close()
        Dim cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand
        cmGeneralLedgerSelect2 = connDefault.GetNewCommand("SELECT [GLGUID] FROM [GeneralLedger] WHERE [GLEntryCreatedBy] = ? ", False)
        If cmGeneralLedgerSelect2.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmGeneralLedgerSelect2.SetParameter(0, rowUsers("UserID"))
        Dim GeneralLedgerSelect2 As IDataReader = cmGeneralLedgerSelect2.FetchData()
        If cmGeneralLedgerSelect2.HasMoreRows() Then
            GeneralLedgerSelect2.Close()
            Throw New GeneralLedgerInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedger"))
        End If
        GeneralLedgerSelect2.Close()
        Dim cmClientSelect1 As Deklarit.Data.ReadWriteCommand
        cmClientSelect1 = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientCreatedBy] = ? ", False)
        If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmClientSelect1.SetParameter(0, rowUsers("UserID"))
        Dim ClientSelect1 As IDataReader = cmClientSelect1.FetchData()
        If cmClientSelect1.HasMoreRows() Then
            ClientSelect1.Close()
            Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
        End If
        ClientSelect1.Close()
        Dim cmClientSelect2 As Deklarit.Data.ReadWriteCommand
        cmClientSelect2 = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientLastUpdatedBy] = ? ", False)
        If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
            cmClientSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmClientSelect2.SetParameter(0, rowUsers("UserID"))
        Dim ClientSelect2 As IDataReader = cmClientSelect2.FetchData()
        If cmClientSelect2.HasMoreRows() Then
            ClientSelect2.Close()
            Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
        End If
        ClientSelect2.Close()
        Dim cmProviderDetailsSelect1 As Deklarit.Data.ReadWriteCommand
        cmProviderDetailsSelect1 = connDefault.GetNewCommand("SELECT [ProviderDetailsGUID] FROM [ProviderDetails] WHERE [UserID] = ? ", False)
        If cmProviderDetailsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmProviderDetailsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmProviderDetailsSelect1.SetParameter(0, rowUsers("UserID"))
        Dim ProviderDetailsSelect1 As IDataReader = cmProviderDetailsSelect1.FetchData()
        If cmProviderDetailsSelect1.HasMoreRows() Then
            ProviderDetailsSelect1.Close()
            Throw New ProviderDetailsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ProviderDetails"))
        End If
        ProviderDetailsSelect1.Close()
        Dim cmNotesSelect1 As Deklarit.Data.ReadWriteCommand
        cmNotesSelect1 = connDefault.GetNewCommand("SELECT [NoteGUID] FROM [Notes] WHERE [UserID] = ? ", False)
        If cmNotesSelect1.IDbCommand.Parameters.Count = 0 Then
            cmNotesSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmNotesSelect1.SetParameter(0, rowUsers("UserID"))
        Dim NotesSelect1 As IDataReader = cmNotesSelect1.FetchData()
        If cmNotesSelect1.HasMoreRows() Then
            NotesSelect1.Close()
            Throw New NotesInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Notes"))
        End If
        NotesSelect1.Close()
        Dim cmCalendarVisibilitySelect1 As Deklarit.Data.ReadWriteCommand
        cmCalendarVisibilitySelect1 = connDefault.GetNewCommand("SELECT [UserCalendarViewGUID] FROM [CalendarVisibility] WHERE [PractitionerID] = ? ", False)
        If cmCalendarVisibilitySelect1.IDbCommand.Parameters.Count = 0 Then
            cmCalendarVisibilitySelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmCalendarVisibilitySelect1.SetParameter(0, rowUsers("UserID"))
        Dim CalendarVisibilitySelect1 As IDataReader = cmCalendarVisibilitySelect1.FetchData()
        If cmCalendarVisibilitySelect1.HasMoreRows() Then
            CalendarVisibilitySelect1.Close()
            ' The name passed here is "Calendar Visibility" with a space, whereas the other probes
            ' pass the SQL table name as written.
            Throw New CalendarVisibilityInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Calendar Visibility"))
        End If
        CalendarVisibilitySelect1.Close()
        Dim cmCalendarVisibilitySelect2 As Deklarit.Data.ReadWriteCommand
        cmCalendarVisibilitySelect2 = connDefault.GetNewCommand("SELECT [UserCalendarViewGUID] FROM [CalendarVisibility] WHERE [UserID] = ? ", False)
        If cmCalendarVisibilitySelect2.IDbCommand.Parameters.Count = 0 Then
            cmCalendarVisibilitySelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmCalendarVisibilitySelect2.SetParameter(0, rowUsers("UserID"))
        Dim CalendarVisibilitySelect2 As IDataReader = cmCalendarVisibilitySelect2.FetchData()
        If cmCalendarVisibilitySelect2.HasMoreRows() Then
            CalendarVisibilitySelect2.Close()
            Throw New CalendarVisibilityInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Calendar Visibility"))
        End If
        CalendarVisibilitySelect2.Close()
        Dim cmAppointmentsSelect1 As Deklarit.Data.ReadWriteCommand
        cmAppointmentsSelect1 = connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [PractitionerID] = ? ", False)
        If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmAppointmentsSelect1.SetParameter(0, rowUsers("UserID"))
        Dim AppointmentsSelect1 As IDataReader = cmAppointmentsSelect1.FetchData()
        If cmAppointmentsSelect1.HasMoreRows() Then
            AppointmentsSelect1.Close()
            Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
        End If
        AppointmentsSelect1.Close()
        Dim cmAppointmentsSelect2 As Deklarit.Data.ReadWriteCommand
        cmAppointmentsSelect2 = connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [AppointmentCreatedBy] = ? ", False)
        If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmAppointmentsSelect2.SetParameter(0, rowUsers("UserID"))
        Dim AppointmentsSelect2 As IDataReader = cmAppointmentsSelect2.FetchData()
        If cmAppointmentsSelect2.HasMoreRows() Then
            AppointmentsSelect2.Close()
            Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
        End If
        AppointmentsSelect2.Close()
        ' Reached only when no probe found a referencing row. The typed delete exceptions above
        ' derive from Deklarit.InvalidDeleteException, so a single catch of that type covers every
        ' exit of this method.
        Throw New Deklarit.InvalidDeleteException(resourceManager.GetString("refinterror"))

 	End Sub


#Region "EndLevel Method"

	''' <summary>
	''' Clears IsModified after each row write; Delete calls it with Gx_mode set to Delete.
	''' </summary>
	Private Sub EndLevelUsers()
 
		Me.IsModified = 0

	End Sub

#End Region

#End Region


#End Region

#Region "Loading Methods"

	' The following method loads the DataSet by its primary key members so that only a single record is returned
	' by filling the DataTable.
	Private Sub LoadByUserID(ByVal startRow as Integer, ByVal maxRows as Integer)
		' EnforceConstraints is saved and restored so the caller's setting survives the load.
		' BeginLoadData and EndLoadData bracket the row adds, and the table checks its constraints
		' again when EndLoadData runs.
		Dim prevEnforceConstraints As Boolean = UsersSet.EnforceConstraints
		UsersSet.Users.BeginLoadData()

		' Scan the primary key and load the DataTable
		ScanByUserID(startRow, maxRows)
		' The Scan call positions the reader and copies the first match; LoadDataUsers then skips
		' and copies rows from that point.
		LoadDataUsers(startRow, maxRows)

		UsersSet.Users.EndLoadData()
		UsersSet.EnforceConstraints = prevEnforceConstraints

	End Sub

	''' <summary>
	''' Same bracket as LoadByUserID, around the AccessLevelID scan; rowUsers must already hold the
	''' AccessLevelID.
	''' </summary>
	Private Sub LoadByAccessLevelID(ByVal startRow as Integer, ByVal maxRows as Integer)
		Dim prevEnforceConstraints As Boolean = UsersSet.EnforceConstraints
		UsersSet.Users.BeginLoadData()

		ScanByAccessLevelID(startRow, maxRows)
		LoadDataUsers(startRow, maxRows)

		UsersSet.Users.EndLoadData()
		UsersSet.EnforceConstraints = prevEnforceConstraints

	End Sub

	''' <summary>
	''' Same bracket, around the UserTitleGUID scan.
	''' </summary>
	Private Sub LoadByUserTitleGUID(ByVal startRow as Integer, ByVal maxRows as Integer)
		Dim prevEnforceConstraints As Boolean = UsersSet.EnforceConstraints
		UsersSet.Users.BeginLoadData()

		ScanByUserTitleGUID(startRow, maxRows)
		LoadDataUsers(startRow, maxRows)

		UsersSet.Users.EndLoadData()
		UsersSet.EnforceConstraints = prevEnforceConstraints

	End Sub

	''' <summary>
	''' Creates an empty detached row first, because ScanStartUsers binds no key and ScanLoadUsers
	''' needs a row to write into.
	''' </summary>
	Private Sub LoadChildUsers(ByVal startRow as Integer, ByVal maxRows as Integer)
		CreateNewRowUsers()
		Dim prevEnforceConstraints As Boolean = UsersSet.EnforceConstraints
		UsersSet.Users.BeginLoadData()

		ScanStartUsers(startRow, maxRows)
		LoadDataUsers(startRow, maxRows)

		UsersSet.Users.EndLoadData()
	  	UsersSet.EnforceConstraints = prevEnforceConstraints

	End Sub

	''' <summary>
	''' Paging trace with rows A B C D E F, startRow 2 and maxRows 3: the scan sits on A with
	''' RcdFound73 = 1, two SkipNextUsers calls move to C, ScanLoadUsers copies C, and the loop adds
	''' C, D and E, stopping when rows reaches 3. If skipping runs past the end, RcdFound73 becomes
	''' 0 and nothing is added.
	''' </summary>
	Private Sub LoadDataUsers(ByVal startRow as Integer, ByVal maxRows as Integer)
		'	Skip rows.
		While (RcdFound73 <> 0 AndAlso (startRow > 0))
			SkipNextUsers()
			startRow -= 1
		End While

		Dim rows As Integer = 0
		If (RcdFound73 <> 0) Then

			' Needed because SkipNextUsers moves the reader without copying, so rowUsers would
			' still hold the first row; with startRow 0 this copies that same row again.
			ScanLoadUsers()

		    ' With maxRows -1 or any other negative value, rows never equals it, so every
		    ' remaining row is loaded; with maxRows 0 the loop does not run.
		    While (RcdFound73 <> 0 AndAlso (rows <> maxRows))
                    rows += 1
                    LoadRowUsers()
                    ' A new detached row is created before reading on, so the row just added is
                    ' not overwritten by the next read; after the last read this spare row stays
                    ' unattached.
                    CreateNewRowUsers()
				    ScanNextUsers()
                    
			End While
		End If
		' If the loop stopped because maxRows was reached, RcdFound73 is still 1; if it stopped at
		' the end of data, the flag is 0 and is set back to 1 here when anything was loaded.
		' FillByUserID bases its result on this flag.
		If (rows > 0) Then
			RcdFound73 = 1

		End If
		' Runs whether or not any row was found, closing the reader that the Scan method opened.
		ScanEndUsers()

	End Sub
 
	''' <summary>
	''' Derives UserFullName, then attaches rowUsers to UsersSet.Users; LoadDataUsers swaps in a
	''' fresh row right after this, so the scan never writes into an attached row.
	''' </summary>
	Private Sub LoadRowUsers()

		' Update the users member variables
		OnLoadActionsUsers()

		' Add the DataRow to the DataSet Table
		AddRowUsers()

	End Sub


	''' <summary>
	''' NewUsersRow gives a row with the Users table's schema that stays detached until AddUsersRow
	''' is called.
	''' </summary>
	Private Sub CreateNewRowUsers()

		rowUsers = UsersSet.Users.NewUsersRow()

	End Sub

#Region "AddRowUsers Method"
 
	''' <summary>
	''' The row is attached with RowState Added and stays that way until the calling fill runs
	''' AcceptChanges.
	''' </summary>
	Private Sub AddRowUsers()
		UsersSet.Users.AddUsersRow(rowUsers)

	End Sub

#End Region

#End Region

#Region "Event Arguments and Delegate for Users Updating and Updated Events"
	' Event classes and delegates for Update, Insert and Delete
   '	<summary>
   ' event arguments class for insert, update and delete events.
   ' This class is used to provide access to the UsersDataSet.UsersRow fields during
   ' insert, delete or update events.
   '	</summary>
	Public Class UsersEventArgs
		Inherits EventArgs
		''' <summary>
		''' Kind of statement being reported: from the write methods for UsersUpdated, and from
		''' Gx_mode for UsersUpdating.
		''' </summary>
		Private m_statementType As StatementType
		''' <summary>
		''' The row passed to handlers is the adapter's live rowUsers, so column changes made in a
		''' UsersUpdating handler reach the parameters bound afterwards.
		''' </summary>
		Private m_dataRow As UsersDataSet.UsersRow

        Public Sub new(ByVal row As UsersDataSet.UsersRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Public Property Row() As UsersDataSet.UsersRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As UsersDataSet.UsersRow)
                ' Replacing Row only changes what later handlers see; the adapter keeps writing
                ' from its own rowUsers field.
                m_dataRow = Value
            End Set

        End Property
    End Class

    ''' <summary>
    ''' UsersUpdated is raised after each successful row statement; UsersUpdating is raised before
    ''' it, from AfterConfirmUsers.
    ''' </summary>
    Public Event UsersUpdated As UsersUpdateEventHandler
    Public Event UsersUpdating As UsersUpdateEventHandler

    Public Delegate Sub UsersUpdateEventHandler(ByVal sender As Object, ByVal e As UsersEventArgs)

    Private Sub OnUsersUpdated(ByVal e As UsersEventArgs)

        ' UsersUpdatedEvent is the hidden delegate field that VB declares for the UsersUpdated
        ' event; it is Nothing while no handler is attached.
        If Not UsersUpdatedEvent Is Nothing Then

            RaiseEvent UsersUpdated(Me, e)
        End If

    End Sub

    Private Sub OnUsersUpdating(ByVal e As UsersEventArgs)

        ' Same test on the hidden delegate field of UsersUpdating.
        If Not UsersUpdatingEvent Is Nothing Then
             RaiseEvent UsersUpdating(Me, e)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Disposes the DataStore built by InitializeMembers. Public database methods reach this from a
    ''' Finally block, or directly in Update's Else branch.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-call fields to their start values. If no transaction is set on the adapter,
    ''' it takes one from the thread's named data slot; a slot holding Nothing leaves Transaction as
    ''' Nothing.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' A new ResourceManager is created on every call, reading the 'Tables' resources of the
        ' assembly that contains this code.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        RcdFound73 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        ' Each original-value field starts as a distinct new Object rather than Nothing, until
        ' ReadRowUsers overwrites it.
        m__UserDateCreatedOriginal = New Object()
        m__MustChangePasswordAtLoginOriginal = New Object()
        m__IsAdminOriginal = New Object()
        m__UserPasswordOriginal = New Object()
        m__UserEnabledOriginal = New Object()
        m__UserFirstnameOriginal = New Object()
        m__UserLastNameOriginal = New Object()
        m__LastLoggedOnOriginal = New Object()
        m__UsersTimestampOriginal = New Object()
        m__UserDateOfBirthOriginal = New Object()
        m__DefaultA4PrinterOriginal = New Object()
        m__DefaultLabelPrinterOriginal = New Object()
        m__UserEmailAddressOriginal = New Object()
        m__PractitionerQualifications1Original = New Object()
        m__PractitionerQualifications2Original = New Object()
        m__UserABNOriginal = New Object()
        m__UserBankBSBOriginal = New Object()
        m__UserBankBranchOriginal = New Object()
        m__UserBankAccountNumberOriginal = New Object()
        m__UserBankAccountNameOriginal = New Object()
        m__UserUseBusinessABNOriginal = New Object()
        m__UserUseBusinessBankingDetailsOriginal = New Object()
        m__UserArgusEmailAddressOriginal = New Object()
        m__UserReferralNetAccountOriginal = New Object()
        m__WindowsUserLogonOriginal = New Object()
        m__UserReferralNetAccountPasswordOriginal = New Object()
        m__UserArgusPasswordOriginal = New Object()
        m__UserSMSTemplateOriginal = New Object()
        m__UserEmailTemplateOriginal = New Object()
        m__AccessLevelIDOriginal = New Object()
        m__UserTitleGUIDOriginal = New Object()
        m__UserReferralNetAccountPasswordIsNull = False
        m__UserArgusPasswordIsNull = False  
		IsModified = 0
		m_WhereString = ""
       If (Transaction Is Nothing) Then
            ' CType to IDbTransaction throws InvalidCastException if the slot holds some other
            ' type.
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#Region "Non-PK Select Exceptions"

    ''' <summary>
    ''' Thrown by Fill(dataSet, userID) when no user has that key. The Serializable attribute and
    ''' the protected SerializationInfo constructor let instances be serialized and rebuilt,
    ''' following the usual .NET exception pattern.
    ''' </summary>
    <Serializable()> _
    Public Class UsersNotFoundException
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
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

#End Region

#Region "Select Exceptions"

	''' <summary>
	''' Thrown from CheckIntegrityErrorsUsers when the row's UserTitleGUID has no matching Titles
	''' row.
	''' </summary>
	<Serializable()> _
	Public Class TitlesForeignKeyNotFoundException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown from CheckIntegrityErrorsUsers when the row's AccessLevelID has no matching
	''' AccessLevels row.
	''' </summary>
	<Serializable()> _
	Public Class AccessLevelsForeignKeyNotFoundException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Nested type that hides Deklarit.ForeignKeyNotFoundException inside this adapter; thrown when
	''' a foreign key error occurred although both parent lookups found their rows.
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown by InsertUsers when the INSERT reports a duplicate key, with the 'noupdate' resource
	''' as its message.
	''' </summary>
	<Serializable()> _
	Public Class UsersDuplicateKeyException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

#End Region

#Region "Delete Exceptions"

	''' <summary>
	''' Thrown when GeneralLedger rows still reference the user through GLPractitionerID or
	''' GLEntryCreatedBy.
	''' </summary>
	<Serializable()> _
	Public Class GeneralLedgerInvalidDeleteException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when Client rows still reference the user through ClientCreatedBy or
	''' ClientLastUpdatedBy.
	''' </summary>
	<Serializable()> _
	Public Class ClientInvalidDeleteException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when ProviderDetails rows still carry the user's UserID.
	''' </summary>
	<Serializable()> _
	Public Class ProviderDetailsInvalidDeleteException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when Notes rows still carry the user's UserID.
	''' </summary>
	<Serializable()> _
	Public Class NotesInvalidDeleteException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when CalendarVisibility rows still reference the user through PractitionerID or
	''' UserID.
	''' </summary>
	<Serializable()> _
	Public Class CalendarVisibilityInvalidDeleteException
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

	''' <summary>
	''' Thrown when Appointments rows still reference the user through PractitionerID or
	''' AppointmentCreatedBy.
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
		Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class

#End Region

End Class
End Namespace
