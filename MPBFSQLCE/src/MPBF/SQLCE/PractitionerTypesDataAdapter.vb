' Reads rows of the PractitionerTypes table from a SQL Server CE database into a typed
' PractitionerTypesDataSet and writes changed rows back, through both the general IDataAdapter
' contract and the adapter's own interface. Each method that touches the database first calls
' InitializeMembers to build a fresh data store, takes a connection bound to the current
' transaction, and calls Cleanup afterwards to dispose the store. Reads run a scan sequence
' (start, skip, load, next, end) that copies one database row at a time into a shared cursor row
' and adds it to the table. Writes walk every changed row inside one transaction and send each one
' to insert, update or delete. Updating and Updated events are raised around each write.
Imports System.Text
Imports System.Reflection
Imports System.Resources
Imports System.Globalization
Imports System.Data.SqlServerCe
Imports System.Threading

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils

Imports System.Configuration

Namespace MPBF.SQLCE


''' <summary>
'''
''' Summary for PractitionerTypesDataAdapter
''' Database        : SQL Server CE
'''
''' </summary>
Public Class PractitionerTypesDataAdapter
    Implements IDataAdapter
    Implements IPractitionerTypesDataAdapter

    ''' <summary>
    ''' The data set being filled or saved in the current call. InitializeMembers replaces it with
    ''' an empty one, so each entry point sets it to its own argument afterwards.
    ''' </summary>
    Private PractitionerTypesSet As PractitionerTypesDataSet

    ''' <summary>
    ''' Transaction passed to the store when a connection is requested. If it is Nothing when
    ''' Initialize runs, it is taken from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Cursor row shared by the scan and write helpers. Scans copy column values into it and
    ''' LoadRowPractitionertypes adds it to the table. Update points it at each changed row in turn.
    ''' </summary>
    Private rowPractitionerTypes As PractitionerTypesDataSet.PractitionerTypesRow

    ''' <summary>
    ''' Created by GetFillParameters. Once its first value is set, Fill(PractitionerTypesDataSet)
    ''' loads only that ID instead of the whole table.
    ''' </summary>
    Private fillDataParameters As SqlCeParameter()

    ''' <summary>
    ''' Column list shared by both scan queries, written against the TM1 alias those queries give
    ''' the table.
    ''' </summary>
    Private ReadOnly m_SelectString58 As String = "TM1.[PractitionerTypeID], TM1.[PractitionerType]"

    ''' <summary>
    ''' Set to 1 while the current reader position has produced a row and to 0 otherwise.
    ''' FillByPractitionerTypeID turns it into its Boolean result.
    ''' </summary>
    Private RcdFound58 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Set by ReadRowPractitionertypes for deleted rows. Update checks it after Added rows are
    ''' handled, to choose Delete over an update.
    ''' </summary>
    Private _Gxremove As Boolean
    ''' <summary>
    ''' Recreated by InitializeMembers and disposed by Cleanup, so it is only usable between those
    ''' two calls.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Count command and its reader, used only by GetInternalRecordCount.
    ''' </summary>
    Private cmPractitionerTypesSelect1 As ReadWriteCommand
    Private PractitionerTypesSelect1 As IDataReader
    ''' <summary>
    ''' Scan command and reader shared by the Scan*, SkipNext and ScanEnd helpers. The reader stays
    ''' open across those calls until ScanEndPractitionertypes closes it.
    ''' </summary>
    Private cmPractitionerTypesSelect4 As ReadWriteCommand
    Private PractitionerTypesSelect4 As IDataReader
    ''' <summary>
    ''' Statement type of the row being written, passed to the Updating event.
    ''' ReadRowPractitionertypes sets it from RowState, and Delete forces it to Delete.
    ''' </summary>
    Private Gx_mode As StatementType
    Private sMode58 As StatementType
    ''' <summary>
    ''' Set by ReadRowPractitionertypes to the PractitionerType value as it was before editing, or
    ''' to the current value for added rows.
    ''' </summary>
    Private m__PractitionerTypeOriginal As Object

    ''' <summary>
    ''' The order matters here. Initialize may load the thread's transaction before the store is
    ''' built, and that transaction is later used to get a connection.
    ''' </summary>
    Private Sub InitializeMembers()
        PractitionerTypesSet = New PractitionerTypesDataSet
        Initialize()
        dsDefault = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

        ''' <summary>
        ''' Setting this before a call makes that call's commands run under the given transaction.
        ''' Initialize fills it only when it is empty.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

    ''' <summary>
    ''' The getter always returns Passthrough, and the setter discards whatever it is given.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get

        Set(ByVal Value As MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Ignore, and the setter discards whatever it is given.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty collection on every call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Does not query the database and ignores schemaType. It returns the data set's existing
    ''' tables, so a set with 2 tables gives an array of 2, and an empty set gives an empty array
    ''' (bounds 0 To -1).
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

        Dim retDataTables(0 To dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(retDataTables, 0)
        Return retDataTables

    End Function

    ' We don' t really need it here, but the IPractitionerTypesDataAdapter interface
    ' specifies it. But why does IPractitionerTypesDataAdapter not inherit from IDataAdapter?

    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, _
                                                                                                IPractitionerTypesDataAdapter.Fill
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        ' A typed set is filled directly. Any other DataSet gets a new typed set that is filled
        ' and then merged into the caller's set, and the call returns 0.
        PractitionerTypesSet = TryCast(dataSet, PractitionerTypesDataSet)
        If Not PractitionerTypesSet Is Nothing Then
            Return Fill(PractitionerTypesSet)
        Else
            PractitionerTypesSet = New PractitionerTypesDataSet
            Fill(PractitionerTypesSet)
            dataSet.Merge(PractitionerTypesSet)
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Reads the PractitionerTypeID column, converts it with CInt and loads that single row. It
    ''' throws if the column is missing or no row has that ID.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CInt(dataRecord("PractitionerTypeID")))
    End Function

    ''' <summary>
    ''' Same as the IDataRecord overload, but the ID comes from a DataRow column.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CInt(dataRecord("PractitionerTypeID")))
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet, ByVal practitionerTypeID As Integer) As Integer Implements IPractitionerTypesDataAdapter.Fill
        If Not FillByPractitionerTypeID(dataSet, practitionerTypeID) Then
            ' The message is the "inex" resource string, formatted with the table's display name
            ' from the Tables resources.
            Throw New PractitionerTypesNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Practitioner Types")))
        End If
        Return 0
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As PractitionerTypesDataSet) As Integer Implements IPractitionerTypesDataAdapter.Fill
        ' When a fill parameter value has been set, it is parsed as an Integer through ToString
        ' and only that row is loaded, which throws if the row is absent. Otherwise the whole
        ' table is read with startRow 0 and maxRows -1. A row count never equals -1, so no limit
        ' applies.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                PractitionerTypesSet = dataSet

                LoadChildPractitionertypes(0, -1)

                ' Marks the loaded rows Unchanged so a later Update does not write them back.
                CType(dataSet, DataSet).AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Returns False rather than throwing when the ID is absent. RcdFound58 is read after Cleanup,
    ''' which only disposes the store and does not touch that field.
    ''' </summary>
    Public Overridable Function FillByPractitionerTypeID(ByVal dataSet As PractitionerTypesDataSet, ByVal practitionerTypeID As Integer) As Boolean Implements IPractitionerTypesDataAdapter.FillByPractitionerTypeID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            PractitionerTypesSet = dataSet

            ' This row is not yet in the table. It only carries the ID into the WHERE parameter,
            ' and the scan then fills it and adds it.
            rowPractitionerTypes = PractitionerTypesSet.PractitionerTypes.NewPractitionerTypesRow()
            rowPractitionerTypes.PractitionerTypeID = practitionerTypeID
            LoadByPractitionerTypeID(0, -1)

            CType(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try

            If RcdFound58 = 0 Then
                Return False
            Else
                Return True
            End If
    End Function


    ''' <summary>
    ''' Skips startRow rows in ID order and then loads up to maxRows rows. For example, startRow 10
    ''' and maxRows 5 load the 11th to 15th rows. maxRows 0 loads nothing and a negative maxRows
    ''' loads all remaining rows. Always returns 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As PractitionerTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPractitionerTypesDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            PractitionerTypesSet = dataSet

            LoadChildPractitionertypes(startRow, maxRows)
            CType(dataSet, DataSet).AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts every row in the table with no filter, using its own InitializeMembers/Cleanup pair.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IPractitionerTypesDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        cmPractitionerTypesSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [PractitionerTypes] ", False)

        PractitionerTypesSelect1 = cmPractitionerTypesSelect1.FetchData()
        ' A NULL result is reported as 0.
        If PractitionerTypesSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = PractitionerTypesSelect1.GetInt32(0)
        End If

        PractitionerTypesSelect1.Close()

        Return recordCount
    End Function


    ''' <summary>
    ''' Builds the single Int parameter once and then returns the same array each time. A value the
    ''' caller sets on it therefore reaches the next Fill(PractitionerTypesDataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim parameterPractitionerTypeID As New SqlCeParameter("PractitionerTypeID", SqlDbType.Int)
            fillDataParameters = New SqlCeParameter() {parameterPractitionerTypeID}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' All changed rows are written in one transaction. On success it commits and calls
    ''' AcceptChanges, so rows become Unchanged and deleted rows leave the table. Any exception,
    ''' including one from an event handler, rolls back every row and is rethrown. A set that is not
    ''' a PractitionerTypesDataSet raises an ArgumentException with the "nulldset" message. Always
    ''' returns 0.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IPractitionerTypesDataAdapter.Update
        InitializeMembers()
        PractitionerTypesSet = TryCast(dataSet, PractitionerTypesDataSet)
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If Not PractitionerTypesSet Is Nothing Then
            Try
                connDefault.BeginTransaction()

                For Each child_rowPractitionerTypes As PractitionerTypesDataSet.PractitionerTypesRow In PractitionerTypesSet.PractitionerTypes
                    rowPractitionerTypes = child_rowPractitionerTypes
                    ' Unchanged rows are skipped. Rows are handled in table order, and Added is
                    ' checked before the delete flag.
                    If Deklarit.Data.Helpers.IsRowChanged(rowPractitionerTypes) Then
                        ' Must run before the dispatch below, because it sets Gx_mode and
                        ' _Gxremove and swaps a deleted row for a readable copy.
                        ReadRowPractitionertypes()
                        If rowPractitionerTypes.RowState = DataRowState.Added Then
                            InsertPractitionertypes()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdatePractitionertypes()
                        End If
                    End If
                Next

                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch ex As Exception
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        Return 0
    End Function

    Private Sub LoadRowPractitionertypes()
        AddRowPractitionertypes()
    End Sub

    Private Sub ReadRowPractitionertypes()
        ' For example, a Modified row gives an update mode and a Deleted row gives a delete mode.
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowPractitionerTypes.RowState)
        ' Added rows have no Original version, so the current value is read instead.
        If rowPractitionerTypes.RowState <> DataRowState.Added Then
            m__PractitionerTypeOriginal = rowPractitionerTypes("PractitionerType", DataRowVersion.Original)
        Else
            m__PractitionerTypeOriginal = rowPractitionerTypes("PractitionerType")
        End If
        _Gxremove = (rowPractitionerTypes.RowState = DataRowState.Deleted)

        ' A Deleted DataRow's current values cannot be read in ADO.NET. The cursor is therefore
        ' replaced with a clone of its original values, which Delete can then read the key from.
        If _Gxremove Then
            rowPractitionerTypes = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowPractitionerTypes), PractitionerTypesDataSet.PractitionerTypesRow)
        End If
    End Sub

    ''' <summary>
    ''' Reads one row by key into the cursor and sets RcdFound58 to 1 or 0 depending on whether it
    ''' was found.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim stmt As ReadWriteCommand
        stmt = connDefault.GetNewCommand("SELECT [PractitionerTypeID], [PractitionerType] FROM [PractitionerTypes] WHERE [PractitionerTypeID] = ? ", False)
        ' The parameter is added only when the command has none, so a command that already has its
        ' parameter list does not get a duplicate.
        If stmt.IDbCommand.Parameters.Count = 0 Then
            stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
        End If

        stmt.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))

        Dim datareader As IDataReader
        datareader = stmt.FetchData()
        If stmt.HasMoreRows Then
            RcdFound58 = 1
            rowPractitionerTypes("PractitionerTypeID") = dsDefault.Db.GetInt32(datareader, 0)
            rowPractitionerTypes("PractitionerType") = dsDefault.Db.GetString(datareader, 1)
            sMode58 = Gx_mode
            Gx_mode = StatementType.Select
            Gx_mode = sMode58
        Else
            RcdFound58 = 0
        End If
        datareader.Close()
    End Sub

    ''' <summary>
    ''' Raises Updating first. It then sets the key to one more than the table's current maximum: an
    ''' empty table gives 1, and a maximum of 7 gives 8. The new ID overwrites whatever ID the
    ''' caller's row held, and that row is inserted. Updated is raised afterwards.
    ''' </summary>
    Private Sub InsertPractitionertypes()
        AfterConfirmPractitionertypes()
        Dim stmt As ReadWriteCommand
        Dim stmt1 As ReadWriteCommand
        stmt = connDefault.GetNewCommand("SELECT  MAX(PractitionerTypeID) FROM [PractitionerTypes] ", True)
        Dim datareader As IDataReader
        datareader = stmt.FetchData()
        If datareader.IsDBNull(0) Then
            rowPractitionerTypes.PractitionerTypeID = 1
        Else
            rowPractitionerTypes.PractitionerTypeID = datareader.GetInt64(0) + 1
        End If
        datareader.Close()
        stmt1 = connDefault.GetNewCommand("INSERT INTO [PractitionerTypes] ([PractitionerTypeID], [PractitionerType]) VALUES (?, ?)", False)
        If stmt1.IDbCommand.Parameters.Count = 0 Then
            stmt1.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
            stmt1.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerType", SqlDbType.NVarChar, 50))
        End If

        stmt1.ErrorMask = stmt1.ErrorMask Or Deklarit.Data.ErrorMask.ValueNoIdentity_1
        stmt1.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))
        stmt1.SetParameter(1, rowPractitionerTypes("PractitionerType"))
        stmt1.ExecuteStmt()
        OnPractitionerTypesUpdated(New PractitionerTypesEventArgs(rowPractitionerTypes, StatementType.Insert))

        EndLevelPractitionertypes()
    End Sub

    ''' <summary>
    ''' Raises Updating, then writes the PractitionerType column for the row with the cursor's ID,
    ''' then raises Updated.
    ''' </summary>
    Private Sub UpdatePractitionertypes()
        AfterConfirmPractitionertypes()
        Dim stmt As ReadWriteCommand
        stmt = connDefault.GetNewCommand("UPDATE [PractitionerTypes] SET [PractitionerType]=?  WHERE [PractitionerTypeID] = ?", False)
        If stmt.IDbCommand.Parameters.Count = 0 Then
            stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerType", SqlDbType.NVarChar, 50))
            stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
        End If

        stmt.SetParameter(0, rowPractitionerTypes("PractitionerType"))
        stmt.SetParameter(1, rowPractitionerTypes("PractitionerTypeID"))
        stmt.ExecuteStmt()
        OnPractitionerTypesUpdated(New PractitionerTypesEventArgs(rowPractitionerTypes, StatementType.Update))

        EndLevelPractitionertypes()
    End Sub

    ''' <summary>
    ''' When the DELETE reports a foreign key error, CheckDeleteErrorsPractitionertypes looks for
    ''' referencing DBFieldMapping rows and may throw, which makes Update roll back. After the
    ''' statement succeeds, the cursor (the clone made by ReadRowPractitionertypes) is deleted and
    ''' EndLevel runs with Gx_mode temporarily set to Delete.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        AfterConfirmPractitionertypes()
        Dim stmt As ReadWriteCommand
        stmt = connDefault.GetNewCommand("DELETE FROM [PractitionerTypes]  WHERE [PractitionerTypeID] = ?", False)
        If stmt.IDbCommand.Parameters.Count = 0 Then
            stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
        End If

        stmt.ErrorMask = stmt.ErrorMask Or Deklarit.Data.ErrorMask.DeleteFKViolation
        stmt.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))
        stmt.ExecuteStmt()
        If stmt.ForeignKeyError Then
            CheckDeleteErrorsPractitionertypes()
        End If
        OnPractitionerTypesUpdated(New PractitionerTypesEventArgs(rowPractitionerTypes, StatementType.Delete))

        rowPractitionerTypes.Delete()
        sMode58 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelPractitionertypes()
        Gx_mode = sMode58
    End Sub

    ''' <summary>
    ''' Throws DBFieldMappingInvalidDeleteException if any DBFieldMapping row still holds this
    ''' PractitionerTypeID. The reader is closed before the throw so it does not stay open. If no
    ''' row is found, nothing is thrown.
    ''' </summary>
    Private Sub CheckDeleteErrorsPractitionertypes()
        Dim stmt As ReadWriteCommand
        stmt = connDefault.GetNewCommand("SELECT [DBFieldMappingID] FROM [DBFieldMapping] WHERE [PractitionerTypeID] = ? ", False)
        If stmt.IDbCommand.Parameters.Count = 0 Then
            stmt.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
        End If

        stmt.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))
        Dim datareader As IDataReader
        datareader = stmt.FetchData()
        If stmt.HasMoreRows Then
            datareader.Close()
            Throw New DBFieldMappingInvalidDeleteException(String.Format(resourceManager.GetString("del"), "DBFieldMapping"))
        End If
        datareader.Close()

    End Sub

    ''' <summary>
    ''' Clears the modified flag once a row's write has finished.
    ''' </summary>
    Private Sub EndLevelPractitionertypes()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Starts a scan limited to the cursor's ID. ScanLoadPractitionertypes copies the first match
    ''' into the cursor and sets RcdFound58 to 1 when a row exists.
    ''' </summary>
    Private Sub ScanByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[PractitionerTypeID] = ?"
        Dim strSql As String = "SELECT " + m_SelectString58 + "  FROM [PractitionerTypes] TM1" + m_WhereString + "  ORDER BY TM1.[PractitionerTypeID] "
        cmPractitionerTypesSelect4 = connDefault.GetNewCommand(strSql, False)

        If cmPractitionerTypesSelect4.IDbCommand.Parameters.Count = 0 Then
            cmPractitionerTypesSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
        End If

        cmPractitionerTypesSelect4.SetParameter(0, rowPractitionerTypes("PractitionerTypeID"))

        PractitionerTypesSelect4 = cmPractitionerTypesSelect4.FetchData()
        RcdFound58 = 0
        ScanLoadPractitionertypes()
    End Sub

    ''' <summary>
    ''' Scans the whole table ordered by ID. This order is what the startRow and maxRows counts of
    ''' paging refer to.
    ''' </summary>
    Private Sub ScanStartPractitionertypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        Dim strSql As String = "SELECT " + m_SelectString58 + "  FROM [PractitionerTypes] TM1" + m_WhereString + "  ORDER BY TM1.[PractitionerTypeID] "
        cmPractitionerTypesSelect4 = connDefault.GetNewCommand(strSql, False)

        ' ScanLoadPractitionertypes checks the command's HasMoreRows right after FetchData,
        ' without calling Read first.
        PractitionerTypesSelect4 = cmPractitionerTypesSelect4.FetchData()
        RcdFound58 = 0
        ScanLoadPractitionertypes()
    End Sub

    ''' <summary>
    ''' Advances the reader and copies the new row into the cursor, which the caller has already
    ''' replaced with a fresh row.
    ''' </summary>
    Private Sub ScanNextPractitionertypes()
        cmPractitionerTypesSelect4.HasMoreRows = PractitionerTypesSelect4.Read()
        RcdFound58 = 0
        ScanLoadPractitionertypes()
    End Sub

    ''' <summary>
    ''' Advances the reader without copying any values. It is used to pass over the rows before
    ''' startRow.
    ''' </summary>
    Private Sub SkipNextPractitionertypes()
        cmPractitionerTypesSelect4.HasMoreRows = PractitionerTypesSelect4.Read()
        RcdFound58 = 0
        If cmPractitionerTypesSelect4.HasMoreRows Then
            RcdFound58 = 1
        End If
    End Sub

    ''' <summary>
    ''' Copies columns 0 and 1 into the cursor only when the reader is on a row. Otherwise
    ''' RcdFound58 stays at 0.
    ''' </summary>
    Private Sub ScanLoadPractitionertypes()
        Gx_mode = StatementType.Select
        If (cmPractitionerTypesSelect4.HasMoreRows) Then
            RcdFound58 = 1
            rowPractitionerTypes("PractitionerTypeID") = dsDefault.Db.GetInt32(PractitionerTypesSelect4, 0)
            rowPractitionerTypes("PractitionerType") = dsDefault.Db.GetString(PractitionerTypesSelect4, 1)
        End If
    End Sub

    ''' <summary>
    ''' Closes the scan reader. LoadDataPractitionertypes calls it at the end of every load, whether
    ''' or not rows were found.
    ''' </summary>
    Private Sub ScanEndPractitionertypes()
        PractitionerTypesSelect4.Close()
    End Sub


    ''' <summary>
    ''' Raises Updating with the cursor and the current mode before each write's SQL runs.
    ''' </summary>
    Private Sub AfterConfirmPractitionertypes()
        OnPractitionerTypesUpdating(New PractitionerTypesEventArgs(rowPractitionerTypes, Gx_mode))
    End Sub

    Private Sub CreateNewRowPractitionertypes()
        rowPractitionerTypes = PractitionerTypesSet.PractitionerTypes.NewPractitionerTypesRow()
    End Sub

    ''' <summary>
    ''' Creates the first cursor row and suspends the table's load-time checks with BeginLoadData
    ''' while rows are added in bulk. EnforceConstraints is saved beforehand and restored
    ''' afterwards.
    ''' </summary>
    Private Sub LoadChildPractitionertypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowPractitionertypes()

        Dim oldEnforceConstraints As Boolean = PractitionerTypesSet.EnforceConstraints
        PractitionerTypesSet.PractitionerTypes.BeginLoadData()
        ScanStartPractitionertypes(startRow, maxRows)
        LoadDataPractitionertypes(startRow, maxRows)
        PractitionerTypesSet.PractitionerTypes.EndLoadData()
        PractitionerTypesSet.EnforceConstraints = oldEnforceConstraints
    End Sub

    ''' <summary>
    ''' Example with IDs 1 to 6, startRow 2 and maxRows 3. ScanStart positions on row 1. Two skips
    ''' reach row 3, and ScanLoad copies row 3 into the cursor. The loop then adds rows 3, 4 and 5.
    ''' It stops at a count of 3 while row 6 sits in a cursor that is never added.
    ''' </summary>
    Private Sub LoadDataPractitionertypes(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim loadedRowCount As Integer
        ' If the skips run past the last row, RcdFound58 becomes 0 and nothing is loaded.
        While RcdFound58 <> 0 And startRow > 0
            SkipNextPractitionertypes()
            startRow = startRow - 1
        End While
        loadedRowCount = 0
        If (RcdFound58 <> 0) Then
            ScanLoadPractitionertypes()
            While RcdFound58 <> 0 And loadedRowCount <> maxRows
                loadedRowCount = loadedRowCount + 1
                LoadRowPractitionertypes()
                ' Each added row needs a new cursor object, because adding the same DataRow to a
                ' table twice throws.
                CreateNewRowPractitionertypes()
                ScanNextPractitionertypes()
            End While
        End If
        ' The last ScanNext leaves RcdFound58 at 0 after the final row, so it is set back to 1 to
        ' report that rows were loaded.
        If (loadedRowCount > 0) Then
            RcdFound58 = 1
        End If
        ScanEndPractitionertypes()
    End Sub

    ''' <summary>
    ''' Works like LoadChildPractitionertypes, but scans by key. The caller has already created the
    ''' cursor holding the ID.
    ''' </summary>
    Private Sub LoadByPractitionerTypeID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim oldEnforceConstraints As Boolean = PractitionerTypesSet.EnforceConstraints
        PractitionerTypesSet.PractitionerTypes.BeginLoadData()
        ScanByPractitionerTypeID(startRow, maxRows)
        LoadDataPractitionertypes(startRow, maxRows)
        PractitionerTypesSet.PractitionerTypes.EndLoadData()
        PractitionerTypesSet.EnforceConstraints = oldEnforceConstraints
    End Sub

    Private Sub AddRowPractitionertypes()
        PractitionerTypesSet.PractitionerTypes.AddPractitionerTypesRow(rowPractitionerTypes)
    End Sub


    ''' <summary>
    ''' Passed to both events. It carries the row being written and the statement type it is being
    ''' written with.
    ''' </summary>
    Public Class PractitionerTypesEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As PractitionerTypesDataSet.PractitionerTypesRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType() As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Private m_statementType As StatementType

        Public Property Row() As PractitionerTypesDataSet.PractitionerTypesRow
            Get
                Return m_dataRow
            End Get

            Set(ByVal Value As PractitionerTypesDataSet.PractitionerTypesRow)
                m_dataRow = Value
            End Set
        End Property
        Private m_dataRow As PractitionerTypesDataSet.PractitionerTypesRow
    End Class

    ''' <summary>
    ''' Thrown by Fill(dataSet, practitionerTypeID) when no row has the requested ID.
    ''' </summary>
    <Serializable()> _
    Public Class PractitionerTypesNotFoundException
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by CheckDeleteErrorsPractitionertypes when DBFieldMapping rows still reference the
    ''' type being deleted.
    ''' </summary>
    <Serializable()> _
    Public Class DBFieldMappingInvalidDeleteException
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Raised after each insert, update or delete statement has run, inside the still-open
    ''' transaction.
    ''' </summary>
    Public Event PractitionerTypesUpdated As PractitionerTypesUpdateEventHandler
    Private Sub OnPractitionerTypesUpdated(ByVal e As PractitionerTypesEventArgs)
        If (Not PractitionerTypesUpdatedEvent Is Nothing) Then
            RaiseEvent PractitionerTypesUpdated(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' Raised before each write's SQL runs, with the row and its statement type.
    ''' </summary>
    Public Event PractitionerTypesUpdating As PractitionerTypesUpdateEventHandler
    Private Sub OnPractitionerTypesUpdating(ByVal e As PractitionerTypesEventArgs)
        If (Not PractitionerTypesUpdatingEvent Is Nothing) Then
            RaiseEvent PractitionerTypesUpdating(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Disposes the store created by InitializeMembers. Every entry point that initializes calls it
    ''' when it finishes, and on failure it is called through Finally or, in Update's non-typed
    ''' branch, directly.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the per-call state. The shared resource manager provides the "inex", "del" and
    ''' "nulldset" messages, and the Tables resources provide table display names.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        RcdFound58 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        m__PractitionerTypeOriginal = New Object
        IsModified = 0
        m_WhereString = ""
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Signature shared by the Updating and Updated events.
    ''' </summary>
    Public Delegate Sub PractitionerTypesUpdateEventHandler(ByVal sender As Object, ByVal e As PractitionerTypesEventArgs)

End Class
End Namespace
