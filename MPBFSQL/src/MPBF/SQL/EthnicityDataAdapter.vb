' Reads and writes rows of the SQL Server Ethnicity table through a typed EthnicityDataSet. On the
' read side, each Fill overload reaches either a single-key load (FillByEthnicityGUID) or a
' whole-table or paged load (LoadChildEthnicity). Each load opens a new data store, streams a
' reader into detached rows that are added to the table, accepts changes and then disposes the
' store. Update walks the changed rows inside one transaction and classifies each as insert,
' update or delete; before the statement runs, updates and deletes re-read the row under an update
' lock and compare it with the loaded value. Any exception rolls back the whole batch. The helpers
' share state through instance fields: rowEthnicity, Gx_mode, RcdFound119, _Gxremove and the scan
' reader are set by one step and read by the next, so the steps must run in the order the public
' methods call them.
#If Not _123find And Not _aspx Then
Imports System
imports System.Configuration
imports System.Data
imports System.Data.SqlClient
imports vellaLix.MPBF.SQL
Imports vellaLix.MPBF
imports System.ComponentModel
Imports System.Resources
Imports System.Reflection
IMports System.Globalization
imports Deklarit.Utils
imports Deklarit
imports Deklarit.Data
Imports Deklarit.Security
Imports DeklaritLibrary
Namespace MPBF.SQL


''' <summary>
''' Fill, FillPage, Update and GetRecordCount all work through the instance fields below, so
''' overlapping calls on one instance would overwrite each other's current row, reader and data
''' store.
''' </summary>
Public Class EthnicityDataAdapter
	Implements System.Data.IDataAdapter, IEthnicityDataAdapter

	''' <summary>
	''' The data set being filled or saved by the current call; each public method replaces it.
	''' </summary>
	Private EthnicitySet As EthnicityDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection on every call; if it is still Nothing when Initialize runs,
	''' it is taken from the thread's named transaction slot and then kept for later calls.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	''' <summary>
	''' The row every helper reads and writes. During a scan it is a detached new row that receives
	''' the reader's columns and is then added. During Update it is the row being saved, or a copy
	''' of its original values when the row is deleted.
	''' </summary>
	Private rowEthnicity As EthnicityDataSet.EthnicityRow
	''' <summary>
	''' Created by GetFillParameters; once a caller sets the first parameter's value, Fill(dataSet)
	''' loads just that key instead of the whole table.
	''' </summary>
	Private fillDataParameters As System.Data.Common.DbParameter()

  Public Sub New()
    MyBase.New()
  End Sub 'New

    ''' <summary>
    ''' Runs at the start of every public call and pairs with Cleanup. Initialize resets the scan
    ''' and save state and resolves the transaction before the new data store is created, because
    ''' the connection is later requested with that transaction.
    ''' </summary>
    Private Sub InitializeMembers()

      EthnicitySet = New EthnicityDataSet

      ' Initialise member variables
      Me.Initialize()

      ' A new store per call, set up for the SqlClient provider with the configured connection
      ' string; Cleanup disposes it.
      dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

	'////////////////////////////////////////////////////////////////////////////////
	Public Property Transaction() As System.Data.IDbTransaction
	Get
	Return Me.daCurrentTransaction
	End Get
	Set(ByVal Value As System.Data.IDbTransaction)
	Me.daCurrentTransaction = Value
	End Set
    End Property

    ''' <summary>
    ''' A new empty collection is built on each read, so nothing added to it carries over between
    ''' reads.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' The getter returns Passthrough in every case, and the setter keeps nothing; the same pattern
    ''' applies to MissingSchemaAction below.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IEthnicityDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IEthnicityDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' schemaType is not used; the data set's existing tables are returned as they are, and no
    ''' schema is read from the database.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements IEthnicityDataAdapter.FillSchema
      'Not Supported for this DataAdapter.
      Dim tables(dataSet.Tables.Count - 1) As DataTable
      ' A VB array declared with Count - 1 as its upper bound has Count slots, one per table.
      dataSet.Tables.CopyTo(tables, 0)
      Return tables
    End Function

    ''' <summary>
    ''' The record's EthnicityGUID column is cast straight to Guid, so a missing column or a
    ''' non-Guid value throws before any database work.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As EthnicityDataSet, ByVal dataRecord As IDataRecord) As Integer

      Return Fill(dataSet, CType(dataRecord("EthnicityGUID"), Guid))
    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As EthnicityDataSet, ByVal dataRecord As DataRow) As Integer

      Return Fill(dataSet, CType(dataRecord("EthnicityGUID"), Guid))
    End Function

    ''' <summary>
    ''' Turns a False result from the keyed load into EthnicityNotFoundException, whose message
    ''' comes from the "inex" resource with the table's display name. On success it returns 0, not a
    ''' row count.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As EthnicityDataSet, ByVal ethnicityGUID As Guid) As Integer Implements IEthnicityDataAdapter.Fill
      If (Not Me.FillByEthnicityGUID(dataSet, ethnicityGUID)) Then
        Throw New EthnicityNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Ethnicity")))
      End If

      Return 0
    End Function

    'FillFull is called when a new DataSet is present
    Public Overloads Overridable Function Fill(ByVal dataSet As EthnicityDataSet) As Integer Implements IEthnicityDataAdapter.Fill
      ' Once GetFillParameters has been called and its value set, the fill becomes keyed. The
      ' value's string form is parsed back into a Guid, so a Guid value round-trips, while a
      ' string that is not in Guid format throws FormatException.
      If (Not Me.fillDataParameters Is Nothing) AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
        Fill(dataSet, New Guid(CType(fillDataParameters(0).Value.ToString, String)))
      Else
        Try
          InitializeMembers()
          connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
          EthnicitySet = dataSet
          ' startRow 0 with maxRows -1 selects the unbounded SELECT in ScanStartEthnicity and lets
          ' the load loop run until the reader is exhausted.
          LoadChildEthnicity(0, -1)
            ' Marks the loaded rows Unchanged, so a later Update does not send them back as
            ' inserts.
            dataSet.AcceptChanges()
        Finally
          Cleanup()
        End Try
      End If

      Return 0
    End Function

    ''' <summary>
    ''' Uses a detached row that holds only the key as the parameter source for ScanByEthnicityGUID;
    ''' the same row then receives the first record and is added. The result is read from
    ''' RcdFound119 after Cleanup; LoadDataEthnicity leaves it at 1 only if at least one row was
    ''' added.
    ''' </summary>
    Public Overridable Function FillByEthnicityGUID(ByVal dataSet As EthnicityDataSet, ByVal ethnicityGUID As Guid) As Boolean Implements IEthnicityDataAdapter.FillByEthnicityGUID
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        EthnicitySet = dataSet
        rowEthnicity = EthnicitySet.Ethnicity.NewEthnicityRow
        Me.rowEthnicity.EthnicityGUID = ethnicityGUID
        LoadByEthnicityGUID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try

      If (RcdFound119 = 0) Then
        Return False
      Else
        Return True
      End If
    End Function

    ''' <summary>
    ''' A typed set is filled in place. A plain DataSet is filled through a temporary typed set
    ''' whose rows are then merged into it; Merge adds the Ethnicity table if the caller's set lacks
    ''' it.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IEthnicityDataAdapter.Fill
      EthnicitySet = TryCast(dataSet, EthnicityDataSet)
      If (Not EthnicitySet Is Nothing) Then
        ' We are dealing with a strongly-typed dataset
        Return Me.Fill(EthnicitySet)
      Else
        ' We are dealing with a standard dataset, create new to
        ' perform fill.
        EthnicitySet = New EthnicityDataSet
        Me.Fill(EthnicitySet)
        dataSet.Merge(EthnicitySet)
        Return 0
      End If
	End Function

    'FillFull is called when a new DataSet is present
    Public Overridable Function FillPage(ByVal dataSet As EthnicityDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IEthnicityDataAdapter.FillPage

        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            EthnicitySet = dataSet
            LoadChildEthnicity(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try


        Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IEthnicityDataAdapter.GetRecordCount
      Try
        Me.InitializeMembers()
        Return Me.GetInternalRecordCount()
      Finally
        Me.Cleanup()
      End Try
    End Function

    ''' <summary>
    ''' Column 0 is read straight after FetchData with no Read call, so FetchData is relied on to
    ''' position the reader on the result row. A NULL result is stored as 0. NOLOCK takes no shared
    ''' locks, so the count can include uncommitted rows.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
      Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

      cmEthnicitySelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [Ethnicity] WITH (NOLOCK) ", False)
      EthnicitySelect1 = cmEthnicitySelect1.FetchData()
      If EthnicitySelect1.IsDBNull(0) Then
        Me.recordCount = 0
      Else
        Me.recordCount = EthnicitySelect1.GetInt32(0)
      End If
      EthnicitySelect1.Close()
      Return Me.recordCount
    End Function

    ''' <summary>
    ''' Builds one Guid parameter named EthnicityGUID the first time and returns the same array
    ''' afterwards, so a value the caller sets on it stays in place for the next Fill(dataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IEthnicityDataAdapter.GetFillParameters
      If (fillDataParameters Is Nothing) Then
        Dim factory As System.Data.Common.DbProviderFactory
        factory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim parameterIEthnicityGUID As System.Data.Common.DbParameter
        parameterIEthnicityGUID = factory.CreateParameter()
        parameterIEthnicityGUID.ParameterName = "EthnicityGUID"
        parameterIEthnicityGUID.DbType = DbType.Guid
        fillDataParameters = New System.Data.Common.DbParameter() {parameterIEthnicityGUID}
      End If

      Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Only a typed EthnicityDataSet is accepted. Every changed row is saved in one transaction,
    ''' and the first exception rolls back all rows already sent and is rethrown. The result is 0,
    ''' not the number of rows affected.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IEthnicityDataAdapter.Update
      InitializeMembers()
      EthnicitySet = TryCast(dataSet, EthnicityDataSet)
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      If (Not EthnicitySet Is Nothing) Then
        Try
          connDefault.BeginTransaction()
          ' Enumerating the table also yields rows in the Deleted state, which is how deletions
          ' reach this loop.
          For Each tmpRowEthnicity As EthnicityDataSet.EthnicityRow In EthnicitySet.Ethnicity
            ' For each valid row in the data set
            rowEthnicity = tmpRowEthnicity
            If Deklarit.Data.Helpers.IsRowChanged(rowEthnicity) Then
              ' Must run before the branch below, because it sets Gx_mode, the original Ethnicity
              ' value and _Gxremove, which the insert, update and delete steps read.
              ReadRowEthnicity()
              ' Added rows are inserted, rows flagged by ReadRowEthnicity as Deleted are deleted,
              ' and every other changed row is updated.
              If rowEthnicity.RowState = DataRowState.Added Then
                InsertEthnicity()
              Else
                If Me._Gxremove Then
                  Delete()
                Else
                  UpdateEthnicity()
                End If
              End If
            End If
          Next
            ' Committed only after every row succeeded. AcceptChanges runs after the commit, so
            ' row states are reset only once the database holds the changes.
            connDefault.Commit()
            dataSet.AcceptChanges()
        Catch ex As Exception
          connDefault.Rollback()
          Throw (ex)
        Finally
          Cleanup()
        End Try
      Else
        ' A Nothing dataset is rejected only after InitializeMembers, so Cleanup is called before
        ' throwing.
        Cleanup()
        Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If

      Return 0
    End Function
       

    Private Sub LoadRowEthnicity()
      AddRowEthnicity()
    End Sub

    ''' <summary>
    ''' Gx_mode is derived from the row state, and it is what the concurrency check and the Updating
    ''' event see.
    ''' </summary>
    Private Sub ReadRowEthnicity()
      ' Set current mode value
      Gx_mode = Deklarit.Utils.Mode.FromRowState(rowEthnicity.RowState)


      ' Keep the original value for the concurrency check.
      If (rowEthnicity.RowState <> DataRowState.Added) Then
        m__EthnicityOriginal = rowEthnicity("Ethnicity", DataRowVersion.Original)
      Else
        m__EthnicityOriginal = rowEthnicity("Ethnicity")
      End If
        
      ' Set remove flag
        _Gxremove = (rowEthnicity.RowState = DataRowState.Deleted)

      ' A Deleted row's current values cannot be read, so the copy returned by
      ' CloneOriginalDataRow becomes the current row, and the delete steps read the key from it.
      If _Gxremove Then
        rowEthnicity = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowEthnicity), EthnicityDataSet.EthnicityRow)
      End If
    End Sub

    ''' <summary>
    ''' Rejects a Guid.Empty key before insert or update; the message is built from the
    ''' "notnullempty" resource and the field label.
    ''' </summary>
    Private Sub CheckExtendedTableEthnicity()

      If (Guid.Empty.Equals(rowEthnicity.EthnicityGUID)) Then
        Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Ethnicity GUID"))
      End If
    End Sub

    Private Sub GetByPrimaryKey()
      Dim cmbuf As Deklarit.Data.ReadWriteCommand

      cmbuf = Me.connDefault.GetCommand("SELECT [EthnicityGUID], [Ethnicity] FROM [Ethnicity] WITH (NOLOCK) WHERE [EthnicityGUID] = @EthnicityGUID ", False)


      If (cmbuf.IDbCommand.Parameters.Count = 0) Then
        cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
      End If
      cmbuf.SetParameterGuid(0, rowEthnicity("EthnicityGUID"))

      Dim ethnicitySelect As System.Data.IDataReader
      ethnicitySelect = cmbuf.FetchData()

      If cmbuf.HasMoreRows Then
        ' Set a temporary variable for record found
        RcdFound119 = 1

        rowEthnicity("EthnicityGUID") = dsDefault.Db.GetGuidNE(ethnicitySelect, 0)
        rowEthnicity("Ethnicity") = dsDefault.Db.GetString(ethnicitySelect, 1)

        ' Save the current mode
        sMode119 = Gx_mode

        ' Set the mode to Mode.Select
        Gx_mode = StatementType.Select

        ' And now set them back to the original value.
        Gx_mode = sMode119
      Else
        RcdFound119 = 0

      End If

      ' Close the Select statement; (mode value is not changed)
      ethnicitySelect.Close()
    End Sub

    ''' <summary>
    ''' For update and delete only. The row is re-read with UPDLOCK inside the open transaction, so
    ''' it stays locked against other writers until commit. If the row is gone or its Ethnicity
    ''' differs from the value loaded, EthnicityDataChangedException is thrown; for example, a value
    ''' loaded as "A" and changed by someone else to "B" stops the save, and the whole Update rolls
    ''' back.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyEthnicity()
      If (Gx_mode <> StatementType.Insert) Then
        ' For every row, select and make sure row is in the database and that it's not changed
        ' if this is important.
        Dim cmbuf As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("SELECT [EthnicityGUID], [Ethnicity] FROM [Ethnicity] WITH (UPDLOCK) WHERE [EthnicityGUID] = @EthnicityGUID ", False)

        If (cmbuf.IDbCommand.Parameters.Count = 0) Then
          cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
        End If
        cmbuf.SetParameterGuid(0, rowEthnicity("EthnicityGUID"))

        Dim ethnicitySelect As System.Data.IDataReader = cmbuf.FetchData()

        ' A lock reported by the command ends the save with EthnicityDataLockedException; the
        ' reader is closed first in both failure paths.
        If cmbuf.Locked Then
          ethnicitySelect.Close()
          Throw New EthnicityDataLockedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("Ethnicity")))
        End If

        If ((Not cmbuf.HasMoreRows) OrElse (Not StringUtil.ObjectStringEquals(Me.m__EthnicityOriginal, dsDefault.Db.GetString(ethnicitySelect, 1)))) Then
          ethnicitySelect.Close()
          Throw New EthnicityDataChangedException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("Ethnicity")))
        End If
        ' Close the Select statement; (mode value is not changed)
        ethnicitySelect.Close()
      End If
    End Sub

    ''' <summary>
    ''' Order: concurrency check (skipped for Insert), empty-key check, Updating event, INSERT,
    ''' duplicate-key test, Updated event. Because the Updating event fires before the parameters
    ''' are bound, a handler's changes to the row's columns reach the statement.
    ''' </summary>
    Private Sub InsertEthnicity()
      Me.CheckOptimisticConcurrencyEthnicity()
      ' Check extended table
      CheckExtendedTableEthnicity()
      Me.AfterConfirmEthnicity()


      ' Insert the row
      Dim cmbuf As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("INSERT INTO [Ethnicity] ([EthnicityGUID], [Ethnicity]) VALUES (@EthnicityGUID, @Ethnicity)", False)

      ' Parameters are added only when the command has none, so a command that GetCommand returns
      ' with parameters already attached gets new values and not a second set.
      If (cmbuf.IDbCommand.Parameters.Count = 0) Then
        cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
        ' Ethnicity is bound as a non-Unicode string of at most 50 characters.
        cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Ethnicity", DbType.AnsiString, 50))
      End If
      ' DuplicateIndex is added to the mask before execution; DupKey is then tested to turn a key
      ' clash into EthnicityDuplicateKeyException.
      cmbuf.ErrorMask = cmbuf.ErrorMask Or ErrorMask.DuplicateIndex
      cmbuf.SetParameterGuid(0, rowEthnicity("EthnicityGUID"))
      cmbuf.SetParameter(1, rowEthnicity("Ethnicity"))

      cmbuf.ExecuteStmt()

      ' Check to make sure that the insert was succesful.
      If cmbuf.DupKey Then
        Throw New EthnicityDuplicateKeyException(resourceManager.GetString("noupdate"))
      End If


      ' Fire OnUpdated event
      OnEthnicityUpdated(New EthnicityEventArgs(rowEthnicity, StatementType.Insert))


      EndLevelEthnicity()

    End Sub
    ''' <summary>
    ''' Follows the same order as the insert; only the Ethnicity column is written, with the key in
    ''' the WHERE clause.
    ''' </summary>
    Private Sub UpdateEthnicity()
      Me.CheckOptimisticConcurrencyEthnicity()
      ' Check extended table
      CheckExtendedTableEthnicity()
      Me.AfterConfirmEthnicity()


      ' Update the row.
      Dim cmbuf As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("UPDATE [Ethnicity] SET [Ethnicity]=@Ethnicity  WHERE [EthnicityGUID] = @EthnicityGUID", False)

      If (cmbuf.IDbCommand.Parameters.Count = 0) Then
        cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Ethnicity", DbType.AnsiString, 50))
        cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
      End If
      ' Parameter indexes follow the order of the Add calls above, so 0 is @Ethnicity and 1 is
      ' @EthnicityGUID, the reverse of the insert.
      cmbuf.SetParameter(0, rowEthnicity("Ethnicity"))
      cmbuf.SetParameterGuid(1, rowEthnicity("EthnicityGUID"))

      cmbuf.ExecuteStmt()

      ' Fire OnUpdated event
      OnEthnicityUpdated(New EthnicityEventArgs(rowEthnicity, StatementType.Update))


      Me.EndLevelEthnicity()
    End Sub

    Private Sub Delete()

      ' Set first so the concurrency check runs and the Updating event reports Delete.
      Gx_mode = StatementType.Delete

      ' Ensure that the row hasn't been changed
      Me.CheckOptimisticConcurrencyEthnicity()
      Me.AfterConfirmEthnicity()

      ' Delete the row
      Dim cmbuf As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("DELETE FROM [Ethnicity]  WHERE [EthnicityGUID] = @EthnicityGUID", False)

      If (cmbuf.IDbCommand.Parameters.Count = 0) Then
        cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
      End If
      cmbuf.ErrorMask = cmbuf.ErrorMask Or ErrorMask.MissingKey
      cmbuf.ErrorMask = cmbuf.ErrorMask Or ErrorMask.ForeignKey
      cmbuf.SetParameterGuid(0, rowEthnicity("EthnicityGUID"))

      cmbuf.ExecuteStmt()

      ' When the delete hits a foreign key error, the referencing table is checked so the caller
      ' gets ClientInvalidDeleteException naming Client.
      If cmbuf.ForeignKeyError Then
        Me.CheckDeleteErrorsEthnicity()
      End If

      ' Fire OnUpdated event
      OnEthnicityUpdated(New EthnicityEventArgs(rowEthnicity, StatementType.Delete))


      ' Update the dataset with the original contents of the row.
      rowEthnicity.Delete()

      ' Save the current mode
      sMode119 = Gx_mode

      Gx_mode = StatementType.Delete

      Me.EndLevelEthnicity()

      ' Restore the current mode
      Gx_mode = sMode119
    End Sub

    ''' <summary>
    ''' Existence is all that matters, so TOP 1 is enough: any Client row holding this Ethnicity key
    ''' blocks the delete.
    ''' </summary>
    Private Sub CheckDeleteErrorsEthnicity()
      ' Check if another row in the database is referring to this one. (Restrict)

      ' You can not delete or update this row, because a row in "Client" table is refering to it.
      Dim cmbuf As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("SELECT TOP 1 [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [EthnicityGUID] = @EthnicityGUID ", False)

      If (cmbuf.IDbCommand.Parameters.Count = 0) Then
        cmbuf.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
      End If
      cmbuf.SetParameterGuid(0, rowEthnicity("EthnicityGUID"))

      Dim ethnicitySelect As System.Data.IDataReader
      ethnicitySelect = cmbuf.FetchData()

      If cmbuf.HasMoreRows Then
        ethnicitySelect.Close()
        Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
      End If
      ethnicitySelect.Close()

    End Sub

    Private Sub EndLevelEthnicity()
      IsModified = 0
    End Sub

    ''' <summary>
    ''' Keyed form of ScanStartEthnicity. The key comes from the current row that
    ''' FillByEthnicityGUID set up, and the same three statement shapes apply: TOP n, numbered page,
    ''' or all rows ordered by key.
    ''' </summary>
    Private Sub ScanByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.m_WhereString = " WHERE TM1.[EthnicityGUID] = @EthnicityGUID"
      If (maxRows >= 0) Then
        ' We need to retrieve only a sub-set of rows.
        If (startRow = 0) Then
          ' We are scanning the first page, so simple SELECT TOP max works
          scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString119 + "  FROM [Ethnicity] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[EthnicityGUID]"
        Else
          ' We need to scan other pages, this is a paging statement
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString119 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[EthnicityGUID] ) AS DK_PAGENUM   FROM [Ethnicity] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
        End If
      Else
        ' We should get all rows.
        scmdbuf = "SELECT " + m_SelectString119 + " FROM [Ethnicity] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[EthnicityGUID] "
      End If
      cmEthnicitySelect4 = Me.connDefault.GetCommand(scmdbuf, False)
      If (cmEthnicitySelect4.IDbCommand.Parameters.Count = 0) Then
          cmEthnicitySelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EthnicityGUID", DbType.Guid))
      End If
      cmEthnicitySelect4.SetParameterGuid(0, rowEthnicity("EthnicityGUID"))
      EthnicitySelect4 = cmEthnicitySelect4.FetchData()
      ' Reset so that ScanLoadEthnicity sets it only when the reader holds a record.
      RcdFound119 = 0
      ScanLoadEthnicity()
      LoadDataEthnicity(maxRows)
    End Sub


    ''' <summary>
    ''' With maxRows 5, startRow 0 gives SELECT TOP 5; startRow 10 gives row numbers 11 to 15;
    ''' maxRows -1 gives every row. All three order by EthnicityGUID, which keeps pages consistent
    ''' between calls.
    ''' </summary>
    Private Sub ScanStartEthnicity(ByVal startRow As Integer, ByVal maxRows As Integer)
      Me.m_WhereString = ""
      If (maxRows >= 0) Then
        ' We need to retrieve only a sub-set of rows.
        If (startRow = 0) Then
          ' We are scanning the first page, so simple SELECT TOP max works
          scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString119 + "  FROM [Ethnicity] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[EthnicityGUID]"
        Else
          ' We need to scan other pages, this is a paging statement
          scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString119 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[EthnicityGUID] ) AS DK_PAGENUM   FROM [Ethnicity] TM1 WITH (NOLOCK) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
        End If
      Else
        ' We should get all rows.
        scmdbuf = "SELECT " + m_SelectString119 + " FROM [Ethnicity] TM1 WITH (NOLOCK)" + m_WhereString + " ORDER BY TM1.[EthnicityGUID] "
      End If
      cmEthnicitySelect4 = Me.connDefault.GetCommand(scmdbuf, False)
      EthnicitySelect4 = cmEthnicitySelect4.FetchData()
      RcdFound119 = 0
      ScanLoadEthnicity()
      LoadDataEthnicity(maxRows)
    End Sub

    ''' <summary>
    ''' Advances the shared scan reader and stores the result in HasMoreRows, which
    ''' ScanLoadEthnicity tests next.
    ''' </summary>
    Private Sub ScanNextEthnicity()
      cmEthnicitySelect4.HasMoreRows = EthnicitySelect4.Read()
      RcdFound119 = 0
      ScanLoadEthnicity()
    End Sub

    ''' <summary>
    ''' Copies the reader's current record into rowEthnicity; columns 0 and 1 follow the order in
    ''' m_SelectString119. At the end of data the row is left untouched and RcdFound119 stays 0.
    ''' </summary>
    Private Sub ScanLoadEthnicity()

      ' Set mode to Mode.Select, this will make sure that the scan sub does not try to
      ' do primary key or foreign key checking.
      Gx_mode = StatementType.Select

      If cmEthnicitySelect4.HasMoreRows Then
        RcdFound119 = 1
        rowEthnicity("EthnicityGUID") = dsDefault.Db.GetGuidNE(EthnicitySelect4, 0)
        rowEthnicity("Ethnicity") = dsDefault.Db.GetString(EthnicitySelect4, 1)
      End If

    End Sub

    Private Sub ScanEndEthnicity()
      EthnicitySelect4.Close()

    End Sub

    Private Sub AfterConfirmEthnicity()
      Me.OnEthnicityUpdating(New EthnicityEventArgs(rowEthnicity, Gx_mode))
    End Sub

    Private Sub CreateNewRowEthnicity()
      rowEthnicity = EthnicitySet.Ethnicity.NewEthnicityRow()
    End Sub


    ''' <summary>
    ''' The first detached row must exist before the scan, because ScanLoadEthnicity writes into it.
    ''' BeginLoadData suspends constraint checks and index upkeep while rows are added, and
    ''' EndLoadData restores them and checks the loaded rows; the data set's EnforceConstraints
    ''' value is saved and put back.
    ''' </summary>
    Private Sub LoadChildEthnicity(ByVal startRow As Integer, ByVal maxRows As Integer)

      ' Create new Ethnicity Row.
      CreateNewRowEthnicity()

      Dim changeBuf As Boolean = EthnicitySet.EnforceConstraints


      EthnicitySet.Ethnicity.BeginLoadData()


      ScanStartEthnicity(startRow, maxRows)

      EthnicitySet.Ethnicity.EndLoadData()
      EthnicitySet.EnforceConstraints = changeBuf
    End Sub

    ''' <summary>
    ''' Loop trace with maxRows 2 and three matching records: add, new row, read; add, new row,
    ''' read; the counter now equals 2, so the loop stops. With maxRows -1 the counter never
    ''' matches, and the loop runs until ScanNextEthnicity finds no record.
    ''' </summary>
    Private Sub LoadDataEthnicity(ByVal maxRows As Integer)
      Dim recordCounter As Integer = 0
      If (RcdFound119 <> 0) Then
        Me.ScanLoadEthnicity()
        While ((RcdFound119 <> 0) AndAlso (Not (recordCounter = maxRows)))
          recordCounter = (recordCounter + 1)
          LoadRowEthnicity()
          CreateNewRowEthnicity()
          ScanNextEthnicity()
        End While
      End If


      ' The last ScanNextEthnicity leaves RcdFound119 at 0, so it is set back to 1 whenever any
      ' row was added; FillByEthnicityGUID reads this value.
      If recordCounter > 0 Then
        RcdFound119 = 1
      End If

      ' Close the cursor if necessary in sub ScanEnd..
      ScanEndEthnicity()
      ' set the current row
      If (EthnicitySet.Ethnicity.Count > 0) Then
        ' Points the current row at the last added row instead of the spare detached row created
        ' in the final pass of the loop.
        rowEthnicity = EthnicitySet.Ethnicity(EthnicitySet.Ethnicity.Count - 1)
      End If
    End Sub

    ''' <summary>
    ''' Same load bracket as LoadChildEthnicity, but no new row is created, because the caller's
    ''' detached row already holds the key the scan needs.
    ''' </summary>
    Private Sub LoadByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
      Dim changeBuf As Boolean = EthnicitySet.EnforceConstraints
      EthnicitySet.Ethnicity.BeginLoadData()
      ScanByEthnicityGUID(startRow, maxRows)
      EthnicitySet.Ethnicity.EndLoadData()
      EthnicitySet.EnforceConstraints = changeBuf
      ' set the current row
      If (EthnicitySet.Ethnicity.Count > 0) Then
        rowEthnicity = EthnicitySet.Ethnicity(EthnicitySet.Ethnicity.Count - 1)
      End If
    End Sub


    Private Sub AddRowEthnicity()
      EthnicitySet.Ethnicity.AddEthnicityRow(rowEthnicity)
    End Sub


    ' Event raised after calling the update statement
    Public Event EthnicityUpdated As EthnicityUpdateEventHandler

    ''' <summary>
    ''' Raised after the statement has run but before commit, so a later row's failure still rolls
    ''' back what the handlers saw.
    ''' </summary>
    Private Sub OnEthnicityUpdated(ByVal e As EthnicityEventArgs)
      RaiseEvent EthnicityUpdated(Me, e)
    End Sub

    ' Event raised before calling the update statement
    Public Event EthnicityUpdating As EthnicityUpdateEventHandler
    ' Event raising method
    Private Sub OnEthnicityUpdating(ByVal e As EthnicityEventArgs)
      RaiseEvent EthnicityUpdating(Me, e)
    End Sub

    ''' <summary>
    ''' Every public entry point ends here, including on failure; a store disposed by one call is
    ''' replaced by InitializeMembers in the next.
    ''' </summary>
    Protected Sub Cleanup()
      dsDefault.Dispose()
    End Sub

    ' Initialize the object
    Private Sub Initialize()
      ' Set resource manager 
            resourceManager = Deklarit.Utils.ResourceManager.Instance
      ' Table display names for error messages are read from the "Tables" resources of this
      ' assembly.
      Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
      ' initialize variables
      RcdFound119 = 0
      scmdbuf = ""
      recordCount = 0

            _Gxremove = False
      ' A fresh object replaces any value left from a previous row until ReadRowEthnicity sets the
      ' real original.
      m__EthnicityOriginal = New Object


      IsModified = 0


      m_WhereString = ""
      ' Thread.GetData reads a thread-local slot, so a transaction stored there by code on the
      ' same thread is joined here before the store and connection are created.
      If (Me.Transaction Is Nothing) Then
        Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
    End Sub

    ' Member variables and declarations
        Private ReadOnly m_SelectString119 As String = "TM1.[EthnicityGUID], TM1.[Ethnicity]"
    ''' <summary>
    ''' Carries the current row and the statement kind to both events. Setting Row changes only this
    ''' object; the adapter keeps binding from its own current row, so handlers must change column
    ''' values instead.
    ''' </summary>
    Public Class EthnicityEventArgs
    Inherits EventArgs

    Private m_statementType As StatementType
    Private m_dataRow As EthnicityDataSet.EthnicityRow

    Public Sub New(ByVal row As EthnicityDataSet.EthnicityRow, ByVal statementType As StatementType)
      m_dataRow = row
      m_statementType = statementType
    End Sub

    Public ReadOnly Property StatementType() As StatementType
      Get
        Return m_statementType
      End Get
    End Property

    Public Property Row() As EthnicityDataSet.EthnicityRow
      Get
        Return m_dataRow
      End Get
      Set(ByVal Value As EthnicityDataSet.EthnicityRow)
        m_dataRow = Value
      End Set
    End Property
    End Class

    Public Delegate Sub EthnicityUpdateEventHandler(ByVal sender As Object, ByVal e As EthnicityEventArgs)

#Region "Exception classes"

    ''' <summary>
    ''' Thrown by the keyed Fill when no row matches. This and the exception classes below keep the
    ''' protected serialization constructor that [Serializable] exceptions need to be deserialized.
    ''' </summary>
    <Serializable()> Public Class EthnicityNotFoundException
    Inherits DataNotFoundException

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
  ''' Thrown by the concurrency check when the command reports the row as locked.
  ''' </summary>
  <Serializable()> Public Class EthnicityDataLockedException
    Inherits DataLockedException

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
  ''' Thrown when the row vanished or its Ethnicity value no longer matches the value loaded.
  ''' </summary>
  <Serializable()> Public Class EthnicityDataChangedException
    Inherits DataChangedException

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
  ''' Thrown by the insert when the key already exists.
  ''' </summary>
  <Serializable()> Public Class EthnicityDuplicateKeyException
    Inherits DuplicateKeyException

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
  ''' Thrown when a Client row still refers to the Ethnicity row being deleted.
  ''' </summary>
  <Serializable()> Public Class ClientInvalidDeleteException
    Inherits InvalidDeleteException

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
#End Region

#Region "DataStore variable declarations"

  ' Reference to the default DataStore
  Private dsDefault As Deklarit.Data.DataStore

  ' Resource managers 
  Private resourceManager As System.Resources.ResourceManager
  ''' <summary>
  ''' Used only to turn the table name into its display text in exception messages.
  ''' </summary>
  Private resourceManagerTables As System.Resources.ResourceManager

  ' Connections to the databases
  Private connDefault As Deklarit.Data.ReadWriteConnection

  ' Select statements variables
  Private cmEthnicitySelect1 As Deklarit.Data.ReadWriteCommand
  ''' <summary>
  ''' Reader for the record count, opened and closed within GetInternalRecordCount.
  ''' </summary>
  Private EthnicitySelect1 As System.Data.IDataReader
  Private cmEthnicitySelect4 As Deklarit.Data.ReadWriteCommand
  ''' <summary>
  ''' Scan reader shared by ScanStart, ScanNext, ScanLoad and ScanEnd; ScanEndEthnicity closes it
  ''' once LoadDataEthnicity finishes.
  ''' </summary>
  Private EthnicitySelect4 As System.Data.IDataReader

  ' Current and saved modes
  Private Gx_mode As System.Data.StatementType
  ''' <summary>
  ''' Holds Gx_mode while Delete and GetByPrimaryKey change it, and is restored from afterwards.
  ''' </summary>
  Private sMode119 As System.Data.StatementType

  ' Counters
  Private recordCount As Integer

  ' Remove flag and original values from table
  Private _Gxremove As Boolean
  ''' <summary>
  ''' Ethnicity value as loaded, compared with the database value by the concurrency check.
  ''' </summary>
  Private m__EthnicityOriginal As Object

  ' Record found flag
  Private RcdFound119 As Short
  ' Record modified flag
  Private IsModified As Short

  ' Holder for the current command text
  Private scmdbuf As String


  ''' <summary>
  ''' Inserted between FROM and ORDER BY; empty for full-table scans and a key filter for
  ''' ScanByEthnicityGUID.
  ''' </summary>
  Private m_WhereString As String


#End Region
End Class

End Namespace 
#End If
