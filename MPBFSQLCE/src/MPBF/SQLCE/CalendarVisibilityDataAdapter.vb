' Reads and writes rows of the CalendarVisibility table in a SQL Server Compact database, filling
' a typed CalendarVisibilityDataSet and saving its changes back. Every public fill, count and
' update call first runs InitializeMembers to build a fresh DataStore and get a connection tied to
' the current transaction, and it ends with Cleanup, which disposes that store. Loading goes
' through one shared working row. A filter value is placed in a detached row, a Scan method opens
' a reader using that value, and LoadDataCalendarvisibility copies each record into the row, adds
' it to the table and creates the next row. Update walks the changed rows inside one database
' transaction, sends each to insert, update or delete, and raises Updating and Updated events
' around each statement. The working row, readers and mode flags are instance fields, so one
' instance should not serve overlapping calls.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Data.Data
Imports Deklarit.Definitions
Imports Deklarit.Utils

Namespace MPBF.SQLCE

  ''' <summary>
  ''' Implements both the standard IDataAdapter contract and the table-specific interface. The
  ''' IDataAdapter members for mappings and schema return fixed values, while the Fill, FillPage,
  ''' count and Update methods query the database.
  ''' </summary>
  Public Class CalendarVisibilityDataAdapter
    Implements IDataAdapter, ICalendarVisibilityDataAdapter

    ' Private members
    Private CalendarVisibilitySet As CalendarVisibilityDataSet
    ''' <summary>
    ''' This transaction is handed to every GetReadWriteConnection call. When it is unset at
    ''' initialization, it is taken from the thread's named data slot, so a per-thread ambient
    ''' transaction is picked up without setting the property.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Working row shared by all load and save steps. Fill methods first put the filter value in
    ''' it, scans overwrite it with each fetched record, and Update points it at each table row in
    ''' turn, or at a copy for deletions.
    ''' </summary>
    Private rowCalendarVisibility As CalendarVisibilityDataSet.CalendarVisibilityRow
    ''' <summary>
    ''' Created on demand by GetFillParameters with one UniqueIdentifier parameter. If a caller sets
    ''' its Value, the parameterless Fill becomes a single-key fill.
    ''' </summary>
    Private fillDataParameters As SqlCeParameter()

    'Calendarvisibility
    Private ReadOnly m_SelectString129 As String = "TM1.[UserCalendarViewGUID], TM1.[ShowCalendar], TM1.[CalendarReadOnly], TM1.[CalendarBackColour], TM1.[CalendarOrder], TM1.[UserID], TM1.[PractitionerID] AS PractitionerID"

    ''' <summary>
    ''' Resets the adapter for a new call: a new empty dataset, cleared state through Initialize,
    ''' and a new DataStore. The Fill and Update methods then replace the dataset with the caller's,
    ''' and the count methods use only the store.
    ''' </summary>
    Private Sub InitializeMembers()
      ' By Default set CalendarVisibilityTargetSet to the dataset declared in the "deklarit" xml file
      CalendarVisibilitySet = New CalendarVisibilityDataSet

      ' Needed by DeklaritLibrary's classes
      Initialize()

      ' The store is built anew on each call because Cleanup disposes it at the end of every
      ' public operation. The slot name is the same one Initialize reads the ambient transaction
      ' from.
      dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    End Sub

    Public Property Transaction() As System.Data.IDbTransaction Implements ICalendarVisibilityDataAdapter.Transaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
      End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so this always reports Passthrough whatever callers assign.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements ICalendarVisibilityDataAdapter.MissingMappingAction
      Get
        Return MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As System.Data.MissingMappingAction)
      End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so this always reports Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements ICalendarVisibilityDataAdapter.MissingSchemaAction
      Get
        Return MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
      End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements ICalendarVisibilityDataAdapter.TableMappings
      Get
        ' A new empty collection is built on each read, so mappings added through it are not kept
        ' and play no part in filling.
        Return New DataTableMappingCollection
      End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in the given dataset without querying the database, and
    ''' schemaType is not consulted. For a set with three tables, the array bound is Count - 1 = 2,
    ''' which gives three slots.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements ICalendarVisibilityDataAdapter.FillSchema
      ' Used to satisfy an abstract property coming from an Interface
      Dim tables(dataSet.Tables.Count - 1) As DataTable
      dataSet.Tables.CopyTo(tables, 0)
      Return tables
    End Function

    Public Overridable Function Fill(ByVal dataSet As CalendarVisibilityDataSet, ByVal dataRecord As IDataRecord) As Integer
      ' Takes the key from the record's UserCalendarViewGUID column. A DBNull or non-Guid value
      ' makes the CType throw before any database work.
      Return Fill(dataSet, CType(dataRecord("UserCalendarViewGUID"), Guid))
    End Function

    ''' <summary>
    ''' Same as the IDataRecord overload, for a row already held in memory.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As CalendarVisibilityDataSet, ByVal dataRecord As DataRow) As Integer
      Return Fill(dataSet, CType(dataRecord("UserCalendarViewGUID"), Guid))
    End Function

    ''' <summary>
    ''' Throws when nothing matches, while FillByUserCalendarViewGUID reports that case as False. On
    ''' success the return value is 0, not a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As CalendarVisibilityDataSet, ByVal userCalendarViewGUID As Guid) As Integer Implements ICalendarVisibilityDataAdapter.Fill
      If FillByUserCalendarViewGUID(dataSet, userCalendarViewGUID) = False Then
        ' The message is the 'inex' resource, formatted with the localized table name from the
        ' Tables resources.
        Throw New CalendarVisibilityNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Calendar Visibility")))
      End If
      Return 0
    End Function

    Public Overridable Function Fill(ByVal dataSet As CalendarVisibilityDataSet) As Integer Implements ICalendarVisibilityDataAdapter.Fill
      ' ** For a Fill All command that used a filter, pass the first Where Parameter as
      ' ** PrimaryKey to fill the "guard" record of the list

      If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
        ' The value is parsed through its string form, so it must be a Guid or a string in a Guid
        ' format; anything else makes the Guid constructor throw FormatException. A missing key
        ' throws CalendarVisibilityNotFoundException.
        Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
      Else
        ' Fill all records when filtering parameter is not passed
        Try

          InitializeMembers()

          connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

          ' By Default set CalendarVisibilityTargetSet to the parameter dataset 
          ' in case of implicit datasets (DataTables contained into the main one)
          CalendarVisibilitySet = dataSet

          ' startRow 0 and maxRows -1 mean no skipping and no limit, because the loaded-row
          ' counter starts at 0 and only grows, so it never equals -1.
          LoadChildCalendarvisibility(0, -1)

          ' Marks the loaded rows Unchanged so a later Update does not treat them as inserts. It
          ' also accepts any pending edits the caller already had in this dataset.
          dataSet.AcceptChanges()

        Finally
          ' Disposes the per-call DataStore whether the load succeeds or throws.
          Cleanup()
        End Try
      End If
      Return 0
    End Function

    ''' <summary>
    ''' Fills by the GUID and reports whether a record was found. RcdFound129 is read after Cleanup,
    ''' which only disposes the store and leaves this flag as the load set it.
    ''' </summary>
    Public Overridable Function FillByUserCalendarViewGUID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userCalendarViewGUID As Guid) As Boolean Implements ICalendarVisibilityDataAdapter.FillByUserCalendarViewGUID
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' By Default set CalendarVisibilityTargetSet to the parameter dataset 
        ' in case of implicit datasets (DataTables contained into the main one)
        CalendarVisibilitySet = dataSet

        ' A row that is not in the table and only carries the key to ScanByUserCalendarViewGUID.
        ' It joins the table only after the scan fills it with a fetched record.
        rowCalendarVisibility = CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()

        rowCalendarVisibility.UserCalendarViewGUID = userCalendarViewGUID


        ' No skipping and no limit. RcdFound129 ends as 1 only if at least one record was loaded.
        LoadByUserCalendarViewGUID(0, -1)
        dataSet.AcceptChanges()

      Finally
        Cleanup()
      End Try

      ' 0 means the scan returned no record, which Fill turns into
      ' CalendarVisibilityNotFoundException.
      If RcdFound129 = 0 Then
        Return False
      End If
      Return True
    End Function

    ''' <summary>
    ''' Loads every row for one practitioner. It returns 0 rather than a count and does not throw
    ''' when nothing matches.
    ''' </summary>
    Public Overridable Function FillByPractitionerID(ByVal dataSet As CalendarVisibilityDataSet, ByVal practitionerID As Integer) As Integer Implements ICalendarVisibilityDataAdapter.FillByPractitionerID
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' By Default set CalendarVisibilityTargetSet to the parameter dataset 
        ' in case of implicit datasets (DataTables contained into the main one)
        CalendarVisibilitySet = dataSet


        rowCalendarVisibility = CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
        ' The practitioner filter travels in the detached working row, and ScanByPractitionerID
        ' reads it back as the query parameter.
        rowCalendarVisibility.PractitionerID = practitionerID


        LoadByPractitionerID(0, -1)
        dataSet.AcceptChanges()

      Finally
        Cleanup()
      End Try

      Return 0
    End Function

    Public Overridable Function FillPageByPractitionerID(ByVal dataSet As CalendarVisibilityDataSet, ByVal practitionerID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICalendarVisibilityDataAdapter.FillPageByPractitionerID
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' By Default set CalendarVisibilityTargetSet to the parameter dataset 
        ' in case of implicit datasets (DataTables contained into the main one)
        CalendarVisibilitySet = dataSet


        rowCalendarVisibility = CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
        rowCalendarVisibility.PractitionerID = practitionerID


        ' startRow is a zero-based number of matches to skip, and maxRows is the number to keep.
        ' With 7 matches, startRow 5 and maxRows 10 load the last 2.
        LoadByPractitionerID(startRow, maxRows)
        dataSet.AcceptChanges()

      Finally
        Cleanup()
      End Try

      Return 0
    End Function

    ''' <summary>
    ''' Counts matching rows in the database, independent of any dataset. Pair it with
    ''' FillPageByPractitionerID to work out how many pages exist.
    ''' </summary>
    Public Overridable Function GetRecordCountByPractitionerID(ByVal practitionerID As Integer) As Integer Implements ICalendarVisibilityDataAdapter.GetRecordCountByPractitionerID
      Dim result As Integer
      Try
        InitializeMembers()
        result = GetInternalRecordCountByPractitionerID(practitionerID)
      Finally
        Cleanup()
      End Try
      Return result
    End Function

    Private Function GetInternalRecordCountByPractitionerID(ByVal practitionerID As Integer) As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      ' The ? placeholder is bound by position through SetParameter(0, ...); the parameter name is
      ' only a label.
      cmCalendarVisibilitySelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [CalendarVisibility] WHERE [PractitionerID] = ? ", False)

      ' Add parameters
      If cmCalendarVisibilitySelect1.IDbCommand.Parameters.Count = 0 Then
        cmCalendarVisibilitySelect1.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
      End If
      cmCalendarVisibilitySelect1.SetParameter(0, practitionerID)

      CalendarVisibilitySelect1 = cmCalendarVisibilitySelect1.FetchData

      ' COUNT(*) returns one row. A DBNull there is read as 0 instead of being passed to GetInt32.
      If CalendarVisibilitySelect1.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = CalendarVisibilitySelect1.GetInt32(0)
      End If
      CalendarVisibilitySelect1.Close()
      Return recordCount
    End Function

    ''' <summary>
    ''' Same pattern as FillByPractitionerID, filtering on UserID.
    ''' </summary>
    Public Overridable Function FillByUserID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userID As Integer) As Integer Implements ICalendarVisibilityDataAdapter.FillByUserID
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' By Default set CalendarVisibilityTargetSet to the parameter dataset 
        ' in case of implicit datasets (DataTables contained into the main one)
        CalendarVisibilitySet = dataSet


        rowCalendarVisibility = CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
        rowCalendarVisibility.UserID = userID


        LoadByUserID(0, -1)
        dataSet.AcceptChanges()

      Finally
        Cleanup()
      End Try

      Return 0
    End Function

    ''' <summary>
    ''' Paged user variant. For example, startRow 20 and maxRows 20 load the 21st to 40th matches in
    ''' GUID order.
    ''' </summary>
    Public Overridable Function FillPageByUserID(ByVal dataSet As CalendarVisibilityDataSet, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICalendarVisibilityDataAdapter.FillPageByUserID
      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' By Default set CalendarVisibilityTargetSet to the parameter dataset 
        ' in case of implicit datasets (DataTables contained into the main one)
        CalendarVisibilitySet = dataSet


        rowCalendarVisibility = CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()
        rowCalendarVisibility.UserID = userID


        LoadByUserID(startRow, maxRows)
        dataSet.AcceptChanges()

      Finally
        Cleanup()
      End Try

      Return 0
    End Function

    ''' <summary>
    ''' Counts rows for one user, using the same command flow as the practitioner count.
    ''' </summary>
    Public Overridable Function GetRecordCountByUserID(ByVal userID As Integer) As Integer Implements ICalendarVisibilityDataAdapter.GetRecordCountByUserID
      Dim result As Integer
      Try
        InitializeMembers()
        result = GetInternalRecordCountByUserID(userID)
      Finally
        Cleanup()
      End Try
      Return result
    End Function

    Private Function GetInternalRecordCountByUserID(ByVal userID As Integer) As Integer
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      cmCalendarVisibilitySelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [CalendarVisibility] WHERE [UserID] = ? ", False)

      ' Add parameters
      If cmCalendarVisibilitySelect2.IDbCommand.Parameters.Count = 0 Then
        cmCalendarVisibilitySelect2.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
      End If
      cmCalendarVisibilitySelect2.SetParameter(0, userID)

      CalendarVisibilitySelect2 = cmCalendarVisibilitySelect2.FetchData

      If CalendarVisibilitySelect2.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = CalendarVisibilitySelect2.GetInt32(0)
      End If
      CalendarVisibilitySelect2.Close()
      Return recordCount
    End Function

    ' Needed by the Properties Browser for a correct use on a DataGrid
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, ICalendarVisibilityDataAdapter.Fill
      ' A typed dataset goes straight to the typed Fill. Any other DataSet is filled through a
      ' temporary typed set whose tables are then merged in.
      CalendarVisibilitySet = TryCast(dataSet, CalendarVisibilityDataSet)
      If Not CalendarVisibilitySet Is Nothing Then
        Return Fill(CalendarVisibilitySet)
      End If

      CalendarVisibilitySet = New CalendarVisibilityDataSet
      Fill(CalendarVisibilitySet)
      ' Merge brings the CalendarVisibility table and its rows into the caller's set, and adds the
      ' table if the set lacks it.
      dataSet.Merge(CalendarVisibilitySet)
      Return 0
    End Function

    ''' <summary>
    ''' Paged form of the unfiltered load. Unlike the parameterless Fill, it ignores
    ''' fillDataParameters.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As CalendarVisibilityDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements ICalendarVisibilityDataAdapter.FillPage

      InitializeMembers()

      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' By Default set CalendarVisibilityTargetSet to the parameter dataset 
        ' in case of implicit datasets (DataTables contained into the main one)
        CalendarVisibilitySet = dataSet

        ' Load Child Tables
        LoadChildCalendarvisibility(startRow, maxRows)

        dataSet.AcceptChanges()

      Finally
        Cleanup()
      End Try

      Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements ICalendarVisibilityDataAdapter.GetRecordCount
      Dim result As Integer
      Try
        InitializeMembers()
        result = GetInternalRecordCount()
      Finally
        Cleanup()
      End Try
      Return result
    End Function

    ''' <summary>
    ''' Counts the whole table with no filter, through its own command and reader pair.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

      ' Count for Calendarvisibility
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      cmCalendarVisibilitySelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [CalendarVisibility] ", False)

      CalendarVisibilitySelect3 = cmCalendarVisibilitySelect3.FetchData

      If CalendarVisibilitySelect3.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = CalendarVisibilitySelect3.GetInt32(0)
      End If
      CalendarVisibilitySelect3.Close()
      Return recordCount
    End Function

    ''' <summary>
    ''' Returns the same array on every call once it exists. A value set on its parameter therefore
    ''' stays until changed and steers every later parameterless Fill.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
      If (fillDataParameters Is Nothing) Then
        Dim tmpUserCalendarViewGUIDParm As New SqlCeParameter("UserCalendarViewGUID", SqlDbType.UniqueIdentifier)
        fillDataParameters = New SqlCeParameter() {tmpUserCalendarViewGUIDParm}
      End If

      Return fillDataParameters
    End Function

    ''' <summary>
    ''' Saves every changed row of a typed dataset in one database transaction. Any exception rolls
    ''' back all statements and is rethrown, and the dataset keeps its change state because
    ''' AcceptChanges is reached only after Commit.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, ICalendarVisibilityDataAdapter.Update
      InitializeMembers()

      CalendarVisibilitySet = TryCast(dataSet, CalendarVisibilityDataSet)

      ' The connection is taken before the type check, and the else branch disposes the store
      ' through Cleanup before throwing.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      If Not CalendarVisibilitySet Is Nothing Then
        Try

          ' ** Perform all operations in a Database Transaction
          connDefault.BeginTransaction()

          ' ** Loops through all CalendarVisibility rows to be processed
          For Each rowCalendarVisibility In CalendarVisibilitySet.CalendarVisibility

            ' ** Row modified by Client
            If Deklarit.Data.Helpers.IsRowChanged(rowCalendarVisibility) Then

              ' ** Retrieve the current row in the database for optimistic concurrency control 
              ' ** To be performed only if IsModifiedAtServer method is used
              ' ** or you want to have original values in the OnCalendarVisibilityUpdating/Updated event
              ' ** You could avoid the instructions in Deklarit.Data.Helpers.IsModifiedAtServer method
              ' ** if you never call it in OnCalendarVisibilityUpdating event
              ReadRowCalendarvisibility()

              ' ************************  InsertCalendarvisibility  ************************************              

              If rowCalendarVisibility.RowState = DataRowState.Added Then
                ' Added rows go to INSERT. ReadRowCalendarvisibility has already set Gx_mode from
                ' the row state, and the Updating event passes that mode to handlers.
                InsertCalendarvisibility()


              ElseIf _Gxremove Then

                ' Delete sets Gx_mode to Delete itself before raising Updating, so handlers see
                ' StatementType.Delete.
                Delete()
                ' ************************  UpdateCalendarvisibility  ************************************
              Else

                ' The remaining changed rows are Modified and are written with their current
                ' values, matched by GUID.
                UpdateCalendarvisibility()
              End If

            End If
          Next 'RowCalendarvisibility 

          ' ** Commit database operations
          connDefault.Commit()
          ' Runs only after a successful Commit. It turns Added and Modified rows Unchanged and
          ' removes Deleted rows from their tables.
          dataSet.AcceptChanges()

        Catch e As Exception
          ' ** Undo database operations
          connDefault.Rollback()
          ' Rethrown after Rollback so the caller sees the failure raised in the row methods, such
          ' as a duplicate-key or foreign-key exception.
          Throw e
        Finally
          Cleanup()
        End Try

      Else
        ' Reached when dataSet is Nothing or a dataset of another type, which the TryCast turns
        ' into Nothing.
        Cleanup()
        Throw New System.ArgumentException(resourceManager.GetString("nulldset"))
      End If

      ' Returns 0 rather than the number of rows written.
      Return 0
    End Function

 #Region " RowServices Functions "

    ''' <summary>
    ''' Adds the current working row to the table. LoadDataCalendarvisibility calls it once per
    ''' loaded record.
    ''' </summary>
    Private Sub LoadRowCalendarvisibility()

      AddRowCalendarvisibility()

    End Sub

    ' Copy row Calendarvisibility 
    Private Sub ReadRowCalendarvisibility()

      ' Gx_mode follows the row state, so the Updating event and the chosen statement agree on
      ' Insert, Update or Delete.
      Gx_mode = Deklarit.Utils.Mode.FromRowState(rowCalendarVisibility.RowState)

      ' Existing rows, deleted ones included, give their pre-edit values through the Original
      ' version. Added rows have no Original version, so their current values are taken instead.
      If rowCalendarVisibility.RowState <> DataRowState.Added Then
        m__ShowCalendarOriginal = rowCalendarVisibility("ShowCalendar", DataRowVersion.Original)
        m__CalendarReadOnlyOriginal = rowCalendarVisibility("CalendarReadOnly", DataRowVersion.Original)
        m__CalendarBackColourOriginal = rowCalendarVisibility("CalendarBackColour", DataRowVersion.Original)
        m__CalendarOrderOriginal = rowCalendarVisibility("CalendarOrder", DataRowVersion.Original)
        m__UserIDOriginal = rowCalendarVisibility("UserID", DataRowVersion.Original)
        m__PractitionerIDOriginal = rowCalendarVisibility("PractitionerID", DataRowVersion.Original)
      Else
        m__ShowCalendarOriginal = rowCalendarVisibility("ShowCalendar")
        m__CalendarReadOnlyOriginal = rowCalendarVisibility("CalendarReadOnly")
        m__CalendarBackColourOriginal = rowCalendarVisibility("CalendarBackColour")
        m__CalendarOrderOriginal = rowCalendarVisibility("CalendarOrder")
        m__UserIDOriginal = rowCalendarVisibility("UserID")
        m__PractitionerIDOriginal = rowCalendarVisibility("PractitionerID")

      End If

      _Gxremove = (rowCalendarVisibility.RowState = DataRowState.Deleted)

      ' Delete Mode. Work on a copy of the original values
      If _Gxremove Then

        ' The DELETE statement and the events read columns from the working row, and a Deleted
        ' row's current values cannot be read. The working field is therefore pointed at a row
        ' holding the Original values, while the For Each in Update keeps its own enumerator over
        ' the table.
        rowCalendarVisibility = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowCalendarVisibility), CalendarVisibilityDataSet.CalendarVisibilityRow)

      End If


    End Sub

    ''' <summary>
    ''' Called only after an INSERT or UPDATE reported a foreign-key error, to name the missing
    ''' parent. It looks up PractitionerID and then UserID in Users.UserID, and the first one
    ''' missing raises UsersForeignKeyNotFoundException. When both exist, the generic
    ''' ForeignKeyNotFoundException is raised, so every path ends in an exception that Update turns
    ''' into a rollback.
    ''' </summary>
    Private Sub CheckIntegrityErrorsCalendarvisibility()
      Dim integCmdCalendarvisibility1 As ReadWriteCommand
      Dim integReaderCalendarvisibility1 As IDataReader
      Dim integCmdCalendarvisibility2 As ReadWriteCommand
      Dim integReaderCalendarvisibility2 As IDataReader


      ' Into childs, verify parent keys integrity

      ' ** is calendarvisibility Users??
      integCmdCalendarvisibility1 = connDefault.GetNewCommand("SELECT [UserID] AS PractitionerID FROM [Users] WHERE [UserID] = ? ", False)

      ' parameters
      If integCmdCalendarvisibility1.IDbCommand.Parameters.Count = 0 Then
        integCmdCalendarvisibility1.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
      End If
      ' PractitionerID is matched against Users.UserID, so a practitioner must exist as a Users
      ' row.
      integCmdCalendarvisibility1.SetParameter(0, rowCalendarVisibility("PractitionerID"))

      ' Execute SELECT statement
      integReaderCalendarvisibility1 = integCmdCalendarvisibility1.FetchData()

      ' Verify results
      If Not integCmdCalendarvisibility1.HasMoreRows Then
        integReaderCalendarvisibility1.Close()
        Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
      Else
        integReaderCalendarvisibility1.Close()
      End If

      ' ** is calendarvisibility Users??
      integCmdCalendarvisibility2 = connDefault.GetNewCommand("SELECT [UserID] FROM [Users] WHERE [UserID] = ? ", False)

      ' parameters
      If integCmdCalendarvisibility2.IDbCommand.Parameters.Count = 0 Then
        integCmdCalendarvisibility2.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
      End If
      integCmdCalendarvisibility2.SetParameter(0, rowCalendarVisibility("UserID"))

      ' Execute SELECT statement
      integReaderCalendarvisibility2 = integCmdCalendarvisibility2.FetchData()

      ' Verify results
      If Not integCmdCalendarvisibility2.HasMoreRows Then
        integReaderCalendarvisibility2.Close()
        Throw New UsersForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
      Else
        integReaderCalendarvisibility2.Close()
      End If


      Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

    ''' <summary>
    ''' Reads one record by the working row's GUID into the working row itself, overwriting its
    ''' columns, and sets RcdFound129 to 1 or 0. The column order of the SELECT fixes the reader
    ''' indexes 0 to 6 used below.
    ''' </summary>
    Private Sub GetByPrimaryKey()
      Dim rcdCmdLoadcalendarvisibility As ReadWriteCommand
      Dim rcdReaderLoadcalendarvisibility As IDataReader

      rcdCmdLoadcalendarvisibility = connDefault.GetNewCommand("SELECT [UserCalendarViewGUID], [ShowCalendar], [CalendarReadOnly], [CalendarBackColour], [CalendarOrder], [UserID], [PractitionerID] AS PractitionerID FROM [CalendarVisibility] WHERE [UserCalendarViewGUID] = ? ", False)

      ' Add parameters
      If rcdCmdLoadcalendarvisibility.IDbCommand.Parameters.Count = 0 Then
        rcdCmdLoadcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("UserCalendarViewGUID", SqlDbType.UniqueIdentifier))
      End If
      rcdCmdLoadcalendarvisibility.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))

      rcdReaderLoadcalendarvisibility = rcdCmdLoadcalendarvisibility.FetchData

      If rcdCmdLoadcalendarvisibility.HasMoreRows Then

        RcdFound129 = 1

        rowCalendarVisibility("UserCalendarViewGUID") = dsDefault.Db.GetGuid(rcdReaderLoadcalendarvisibility, 0)
        rowCalendarVisibility("ShowCalendar") = dsDefault.Db.GetBoolean(rcdReaderLoadcalendarvisibility, 1)
        rowCalendarVisibility("CalendarReadOnly") = dsDefault.Db.GetBoolean(rcdReaderLoadcalendarvisibility, 2)
        ' CalendarBackColour uses its own helpers: GetInt32NE when reading here and in
        ' ScanLoadCalendarvisibility, and SetParameterNumeric on insert and update. A change to
        ' this column's type must touch all four places.
        rowCalendarVisibility("CalendarBackColour") = dsDefault.Db.GetInt32NE(rcdReaderLoadcalendarvisibility, 3)
        rowCalendarVisibility("CalendarOrder") = dsDefault.Db.GetInt32(rcdReaderLoadcalendarvisibility, 4)
        rowCalendarVisibility("UserID") = dsDefault.Db.GetInt32(rcdReaderLoadcalendarvisibility, 5)
        rowCalendarVisibility("PractitionerID") = dsDefault.Db.GetInt32(rcdReaderLoadcalendarvisibility, 6)
        ' The mode is saved, switched to Select and restored, so the caller's Gx_mode survives
        ' this load.
        sMode129 = Gx_mode
        Gx_mode = StatementType.Select

        Gx_mode = sMode129

      Else
        RcdFound129 = 0

      End If

      rcdReaderLoadcalendarvisibility.Close()

    End Sub

    ''' <summary>
    ''' Raises Updating, binds all seven columns in the order of the INSERT column list, and
    ''' executes. A duplicate GUID raises CalendarVisibilityDuplicateKeyException, and a foreign-key
    ''' failure goes to CheckIntegrityErrorsCalendarvisibility, which throws. Only an insert that
    ''' passes both checks reaches the Updated event.
    ''' </summary>
    Private Sub InsertCalendarvisibility()
      Dim cmdInsertcalendarvisibility As ReadWriteCommand

      ' Updating handlers run before the parameters are read, so column changes they make on e.Row
      ' are what gets inserted. Replacing e.Row through its setter does not change the adapter's
      ' working row.
      AfterConfirmCalendarvisibility()

      cmdInsertcalendarvisibility = connDefault.GetNewCommand("INSERT INTO [CalendarVisibility] ([UserCalendarViewGUID], [ShowCalendar], [CalendarReadOnly], [CalendarBackColour], [CalendarOrder], [UserID], [PractitionerID]) VALUES (?, ?, ?, ?, ?, ?, ?)", False)

      ' Add parameters
      If cmdInsertcalendarvisibility.IDbCommand.Parameters.Count = 0 Then
        cmdInsertcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("UserCalendarViewGUID", SqlDbType.UniqueIdentifier))
        cmdInsertcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("ShowCalendar", SqlDbType.Bit))
        cmdInsertcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("CalendarReadOnly", SqlDbType.Bit))
        cmdInsertcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("CalendarBackColour", SqlDbType.Int))
        cmdInsertcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("CalendarOrder", SqlDbType.Int))
        cmdInsertcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
        cmdInsertcalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
      End If
      ' Both error kinds are added to the mask so the code can test DupKey and ForeignKeyError
      ' after ExecuteStmt.
      cmdInsertcalendarvisibility.ErrorMask = cmdInsertcalendarvisibility.ErrorMask Or ErrorMask.IntegrityError
      cmdInsertcalendarvisibility.ErrorMask = cmdInsertcalendarvisibility.ErrorMask Or ErrorMask.DuplicateKey
      ' Parameter indexes follow the VALUES placeholders: 0 is the GUID, and 1 to 6 are the
      ' remaining columns in table order.
      cmdInsertcalendarvisibility.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))
      cmdInsertcalendarvisibility.SetParameter(1, rowCalendarVisibility("ShowCalendar"))
      cmdInsertcalendarvisibility.SetParameter(2, rowCalendarVisibility("CalendarReadOnly"))
      cmdInsertcalendarvisibility.SetParameterNumeric(3, rowCalendarVisibility("CalendarBackColour"))
      cmdInsertcalendarvisibility.SetParameter(4, rowCalendarVisibility("CalendarOrder"))
      cmdInsertcalendarvisibility.SetParameter(5, rowCalendarVisibility("UserID"))
      cmdInsertcalendarvisibility.SetParameter(6, rowCalendarVisibility("PractitionerID"))
      cmdInsertcalendarvisibility.ExecuteStmt()
      If cmdInsertcalendarvisibility.DupKey Then
        Throw New CalendarVisibilityDuplicateKeyException(resourceManager.GetString("noupdate"))
      End If
      If cmdInsertcalendarvisibility.ForeignKeyError Then
        CheckIntegrityErrorsCalendarvisibility()
      End If

      ' Insert Row Trigger if any
      OnCalendarVisibilityUpdated(New CalendarVisibilityDataAdapter.CalendarVisibilityEventArgs(rowCalendarVisibility, StatementType.Insert))

      ' Resets IsModified before the next row is processed.
      EndLevelCalendarvisibility()

    End Sub

    ' Update record based on pk Calendarvisibility  for mode UPD
    ' Executed once for each related record ( primary key / x1 / x2 )
    Private Sub UpdateCalendarvisibility()
      ' The GUID appears only in the WHERE clause, so this statement cannot change a row's key; it
      ' binds last, at index 6, matching the final placeholder. Only IntegrityError is masked, and
      ' no duplicate-key check follows, because no key value is written.
      Dim cmdUpdatecalendarvisibility As ReadWriteCommand

      AfterConfirmCalendarvisibility()

      ' Update Mode
      cmdUpdatecalendarvisibility = connDefault.GetNewCommand("UPDATE [CalendarVisibility] SET [ShowCalendar]=?, [CalendarReadOnly]=?, [CalendarBackColour]=?, [CalendarOrder]=?, [UserID]=?, [PractitionerID]=?  WHERE [UserCalendarViewGUID] = ?", False)

      ' Add parameters
      If cmdUpdatecalendarvisibility.IDbCommand.Parameters.Count = 0 Then
        cmdUpdatecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("ShowCalendar", SqlDbType.Bit))
        cmdUpdatecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("CalendarReadOnly", SqlDbType.Bit))
        cmdUpdatecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("CalendarBackColour", SqlDbType.Int))
        cmdUpdatecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("CalendarOrder", SqlDbType.Int))
        cmdUpdatecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
        cmdUpdatecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
        cmdUpdatecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("UserCalendarViewGUID", SqlDbType.UniqueIdentifier))
      End If
      cmdUpdatecalendarvisibility.ErrorMask = cmdUpdatecalendarvisibility.ErrorMask Or ErrorMask.IntegrityError
      cmdUpdatecalendarvisibility.SetParameter(0, rowCalendarVisibility("ShowCalendar"))
      cmdUpdatecalendarvisibility.SetParameter(1, rowCalendarVisibility("CalendarReadOnly"))
      cmdUpdatecalendarvisibility.SetParameterNumeric(2, rowCalendarVisibility("CalendarBackColour"))
      cmdUpdatecalendarvisibility.SetParameter(3, rowCalendarVisibility("CalendarOrder"))
      cmdUpdatecalendarvisibility.SetParameter(4, rowCalendarVisibility("UserID"))
      cmdUpdatecalendarvisibility.SetParameter(5, rowCalendarVisibility("PractitionerID"))
      cmdUpdatecalendarvisibility.SetParameter(6, rowCalendarVisibility("UserCalendarViewGUID"))
      cmdUpdatecalendarvisibility.ExecuteStmt()
      If cmdUpdatecalendarvisibility.ForeignKeyError Then
        CheckIntegrityErrorsCalendarvisibility()
      End If

      ' Update Row Trigger if any
      OnCalendarVisibilityUpdated(New CalendarVisibilityDataAdapter.CalendarVisibilityEventArgs(rowCalendarVisibility, StatementType.Update))

      EndLevelCalendarvisibility()

    End Sub

    ' Delete record based on pk Calendarvisibility for mode DLT
    ' Executed once for each related record ( primary key / x1 / x2 )
    Private Sub Delete()
      ' Raises Updating with Delete, runs DELETE by GUID and raises Updated. It then marks the
      ' working row deleted and saves and restores Gx_mode around EndLevelCalendarvisibility.
      Dim cmdDeletecalendarvisibility As ReadWriteCommand


      Gx_mode = StatementType.Delete

      AfterConfirmCalendarvisibility()


      cmdDeletecalendarvisibility = connDefault.GetNewCommand("DELETE FROM [CalendarVisibility]  WHERE [UserCalendarViewGUID] = ?", False)

      ' Add parameters
      If cmdDeletecalendarvisibility.IDbCommand.Parameters.Count = 0 Then
        cmdDeletecalendarvisibility.IDbCommand.Parameters.Add(New SqlCeParameter("UserCalendarViewGUID", SqlDbType.UniqueIdentifier))
      End If
      cmdDeletecalendarvisibility.ErrorMask = cmdDeletecalendarvisibility.ErrorMask Or ErrorMask.IntegrityError
      cmdDeletecalendarvisibility.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))
      cmdDeletecalendarvisibility.ExecuteStmt()

      ' Delete Row Trigger if any
      OnCalendarVisibilityUpdated(New CalendarVisibilityDataAdapter.CalendarVisibilityEventArgs(rowCalendarVisibility, StatementType.Delete))

      ' Acts on the working row, which for deletions is the row of original values set up by
      ' ReadRowCalendarvisibility.
      rowCalendarVisibility.Delete()

      sMode129 = Gx_mode
      Gx_mode = StatementType.Delete ' Delete all records
      EndLevelCalendarvisibility()
      Gx_mode = sMode129

    End Sub

    ''' <summary>
    ''' Clears IsModified after each row's statement so the flag starts at 0 for the next row.
    ''' </summary>
    Private Sub EndLevelCalendarvisibility()


      IsModified = 0

    End Sub

    ''' <summary>
    ''' Opens the reader for the key filter and loads the first record, if any, into the working
    ''' row. Skipping and limiting happen afterwards in LoadDataCalendarvisibility, not in the SQL.
    ''' </summary>
    Private Sub ScanByUserCalendarViewGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim scmdbuf As String

      m_WhereString = " WHERE TM1.[UserCalendarViewGUID] = ?"

      ' The select list in m_SelectString129 fixes the column order that
      ' ScanLoadCalendarvisibility reads by index, from the GUID at 0 to PractitionerID at 6.
      ' Ordering by the GUID keeps page boundaries the same from one call to the next while the
      ' data is unchanged.
      scmdbuf = "SELECT " & m_SelectString129 & "  FROM [CalendarVisibility] TM1" & m_WhereString & "  ORDER BY TM1.[UserCalendarViewGUID] "

      cmCalendarVisibilitySelect5 = connDefault.GetNewCommand(scmdbuf, False)

      ' Add parameters
      If cmCalendarVisibilitySelect5.IDbCommand.Parameters.Count = 0 Then
        cmCalendarVisibilitySelect5.IDbCommand.Parameters.Add(New SqlCeParameter("UserCalendarViewGUID", SqlDbType.UniqueIdentifier))
      End If
      ' The value is read from the working row, which the Fill method set to the requested key
      ' before this call.
      cmCalendarVisibilitySelect5.SetParameter(0, rowCalendarVisibility("UserCalendarViewGUID"))
      CalendarVisibilitySelect5 = cmCalendarVisibilitySelect5.FetchData

      ' Reset to 0 here, then set to 1 by ScanLoadCalendarvisibility only if the reader has a
      ' first record.
      RcdFound129 = 0
      ScanLoadCalendarvisibility()

    End Sub

    ''' <summary>
    ''' Same flow as ScanByUserCalendarViewGUID, filtered by PractitionerID.
    ''' </summary>
    Private Sub ScanByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim scmdbuf As String

      m_WhereString = " WHERE TM1.[PractitionerID] = ?"

      scmdbuf = "SELECT " & m_SelectString129 & "  FROM [CalendarVisibility] TM1" & m_WhereString & "  ORDER BY TM1.[UserCalendarViewGUID] "

      cmCalendarVisibilitySelect5 = connDefault.GetNewCommand(scmdbuf, False)

      ' Add parameters
      If cmCalendarVisibilitySelect5.IDbCommand.Parameters.Count = 0 Then
        cmCalendarVisibilitySelect5.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerID", SqlDbType.Int))
      End If
      cmCalendarVisibilitySelect5.SetParameter(0, rowCalendarVisibility("PractitionerID"))
      CalendarVisibilitySelect5 = cmCalendarVisibilitySelect5.FetchData

      RcdFound129 = 0
      ScanLoadCalendarvisibility()

    End Sub

    ''' <summary>
    ''' Same flow as ScanByUserCalendarViewGUID, filtered by UserID.
    ''' </summary>
    Private Sub ScanByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim scmdbuf As String

      m_WhereString = " WHERE TM1.[UserID] = ?"

      scmdbuf = "SELECT " & m_SelectString129 & "  FROM [CalendarVisibility] TM1" & m_WhereString & "  ORDER BY TM1.[UserCalendarViewGUID] "

      cmCalendarVisibilitySelect5 = connDefault.GetNewCommand(scmdbuf, False)

      ' Add parameters
      If cmCalendarVisibilitySelect5.IDbCommand.Parameters.Count = 0 Then
        cmCalendarVisibilitySelect5.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
      End If
      cmCalendarVisibilitySelect5.SetParameter(0, rowCalendarVisibility("UserID"))
      CalendarVisibilitySelect5 = cmCalendarVisibilitySelect5.FetchData

      RcdFound129 = 0
      ScanLoadCalendarvisibility()

    End Sub
    '===============================================================
    ' Start scan for Calendarvisibility
    '
    Private Sub ScanStartCalendarvisibility(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Unfiltered scan. m_WhereString is empty, so the statement selects every row in GUID order
      ' and has no parameter to bind.
      Dim scmdbuf As String


      ' Possibly clause limits
      m_WhereString = ""

      scmdbuf = "SELECT " & m_SelectString129 & "  FROM [CalendarVisibility] TM1" & m_WhereString & "  ORDER BY TM1.[UserCalendarViewGUID] "

      cmCalendarVisibilitySelect5 = connDefault.GetNewCommand(scmdbuf, False)

      CalendarVisibilitySelect5 = cmCalendarVisibilitySelect5.FetchData

      RcdFound129 = 0
      ScanLoadCalendarvisibility()

    End Sub

    '===============================================================
    ' Get next record for Calendarvisibility
    '
    Private Sub ScanNextCalendarvisibility()

      ' HasMoreRows is updated from Read so ScanLoadCalendarvisibility can tell whether the reader
      ' now sits on a record.
      cmCalendarVisibilitySelect5.HasMoreRows = CalendarVisibilitySelect5.Read()

      RcdFound129 = 0
      ScanLoadCalendarvisibility()

    End Sub

    '===============================================================
    ' Skip to next record for Calendarvisibility
    '
    Private Sub SkipNextCalendarvisibility()

      ' Moves past a record without copying its columns. It is used only to skip the first
      ' startRow records.
      cmCalendarVisibilitySelect5.HasMoreRows = CalendarVisibilitySelect5.Read()

      RcdFound129 = 0
      If cmCalendarVisibilitySelect5.HasMoreRows Then
        RcdFound129 = 1
      End If

    End Sub

    '===============================================================
    ' Load native fields of Calendarvisibility
    '
    Private Sub ScanLoadCalendarvisibility()

      ' Gx_mode is set to Select on every load.
      Gx_mode = StatementType.Select

      ' read the result set
      If cmCalendarVisibilitySelect5.HasMoreRows Then
        ' When the reader is past the last record, nothing is copied and RcdFound129 keeps the 0
        ' that ScanStart, ScanNext and the keyed scans set before calling.
        RcdFound129 = 1
        rowCalendarVisibility("UserCalendarViewGUID") = dsDefault.Db.GetGuid(CalendarVisibilitySelect5, 0)
        rowCalendarVisibility("ShowCalendar") = dsDefault.Db.GetBoolean(CalendarVisibilitySelect5, 1)
        rowCalendarVisibility("CalendarReadOnly") = dsDefault.Db.GetBoolean(CalendarVisibilitySelect5, 2)
        rowCalendarVisibility("CalendarBackColour") = dsDefault.Db.GetInt32NE(CalendarVisibilitySelect5, 3)
        rowCalendarVisibility("CalendarOrder") = dsDefault.Db.GetInt32(CalendarVisibilitySelect5, 4)
        rowCalendarVisibility("UserID") = dsDefault.Db.GetInt32(CalendarVisibilitySelect5, 5)
        rowCalendarVisibility("PractitionerID") = dsDefault.Db.GetInt32(CalendarVisibilitySelect5, 6)
      End If

    End Sub

    '===============================================================
    ' End scan for Calendarvisibility
    '
    Private Sub ScanEndCalendarvisibility()
      ' Closes the shared scan reader. LoadDataCalendarvisibility calls this once, after loading.
      CalendarVisibilitySelect5.Close()

    End Sub

    '===============================================================
    ' After event Calendarvisibility
    '
    Private Sub AfterConfirmCalendarvisibility()

      ' Confirm Row Trigger if any
      OnCalendarVisibilityUpdating(New CalendarVisibilityDataAdapter.CalendarVisibilityEventArgs(rowCalendarVisibility, Gx_mode))


    End Sub

    '===============================================================
    ' Create a NEW blank table-physical-row of Calendarvisibility
    '
    Private Sub CreateNewRowCalendarvisibility()

      ' NewCalendarVisibilityRow gives a row with the table's schema that is not yet in the table.
      ' It joins the table only through AddRowCalendarvisibility.
      rowCalendarVisibility = CalendarVisibilitySet.CalendarVisibility.NewCalendarVisibilityRow()

    End Sub

    '===============================================================
    ' Load children of Calendarvisibility
    '
    Private Sub LoadChildCalendarvisibility(ByVal startRow As Integer, ByVal maxRows As Integer)

      ' ** Prepare table-physical-rows to be filled 
      CreateNewRowCalendarvisibility()

      Dim enfConstraints As Boolean

      ' The EnforceConstraints setting is saved here and written back after EndLoadData, so
      ' loading leaves it as the caller had it.
      enfConstraints = CalendarVisibilitySet.EnforceConstraints

      ' BeginLoadData suspends notifications, index maintenance and constraints while rows are
      ' added. EndLoadData turns them back on and checks the loaded rows.
      CalendarVisibilitySet.CalendarVisibility.BeginLoadData()


      ' ** Perform Native select
      ScanStartCalendarvisibility(startRow, maxRows)

      ' ** Fill calendarvisibility
      LoadDataCalendarvisibility(startRow, maxRows)


      CalendarVisibilitySet.CalendarVisibility.EndLoadData()

      CalendarVisibilitySet.EnforceConstraints = enfConstraints

    End Sub


    ' Parses and load Calendarvisibility selected records
    ' Fills parent level data of Calendarvisibility
    '
    Private Sub LoadDataCalendarvisibility(ByVal startRow As Integer, ByVal maxRows As Integer)
      ' Expects the scan to have put the first record in the working row with RcdFound129 = 1, or
      ' to have left RcdFound129 = 0 for an empty result. Example with five matches, startRow 2
      ' and maxRows 2: two SkipNext calls move to the third record, ScanLoad copies it, and the
      ' loop adds the third and fourth records, then stops at rowCount 2. With maxRows -1 the
      ' count never equals maxRows, so loading runs until the reader is exhausted.
      Dim rowCount As Integer

      ' Skip to startRow
      While (RcdFound129 <> 0) AndAlso (startRow > 0)
        SkipNextCalendarvisibility()
        startRow = startRow - 1
      End While

      ' Load rows (fillDataAtParentLoading is ALWAYS true , fillDataAtChildLoading depend upon DETAILED)
      rowCount = 0

      If RcdFound129 <> 0 Then
        ' Copies the record the reader sits on after skipping. Skipped records are never copied.
        ScanLoadCalendarvisibility()

        While (RcdFound129 <> 0) AndAlso (rowCount <> maxRows)

          rowCount = rowCount + 1

          ' ** Perform Position Actions
          LoadRowCalendarvisibility()

          ' ** Process native SELECT
          CreateNewRowCalendarvisibility()
          ' A fresh row was created just before because the previous one now belongs to the table.
          ' ScanNext loads the next record into it, and when the reader is exhausted that last
          ' fresh row is never added.
          ScanNextCalendarvisibility()
        End While

      End If

      ' The loop leaves RcdFound129 at 0 when the reader runs out, so it is set back to 1 if
      ' anything was loaded; FillByUserCalendarViewGUID depends on this. If every record was
      ' skipped, it stays 0.
      If rowCount > 0 Then
        ' ** Loading done
        RcdFound129 = 1
      End If


      ' Closes the reader whether or not any rows were loaded.
      ScanEndCalendarvisibility()


    End Sub

    ''' <summary>
    ''' Keyed load: saves EnforceConstraints, wraps the GUID scan and load in BeginLoadData and
    ''' EndLoadData, then restores the setting.
    ''' </summary>
    Private Sub LoadByUserCalendarViewGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enfConstraints As Boolean

      enfConstraints = CalendarVisibilitySet.EnforceConstraints

      CalendarVisibilitySet.CalendarVisibility.BeginLoadData()

      ScanByUserCalendarViewGUID(startRow, maxRows)
      LoadDataCalendarvisibility(startRow, maxRows)

      CalendarVisibilitySet.CalendarVisibility.EndLoadData()

      CalendarVisibilitySet.EnforceConstraints = enfConstraints

    End Sub

    ''' <summary>
    ''' Same wrapping as LoadByUserCalendarViewGUID, around the UserID scan.
    ''' </summary>
    Private Sub LoadByUserID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enfConstraints As Boolean

      enfConstraints = CalendarVisibilitySet.EnforceConstraints

      CalendarVisibilitySet.CalendarVisibility.BeginLoadData()

      ScanByUserID(startRow, maxRows)
      LoadDataCalendarvisibility(startRow, maxRows)

      CalendarVisibilitySet.CalendarVisibility.EndLoadData()

      CalendarVisibilitySet.EnforceConstraints = enfConstraints

    End Sub

    ''' <summary>
    ''' Same wrapping as LoadByUserCalendarViewGUID, around the PractitionerID scan.
    ''' </summary>
    Private Sub LoadByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim enfConstraints As Boolean

      enfConstraints = CalendarVisibilitySet.EnforceConstraints

      CalendarVisibilitySet.CalendarVisibility.BeginLoadData()

      ScanByPractitionerID(startRow, maxRows)
      LoadDataCalendarvisibility(startRow, maxRows)

      CalendarVisibilitySet.CalendarVisibility.EndLoadData()

      CalendarVisibilitySet.EnforceConstraints = enfConstraints

    End Sub

    Private Sub AddRowCalendarvisibility()

      ' Adding the working row puts it in the Added state until the Fill method calls
      ' AcceptChanges.
      CalendarVisibilitySet.CalendarVisibility.AddCalendarVisibilityRow(rowCalendarVisibility)

    End Sub

 #End Region

 #Region " Row Events "

    ''' <summary>
    ''' Raised after each insert, update or delete statement while the transaction is still open. An
    ''' exception from a handler is caught by Update and rolls back every row.
    ''' </summary>
    Public Event CalendarVisibilityUpdated As CalendarVisibilityUpdateEventHandler
    Private Sub OnCalendarVisibilityUpdated(ByVal e As CalendarVisibilityEventArgs)
      ' CalendarVisibilityUpdatedEvent is the implicit delegate field Visual Basic declares for
      ' the event, and it is Nothing when no handler is attached.
      If Not CalendarVisibilityUpdatedEvent Is Nothing Then
        RaiseEvent CalendarVisibilityUpdated(Me, e)
      End If
    End Sub

    ''' <summary>
    ''' Raised before each statement with the mode the row will be written in. Handlers can change
    ''' the row's columns, or stop the save by throwing.
    ''' </summary>
    Public Event CalendarVisibilityUpdating As CalendarVisibilityUpdateEventHandler
    Private Sub OnCalendarVisibilityUpdating(ByVal e As CalendarVisibilityEventArgs)
      If Not CalendarVisibilityUpdatingEvent Is Nothing Then
        RaiseEvent CalendarVisibilityUpdating(Me, e)
      End If
    End Sub
 #End Region

    ''' <summary>
    ''' Disposes the per-call DataStore. Only InitializeMembers creates a new one, so each public
    ''' call must start with InitializeMembers before using dsDefault again.
    ''' </summary>
    Protected Sub Cleanup()

      dsDefault.Dispose()

    End Sub

#Region "Native Code"

    '-------------------------------------------------------------------------------------------------------------

    Dim resourceManager As System.Resources.ResourceManager

    ''' <summary>
    ''' Holds localized table names from this assembly's 'Tables' resource, used in not-found and
    ''' foreign-key messages.
    ''' </summary>
    Dim resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Connection for the current call, taken again from dsDefault on each call.
    ''' </summary>
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader pairs: 1 serves the practitioner count, 2 the user count, 3 the full
    ''' count, and 5 every scan.
    ''' </summary>
    Dim cmCalendarVisibilitySelect1 As ReadWriteCommand
    Dim CalendarVisibilitySelect1 As IDataReader


    Dim cmCalendarVisibilitySelect2 As ReadWriteCommand
    Dim CalendarVisibilitySelect2 As IDataReader

    Dim cmCalendarVisibilitySelect3 As ReadWriteCommand
    Dim CalendarVisibilitySelect3 As IDataReader

    Dim cmCalendarVisibilitySelect5 As ReadWriteCommand
    Dim CalendarVisibilitySelect5 As IDataReader


    ''' <summary>
    ''' 1 when the last fetch or load found a record and 0 otherwise. LoadDataCalendarvisibility and
    ''' FillByUserCalendarViewGUID read it.
    ''' </summary>
    Dim RcdFound129 As Short
    Dim IsModified As Short
    ''' <summary>
    ''' Result slot shared by the three count methods.
    ''' </summary>
    Dim recordCount As Integer
    Dim scmdbuf As String
    Dim m_WhereString As String
    ''' <summary>
    ''' Statement type of the row being processed. ReadRowCalendarvisibility sets it from the row
    ''' state, loads force it to Select, and Delete forces it to Delete.
    ''' </summary>
    Dim Gx_mode As StatementType
    ''' <summary>
    ''' Holds Gx_mode while it is switched temporarily.
    ''' </summary>
    Dim sMode129 As StatementType
    ''' <summary>
    ''' True while Update is processing a deleted row.
    ''' </summary>
    Dim _Gxremove As Boolean

    ' Properties of Database Connection
    Private dsDefault As DataStore

    ''' <summary>
    ''' Resets per-call state and loads the resource managers. It runs from InitializeMembers at the
    ''' start of every public call.
    ''' </summary>
    Private Sub Initialize()
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
      RcdFound129 = 0
      scmdbuf = ""
      recordCount = 0
      _Gxremove = False
      ' The original-value fields get fresh Objects so no value from an earlier call carries over.
      m__ShowCalendarOriginal = New Object
      m__CalendarReadOnlyOriginal = New Object
      m__CalendarBackColourOriginal = New Object
      m__CalendarOrderOriginal = New Object
      m__UserIDOriginal = New Object
      m__PractitionerIDOriginal = New Object

      IsModified = 0
      m_WhereString = ""

      ' If no transaction Object assigned 
      If Transaction Is Nothing Then
        ' The thread slot lets calling code share one transaction with this adapter without
        ' setting the property. An explicitly set Transaction takes precedence because this runs
        ' only when the property is Nothing, and once filled it stays for later calls.
        Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If


    End Sub

    '-------------------------------------------------------------------------------------------------------------
#End Region

 #Region "Native EventArgs and Handlers"

    ''' <summary>
    ''' Carries the working row and the statement type to Updating and Updated handlers. For
    ''' deletions the row is the one holding the original values.
    ''' </summary>
    Public Class CalendarVisibilityEventArgs
      Inherits EventArgs

      Private m_statementType As StatementType
      Private m_dataRow As CalendarVisibilityDataSet.CalendarVisibilityRow

      Sub New(ByVal row As CalendarVisibilityDataSet.CalendarVisibilityRow, ByVal statementType As StatementType)
        m_dataRow = row
        m_statementType = statementType
      End Sub

      Public ReadOnly Property StatementType() As StatementType
        Get
          Return m_statementType
        End Get
      End Property

      ''' <summary>
      ''' Setting Row changes only this argument object; the adapter keeps writing from its own
      ''' working row.
      ''' </summary>
      Public Property Row() As CalendarVisibilityDataSet.CalendarVisibilityRow
        Get
          Return m_dataRow
        End Get
        Set(ByVal Value As CalendarVisibilityDataSet.CalendarVisibilityRow)
          m_dataRow = Value
        End Set
      End Property

    End Class

    ''' <summary>
    ''' Raised by Fill when the requested GUID has no record.
    ''' </summary>
    <System.Serializable()> _
    Public Class CalendarVisibilityNotFoundException
      Inherits Deklarit.DataNotFoundException

      ' Constructors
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
      ''' Serialization constructor, so the exception can be rebuilt from serialized data.
      ''' </summary>
      Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
      End Sub

    End Class

    ''' <summary>
    ''' Raised by CheckIntegrityErrorsCalendarvisibility when PractitionerID or UserID has no
    ''' matching Users row.
    ''' </summary>
    <System.Serializable()> _
    Public Class UsersForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

      ' Constructors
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
    ''' Raised when a foreign-key error was reported but both Users lookups found their rows. Inside
    ''' this adapter the short name refers to this nested type, which is why its base is written
    ''' fully qualified.
    ''' </summary>
    <System.Serializable()> _
    Public Class ForeignKeyNotFoundException
      Inherits Deklarit.ForeignKeyNotFoundException

      ' Constructors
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
    ''' Raised by InsertCalendarvisibility when the GUID already exists.
    ''' </summary>
    <System.Serializable()> _
    Public Class CalendarVisibilityDuplicateKeyException
      Inherits Deklarit.DuplicateKeyException

      ' Constructors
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
    ''' Signature shared by CalendarVisibilityUpdated and CalendarVisibilityUpdating.
    ''' </summary>
    Public Delegate Sub CalendarVisibilityUpdateEventHandler(ByVal sender As Object, ByVal e As CalendarVisibilityEventArgs)

    ''' <summary>
    ''' Original column values that ReadRowCalendarvisibility captures for the row being saved.
    ''' Initialize resets them.
    ''' </summary>
    Private m__ShowCalendarOriginal As Object
    Private m__CalendarReadOnlyOriginal As Object
    Private m__CalendarBackColourOriginal As Object
    Private m__CalendarOrderOriginal As Object
    Private m__UserIDOriginal As Object
    Private m__PractitionerIDOriginal As Object


#End Region


  End Class


End Namespace
