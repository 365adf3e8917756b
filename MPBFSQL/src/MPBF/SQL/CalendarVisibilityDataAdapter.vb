' Moves rows of the CalendarVisibility table between a SQL Server database and a typed
' CalendarVisibilityDataSet, for both reading and writing. Every public call begins with
' InitializeMembers, which resets the working fields and builds a fresh DataStore. It then opens a
' connection, does its work and disposes the store in Cleanup. Reads build a SELECT string in one
' of the Scan methods, and LoadDataCalendarvisibility copies reader rows one at a time into
' rowCalendarVisibility and adds them to the table. Update walks the changed rows inside one
' database transaction, choosing insert, update or delete for each. Every write raises
' CalendarVisibilityUpdating before the statement runs and CalendarVisibilityUpdated after it.
#If Not PocketPC Then

Option Strict On
Option Explicit On 

Imports System
Imports System.Data
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.Security
Imports vellaLix.Utils
Imports vellaLix.MPBF


Namespace MPBF.SQL
				
	''' <summary>
	''' All working state, including the connection, the current row, the readers and the captured
	''' original values, lives in instance fields that each public call resets, so one instance can
	''' serve only one call at a time.
	''' </summary>
	Public Class CalendarVisibilityDataAdapter
		Implements IDataAdapter, ICalendarVisibilityDataAdapter

		'Private Members'
        Private CalendarVisibilitySet As CalendarVisibilityDataSet
		''' <summary>
		''' Holds the transaction that GetReadWriteConnection receives. When it is Nothing,
		''' Initialize fills it from the thread's named data slot.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' The row being read into or written from. Loads use a detached new row as a key holder,
		''' Update sets it to each changed row in turn, and deletes replace it with a clone of the
		''' original values.
		''' </summary>
		Private rowCalendarVisibility As CalendarVisibilityDataSet.CalendarVisibilityRow
		''' <summary>
		''' Created lazily by GetFillParameters. A Value in its first element switches Fill(dataSet)
		''' from a whole-table load to a load by key.
		''' </summary>
		Private fillDataParameters() As System.Data.Common.DbParameter

		''' <summary>
		''' The column list for every scan query. ScanLoadCalendarvisibility reads these columns by
		''' position 0 to 6, so reordering this list breaks those reads.
		''' </summary>
		Private Const m_SelectString129 As String = "TM1.[UserCalendarViewGUID], TM1.[ShowCalendar], TM1.[CalendarReadOnly], TM1.[CalendarBackColour], TM1.[CalendarOrder], TM1.[UserID], TM1.[PractitionerID] AS PractitionerID"

		''' <summary>
		''' Replaces the dataset field, resets every working field through Initialize, and creates a
		''' new DataStore on SqlClient from the configured connection string. Cleanup disposes that
		''' store at the end of each public call.
		''' </summary>
		Private Sub InitializeMembers()
			CalendarVisibilitySet = New CalendarVisibilityDataSet()
			' Initialize runs before the store is assigned because it touches only fields and
			' resource managers and does not touch dsDefault.
			Initialize()
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

		'==============================================================================================================='
		'=                                                                                                            ='
		'= Constructor and methods to write back the table contained in the dataset                                   ='
		'=                                                                                                            ='
		'==============================================================================================================='

		' /// <summary>
		' /// This property represents the Transaction to use with the SqlClient or OleDb Data Adapter
		' /// </summary>
		Public Property Transaction() As IDbTransaction Implements ICalendarVisibilityDataAdapter.Transaction
			Get
				' Returns the transaction set by the caller, or the one Initialize took from the
				' thread slot during an earlier call.
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				' The connection is taken with this value on each later call, so the value must be
				' set before calling Fill or Update for it to apply.
				daCurrentTransaction = Value
			End Set
		End Property
		'                /// <summary>
		'                /// This property does nothing. It is provided only for compatibility purposes. The column mapping is keep from the name inside the dataset
		'                /// </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				' Columns are always passed through by name, and assigned values are discarded by
				' the empty setter.
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As System.Data.MissingMappingAction)
			End Set
		End Property
		'                /// <summary>
		'                /// This property does nothing. It is provided only for compatibility purposes. The schema shouldn't be missing
		'                /// </summary>
		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				' Always reports Ignore, and the setter discards any value.
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As System.Data.MissingSchemaAction)
			End Set
		End Property
		'                /// <summary>
		'                /// This property does nothing. It is provided only for compatibility purposes
		'                /// </summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
				' A new empty collection is returned on each read, so mappings added to it are
				' lost and never affect a fill.
				Dim value As New System.Data.Common.DataTableMappingCollection
				Return value
			End Get
		End Property
		'                /// <summary>
		'                /// This method fills the schema of the dataset
		'                /// </summary>
		'                /// <param name="dataSet">The dataset to fill</param>
		'                /// <param name="schemaType">The adapter to use</param>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' Takes a snapshot of the tables already in the dataset. With no tables the upper
            ' bound is -1, which gives an empty array. The schemaType argument is not used, and
            ' nothing is read from the database.
            Dim Datatables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(Datatables, 0)
            Return Datatables
        End Function
		'                /// <summary>
		'                /// This method calls the SelectByPrimaryKey method using the parameters passed
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to fill</params>
		'					/// <param name="dataRecord">The args containing the values of the primary key parameters</param>
		'                ///	<returns>0 for success, non-zero for failure </returns>
		Public Overridable Overloads Function Fill(ByVal dataSet As CalendarVisibilityDataSet, ByVal dataRecord As System.Data.IDataRecord) As System.Int32
			' Reads only the UserCalendarViewGUID field of the record. A field that is missing or
			' not a Guid makes this call throw before any database work starts.
			Return Fill(dataSet, CType(dataRecord("UserCalendarViewGUID"), System.Guid))
		End Function
		'                /// <summary>
		'                /// This method calls the SelectByPrimaryKey method using the parameters passed
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to fill</params>
		'					/// <param name="dataRecord">The args containing the values of the primary key parameters</param>
		'                ///	<returns>0 for success, non-zero for failure </returns>
		Public Overridable Overloads Function Fill(ByVal dataSet As CalendarVisibilityDataSet, ByVal dataRecord As DataRow) As System.Int32
			' Same as the IDataRecord overload. A DBNull in the key column fails the cast to Guid.
			Return Fill(dataSet, CType(dataRecord("UserCalendarViewGUID"), System.Guid))
		End Function
		'                /// <summary>
		'                /// This method calls the SelectByPrimaryKey method using the parameters passed
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to fill</params>
		'					/// <param name="userCalendarViewGUID">the primary key value</param>
		'                ///	<returns>0 for success, non-zero for failure </returns>
		Public Overridable Overloads Function Fill(ByVal dataSet As CalendarVisibilityDataSet, ByVal userCalendarViewGUID As System.Guid) As System.Int32 Implements ICalendarVisibilityDataAdapter.Fill
			' FillByUserCalendarViewGUID returns False when no row matched, which this method
			' turns into an exception. Its message is built from the shared "inex" resource and
			' the table's display name.
			If Not FillByUserCalendarViewGUID(dataSet, userCalendarViewGUID) Then
				Throw New CalendarVisibilityNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Calendar Visibility")))
			End If
			' The return value is 0 whenever the method returns, because a missing row throws
			' instead of returning a code.
			Return 0
		End Function
		'                /// <summary>
		'                /// This method fills data based on the parameters contained in the fillDataParameters structure
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to fill</params>
		'                ///	<returns>0 for success, non-zero for failure </returns>
		Public Overridable Overloads Function Fill(ByVal dataSet As CalendarVisibilityDataSet) As System.Int32 Implements ICalendarVisibilityDataAdapter.Fill
			' After GetFillParameters has been called, its first parameter selects one row by key.
			' Its Value must then hold a GUID or its string form, or the conversion throws.
			' Without fill parameters or a Value the whole table is loaded.
			If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
				' Goes through the throwing key overload, so a GUID that is not in the table
				' raises CalendarVisibilityNotFoundException here as well.
				Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
			Else
				Try
					' InitializeMembers sets the dataset field to a new set, so the caller's
					' dataset must be assigned after it, as the following lines do.
					InitializeMembers()
					Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

					Me.CalendarVisibilitySet = dataSet
					' A start of 0 and a maxRows of -1 select the unpaged query, so every row of
					' the table is loaded.
					Me.LoadChildCalendarvisibility(0, -1)
					' Marks the loaded rows as Unchanged, so a later Update does not try to insert
					' them again.
					dataSet.AcceptChanges()
				Finally
					' Runs even when the load throws, so the store is always disposed.
					Me.Cleanup()
				End Try
			End If
			Return 0
		End Function
		'                /// <summary>
		'                /// This method fills the dataset based on the primary key of the table
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to fill</params>
		'					/// <param name="userCalendarViewGUID">the primary key value</param>
		'                ///	<returns>true if found, false otherwise </returns>
        Public Overridable Overloads Function FillByUserCalendarViewGUID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userCalendarViewGUID As System.Guid) As Boolean Implements ICalendarVisibilityDataAdapter.FillByUserCalendarViewGUID
			' Unlike Fill, this sets up members outside the Try. A failure while building the
			' store therefore skips Cleanup.
			InitializeMembers()
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.CalendarVisibilitySet = dataSet
				' The new row is never added to the table. It only carries the key value, which
				' ScanByUserCalendarViewGUID reads as the query parameter.
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
				rowCalendarVisibility.UserCalendarViewGUID = userCalendarViewGUID

				' A maxRows of -1 means the loop in LoadDataCalendarvisibility never reaches its
				' count, so every row that matches the key is added.
				Me.LoadByUserCalendarViewGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			' RcdFound129 is 1 when at least one row was loaded, because
			' LoadDataCalendarvisibility restores it after the scan's final read clears it.
			If Me.RcdFound129 = 0 Then
				Return False
			Else
				Return True
			End If
		End Function
		''' <summary>
		''' Adds every row whose PractitionerID matches. The return value is always 0, and finding
		''' no match is not an error.
		''' </summary>
		Public Overridable Function FillByPractitionerID(ByVal dataSet As CalendarVisibilityDataSet, ByVal practitionerID As System.Int32) As System.Int32 Implements ICalendarVisibilityDataAdapter.FillByPractitionerID
			InitializeMembers()
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.CalendarVisibilitySet = dataSet
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
				' Only the PractitionerID column of this detached row is meaningful.
				' ScanByPractitionerID binds it as @PractitionerID.
				rowCalendarVisibility.PractitionerID = practitionerID

				Me.LoadByPractitionerID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function
		''' <summary>
		''' Pages through rows that match PractitionerID, in UserCalendarViewGUID order. For
		''' example, a startRow of 20 and a maxRows of 10 load row numbers 21 to 30.
		''' </summary>
		Public Overridable Function FillPageByPractitionerID(ByVal dataSet As CalendarVisibilityDataSet, ByVal practitionerID As System.Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICalendarVisibilityDataAdapter.FillPageByPractitionerID
			InitializeMembers()
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.CalendarVisibilitySet = dataSet
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
				rowCalendarVisibility.PractitionerID = practitionerID

				' The startRow and maxRows values pass straight to the scan, which picks TOP,
				' ROW_NUMBER paging or no limit according to them.
				Me.LoadByPractitionerID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function
		''' <summary>
		''' Counts rows without loading them, which lets a caller size pages for
		''' FillPageByPractitionerID.
		''' </summary>
		Public Overridable Function GetRecordCountByPractitionerID(ByVal practitionerID As System.Int32) As Integer Implements ICalendarVisibilityDataAdapter.GetRecordCountByPractitionerID
			Try
				InitializeMembers()
				' The Return value is computed before the Finally runs Cleanup, so the count is
				' read while the store is still open.
				Return Me.GetInternalRecordCountByPractitionerID(practitionerID)
			Finally
				Me.Cleanup()
			End Try
		End Function
		''' <summary>
		''' Runs a COUNT(*) read under NOLOCK, so the number can include rows from transactions that
		''' have not committed.
		''' </summary>
		Private Function GetInternalRecordCountByPractitionerID(ByVal practitionerID As System.Int32) As Integer
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		Me.cmCalendarVisibilitySelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [CalendarVisibility] WITH (NOLOCK) WHERE [PractitionerID] = @PractitionerID ", False)
			' GetCommand may hand back a command that already carries its parameter, so the
			' parameter is added only when the collection is empty.
			If Me.cmCalendarVisibilitySelect1.IDbCommand.Parameters.Count = 0 Then
				Me.cmCalendarVisibilitySelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", System.Data.DbType.Int32))
			End If
			Me.cmCalendarVisibilitySelect1.SetParameter(0, practitionerID)

			Me.CalendarVisibilitySelect1 = Me.cmCalendarVisibilitySelect1.FetchData
			' A NULL result is treated as a count of 0.
			If Me.CalendarVisibilitySelect1.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = Me.CalendarVisibilitySelect1.GetInt32(0)
			End If
			' The reader is closed here, before returning, because the same field is reused on the
			' next count call.
			Me.CalendarVisibilitySelect1.Close()
			Return Me.recordCount
		End Function
		''' <summary>
		''' The same flow as FillByPractitionerID, but matching on UserID. The method always returns
		''' 0.
		''' </summary>
		Public Overridable Function FillByUserID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userID As System.Int32) As System.Int32 Implements ICalendarVisibilityDataAdapter.FillByUserID
			InitializeMembers()
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.CalendarVisibilitySet = dataSet
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
				' The only column read from this detached row is UserID, which ScanByUserID binds
				' as @UserID.
				rowCalendarVisibility.UserID = userID

				Me.LoadByUserID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function
		''' <summary>
		''' Pages rows that match UserID. The startRow value is zero-based, so a startRow of 5 and a
		''' maxRows of 5 load row numbers 6 to 10.
		''' </summary>
		Public Overridable Function FillPageByUserID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userID As System.Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICalendarVisibilityDataAdapter.FillPageByUserID
			InitializeMembers()
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.CalendarVisibilitySet = dataSet
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
				rowCalendarVisibility.UserID = userID

				Me.LoadByUserID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function
		''' <summary>
		''' Counts rows with a given UserID for paging, following the same open, count and Cleanup
		''' order as the practitioner count.
		''' </summary>
		Public Overridable Function GetRecordCountByUserID(ByVal userID As System.Int32) As Integer Implements ICalendarVisibilityDataAdapter.GetRecordCountByUserID
			Try
				InitializeMembers()
				Return Me.GetInternalRecordCountByUserID(userID)
			Finally
				Me.Cleanup()
			End Try
		End Function
		Private Function GetInternalRecordCountByUserID(ByVal userID As System.Int32) As Integer
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		Me.cmCalendarVisibilitySelect2 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [CalendarVisibility] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
			If Me.cmCalendarVisibilitySelect2.IDbCommand.Parameters.Count = 0 Then
				Me.cmCalendarVisibilitySelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", System.Data.DbType.Int32))
			End If
			Me.cmCalendarVisibilitySelect2.SetParameter(0, userID)

			Me.CalendarVisibilitySelect2 = Me.cmCalendarVisibilitySelect2.FetchData
			If Me.CalendarVisibilitySelect2.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = Me.CalendarVisibilitySelect2.GetInt32(0)
			End If
			Me.CalendarVisibilitySelect2.Close()
			Return Me.recordCount
		End Function
		'                /// <summary>
		'                /// This method calls the fill method passing the table name. The table name could be obtained using the schema of the table : "inventory"
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to fill</params>
		'                ///	<returns>0 for success, non-zero for failure </returns>
		Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As System.Int32 Implements IDataAdapter.Fill, ICalendarVisibilityDataAdapter.Fill
			' A typed dataset is filled directly. Any other DataSet gives Nothing here and takes
			' the merge path below.
			Me.CalendarVisibilitySet = TryCast(dataSet, CalendarVisibilityDataSet)
			If Not Me.CalendarVisibilitySet Is Nothing Then
				Return Fill(CalendarVisibilitySet)
			End If
			' Loads every row into a temporary typed set first, then merges the result into the
			' caller's untyped DataSet.
			Me.CalendarVisibilitySet = New CalendarVisibilityDataSet()
			Fill(CalendarVisibilitySet)
			dataSet.Merge(CalendarVisibilitySet)
			Return 0
		End Function
		'                /// <summary>
		'                /// This method fills a page of the table
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to fill</params>
		'                ///	<param name="startRow">The first row to retrieve</param>
		'                ///	<param name="maxRows">The last row to retrieve</param>
		'                ///	<returns>0 for success, non-zero for failure </returns>
		Public Overridable Function FillPage(ByVal dataSet As CalendarVisibilityDataSet, ByVal startRow As System.Int32, ByVal maxRows As System.Int32) As System.Int32 Implements ICalendarVisibilityDataAdapter.FillPage
			' Pages through the whole table in UserCalendarViewGUID order. A maxRows below 0 loads
			' every row, whatever startRow is.
			InitializeMembers()
			Try
				Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.CalendarVisibilitySet = dataSet
				Me.LoadChildCalendarvisibility(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function
		'                /// <summary>
		'                /// This method returns the number of records for the table
		'                /// </summary>
		'                ///	<returns>The number of records</returns>
		Public Overridable Function GetRecordCount() As Integer Implements ICalendarVisibilityDataAdapter.GetRecordCount
			' InitializeMembers runs inside the Try, so Cleanup runs even if building the store
			' fails.
			Try
				InitializeMembers()
				Return Me.GetInternalRecordCount()
			Finally
				Me.Cleanup()
			End Try
		End Function
		''' <summary>
		''' Counts every row of the table under NOLOCK. There is no WHERE clause and no parameters.
		''' </summary>
		Private Function GetInternalRecordCount() As Integer
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		Me.cmCalendarVisibilitySelect3 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [CalendarVisibility] WITH (NOLOCK) ", False)
			Me.CalendarVisibilitySelect3 = Me.cmCalendarVisibilitySelect3.FetchData
			If Me.CalendarVisibilitySelect3.IsDBNull(0) Then
				Me.recordCount = 0
			Else
				Me.recordCount = Me.CalendarVisibilitySelect3.GetInt32(0)
			End If
			Me.CalendarVisibilitySelect3.Close()
			Return Me.recordCount
		End Function
		'                /// <summary>
		'                /// This method return all the parameters needed to fill a row with data using the primary key
		'                /// </summary>
		'                ///	<returns>An array of parameters</returns>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
			' Created once and then reused. A caller sets Value on element 0 to make Fill(dataSet)
			' load the row with that key.
			If fillDataParameters Is Nothing Then
				' Uses the provider factory registered for SqlClient, which matches the provider
				' name given to the DataStore.
				Dim factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim userCalendarViewGUIDParameter As System.Data.Common.DbParameter = factory.CreateParameter()
				userCalendarViewGUIDParameter.ParameterName = "UserCalendarViewGUID"
				userCalendarViewGUIDParameter.DbType = System.Data.DbType.Guid

				Me.fillDataParameters = New System.Data.Common.DbParameter() {userCalendarViewGUIDParameter}
			End If
			Return Me.fillDataParameters
		End Function
		'                /// <summary>
		'                /// This method calls the update table method passing the table name. The table name could be obtained using the schema of the table : "inventory"
		'                /// </summary>
		'                ///	<param name="dataSet">The dataset to update</params>
		'                ///	<returns>0 for success, non-zero for failure </returns>
		Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As System.Int32 Implements IDataAdapter.Update, ICalendarVisibilityDataAdapter.Update
			' Reset comes first because it discards the previous dataset, current row and captured
			' original values.
			InitializeMembers()
			' A DataSet of another type gives Nothing here and, like Nothing, is rejected below
			' with ArgumentException.
			Me.CalendarVisibilitySet = TryCast(dataSet, CalendarVisibilityDataSet)
			' The connection is taken before the null check, so a rejected dataset still has its
			' store disposed by the Cleanup call below.
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

			If Not Me.CalendarVisibilitySet Is Nothing Then
				Try
					' Every insert, update and delete below runs in this one transaction, so the
					' rows are committed or rolled back together.
					connDefault.BeginTransaction()
					Dim current As CalendarVisibilityDataSet.CalendarVisibilityRow
					For Each current In Me.CalendarVisibilitySet.CalendarVisibility
						Me.rowCalendarVisibility = current

						' Rows that are Unchanged are skipped. Each remaining row has its original
						' values captured before the operation is chosen.
						If Deklarit.Data.Helpers.IsRowChanged(Me.rowCalendarVisibility) Then
							Me.ReadRowCalendarvisibility()
							' An Added row is inserted. Any other changed row is deleted when
							' ReadRowCalendarvisibility marked it Deleted, and is updated
							' otherwise.
							If Me.rowCalendarVisibility.RowState = DataRowState.Added Then
								Me.InsertCalendarvisibility()
							Else
								If Me._Gxremove Then
									Me.Delete()
								Else
									Me.UpdateCalendarvisibility()
								End If
							End If
						End If
					Next
					' AcceptChanges runs only after a successful Commit, so after a failure the
					' dataset keeps its pending changes and can be sent again.
					connDefault.Commit()
					dataSet.AcceptChanges()
				Catch GXe As Exception
					' Any exception, including one thrown by an event handler or a concurrency
					' check, rolls back every row written in this call and then propagates to the
					' caller.
					connDefault.Rollback()
					Throw GXe
				Finally
					Me.Cleanup()
				End Try
			Else
				Me.Cleanup()
				' Thrown for both Nothing and a DataSet of another type. The message comes from
				' the "nulldset" resource.
				Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
			End If
			Return 0
		End Function
		' /// <summary>
		' /// This method load the current row
		' /// </summary>
		Private Sub LoadRowCalendarvisibility()
            ' Adds the row that the scan has just filled into the dataset's table.
            AddRowCalendarvisibility()
		End Sub
		'                /// <summary>
		'                /// This method upon input parameters do all the work to populate the bean reading all needed record
		'                /// </summary>
        Private Sub ReadRowCalendarvisibility()
            ' Sets the operation mode from the row's state.
            ' CheckOptimisticConcurrencyCalendarvisibility and the Updating event both rely on it.
            Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(rowCalendarVisibility.RowState)
			' Modified and Deleted rows keep their Original version, which is the snapshot the
			' concurrency check compares against the database.
			If rowCalendarVisibility.RowState <> DataRowState.Added Then
				Me.m__ShowCalendarOriginal = rowCalendarVisibility("ShowCalendar", DataRowVersion.[Original])
				Me.m__CalendarReadOnlyOriginal = rowCalendarVisibility("CalendarReadOnly", DataRowVersion.[Original])
				Me.m__CalendarBackColourOriginal = rowCalendarVisibility("CalendarBackColour", DataRowVersion.[Original])
				Me.m__CalendarOrderOriginal = rowCalendarVisibility("CalendarOrder", DataRowVersion.[Original])
				Me.m__UserIDOriginal = rowCalendarVisibility("UserID", DataRowVersion.[Original])
				Me.m__PractitionerIDOriginal = rowCalendarVisibility("PractitionerID", DataRowVersion.[Original])
			Else
				' Added rows have no Original version, so their current values are stored instead.
				' The insert path skips the concurrency comparison.
				Me.m__ShowCalendarOriginal = rowCalendarVisibility("ShowCalendar")
				Me.m__CalendarReadOnlyOriginal = rowCalendarVisibility("CalendarReadOnly")
				Me.m__CalendarBackColourOriginal = rowCalendarVisibility("CalendarBackColour")
				Me.m__CalendarOrderOriginal = rowCalendarVisibility("CalendarOrder")
				Me.m__UserIDOriginal = rowCalendarVisibility("UserID")
				Me.m__PractitionerIDOriginal = rowCalendarVisibility("PractitionerID")
			End If

			' A Deleted row's current values cannot be read, so the row is replaced with a clone
			' of its original values, from which the key is taken for the DELETE.
			Me._Gxremove = Me.rowCalendarVisibility.RowState = DataRowState.Deleted
			If Me._Gxremove Then
				Me.rowCalendarVisibility = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(Me.rowCalendarVisibility), CalendarVisibilityDataSet.CalendarVisibilityRow)
			End If
		End Sub
		'                /// <summary>
		'                /// This method does all the work to check broken relations
		'                /// </summary>
		Private Sub CheckIntegrityErrorsCalendarvisibility()
			' Called only after a write reported a foreign key error, to tell which reference
			' failed.
			Dim rdr As System.Data.IDataReader

			' PractitionerID is checked against Users.UserID, so a practitioner must exist as a
			' user row.
			Dim crsr As ReadWriteCommand = connDefault.GetCommand("SELECT [UserID] AS PractitionerID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @PractitionerID ", False)
			If crsr.IDbCommand.Parameters.Count = 0 Then
				crsr.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
			End If
			crsr.SetParameter(0, rowCalendarVisibility("PractitionerID"))
			rdr = crsr.FetchData
			' No matching user row means the practitioner reference is the one that failed, and
			' this exception names the Users table.
			If Not crsr.HasMoreRows Then
				rdr.Close()
				Throw New CalendarVisibilityDataAdapter.UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
			End If
			rdr.Close()
		' The UserID reference is checked against the same Users table in the same way.
		Dim crsr1 As ReadWriteCommand = connDefault.GetCommand("SELECT [UserID] FROM [Users] WITH (NOLOCK) WHERE [UserID] = @UserID ", False)
		If crsr1.IDbCommand.Parameters.Count = 0 Then
			crsr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
		End If
		crsr1.SetParameter(0, rowCalendarVisibility("UserID"))
		Dim rdr1 As System.Data.IDataReader = crsr1.FetchData
		If Not crsr1.HasMoreRows Then
			rdr1.Close()
			Throw New CalendarVisibilityDataAdapter.UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
		End If
		rdr1.Close()
		' When both referenced users are found, the method still ends with a general foreign key
		' exception built from the "refinterror" resource.
		Throw New CalendarVisibilityDataAdapter.ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
		End Sub
		'                /// <summary>
		'                /// This method do all the work record locking and hold a valid context to perform data update
		'                /// </summary>
		Private Sub GetByPrimaryKey()
			Dim rdr As System.Data.IDataReader
			Dim crsr As ReadWriteCommand = connDefault.GetCommand("SELECT [UserCalendarViewGUID], [ShowCalendar], [CalendarReadOnly], [CalendarBackColour], [CalendarOrder], [UserID], [PractitionerID] AS PractitionerID FROM [CalendarVisibility] WITH (NOLOCK) WHERE [UserCalendarViewGUID] = @UserCalendarViewGUID ", False)
			If crsr.IDbCommand.Parameters.Count = 0 Then
				crsr.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserCalendarViewGUID", DbType.Guid))
			End If
			crsr.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))
			rdr = crsr.FetchData

			If crsr.HasMoreRows Then
                Me.RcdFound129 = CShort(1)
                rowCalendarVisibility("UserCalendarViewGUID") = dsDefault.Db.GetGuid(rdr, 0)
                rowCalendarVisibility("ShowCalendar") = dsDefault.Db.GetBoolean(rdr, 1)
                rowCalendarVisibility("CalendarReadOnly") = dsDefault.Db.GetBoolean(rdr, 2)
                rowCalendarVisibility("CalendarBackColour") = dsDefault.Db.GetInt32NE(rdr, 3)
                rowCalendarVisibility("CalendarOrder") = dsDefault.Db.GetInt32(rdr, 4)
                rowCalendarVisibility("UserID") = dsDefault.Db.GetInt32(rdr, 5)
                rowCalendarVisibility("PractitionerID") = dsDefault.Db.GetInt32(rdr, 6)
                Me.sMode129 = Me.Gx_mode
                Me.Gx_mode = StatementType.[Select]
				Me.Gx_mode = Me.sMode129
			Else
                Me.RcdFound129 = CShort(0)
            End If
			rdr.Close()
		End Sub
		'                /// <summary>
		'                /// This method does all the work to check if another user change the row we want modify/delete
		'                /// </summary>
		Private Sub CheckOptimisticConcurrencyCalendarvisibility()
			' Inserts skip the check because the row has nothing in the database to compare
			' against.
			If Me.Gx_mode <> StatementType.Insert Then
				Dim rdr As System.Data.IDataReader
				' UPDLOCK holds an update lock on the row for the rest of the transaction, so it
				' cannot change between this check and the following write.
				Dim crsr As ReadWriteCommand = connDefault.GetCommand("SELECT [UserCalendarViewGUID], [ShowCalendar], [CalendarReadOnly], [CalendarBackColour], [CalendarOrder], [UserID], [PractitionerID] AS PractitionerID FROM [CalendarVisibility] WITH (UPDLOCK) WHERE [UserCalendarViewGUID] = @UserCalendarViewGUID ", False)
				If crsr.IDbCommand.Parameters.Count = 0 Then
					crsr.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserCalendarViewGUID", DbType.Guid))
				End If
				crsr.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))
				rdr = crsr.FetchData
				' Locked reports that the row could not be locked, which is turned into a
				' data-locked exception named after the table.
				If crsr.Locked Then
					rdr.Close()
					Throw New CalendarVisibilityDataAdapter.CalendarVisibilityDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("CalendarVisibility")))
				End If
				Me._Condition = False
                ' OrElse short-circuits on a missing row, so no column is read. For example, if
                ' ShowCalendar was True when loaded and is False now, the second test fails and
                ' _Condition becomes True.
                If Not crsr.HasMoreRows OrElse _
                 Not m__ShowCalendarOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 1)) OrElse _
                 Not m__CalendarReadOnlyOriginal.Equals(dsDefault.Db.GetBoolean(rdr, 2)) OrElse _
                 Not m__CalendarBackColourOriginal.Equals(dsDefault.Db.GetInt32NE(rdr, 3)) OrElse _
                 Not m__CalendarOrderOriginal.Equals(dsDefault.Db.GetInt32(rdr, 4)) OrElse _
                 Not m__UserIDOriginal.Equals(dsDefault.Db.GetInt32(rdr, 5)) Then
                    Me._Condition = True
                End If
                ' PractitionerID is compared separately. A missing row already set _Condition, so
                ' this read is never reached without a row.
                If _Condition OrElse _
                 Not m__PractitionerIDOriginal.Equals(dsDefault.Db.GetInt32(rdr, 6)) Then
                    rdr.Close()
                    Throw New CalendarVisibilityDataAdapter.CalendarVisibilityDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("CalendarVisibility")))
				End If
			rdr.Close()
			End If
		End Sub
		'                /// <summary>
		'                /// This method inserts a record
		'                /// </summary>
		Private Sub InsertCalendarvisibility()
			' For an Added row Gx_mode is Insert, so this call returns without querying the
			' database.
			Me.CheckOptimisticConcurrencyCalendarvisibility()

			' Handlers receive the row and the Insert mode before anything is written. An
			' exception thrown by a handler aborts the whole Update.
			Me.AfterConfirmCalendarvisibility()

		' Each column is listed explicitly, including the key, so the GUID must already be set on
		' the row when it is inserted.
		Dim wr1 As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [CalendarVisibility] ([UserCalendarViewGUID], [ShowCalendar], [CalendarReadOnly], [CalendarBackColour], [CalendarOrder], [UserID], [PractitionerID]) VALUES (@UserCalendarViewGUID, @ShowCalendar, @CalendarReadOnly, @CalendarBackColour, @CalendarOrder, @UserID, @PractitionerID)", False)
		' The seven parameters are added in the order of the VALUES list. The SetParameter indices
		' below rely on that order.
		If wr1.IDbCommand.Parameters.Count = 0 Then
			wr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserCalendarViewGUID", DbType.Guid))
			wr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ShowCalendar", DbType.Boolean))
			wr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CalendarReadOnly", DbType.Boolean))
			wr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CalendarBackColour", DbType.Int32))
			wr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CalendarOrder", DbType.Int32))
			wr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
			wr1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
		End If
		' These mask bits ask the command to report foreign key and duplicate key failures through
		' the ForeignKeyError and DupKey flags, which are tested after ExecuteStmt.
		wr1.ErrorMask = wr1.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		wr1.ErrorMask = wr1.ErrorMask Or Deklarit.Data.ErrorMask.DupKey
		wr1.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))
		wr1.SetParameter(1, rowCalendarVisibility("ShowCalendar"))
		wr1.SetParameter(2, rowCalendarVisibility("CalendarReadOnly"))
		' CalendarBackColour is set through SetParameterNumeric and read through GetInt32NE,
		' unlike the other integer columns.
		wr1.SetParameterNumeric(3, rowCalendarVisibility("CalendarBackColour"))
		wr1.SetParameter(4, rowCalendarVisibility("CalendarOrder"))
		wr1.SetParameter(5, rowCalendarVisibility("UserID"))
		wr1.SetParameter(6, rowCalendarVisibility("PractitionerID"))
		wr1.ExecuteStmt()
		' A key that already exists becomes a duplicate-key exception with the "noupdate" message,
		' which rolls back the batch in Update.
		If wr1.DupKey Then
			Throw New CalendarVisibilityDataAdapter.CalendarVisibilityDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		' The integrity check throws in every case, so an insert with a broken reference never
		' reaches the Updated event.
		If wr1.ForeignKeyError Then
			CheckIntegrityErrorsCalendarvisibility()
		End If

		' Raised only after the statement succeeded, and with the row as written.
		OnCalendarVisibilityUpdated(New CalendarVisibilityEventArgs(Me.rowCalendarVisibility, StatementType.Insert))

			' Clears the IsModified flag once the row has been written.
			Me.EndLevelCalendarvisibility()

		End Sub
		'                /// <summary>
		'                /// This method updates a record
		'                /// </summary>
		Private Sub UpdateCalendarvisibility()
			' For Modified rows this compares the captured original values with the row locked in
			' the database, and throws if another writer changed or removed it.
			Me.CheckOptimisticConcurrencyCalendarvisibility()

			Me.AfterConfirmCalendarvisibility()

		' The key is not in the SET list, so changing UserCalendarViewGUID on a loaded row cannot
		' be written by this statement.
		Dim wr2 As ReadWriteCommand = connDefault.GetCommand("UPDATE [CalendarVisibility] SET [ShowCalendar]=@ShowCalendar, [CalendarReadOnly]=@CalendarReadOnly, [CalendarBackColour]=@CalendarBackColour, [CalendarOrder]=@CalendarOrder, [UserID]=@UserID, [PractitionerID]=@PractitionerID  WHERE [UserCalendarViewGUID] = @UserCalendarViewGUID", False)
		' The key parameter is added last to match its position in the SQL, which is why it
		' receives index 6 below.
		If wr2.IDbCommand.Parameters.Count = 0 Then
			wr2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ShowCalendar", DbType.Boolean))
			wr2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CalendarReadOnly", DbType.Boolean))
			wr2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CalendarBackColour", DbType.Int32))
			wr2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CalendarOrder", DbType.Int32))
			wr2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
			wr2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
			wr2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserCalendarViewGUID", DbType.Guid))
		End If
		' Only foreign key errors are masked here. An update cannot create a duplicate, because
		' the key is never changed.
		wr2.ErrorMask = wr2.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		wr2.SetParameter(0, rowCalendarVisibility("ShowCalendar"))
		wr2.SetParameter(1, rowCalendarVisibility("CalendarReadOnly"))
		wr2.SetParameterNumeric(2, rowCalendarVisibility("CalendarBackColour"))
		wr2.SetParameter(3, rowCalendarVisibility("CalendarOrder"))
		wr2.SetParameter(4, rowCalendarVisibility("UserID"))
		wr2.SetParameter(5, rowCalendarVisibility("PractitionerID"))
		wr2.SetParameter(6, rowCalendarVisibility("UserCalendarViewGUID"))
		wr2.ExecuteStmt()
		' A reference to a missing user ends in an exception from
		' CheckIntegrityErrorsCalendarvisibility, which rolls back the batch.
		If wr2.ForeignKeyError Then
			CheckIntegrityErrorsCalendarvisibility()
		End If

		OnCalendarVisibilityUpdated(New CalendarVisibilityEventArgs(Me.rowCalendarVisibility, StatementType.Update))

			Me.EndLevelCalendarvisibility()

		End Sub
		'                /// <summary>
		'                /// This method deletes a record
		'                /// </summary>
		Private Sub Delete()
			' Set explicitly because FromRowState gave the mode for a Deleted row, and the
			' concurrency check and the Updating event both need Delete here.
			Me.Gx_mode = StatementType.Delete

			' Reads and locks the row, so a delete of a row that another writer changed or removed
			' throws instead of running.
			Me.CheckOptimisticConcurrencyCalendarvisibility()

			Me.AfterConfirmCalendarvisibility()

		' Removes the row by key only. The original values were already compared by the
		' concurrency check.
		Dim wr3 As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [CalendarVisibility] "+" WHERE [UserCalendarViewGUID] = @UserCalendarViewGUID", False)
		If wr3.IDbCommand.Parameters.Count = 0 Then
			wr3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserCalendarViewGUID", DbType.Guid))
		End If
		' Only the foreign key bit is set, and no flag is tested after ExecuteStmt for this
		' statement.
		wr3.ErrorMask = wr3.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
		wr3.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))
		wr3.ExecuteStmt()

		OnCalendarVisibilityUpdated(New CalendarVisibilityEventArgs(Me.rowCalendarVisibility, StatementType.Delete))

		' Called on the clone made in ReadRowCalendarvisibility, not on the row in the caller's
		' table.
		rowCalendarVisibility.Delete()

		' The mode is saved and restored around EndLevelCalendarvisibility.
		Me.sMode129 = Me.Gx_mode
			Me.Gx_mode = StatementType.Delete
			Me.EndLevelCalendarvisibility()
			Me.Gx_mode = Me.sMode129

		End Sub
		'                /// <summary>
		'                /// This method do all the work that is needed beside the insert, update and delete operations
		'                /// </summary>
		Private Sub EndLevelCalendarvisibility()
			' Clears IsModified once an insert, update or delete has finished.
			Me.IsModified = CShort(0)
		End Sub
		'                /// <summary>
		'                /// This method scans all rows of a table
		'                /// </summary>
		Private Sub ScanByUserCalendarViewGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
			' Built from the table alias TM1 so that the same WHERE text fits both the plain query
			' and the ROW_NUMBER subquery.
			Me.m_WhereString = " WHERE TM1.[UserCalendarViewGUID] = @UserCalendarViewGUID"
			' Three shapes are possible. When maxRows is 0 or more and startRow is 0, TOP maxRows
			' is used. When startRow is above 0, the query keeps ROW_NUMBER from startRow+1 to
			' startRow+maxRows. When maxRows is negative, there is no limit.
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + m_SelectString129 + "  FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID]"
				Else
					' ROW_NUMBER() needs SQL Server 2005 or later, which matches the
					' SqlServer2005Handler given to the DataStore. The numbers are appended as
					' text, while the key is sent as a parameter.
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString129 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserCalendarViewGUID] ) AS DK_PAGENUM   FROM [CalendarVisibility] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + m_SelectString129 + " FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID] "
			End If
		' Every scan shares the cmCalendarVisibilitySelect6 and CalendarVisibilitySelect6 fields,
		' which the scan-next and scan-end methods read later.
		Me.cmCalendarVisibilitySelect6 = Me.connDefault.GetCommand(Me.scmdbuf, False)
			If Me.cmCalendarVisibilitySelect6.IDbCommand.Parameters.Count = 0 Then
				Me.cmCalendarVisibilitySelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserCalendarViewGUID", DbType.Guid))
			End If
			Me.cmCalendarVisibilitySelect6.SetParameter(0, Me.rowCalendarVisibility("UserCalendarViewGUID"))

			Me.CalendarVisibilitySelect6 = Me.cmCalendarVisibilitySelect6.FetchData
            ' Cleared before ScanLoadCalendarvisibility, so it is 1 only when the reader is on a
            ' row.
            Me.RcdFound129 = CShort(0)
			Me.ScanLoadCalendarvisibility()
			' Passing maxRows caps how many rows are added. A value of -1 never equals the
			' counter, so every row is loaded.
			LoadDataCalendarvisibility(maxRows)

		End Sub
		'                /// <summary>
		'                /// This method scans all rows of a table
		'                /// </summary>
		Private Sub ScanByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)
			' Filters by PractitionerID but still orders by UserCalendarViewGUID, so paging is
			' stable across calls.
			Me.m_WhereString = " WHERE TM1.[PractitionerID] = @PractitionerID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					' For example, a maxRows of 25 and a startRow of 0 give SELECT TOP 25 over the
					' rows that match the practitioner.
					scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + m_SelectString129 + "  FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID]"
				Else
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString129 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserCalendarViewGUID] ) AS DK_PAGENUM   FROM [CalendarVisibility] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + m_SelectString129 + " FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID] "
			End If
		Me.cmCalendarVisibilitySelect6 = Me.connDefault.GetCommand(Me.scmdbuf, False)
			If Me.cmCalendarVisibilitySelect6.IDbCommand.Parameters.Count = 0 Then
				Me.cmCalendarVisibilitySelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
			End If
			' Reads the PractitionerID that FillByPractitionerID or FillPageByPractitionerID
			' placed on the detached row.
			Me.cmCalendarVisibilitySelect6.SetParameter(0, Me.rowCalendarVisibility("PractitionerID"))

			Me.CalendarVisibilitySelect6 = Me.cmCalendarVisibilitySelect6.FetchData
            Me.RcdFound129 = CShort(0)
			Me.ScanLoadCalendarvisibility()
			LoadDataCalendarvisibility(maxRows)

		End Sub
		'                /// <summary>
		'                /// This method scans all rows of a table
		'                /// </summary>
		Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
			' The same query shapes as the other scans, with UserID as the filter.
			Me.m_WhereString = " WHERE TM1.[UserID] = @UserID"
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + m_SelectString129 + "  FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID]"
				Else
					Me.scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString129 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserCalendarViewGUID] ) AS DK_PAGENUM   FROM [CalendarVisibility] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				Me.scmdbuf = "SELECT " + m_SelectString129 + " FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID] "
			End If
		Me.cmCalendarVisibilitySelect6 = Me.connDefault.GetCommand(Me.scmdbuf, False)
			If Me.cmCalendarVisibilitySelect6.IDbCommand.Parameters.Count = 0 Then
				Me.cmCalendarVisibilitySelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
			End If
			' Reads the UserID that FillByUserID or FillPageByUserID placed on the detached row.
			Me.cmCalendarVisibilitySelect6.SetParameter(0, Me.rowCalendarVisibility("UserID"))

			Me.CalendarVisibilitySelect6 = Me.cmCalendarVisibilitySelect6.FetchData
            Me.RcdFound129 = CShort(0)
			Me.ScanLoadCalendarvisibility()
			LoadDataCalendarvisibility(maxRows)

		End Sub
		'                /// <summary>
		'                /// This method does all the work to position a scan pointer
		'                /// </summary>
		Private Sub ScanStartCalendarvisibility(ByVal startRow As Integer, ByVal maxRows As Integer)
			' An empty filter leaves a whole-table query. For example, a startRow of 10 and a
			' maxRows of 10 give row numbers 11 to 20.
			Me.m_WhereString = ""
			If maxRows >= 0 Then
				If startRow = 0 Then
					scmdbuf = "SELECT TOP " & maxRows.ToString + "  " + m_SelectString129 + "  FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID]"
				Else
					scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString129 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[UserCalendarViewGUID] ) AS DK_PAGENUM   FROM [CalendarVisibility] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString
				End If
			Else
				scmdbuf = "SELECT " + m_SelectString129 + " FROM [CalendarVisibility] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[UserCalendarViewGUID] "
			End If
		' The query has no parameters, so none are bound before FetchData.
		Me.cmCalendarVisibilitySelect6 = Me.connDefault.GetCommand(Me.scmdbuf, False)

			Me.CalendarVisibilitySelect6 = Me.cmCalendarVisibilitySelect6.FetchData
            Me.RcdFound129 = CShort(0)
			Me.ScanLoadCalendarvisibility()
			LoadDataCalendarvisibility(maxRows)

		End Sub
		'                /// <summary>
		'                /// This method does all the work to advance a scan pointer
		'                /// </summary>
		Private Sub ScanNextCalendarvisibility()
			' Moves the reader forward one row and records in HasMoreRows whether a row was found.
			' ScanLoadCalendarvisibility tests that flag.
			Me.cmCalendarVisibilitySelect6.HasMoreRows = Me.CalendarVisibilitySelect6.Read()
            ' Reset before loading, so when the reader runs out RcdFound129 stays 0 and ends the
            ' loop in LoadDataCalendarvisibility.
            Me.RcdFound129 = CShort(0)
			Me.ScanLoadCalendarvisibility()
		End Sub
		'                /// <summary>
		'                /// This method does all the work when the scan read a row
		'                /// </summary>
		Private Sub ScanLoadCalendarvisibility()
			' Marks the adapter as reading, so a later write starts from Select until
			' ReadRowCalendarvisibility sets its own mode.
			Me.Gx_mode = StatementType.Select
			' When the reader has no current row, the row fields are left as they were and
			' RcdFound129 stays 0.
			If Me.cmCalendarVisibilitySelect6.HasMoreRows Then
                Me.RcdFound129 = CShort(1)
				' The indices 0 to 6 follow the column order in m_SelectString129. In paged
				' queries the extra DK_PAGENUM column comes after these and is not read.
				rowCalendarVisibility("UserCalendarViewGUID") = dsDefault.Db.GetGuid(Me.CalendarVisibilitySelect6, 0)
				rowCalendarVisibility("ShowCalendar") = dsDefault.Db.GetBoolean(Me.CalendarVisibilitySelect6, 1)
				rowCalendarVisibility("CalendarReadOnly") = dsDefault.Db.GetBoolean(Me.CalendarVisibilitySelect6, 2)
				rowCalendarVisibility("CalendarBackColour") = dsDefault.Db.GetInt32NE(Me.CalendarVisibilitySelect6, 3)
				rowCalendarVisibility("CalendarOrder") = dsDefault.Db.GetInt32(Me.CalendarVisibilitySelect6, 4)
				rowCalendarVisibility("UserID") = dsDefault.Db.GetInt32(Me.CalendarVisibilitySelect6, 5)
				rowCalendarVisibility("PractitionerID") = dsDefault.Db.GetInt32(Me.CalendarVisibilitySelect6, 6)
			End If

		End Sub
		'                /// <summary>
		'                /// This method does all the work to close a scan pointer
		'                /// </summary>
		Private Sub ScanEndCalendarvisibility()
			' Closes the shared scan reader. LoadDataCalendarvisibility calls this after its loop
			' ends or when nothing was found.
			Me.CalendarVisibilitySelect6.Close()
		End Sub
		'                /// <summary>
		'                /// This method determines if continue with Insert/Update/Delete operations
		'                /// </summary>
		Private Sub AfterConfirmCalendarvisibility()
			' The last point before the statement runs. A handler can inspect the row and the
			' mode, and can cancel the whole Update by throwing.
			OnCalendarVisibilityUpdating(New CalendarVisibilityEventArgs(Me.rowCalendarVisibility, Me.Gx_mode))
		End Sub

		'                /// <summary>
		'                /// This method does all the work to initialize a new row
		'                /// </summary>
		Private Sub CreateNewRowCalendarvisibility()
			' Makes a detached row for the next reader row to fill. It joins the table only when
			' AddRowCalendarvisibility runs.
			Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
		End Sub
		'                /// <summary>
		'                /// This method fills data relative to a sub-level
		'                /// </summary>
		Private Sub LoadChildCalendarvisibility(ByVal startRow As Integer, ByVal maxRows As Integer)
			' A fresh row is needed because the whole-table scan has no key row from the caller to
			' fill first.
			Me.CreateNewRowCalendarvisibility()
			Dim enforceConsistency As Boolean = Me.CalendarVisibilitySet.EnforceConstraints
			' BeginLoadData turns off notifications, index maintenance and constraints while rows
			' are added in bulk. EndLoadData turns them back on, and EnforceConstraints is then
			' restored to its earlier value.
			Me.CalendarVisibilitySet.CalendarVisibility.BeginLoadData()
			Me.ScanStartCalendarvisibility(startRow, maxRows)
			Me.CalendarVisibilitySet.CalendarVisibility.EndLoadData()
			Me.CalendarVisibilitySet.EnforceConstraints = enforceConsistency
		End Sub
		'                /// <summary>
		'                /// This method implements paging and calls a scan function which actually loads data
		'                /// </summary>
		Private Sub LoadDataCalendarvisibility(ByVal maxRows As Integer)
			Dim cnt129 As Integer = 0
			' The scan already filled the row, and this repeats the fill on the same reader row
			' before the loop starts.
			If Me.RcdFound129 <> 0 Then
				Me.ScanLoadCalendarvisibility()
				' Each pass adds the filled row, makes a new detached row and moves the reader on.
				' For example, with maxRows set to 3 and five matching rows, the loop stops after
				' adding three.
				While Me.RcdFound129 <> 0 AndAlso cnt129 <> maxRows
					cnt129 = cnt129 + 1 
					LoadRowCalendarvisibility()
					Me.CreateNewRowCalendarvisibility()
					Me.ScanNextCalendarvisibility()
				End While
			End If
            ' The last ScanNextCalendarvisibility cleared RcdFound129 when the reader ran out. It
            ' is set back to 1 so FillByUserCalendarViewGUID can see that something loaded.
            If cnt129 > 0 Then
                Me.RcdFound129 = CShort(1)
            End If
            Me.ScanEndCalendarvisibility()
            ' Points the current row at the last row in the table. The detached row made after the
            ' last add is left unused.
            If Me.CalendarVisibilitySet.CalendarVisibility.Count > 0 Then
                Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility(Me.CalendarVisibilitySet.CalendarVisibility.Count - 1)
            End If
        End Sub
		'                /// <summary>
		'                /// This method fills the dataset based on the primary key of the table
		'                /// </summary>
		Private Sub LoadByUserCalendarViewGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

			' EnforceConstraints is saved first, so the load ends with the same setting it started
			' with.
			Dim enforceConsistency As Boolean = Me.CalendarVisibilitySet.EnforceConstraints
			Me.CalendarVisibilitySet.CalendarVisibility.BeginLoadData()
			Me.ScanByUserCalendarViewGUID(startRow, maxRows)
			Me.CalendarVisibilitySet.CalendarVisibility.EndLoadData()
			Me.CalendarVisibilitySet.EnforceConstraints = enforceConsistency
			' Leaves the current row on the table's last row. The key lookup then has a row from
			' the dataset rather than the detached key holder.
			If Me.CalendarVisibilitySet.CalendarVisibility.Count > 0 Then
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility(Me.CalendarVisibilitySet.CalendarVisibility.Count - 1)
			End If

		End Sub
		''' <summary>
		''' Same sequence as the GUID load, with the UserID scan and the same save and restore of
		''' EnforceConstraints.
		''' </summary>
		Private Sub LoadByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)

			Dim enforceConsistency As Boolean = Me.CalendarVisibilitySet.EnforceConstraints
			Me.CalendarVisibilitySet.CalendarVisibility.BeginLoadData()
			Me.ScanByUserID(startRow, maxRows)
			Me.CalendarVisibilitySet.CalendarVisibility.EndLoadData()
			Me.CalendarVisibilitySet.EnforceConstraints = enforceConsistency
			If Me.CalendarVisibilitySet.CalendarVisibility.Count > 0 Then
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility(Me.CalendarVisibilitySet.CalendarVisibility.Count - 1)
			End If

		End Sub
		''' <summary>
		''' Same sequence again, for the PractitionerID scan.
		''' </summary>
		Private Sub LoadByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)

			Dim enforceConsistency As Boolean = Me.CalendarVisibilitySet.EnforceConstraints
			Me.CalendarVisibilitySet.CalendarVisibility.BeginLoadData()
			Me.ScanByPractitionerID(startRow, maxRows)
			Me.CalendarVisibilitySet.CalendarVisibility.EndLoadData()
			Me.CalendarVisibilitySet.EnforceConstraints = enforceConsistency
			If Me.CalendarVisibilitySet.CalendarVisibility.Count > 0 Then
				Me.rowCalendarVisibility = Me.CalendarVisibilitySet.CalendarVisibility(Me.CalendarVisibilitySet.CalendarVisibility.Count - 1)
			End If

		End Sub
		'                /// <summary>
		'                /// This method adds a row to the dataset
		'                /// </summary>
		Private Sub AddRowCalendarvisibility()
			' Adds the current row to the table through the typed AddCalendarVisibilityRow method.
			CalendarVisibilitySet.CalendarVisibility.AddCalendarVisibilityRow(rowCalendarVisibility)
		End Sub

		'                /// <summary>
		'                /// This method handle the event
		'                /// </summary>
		Public Event CalendarVisibilityUpdated As CalendarVisibilityUpdateEventHandler
		''' <summary>
		''' Raised after each insert, update or delete, still inside the open transaction.
		''' </summary>
		Private Sub OnCalendarVisibilityUpdated(ByVal e As CalendarVisibilityEventArgs)
			If Not (CalendarVisibilityUpdatedEvent Is Nothing) Then
				RaiseEvent CalendarVisibilityUpdated(Me, e)
			End If
		End Sub
		'                /// <summary>
		'                /// This method handle the event
		'                /// </summary>
		Public Event CalendarVisibilityUpdating As CalendarVisibilityUpdateEventHandler
		''' <summary>
		''' Raised before each write. Any exception from a handler propagates into Update's Catch
		''' and rolls back the batch.
		''' </summary>
		Private Sub OnCalendarVisibilityUpdating(ByVal e As CalendarVisibilityEventArgs)
			If Not (CalendarVisibilityUpdatingEvent Is Nothing) Then
				RaiseEvent CalendarVisibilityUpdating(Me, e)
			End If
		End Sub
		'                /// <summary>
		'                /// This method closes the connection
		'                /// </summary>
		Protected Sub Cleanup()
			' Disposes the store that InitializeMembers created. The next public call builds a new
			' one.
			dsDefault.Dispose()
		End Sub

		' /// <summary>
		' /// This method do the variable and object initialization and set the resource manager
		' /// </summary>
		Private Sub Initialize()
			' The shared resource manager supplies the message templates such as "inex", "lock",
			' "waschg", "noupdate" and "refinterror".
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			' Looks up table display names in the "Tables" resources of this assembly, which are
			' used to fill the message templates.
			resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
			Me.RcdFound129 = 0
			scmdbuf = ""
			Me.recordCount = 0
			Me._Gxremove = False
			' Fresh placeholder objects are used until ReadRowCalendarvisibility stores the real
			' original values of a row.
			Me.m__ShowCalendarOriginal = New Object
			Me.m__CalendarReadOnlyOriginal = New Object
			Me.m__CalendarBackColourOriginal = New Object
			Me.m__CalendarOrderOriginal = New Object
			Me.m__UserIDOriginal = New Object
			Me.m__PractitionerIDOriginal = New Object
			Me._Condition = False
			Me.IsModified = CShort(0)
			Me.m_WhereString = ""

			' Only an unset transaction is taken from the thread slot. Once taken it stays in the
			' field for later calls on this instance.
			If Me.Transaction Is Nothing Then
				Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub

		' /// <summary>
		' /// This class arguments representing the CalendarVisibilities statement type and the dataSet.Calendar Visibility currentRow
		' /// </summary>
		Public Class CalendarVisibilityEventArgs
			Inherits EventArgs
			''' <summary>
			''' The row the event is about. For deletes this is the clone of the original values,
			''' not the row in the caller's table.
			''' </summary>
			Private m_dataRow As CalendarVisibilityDataSet.CalendarVisibilityRow
			Private m_statementType As StatementType

			''' <summary>
			''' Carries the row and the statement type that CalendarVisibilityUpdating and
			''' CalendarVisibilityUpdated report.
			''' </summary>
			Public Sub New(ByVal row As CalendarVisibilityDataSet.CalendarVisibilityRow, ByVal statementType As StatementType)
				m_dataRow = row
				m_statementType = statementType
			End Sub

			Public ReadOnly Property StatementType() As StatementType
				Get
					Return m_statementType
				End Get
			End Property

			''' <summary>
			''' Row has a setter, so a handler can swap the object. The write then proceeds with the
			''' row held in rowCalendarVisibility.
			''' </summary>
			Public Property Row() As CalendarVisibilityDataSet.CalendarVisibilityRow
				Get
					Return m_dataRow
				End Get
				Set(ByVal value As CalendarVisibilityDataSet.CalendarVisibilityRow)
					m_dataRow = value
				End Set
			End Property

		End Class

		' /// <summary>
		' /// This class represent a specific exception: the data not found in db
		' /// </summary>
		<Serializable()> _
		Public Class CalendarVisibilityNotFoundException
			Inherits Deklarit.DataNotFoundException

			''' <summary>
			''' Thrown by Fill(dataSet, guid) when no row has the requested key.
			''' </summary>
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
			''' The protected serialization constructor goes with the Serializable attribute, so the
			''' exception can be rebuilt after serialization.
			''' </summary>
			Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
				MyBase.New(info, context)
			End Sub

		End Class

		' /// <summary>
		' /// This class represents a specific exception: the foreign key not found
		' /// </summary>
		<Serializable()> _
		Public Class UsersForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException

			''' <summary>
			''' Thrown when a written row's PractitionerID or UserID has no matching Users.UserID.
			''' </summary>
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

		' /// <summary>
		' /// This class represents a specific exception: the foreign key not found
		' /// </summary>
		<Serializable()> _
		Public Class ForeignKeyNotFoundException
			Inherits Deklarit.ForeignKeyNotFoundException

			''' <summary>
			''' Thrown at the end of the integrity check once both user lookups have succeeded.
			''' </summary>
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

		' /// <summary>
		' /// This class represents a specific exception: the update is failed because locked
		' /// </summary>
		<Serializable()> _
		Public Class CalendarVisibilityDataLockedException
			Inherits Deklarit.DataLockedException

			''' <summary>
			''' Thrown when the UPDLOCK read reports the row as locked.
			''' </summary>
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

		' /// <summary>
		' /// This class represents a specific exception: the update is failed because changed
		' /// </summary>
		<Serializable()> _
		Public Class CalendarVisibilityDataChangedException
			Inherits Deklarit.DataChangedException

			''' <summary>
			''' Thrown when the locked row is missing or any column differs from the captured
			''' original values.
			''' </summary>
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

		' /// <summary>
		' /// This class represents a specific exception: the the record already exists
		' /// </summary>
		<Serializable()> _
		Public Class CalendarVisibilityDuplicateKeyException
			Inherits Deklarit.DuplicateKeyException

			''' <summary>
			''' Thrown when an insert reports an existing UserCalendarViewGUID.
			''' </summary>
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

		''' <summary>
		''' The handler type for both the Updating and the Updated events.
		''' </summary>
		Public Delegate Sub CalendarVisibilityUpdateEventHandler(ByVal sender As Object, ByVal e As CalendarVisibilityEventArgs)

		''' <summary>
		''' The mode of the current operation. ReadRowCalendarvisibility sets it from the row state,
		''' Delete sets it explicitly, and scans set it to Select.
		''' </summary>
		Dim Gx_mode As StatementType
		''' <summary>
		''' Holds Gx_mode while Delete sets it to Delete for EndLevelCalendarvisibility, and is used
		''' to put it back afterwards.
		''' </summary>
		Private sMode129 As StatementType
		''' <summary>
		''' These six fields hold each column's original value and are compared by Equals against
		''' the locked database row before an update or delete.
		''' </summary>
		Private m__ShowCalendarOriginal As Object
		Private m__CalendarReadOnlyOriginal As Object
		Private m__CalendarBackColourOriginal As Object
		Private m__CalendarOrderOriginal As Object
		Private m__UserIDOriginal As Object
		Private m__PractitionerIDOriginal As Object

		Dim resourceManager As System.Resources.ResourceManager
		Dim resourceManagerTables As System.Resources.ResourceManager

		''' <summary>
		''' Set to 1 when a scan positioned on a row and to 0 otherwise. FillByUserCalendarViewGUID
		''' turns it into its Boolean result.
		''' </summary>
		Dim RcdFound129 As Short

		''' <summary>
		''' The SELECT text built by the last scan. It is cleared by Initialize.
		''' </summary>
		Dim scmdbuf As String
		''' <summary>
		''' The result of the last COUNT query, returned by the record-count methods.
		''' </summary>
		Dim recordCount As Integer
		''' <summary>
		''' The connection for the current call, taken with the current transaction. Update opens,
		''' commits or rolls back its transaction.
		''' </summary>
		Dim connDefault As ReadWriteConnection

	Dim cmCalendarVisibilitySelect1 As ReadWriteCommand
	Dim CalendarVisibilitySelect1 As System.Data.IDataReader

	Dim cmCalendarVisibilitySelect2 As ReadWriteCommand
	Dim CalendarVisibilitySelect2 As System.Data.IDataReader

	Dim cmCalendarVisibilitySelect3 As ReadWriteCommand
	Dim CalendarVisibilitySelect3 As System.Data.IDataReader

	''' <summary>
	''' The command and reader shared by every scan method, so only one scan can be open per
	''' instance at a time.
	''' </summary>
	Dim cmCalendarVisibilitySelect6 As ReadWriteCommand
		Dim CalendarVisibilitySelect6 As System.Data.IDataReader

		''' <summary>
		''' True while the current row in Update came from a Deleted row, which sends it to Delete
		''' instead of UpdateCalendarvisibility.
		''' </summary>
		Dim _Gxremove As Boolean
		''' <summary>
		''' Set during the concurrency check when the row is missing or an original value differs,
		''' before PractitionerID is compared.
		''' </summary>
		Dim _Condition As Boolean
		Dim IsModified As Short
		''' <summary>
		''' The WHERE clause of the last scan, or empty for the whole-table scan.
		''' </summary>
		Dim m_WhereString As String
		''' <summary>
		''' Created by InitializeMembers and disposed by Cleanup. It supplies connections, typed
		''' parameters and the typed reads used by the scans.
		''' </summary>
		Dim dsDefault As Deklarit.Data.DataStore
	End Class
End Namespace

#End If
