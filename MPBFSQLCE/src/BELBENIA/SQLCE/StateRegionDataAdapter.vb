' Loads and saves the StateRegion table of a SQL Server CE database through a typed
' StateRegionDataSet, behind the ADO.NET IDataAdapter contract. Each data-access call starts with
' InitializeMembers, which builds a new DataStore and picks up any transaction stored in the
' thread's named slot, and it ends by disposing that store. Reads copy each reader row into a
' template row held in rowStateRegion, add that row to the table, and then start a new template;
' paging skips rows on the open reader. Update walks the changed rows inside one connection
' transaction and chooses INSERT, UPDATE or DELETE from each row's state. It raises
' StateRegionUpdating before each statement and StateRegionUpdated after it. The current row,
' command, reader and mode are instance fields shared across these steps, so one instance should
' run one operation at a time.
Option Explicit On
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils
Imports System.Data.SqlServerCe
Imports vellaLix.BELBENIA
Namespace MPBF.SQLCE
Public Class StateRegionDataAdapter
	Implements IDataAdapter
	Implements IStateRegionDataAdapter
   ''' <summary>
   ''' This field is replaced with the caller's dataset by every fill or update, so rows are added
   ''' straight into the caller's table.
   ''' </summary>
   Private StateRegionSet As StateRegionDataSet
   Private daCurrentTransaction As IDbTransaction
   ''' <summary>
   ''' During a read this holds the template row that is not yet in the table. During Update it
   ''' holds the row being written, or a detached copy of it when the row is deleted.
   ''' </summary>
   Private rowStateRegion As StateRegionDataSet.StateRegionRow
   ''' <summary>
   ''' This field stays Nothing until GetFillParameters creates it. It is the same array the caller
   ''' receives, so setting its Value changes what Fill(dataSet) later loads.
   ''' </summary>
   Private fillDataParameters() As SqlCeParameter
   ''' <summary>
   ''' Both scan queries use this column list, and ScanLoadStateregion reads the columns by ordinal,
   ''' so StateID must stay first and StateRegion second.
   ''' </summary>
   Private ReadOnly m_SelectString66 As String = "TM1.[StateID], TM1.[StateRegion]"
   Public Event StateRegionUpdated As StateRegionUpdateEventHandler
   Public Event StateRegionUpdating As StateRegionUpdateEventHandler
   ''' <summary>
   ''' This field is 1 while the scan reader sits on a row, or after a load that added at least one
   ''' row, and 0 otherwise. FillByStateID turns it into its Boolean result.
   ''' </summary>
   Private RcdFound66 As Short
   Private IsModified As Short
   Private recordCount As Integer
   Private scmdbuf As String
   Private m_WhereString As String
   Private _Gxremove As Boolean
   Private dsDefault As DataStore
   Private resourceManager As System.Resources.ResourceManager
   Private resourceManagerTables As System.Resources.ResourceManager
   Private Sub InitializeMembers()
      Me.StateRegionSet = New StateRegionDataSet()
      Initialize()
      Me.dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
   End Sub
   Public Property Transaction() As IDbTransaction
      Get
         Transaction = daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
         daCurrentTransaction = Value
      End Set
   End Property
   ''' <summary>
   ''' The getter always reports Passthrough, and the setter discards its value.
   ''' </summary>
   Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
         MissingMappingAction = MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As MissingMappingAction)
      End Set
   End Property
   Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
         MissingSchemaAction = MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As MissingSchemaAction)
      End Set
   End Property
   ''' <summary>
   ''' The getter returns a new, empty collection on every call, so mappings added to it have no
   ''' effect.
   ''' </summary>
   Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
         Dim tm As New System.Data.Common.DataTableMappingCollection()
         TableMappings = tm
      End Get
   End Property
   ''' <summary>
   ''' Nothing is read from the database here: the method returns a copy of the tables the dataset
   ''' already has, and schemaType is not used.
   ''' </summary>
   Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      Dim dt(dataSet.Tables.Count() - 1) As DataTable
      dataSet.Tables.CopyTo(dt, 0)
      FillSchema = dt
   End Function
	''' <summary>
	''' This overload and the DataRow overload read only the StateID column, convert it with CInt
	''' and load that single state.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As StateRegionDataSet, ByVal dataRecord As IDataRecord) As Integer
    Fill = Fill(dataSet, CInt(dataRecord("StateID")))
  End Function
	Public Overridable Overloads Function Fill(ByVal dataSet As StateRegionDataSet, ByVal dataRecord As DataRow) As Integer
    Fill = Fill(dataSet, CInt(dataRecord("StateID")))
  End Function
	''' <summary>
	''' Unlike FillByStateID, this overload throws when no row matches. The message comes from the
	''' "inex" resource, formatted with the table name from the "Tables" resource.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As StateRegionDataSet, ByVal stateID As Integer) As Integer Implements IStateRegionDataAdapter.Fill
    If Not FillByStateID(dataSet, stateID) Then
        Throw New StateRegionNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), resourceManagerTables.GetString("StateRegion")))
    End If
    Fill = 0
  End Function
	Public Overridable Overloads Function Fill(ByVal dataSet As StateRegionDataSet) As Integer Implements IStateRegionDataAdapter.Fill
    ' Once GetFillParameters has been called and a Value set, this overload loads only the
    ' StateID held in parameter 0. That Value must parse as an integer.
    If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
      Fill(dataSet, Integer.Parse(Me.fillDataParameters(0).Value.ToString()))
    Else
      Try
        ' This branch runs when no fill parameter value is set, and it loads the whole table.
        InitializeMembers()
        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.StateRegionSet = dataSet
        ' A startRow of 0 skips nothing. Because LoadDataStateregion stops only when its counter
        ' equals maxRows and the counter starts at 0 and only rises, -1 means no row limit.
        LoadChildStateregion(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
    End If
    Fill = 0
  End Function
	Public Overridable Function FillByStateID(ByVal dataSet As StateRegionDataSet, ByVal stateID As Integer) As Boolean Implements IStateRegionDataAdapter.FillByStateID
    InitializeMembers()
		Try
			Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			Me.StateRegionSet = dataSet
			' The template row carries the wanted StateID into ScanByStateID, which binds it as
			' the query parameter. The same row object then receives the loaded values.
			Me.rowStateRegion = Me.StateRegionSet.StateRegion.NewStateRegionRow
			rowStateRegion.StateID = stateID
			LoadByStateID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Cleanup()
		End Try
		' Example: when one row matches, the scan adds it, the next read finds no row and sets the
		' flag to 0, and LoadDataStateregion restores it to 1 because one row was loaded. When no
		' row matches, the flag stays 0 and the method returns False.
		If RcdFound66 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	
  ''' <summary>
  ''' A dataset that is not a StateRegionDataSet is filled through a new typed set, which is then
  ''' merged into it. Either way the result is 0.
  ''' </summary>
  Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IStateRegionDataAdapter.Fill
    Me.StateRegionSet = TryCast(dataSet, StateRegionDataSet)
    If Not Me.StateRegionSet Is Nothing Then
      Fill = Fill(Me.StateRegionSet)
    Else
      Me.StateRegionSet = New StateRegionDataSet()
      Fill(Me.StateRegionSet)
      dataSet.Merge(Me.StateRegionSet)
      Fill = 0
    End If
  End Function
	''' <summary>
	''' Example: startRow 10 and maxRows 5 advance the reader past the first 10 rows in StateID
	''' order and load rows 11 to 15. If the table has 10 or fewer rows, nothing is loaded. A
	''' maxRows of 0 loads nothing. The result is always 0, not the number of rows loaded.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As StateRegionDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IStateRegionDataAdapter.FillPage
		InitializeMembers()
    Try
      Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      Me.StateRegionSet = dataSet
      LoadChildStateregion(startRow, maxRows)
      dataSet.AcceptChanges()
    Finally
      Cleanup()
    End Try
    Return 0
  End Function
	Public Overridable Function GetRecordCount() As Integer Implements IStateRegionDataAdapter.GetRecordCount
    Try
      InitializeMembers()
      Dim retVal As Integer = GetInternalRecordCount()
      GetRecordCount = retVal
    Finally
      Cleanup()
    End Try
  End Function
	Private Function GetInternalRecordCount() As Integer
		Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		cmStateRegionSelect1 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [StateRegion] ", False)
		StateRegionSelect1 = cmStateRegionSelect1.FetchData()
    ' A DBNull result is read as 0.
    If (StateRegionSelect1.IsDBNull(0)) Then
      recordCount = 0
    Else
      recordCount = StateRegionSelect1.GetInt32(0)
    End If
    StateRegionSelect1.Close()
    Return recordCount
  End Function
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
    If Me.fillDataParameters Is Nothing Then
        ' A single Int parameter named StateID is created once, and later calls return that same
        ' array.
        Dim parameterStateID As New SqlCeParameter("StateID", System.Data.SqlDbType.Int)
    Me.fillDataParameters = New SqlCeParameter(0) {parameterStateID}
    End If
    GetFillParameters = Me.fillDataParameters
  End Function
	''' <summary>
	''' Only a StateRegionDataSet is accepted. Any other dataset disposes the store and throws
	''' ArgumentException with the "nulldset" resource message, before any row is written.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IStateRegionDataAdapter.Update
    InitializeMembers()
    Me.StateRegionSet = TryCast(dataSet, StateRegionDataSet)
    Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
    If Not Me.StateRegionSet Is Nothing Then
      Try
        connDefault.BeginTransaction()
        Dim cRow As StateRegionDataSet.StateRegionRow
        For Each cRow In Me.StateRegionSet.StateRegion
          Me.rowStateRegion = cRow
          ' Rows that Helpers.IsRowChanged does not report as changed are not written.
          If Helpers.IsRowChanged(rowStateRegion) Then
              ReadRowStateregion()
            If (rowStateRegion.RowState = DataRowState.Added) Then
              InsertStateregion()
            ElseIf _Gxremove Then
              Delete()
            Else
              UpdateStateregion()
            End If
          End If
        Next
        ' Changes are accepted only after every row has been written, and after the commit. If
        ' writing or the commit fails, the dataset keeps its pending changes.
        connDefault.Commit()
        dataSet.AcceptChanges()
      Catch ex As Exception
        ' The first failing row, or a failing commit, rolls back every statement already run in
        ' this call before the exception is thrown again.
        connDefault.Rollback()
        Throw ex
      Finally
        Cleanup()
      End Try
    Else
      Cleanup()
      Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
    End If
    Update = 0
  End Function
	Private Sub LoadRowStateregion()
    Me.AddRowStateregion()
  End Sub
	''' <summary>
	''' Gx_mode, derived from the row state, is what the StateRegionUpdating event reports for
	''' inserts and updates. The original StateRegion value cannot be read from an added row, so its
	''' current value is used instead.
	''' </summary>
	Private Sub ReadRowStateregion()
    Gx_mode = Mode.FromRowState(rowStateRegion.RowState)
    If (rowStateRegion.RowState <> DataRowState.Added) Then
      m__StateRegionOriginal = rowStateRegion("StateRegion", DataRowVersion.Original)
    Else
      m__StateRegionOriginal = rowStateRegion("StateRegion")
    End If
    _Gxremove = (rowStateRegion.RowState = DataRowState.Deleted)
    If _Gxremove Then
        ' A deleted DataRow throws when its current version is read, so a copy built from the
        ' original version supplies StateID for the DELETE and the key checks.
        rowStateRegion = CType(DataSetUtil.CloneOriginalDataRow(rowStateRegion), StateRegionDataSet.StateRegionRow)
    End If
  End Sub
	Private Sub GetByPrimaryKey()
    Dim cmStateRegionSelect2 As ReadWriteCommand
    Dim StateRegionSelect2 As IDataReader
		cmStateRegionSelect2 = Me.connDefault.GetNewCommand("SELECT [StateID], [StateRegion] FROM [StateRegion] WHERE [StateID] = ? ", False)
		If cmStateRegionSelect2.IDbCommand.Parameters.Count = 0 Then
        cmStateRegionSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("StateID", System.Data.SqlDbType.Int))
    End If
      cmStateRegionSelect2.SetParameter(0, rowStateRegion("StateID"))
		StateRegionSelect2 = cmStateRegionSelect2.FetchData()
		If cmStateRegionSelect2.HasMoreRows Then
			RcdFound66 = 1
			rowStateRegion("StateID") = Me.dsDefault.Db.GetInt32(StateRegionSelect2, 0)
			rowStateRegion("StateRegion") = Me.dsDefault.Db.GetString(StateRegionSelect2, 1)
			sMode66 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode66
		Else
			RcdFound66 = 0
		End If
		StateRegionSelect2.Close()
  End Sub
	Private Sub InsertStateregion()
    Dim cmStateRegionSelect3 As ReadWriteCommand
    Dim cmStateRegionInsert As ReadWriteCommand
    Dim StateRegionSelect3 As IDataReader
    AfterConfirmStateregion()
    ' The key is not taken from the dataset row. It is MAX(StateID) + 1, read inside the same
    ' transaction: an empty table gives 1, and a maximum of 7 gives 8. The new key is written back
    ' into the row before the INSERT.
    cmStateRegionSelect3 = Me.connDefault.GetNewCommand("SELECT  MAX(StateID) FROM [StateRegion] ", True)
    StateRegionSelect3 = cmStateRegionSelect3.FetchData()
    If StateRegionSelect3.IsDBNull(0) Then
      rowStateRegion.StateID = 1
    Else
      rowStateRegion.StateID = StateRegionSelect3.GetInt64(0) + 1
    End If
    StateRegionSelect3.Close()
    ' SQL Server CE binds ? markers by position, so the parameters must be added in the order of
    ' the column list: StateID first, then StateRegion (NVarChar, 100).
    cmStateRegionInsert = Me.connDefault.GetNewCommand("INSERT INTO [StateRegion] ([StateID], [StateRegion]) VALUES (?, ?)", False)
    If cmStateRegionInsert.IDbCommand.Parameters.Count = 0 Then
        cmStateRegionInsert.IDbCommand.Parameters.Add(New SqlCeParameter("StateID", System.Data.SqlDbType.Int))
        cmStateRegionInsert.IDbCommand.Parameters.Add(New SqlCeParameter("StateRegion", System.Data.SqlDbType.NVarChar, 100))
      End If
      ' The null-not-allowed constraint flag is added to the command's ErrorMask before it runs.
      cmStateRegionInsert.ErrorMask = cmStateRegionInsert.ErrorMask Or ErrorMask.CHECK_CONSTRAINT_NULL_NOT_ALLOWED
      cmStateRegionInsert.SetParameter(0, rowStateRegion("StateID"))
      cmStateRegionInsert.SetParameter(1, rowStateRegion("StateRegion"))
    cmStateRegionInsert.ExecuteStmt()
    ' StateRegionUpdated is raised only after the statement has run, and before the transaction
    ' commits.
    OnStateRegionUpdated(New StateRegionEventArgs(Me.rowStateRegion, StatementType.Insert))
    EndLevelStateregion()
  End Sub
	Private Sub UpdateStateregion()
    Dim cmStateRegionUpdate As ReadWriteCommand
    AfterConfirmStateregion()
    ' The parameter order is the reverse of the insert, because the SET marker comes before the
    ' WHERE marker.
    cmStateRegionUpdate = Me.connDefault.GetNewCommand("UPDATE [StateRegion] SET [StateRegion]=?  WHERE [StateID] = ?", False)
    If cmStateRegionUpdate.IDbCommand.Parameters.Count = 0 Then
        cmStateRegionUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("StateRegion", System.Data.SqlDbType.NVarChar, 100))
        cmStateRegionUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("StateID", System.Data.SqlDbType.Int))
      End If
      cmStateRegionUpdate.SetParameter(0, rowStateRegion("StateRegion"))
      cmStateRegionUpdate.SetParameter(1, rowStateRegion("StateID"))
    cmStateRegionUpdate.ExecuteStmt()
    OnStateRegionUpdated(New StateRegionEventArgs(Me.rowStateRegion, StatementType.Update))
    EndLevelStateregion()
  End Sub
	Private Sub Delete()
    Dim cmStateRegionDelete As ReadWriteCommand
    Gx_mode = StatementType.Delete
    AfterConfirmStateregion()
    cmStateRegionDelete = Me.connDefault.GetNewCommand("DELETE FROM [StateRegion]  WHERE [StateID] = ?", False)
    If cmStateRegionDelete.IDbCommand.Parameters.Count = 0 Then
        cmStateRegionDelete.IDbCommand.Parameters.Add(New SqlCeParameter("StateID", System.Data.SqlDbType.Int))
    End If
    ' The foreign-key flag is added before the statement runs, and ForeignKeyError is checked
    ' right after it.
    cmStateRegionDelete.ErrorMask = cmStateRegionDelete.ErrorMask Or ErrorMask.FOREIGN_KEY_VIOLATION
    cmStateRegionDelete.SetParameter(0, rowStateRegion("StateID"))
    cmStateRegionDelete.ExecuteStmt()
		' When a foreign-key error is reported, CheckDeleteErrorsStateregion throws if any
		' Postcode row still references this StateID. If it finds none, the delete carries on as
		' if it had succeeded.
		If cmStateRegionDelete.ForeignKeyError Then
      CheckDeleteErrorsStateregion()
    End If
    OnStateRegionUpdated(New StateRegionEventArgs(Me.rowStateRegion, StatementType.Delete))
    ' This marks the detached copy made by ReadRowStateregion as deleted, after the event has been
    ' raised with it.
    Me.rowStateRegion.Delete()
    sMode66 = Gx_mode
    Gx_mode = StatementType.Delete
    EndLevelStateregion()
    Gx_mode = sMode66
  End Sub
  ''' <summary>
  ''' The reader is closed before the exception is thrown, so it is released on both paths.
  ''' </summary>
  Private Sub CheckDeleteErrorsStateregion()
    Dim cmPostcodeSelect2 As ReadWriteCommand
    Dim PostcodeSelect2 As IDataReader
    cmPostcodeSelect2 = Me.connDefault.GetNewCommand("SELECT [PostcodeGUID] FROM [Postcode] WHERE [StateID] = ? ", False)
    If (cmPostcodeSelect2.IDbCommand.Parameters.Count = 0) Then
        cmPostcodeSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("StateID", System.Data.SqlDbType.Int))
    End If
    cmPostcodeSelect2.SetParameter(0, rowStateRegion("StateID"))
    PostcodeSelect2 = cmPostcodeSelect2.FetchData()
    If (cmPostcodeSelect2.HasMoreRows) Then
        PostcodeSelect2.Close()
      Throw New PostcodeInvalidDeleteException(String.Format(Me.resourceManager.GetString("del"), "Postcode"))
    End If
    PostcodeSelect2.Close()
  End Sub
	Private Sub EndLevelStateregion()
		IsModified = 0
  End Sub
	''' <summary>
	''' startRow and maxRows are not used here; paging is applied afterwards by LoadDataStateregion
	''' on the open reader.
	''' </summary>
	Private Sub ScanByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim sqlStatement As String
		m_WhereString = " WHERE TM1.[StateID] = ?"
		sqlStatement = "SELECT " & m_SelectString66 & "  FROM [StateRegion] TM1" & m_WhereString & "  ORDER BY TM1.[StateID] "
    cmStateRegionSelect4 = Me.connDefault.GetNewCommand(sqlStatement, False)
      If cmStateRegionSelect4.IDbCommand.Parameters.Count = 0 Then
        cmStateRegionSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("StateID", System.Data.SqlDbType.Int))
      End If
      cmStateRegionSelect4.SetParameter(0, rowStateRegion("StateID"))
      StateRegionSelect4 = cmStateRegionSelect4.FetchData()
      RcdFound66 = 0
    ' This copies the first matching row, if any, into the template row and sets RcdFound66 to 1.
    ScanLoadStateregion()
  End Sub
	Private Sub ScanStartStateregion(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim sqlStatement As String
		m_WhereString = ""
		' With an empty WHERE string, the query returns the whole table ordered by StateID.
		sqlStatement = "SELECT " & m_SelectString66 & "  FROM [StateRegion] TM1" & m_WhereString & "  ORDER BY TM1.[StateID] "
    cmStateRegionSelect4 = Me.connDefault.GetNewCommand(sqlStatement, False)
    
			StateRegionSelect4 = cmStateRegionSelect4.FetchData()
			RcdFound66 = 0
		ScanLoadStateregion()
	End Sub
	''' <summary>
	''' This moves to the next row and copies it into the template. SkipNextStateregion only moves
	''' forward without copying, which is why paging uses it.
	''' </summary>
	Private Sub ScanNextStateregion()
		cmStateRegionSelect4.HasMoreRows = StateRegionSelect4.Read()
		RcdFound66 = 0
    ScanLoadStateregion()
  End Sub
  Private Sub SkipNextStateregion()
    cmStateRegionSelect4.HasMoreRows = StateRegionSelect4.Read()
    RcdFound66 = 0
    If (cmStateRegionSelect4.HasMoreRows) Then
        RcdFound66 = 1
    End If
  End Sub
	''' <summary>
	''' This copies the reader's current row into rowStateRegion, and it does nothing to the row
	''' when the reader has run out.
	''' </summary>
	Private Sub ScanLoadStateregion()
    Gx_mode = StatementType.Select
    If (cmStateRegionSelect4.HasMoreRows) Then
        RcdFound66 = 1
        rowStateRegion("StateID") = Me.dsDefault.Db.GetInt32(StateRegionSelect4, 0)
        rowStateRegion("StateRegion") = Me.dsDefault.Db.GetString(StateRegionSelect4, 1)
      End If
  End Sub
	Private Sub ScanEndStateregion()
    StateRegionSelect4.Close()
  End Sub
	Private Sub AfterConfirmStateregion()
    OnStateRegionUpdating(New StateRegionEventArgs(Me.rowStateRegion, Me.Gx_mode))
	End Sub
	Private Sub CreateNewRowStateregion()
		Me.rowStateRegion = Me.StateRegionSet.StateRegion.NewStateRegionRow
	End Sub
	Private Sub LoadChildStateregion(ByVal startRow As Integer, ByVal maxRows As Integer)
    CreateNewRowStateregion()
    ' BeginLoadData turns off notifications, index upkeep and constraints while rows are loaded,
    ' and EndLoadData turns them back on. EnforceConstraints is saved and restored around this.
    Dim saveEnforceConstraints As Boolean = StateRegionSet.EnforceConstraints
    StateRegionSet.StateRegion.BeginLoadData()
    ScanStartStateregion(startRow, maxRows)
    LoadDataStateregion(startRow, maxRows)
    StateRegionSet.StateRegion.EndLoadData()
    StateRegionSet.EnforceConstraints = saveEnforceConstraints
  End Sub
	Private Sub LoadDataStateregion(ByVal startRow As Integer, ByVal maxRows As Integer)
    ' Each skip moves forward one row, so after startRow skips the reader sits on row startRow +
    ' 1, counting from 1. If the rows run out, the flag drops to 0 and nothing is loaded.
    Do While RcdFound66 <> 0 AndAlso startRow > 0
      SkipNextStateregion()
      startRow = startRow - 1
    Loop
    Dim cycleCounter As Integer = 0
    If (RcdFound66 <> 0) Then
      ' Reloading the current row is needed because skipping moves the reader without copying
      ' values into the template.
      ScanLoadStateregion()
      Do While RcdFound66 <> 0 AndAlso cycleCounter <> maxRows
          cycleCounter = cycleCounter + 1
          LoadRowStateregion()
        ' A new template must be created before the next read. Otherwise ScanNextStateregion would
        ' overwrite the row that was just added to the table.
        CreateNewRowStateregion()
        ScanNextStateregion()
      Loop
    End If
    ' The scan always ends with the flag at 0, so loading any row at all sets it back to 1 for
    ' FillByStateID.
    If (cycleCounter > 0) Then
      RcdFound66 = 1
    End If
    ScanEndStateregion()
	End Sub
	''' <summary>
	''' Unlike LoadChildStateregion, this method does not create a template row: it relies on the
	''' row FillByStateID already made with the wanted StateID.
	''' </summary>
	Private Sub LoadByStateID(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim saveEnforceConstraints As Boolean = StateRegionSet.EnforceConstraints
		StateRegionSet.StateRegion.BeginLoadData()
		ScanByStateID(startRow, maxRows)
		LoadDataStateregion(startRow, maxRows)
		StateRegionSet.StateRegion.EndLoadData()
		StateRegionSet.EnforceConstraints = saveEnforceConstraints
  End Sub
	Private Sub AddRowStateregion()
    Me.StateRegionSet.StateRegion.AddStateRegionRow(rowStateRegion)
  End Sub
  Private Sub OnStateRegionUpdated(ByVal e As StateRegionEventArgs)
    If (Not (StateRegionUpdatedEvent) Is Nothing) Then
        RaiseEvent StateRegionUpdated(Me, e)
    End If
  End Sub
  Private Sub OnStateRegionUpdating(ByVal e As StateRegionEventArgs)
    If (Not (StateRegionUpdatingEvent) Is Nothing) Then
        RaiseEvent StateRegionUpdating(Me, e)
    End If
  End Sub
	Protected Sub Cleanup()
		dsDefault.Dispose()
  End Sub
  Private Sub Initialize()
      ' The "Tables" resources are read from the executing assembly, and they supply the table
      ' names used in error messages.
      resourceManager = Deklarit.Utils.ResourceManager.Instance
      Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
      RcdFound66 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
    m__StateRegionOriginal = New System.Object()
    IsModified = 0
		m_WhereString = ""
    ' When no transaction has been assigned, the one stored in the thread's named slot under
    ' DeklaritTransaction.TransactionSlotName is used, and it stays in the property for later
    ' calls.
    If (Transaction Is Nothing) Then
        Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End If
  End Sub
	''' <summary>
	''' This carries the row being written and its statement type to handlers of StateRegionUpdating
	''' and StateRegionUpdated. Because Row is settable, a handler can replace the row object held
	''' by the arguments.
	''' </summary>
	Public Class StateRegionEventArgs
		Inherits System.EventArgs
		Public Sub New(ByVal row As StateRegionDataSet.StateRegionRow, ByVal statementType As StatementType)
			Me.m_dataRow = row
			Me.m_statementType = statementType
		End Sub
		Public ReadOnly Property StatementType() As StatementType
			Get
				StatementType = m_statementType
			End Get
		End Property
		Public Property Row() As StateRegionDataSet.StateRegionRow
			Get
				Row = m_dataRow
			End Get
			Set(ByVal Value As StateRegionDataSet.StateRegionRow)
				m_dataRow = Value
			End Set
		End Property
    Private m_statementType As StatementType
    Private m_dataRow As StateRegionDataSet.StateRegionRow
  End Class
  Private connDefault As ReadWriteConnection
  Private cmStateRegionSelect1 As ReadWriteCommand
  Private StateRegionSelect1 As IDataReader
  Private cmStateRegionSelect4 As ReadWriteCommand
  Private StateRegionSelect4 As IDataReader
  ''' <summary>
  ''' Fill(dataSet, stateID) throws this when FillByStateID finds no row.
  ''' </summary>
  <Serializable()> Public Class StateRegionNotFoundException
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
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
    End Sub
  End Class
  ''' <summary>
  ''' CheckDeleteErrorsStateregion throws this when a delete is refused because Postcode rows still
  ''' reference the state.
  ''' </summary>
  <Serializable()> Public Class PostcodeInvalidDeleteException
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
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
      MyBase.New(info, context)
    End Sub
  End Class
  Public Delegate Sub StateRegionUpdateEventHandler(ByVal sender As Object, ByVal e As StateRegionEventArgs)
  ''' <summary>
  ''' This holds the statement type reported in events. ReadRowStateregion sets it, Delete forces it
  ''' to Delete, and scans set it to Select.
  ''' </summary>
  Private Gx_mode As System.Data.StatementType
  Private sMode66 As System.Data.StatementType
  Private m__StateRegionOriginal As Object
End Class
End Namespace
