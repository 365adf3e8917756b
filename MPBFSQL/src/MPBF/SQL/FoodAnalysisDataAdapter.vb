' Loads a four-level hierarchy of food groups, their categories, the foods in each category and
' each food's serve sizes from SQL Server into a typed FoodAnalysisDataSet, and writes edits of
' that set back. A load first reads the requested groups (all of them, one key or one page) and
' then runs one joined query per lower level, limited to those same groups, so four SELECTs fill
' the whole tree. Saving walks the changed group rows and, inside each one, the matching changed
' child rows. Parents are inserted or updated before their children and children are deleted
' before their parent, all in one transaction, with an optimistic check against the values first
' read. Each level's current row, open reader, found flag and statement mode live in instance
' fields shared by the private steps. For that reason every loading, counting or saving entry
' point, directly or through the overload it calls, resets them with InitializeMembers first and
' disposes the data store with Cleanup at the end.
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Globalization
Imports System.Threading

Namespace MPBF.SQL
#Region " FoodAnalysisDataAdapter(s) "

    ''' <summary>
    ''' Serves both the untyped IDataAdapter contract and IFoodAnalysisDataAdapter. Several members
    ''' implement both at once, so a caller holding either interface reaches the same load and save
    ''' paths.
    ''' </summary>
    Public Class FoodAnalysisDataAdapter
        Implements IDataAdapter

        Implements IFoodAnalysisDataAdapter

#Region " Deklarit Designer 2.0 Generated Code "

        ''' <summary>
        ''' The typed set the running operation fills or saves. InitializeMembers replaces it with a
        ''' new empty set, so every public method assigns it from its own argument only after that
        ''' call.
        ''' </summary>
        Private FoodAnalysisSet As FoodAnalysisDataSet

        ''' <summary>
        ''' Passed to GetReadWriteConnection by every load, count and save. If it is still Nothing
        ''' when Initialize runs, it is taken from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Current serve-size row. During a load it is the detached row being filled from the
        ''' reader. During a save it is the row being written, or its clone when the row is deleted.
        ''' </summary>
        Private rowServeSize As FoodAnalysisDataSet.ServeSizeRow
        ''' <summary>
        ''' Current food row, used the same way as rowServeSize. ProcessNestedLevelFood overwrites
        ''' it for every food it visits, so its value is only meaningful inside one step.
        ''' </summary>
        Private rowFood As FoodAnalysisDataSet.FoodRow
        ''' <summary>
        ''' Current category row. ProcessNestedLevelFood compares each food's category key against
        ''' it to decide which foods belong to the category being written.
        ''' </summary>
        Private rowFoodCategory As FoodAnalysisDataSet.FoodCategoryRow
        Private rowFoodGroups As FoodAnalysisDataSet.FoodGroupsRow

        ''' <summary>
        ''' Lets a caller enlist the adapter in an existing transaction before calling Fill,
        ''' FillPage, GetRecordCount or Update. The value is handed to GetReadWriteConnection on
        ''' each of those calls.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns Passthrough whatever was assigned, because the setter discards its
        ''' value. Mapping behaviour cannot be changed through this property.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns Ignore regardless of assignment, because the setter keeps nothing.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read builds and returns a fresh, empty DataTableMappingCollection. Mappings added
        ''' to the returned object are therefore gone on the next read, and the load paths never
        ''' consult them.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get

                Dim tableMappingsValue As System.Data.Common.DataTableMappingCollection = New System.Data.Common.DataTableMappingCollection
                TableMappings = tableMappingsValue
            End Get
        End Property

        ''' <summary>
        ''' Runs no query and ignores schemaType. It returns the tables the passed DataSet already
        ''' holds, in their collection order.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' The upper bound is Count - 1. An empty DataSet (Count 0) therefore gives a
            ' zero-length array and an empty result, not an error.
            Dim list(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(list, 0)
            Return list
        End Function

        ''' <summary>
        ''' Takes the group key from the record's FoodGroupID column and delegates to the keyed
        ''' Fill. The record must expose that column, and the value goes through CStr before use.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As FoodAnalysisDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return [Fill](dataSet, CStr(dataRecord("FoodGroupID")))
        End Function

        ''' <summary>
        ''' Same delegation as the IDataRecord overload, for a DataRow that has a FoodGroupID
        ''' column. This makes it easy to reload the group behind a row already held.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As FoodAnalysisDataSet, ByVal dataRecord As DataRow) As Integer
            Return [Fill](dataSet, CStr(dataRecord("FoodGroupID")))
        End Function

        ''' <summary>
        ''' Loads one group with all its categories, foods and serve sizes. The return value is
        ''' always 0; success is signalled by not throwing.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As FoodAnalysisDataSet, ByVal foodGroupID As String) As Integer Implements IFoodAnalysisDataAdapter.Fill

            ' FillByFoodGroupID returns False when no group row matched. The failure then surfaces
            ' as FoodGroupsNotFoundException, whose text is the "inex" resource filled with the
            ' localized FoodGroups table name.
            If Not FillByFoodGroupID(dataSet, foodGroupID) Then
                Throw New FoodGroupsNotFoundException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("inex"), resourceManagerTables.GetString("FoodGroups")))
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Returns 0 whether it loaded one group through the parameter or every group.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As FoodAnalysisDataSet) As Integer Implements IFoodAnalysisDataAdapter.Fill

            ' Once GetFillParameters has created fillDataParameters, this overload fills
            ' the single group whose key is in that parameter's Value. A Value of Nothing loads
            ' every group.
            If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Adaptor was constructed without command, arguments provided directly by DataSet
                ' Each call to a Fill is based on a unique argument
                [Fill](dataSet, fillDataParameters(0).Value.ToString)
            Else
                ' The Finally makes sure Cleanup disposes the data store even when a query or
                ' AcceptChanges throws part way through the tree.
                Try
                    ' Resets all per-operation fields and creates the data store that the next
                    ' line opens a connection from.
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    ' Assigned after InitializeMembers, because that call replaced FoodAnalysisSet
                    ' with an empty set of its own.
                    FoodAnalysisSet = dataSet

                    ' A startRow of 0 with maxRows -1 takes the unpaged branch of every query
                    ' builder, so all groups and all their descendants are read.
                    LoadChildFoodgroups(0, -1)
                    ' Marks every loaded row Unchanged. A later Update on this set then writes
                    ' only rows edited after the load, not the rows just read.
                    FoodAnalysisSet.AcceptChanges()

                Finally
                    ' Disposes the data store created by InitializeMembers, ending the connection
                    ' use of this call.
                    Cleanup()
                End Try

            End If

            Return 0
        End Function

        ''' <summary>
        ''' Loads the group whose FoodGroupID equals foodGroupID, plus its descendants, into
        ''' dataSet. It returns True when the group was found and False otherwise, instead of
        ''' throwing.
        ''' </summary>
        Public Overridable Function FillByFoodGroupID(ByVal dataSet As FoodAnalysisDataSet, ByVal foodGroupID As String) As Boolean Implements IFoodAnalysisDataAdapter.FillByFoodGroupID

            ' Runs before the Try. The data store that Cleanup disposes therefore exists only once
            ' this call has completed.
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.FoodAnalysisSet = dataSet
                ' A detached row that only carries the key. ScanByFoodGroupID binds @FoodGroupID
                ' from it, and if a record comes back the scan fills this same row and adds it to
                ' the table.
                Me.rowFoodGroups = FoodAnalysisSet.FoodGroups.NewFoodGroupsRow
                ' The key may be shorter than the fixed-length column; the database compares it
                ' against the padded stored value.
                Me.rowFoodGroups.FoodGroupID = foodGroupID

                ' startRow 0 and maxRows -1 make the keyed query unpaged, so at most the one
                ' matching group is read.
                LoadByFoodGroupID(0, -1)
                FoodAnalysisSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            ' RcdFound34 holds what LoadDataFoodgroups left there: 1 when at least one group row
            ' was added, 0 when the key matched nothing.
            If RcdFound34 = 0 Then
                Return False
            End If

            Return True
        End Function

#End Region

#Region " Fill handling when a DataSet is passed as argument "

        ''' <summary>
        ''' A DataSet of any other type is filled through a new typed set that is then merged into
        ''' it.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IFoodAnalysisDataAdapter.Fill
            ' TryCast yields Nothing both for a DataSet of another type and for a Nothing
            ' argument. Both of those take the Else branch.
            Me.FoodAnalysisSet = TryCast(dataSet, FoodAnalysisDataSet)
            If Me.FoodAnalysisSet IsNot Nothing Then
                ' A typed set is filled in place through the overload that honours
                ' fillDataParameters.
                Return Fill(Me.FoodAnalysisSet)
            Else
                ' A private typed set receives the rows first, because the load steps add rows
                ' through the typed table methods.
                Me.FoodAnalysisSet = New FoodAnalysisDataSet
                Fill(Me.FoodAnalysisSet)
                ' DataSet.Merge copies the typed set's tables and rows into the caller's set. When
                ' the argument was Nothing, this line is where the call fails, after the database
                ' has already been read.
                dataSet.Merge(Me.FoodAnalysisSet)
                ' Returns 0 here as well, not the number of rows merged.
                Return 0
            End If
        End Function

#End Region

#Region " FillPage handling from the DataSet using maxRows and starting position "

        ''' <summary>
        ''' Loads one page of groups, ordered by FoodGroupID, together with all of their
        ''' descendants. startRow is the number of groups to skip and maxRows the page size. For
        ''' example, startRow 20 and maxRows 10 load groups 21 to 30. A negative maxRows loads every
        ''' group and startRow is then ignored.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As FoodAnalysisDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodAnalysisDataAdapter.FillPage

            ' Called outside the Try, as in FillByFoodGroupID, so Cleanup only runs once the data
            ' store has been created.
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.FoodAnalysisSet = dataSet

                ' The same startRow and maxRows are passed down to every child query, so the
                ' categories, foods and serve sizes are limited to the groups on this page.
                LoadChildFoodgroups(startRow, maxRows)
                ' Clears the Added state of the page just read, so a following Update does not try
                ' to insert it again.
                Me.FoodAnalysisSet.AcceptChanges()

            Finally
                Cleanup()
            End Try

            Return 0
        End Function

#End Region

#Region " GetRecordCount Methods "

        ''' <summary>
        ''' Returns how many rows the FoodGroups table holds. Categories, foods and serve sizes are
        ''' not counted, and no page or key applies.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IFoodAnalysisDataAdapter.GetRecordCount

            Dim intCount As Integer
            Try
                InitializeMembers()
                ' Initialization runs inside the Try, so Cleanup is reached even if creating the
                ' data store or counting fails.
                intCount = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
            Return intCount
        End Function

        ''' <summary>
        ''' Opens its own connection and runs a COUNT(*) over FoodGroups. The caller is expected to
        ''' have run InitializeMembers so that dsDefault exists.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' NOLOCK reads without taking shared locks, so the count can include rows written by
            ' transactions that have not yet committed.
            cmFoodGroupsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [FoodGroups] WITH (NOLOCK) ", False)
            FoodGroupsSelect1 = cmFoodGroupsSelect1.FetchData
            ' Column 0 is read straight after FetchData, which the code relies on to leave the
            ' reader on the first row. A null first column is reported as 0 instead of raising.
            If FoodGroupsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = FoodGroupsSelect1.GetInt32(0)
            End If
            ' The reader is closed before returning, so the connection is free for the Cleanup
            ' that follows in GetRecordCount.
            FoodGroupsSelect1.Close()

            Return recordCount
        End Function

#End Region

#Region " GetFillParameters "

        ''' <summary>
        ''' Created on first use by GetFillParameters and kept for the adapter's lifetime. Whatever
        ''' the caller puts in element 0's Value chooses, in Fill(FoodAnalysisDataSet), the single
        ''' group to load.
        ''' </summary>
        Private fillDataParameters() As System.Data.Common.DbParameter
        ''' <summary>
        ''' The FoodGroups column list, with alias TM1, used by the group queries.
        ''' ScanLoadFoodgroups reads ordinal 0 as the key and ordinal 1 as the name, so the order
        ''' here must stay in step with it.
        ''' </summary>
        Private readonly m_SelectString34 As String = "TM1.[FoodGroupID], TM1.[FoodGroup]"

        ''' <summary>
        ''' Returns one parameter named FoodGroupID. The same array instance comes back on every
        ''' call, so a Value set on it stays in place for later Fill calls on this adapter.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                ' The parameter object comes from the SqlClient provider factory, matching the
                ' provider name that InitializeMembers gives the data store.
                Dim dbFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim paramFacilityVars1 As System.Data.Common.DbParameter = dbFactory.CreateParameter
                paramFacilityVars1.ParameterName = "FoodGroupID"
                ' Typed as a fixed-length ANSI string, like the @FoodGroupID parameters of the SQL
                ' commands. No size is set on this one.
                paramFacilityVars1.DbType = DbType.AnsiStringFixedLength

                ' Cached in the field, so the if-Nothing test above is true only on the first
                ' call.
                fillDataParameters = New System.Data.Common.DbParameter() {paramFacilityVars1}
            End If
            Return fillDataParameters
        End Function
#End Region

#Region " Update handling "

        ''' <summary>
        ''' Writes every changed group, with its nested rows, in one transaction. A DataSet of
        ''' another type, like Nothing, raises ArgumentException.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IFoodAnalysisDataAdapter.Update

            ' The local loop variable has the same name as the field. Each row is copied into
            ' Me.rowFoodGroups, because the Read, Insert, Update and Delete steps work on the
            ' field.
            Dim rowFoodGroups As FoodAnalysisDataSet.FoodGroupsRow

            InitializeMembers()
            ' A DataSet of any other type becomes Nothing here and is rejected further down.
            Me.FoodAnalysisSet = TryCast(dataSet, FoodAnalysisDataSet)

            ' The connection is taken before the type test. On the rejection path, Cleanup
            ' therefore still runs before the ArgumentException is thrown.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Me.FoodAnalysisSet IsNot Nothing Then

                Try

                    ' Every statement of this call runs inside this one transaction, so a failure
                    ' at any level undoes the earlier statements as well.
                    connDefault.BeginTransaction()
                    ' Enumerating the table's rows also visits rows in the Deleted state, which is
                    ' how deletions reach the Delete step.
                    For Each rowFoodGroups In Me.FoodAnalysisSet.FoodGroups
                        Me.rowFoodGroups = rowFoodGroups

                        ' Child rows are reached only through a changed group row, via
                        ' ProcessLevelFoodgroups or Delete. A changed category, food or serve size
                        ' is therefore written only in a pass where its group row is itself
                        ' reported as changed.
                        If Helpers.IsRowChanged(Me.rowFoodGroups) Then

                            ' Sets Gx_mode from the row state, captures the original FoodGroup for
                            ' the concurrency check, and sets _Gxremove. For a deleted row it also
                            ' swaps in a clone.
                            ReadRowFoodgroups()
                            ' Added is tested before _Gxremove. A row that is both new and removed
                            ' is never Deleted in ADO.NET, so the order cannot mix the two cases
                            ' up.
                            If Me.rowFoodGroups.RowState = DataRowState.Added Then

                                InsertFoodgroups()

                            ElseIf _Gxremove Then

                                ' Deletes the group's changed child rows first and the group
                                ' itself last.
                                Delete()

                            Else
                                ' Updates the group name and then walks its changed categories.
                                UpdateFoodgroups()

                            End If
                        End If
                    Next
                    ' Committed only after every group and its nested changes have been written
                    ' without error.
                    connDefault.Commit()
                    ' Resets every row's state only after the commit. Calling Update again on the
                    ' same set then sends nothing twice.
                    dataSet.AcceptChanges()

                Catch ex As Exception
                    ' Undoes all statements of this call. The DataSet keeps its row states,
                    ' because AcceptChanges was not reached, so the set can be corrected and
                    ' submitted again. ServeSizeID values already copied into inserted rows stay
                    ' in the set.
                    connDefault.Rollback()
                    ' The caller receives the same exception object that stopped the save.
                    Throw ex
                Finally
                    Cleanup()
                End Try

            Else
                Cleanup()
                ' The message comes from the shared resource manager under the key "nulldset".
                Throw New ArgumentException(m_resourceManager.GetString("nulldset"))
            End If

            ' Returns 0 rather than the number of rows written.
            Return 0
        End Function

#End Region

#Region " ServeSize "

#Region "Event load children "
        ''' <summary>
        ''' Appends the row just filled from the reader to the ServeSize table.
        ''' </summary>
        Private Sub LoadRowServesize()
            AddRowServesize()
        End Sub
#End Region

#Region "Event Read Data "

        ''' <summary>
        ''' Prepares rowServeSize for writing. It derives Gx_mode from the row state, stores the
        ''' values the optimistic check compares against, and flags removal.
        ''' </summary>
        Private Sub ReadRowServesize()

            Me.Gx_mode = Mode.FromRowState(rowServeSize.RowState)
            ' Rows in the Added state have no Original version. For them the current values are
            ' captured instead, and the concurrency check skips inserts anyway.
            If rowServeSize.RowState <> DataRowState.Added Then
                Me.m__FoodIDOriginal = rowServeSize("FoodID", DataRowVersion.Original)
                Me.m__MeasureOriginal = rowServeSize("Measure", DataRowVersion.Original)
                Me.m__GramWeightOriginal = rowServeSize("GramWeight", DataRowVersion.Original)

            Else
                Me.m__FoodIDOriginal = rowServeSize("FoodID")
                Me.m__MeasureOriginal = rowServeSize("Measure")
                Me.m__GramWeightOriginal = rowServeSize("GramWeight")
            End If

            ' Serve sizes use their own removal flag, so processing them cannot overwrite the
            ' _Gxremove that the three upper levels share.
            Me._Gxremove85 = (rowServeSize.RowState = DataRowState.Deleted)

            If Me._Gxremove85 Then
                ' A Deleted row's current values cannot be read. The later key lookup and the
                ' delete work on the row that DataSetUtil.CloneOriginalDataRow returns instead.
                rowServeSize = CType(DataSetUtil.CloneOriginalDataRow(rowServeSize), FoodAnalysisDataSet.ServeSizeRow)
            End If

        End Sub

#End Region

#Region "Event Check Optimistic Concurrency "

        ''' <summary>
        ''' Applies to updates and deletes. It re-reads the stored serve size under an update lock
        ''' and throws if the row is locked, gone, or differs from the captured originals.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyServesize()

            If Not (Gx_mode = StatementType.Insert) Then
                Dim cmServesize As ReadWriteCommand
                ' UPDLOCK keeps the row locked for update until the transaction ends, so no other
                ' writer can change it between this check and the write that follows.
                cmServesize = connDefault.GetCommand("SELECT [FoodID], [ServeSizeID], [Measure], [GramWeight] FROM [ServeSize] WITH (UPDLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)
                ' Parameters are added only when the command has none. A command object returned
                ' with parameters already attached is reused as it is.
                If (cmServesize.IDbCommand.Parameters.Count = 0) Then
                    cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
                End If

                ' The key comes from rowServeSize, which for a deleted row is the clone holding
                ' its original values.
                cmServesize.SetParameter(0, rowServeSize("ServeSizeID"))
                Dim ServeSizeDataReader As IDataReader
                ServeSizeDataReader = cmServesize.FetchData
                ' When the row is held by someone else, the reader is closed first and
                ' ServeSizeDataLockedException is raised with the localized table name.
                If cmServesize.Locked Then
                    ServeSizeDataReader.Close()
                    Throw New ServeSizeDataLockedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("lock"), resourceManagerTables.GetString("ServeSize")))
                Else

                    ' Compares FoodID at ordinal 0, Measure at 2 and GramWeight at 3 with the
                    ' captured originals; the key at ordinal 1 is not compared. If Measure was
                    ' read as "1 cup" and is now stored as "2 cups", or the row no longer exists,
                    ' the check fails.
                    If (Not cmServesize.HasMoreRows) OrElse (Not StringUtil.ObjectStringEquals(m__FoodIDOriginal, dsDefault.Db.GetString(ServeSizeDataReader, 0))) OrElse (Not StringUtil.ObjectStringEquals(m__MeasureOriginal, dsDefault.Db.GetString(ServeSizeDataReader, 2))) OrElse (Not m__GramWeightOriginal.Equals(dsDefault.Db.GetDecimal(ServeSizeDataReader, 3))) Then

                        ServeSizeDataReader.Close()
                        ' The "waschg" resource is formatted with the localized ServeSize table
                        ' name.
                        Throw New ServeSizeDataChangedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("waschg"), resourceManagerTables.GetString("ServeSize")))

                    End If
                End If
                ' Closes the reader on the success path, so the following INSERT, UPDATE or DELETE
                ' can use the connection.
                ServeSizeDataReader.Close()
            End If

        End Sub

#End Region

#Region "Event Insert "

        ''' <summary>
        ''' Inserts rowServeSize and copies the identity value the database assigns back into the
        ''' row. ProcessNestedLevelServesize sets Gx_mode to Insert first, which turns the
        ''' concurrency check into a no-op.
        ''' </summary>
        Private Sub InsertServesize()
            Dim cmServesize As ReadWriteCommand
            CheckOptimisticConcurrencyServesize()

            ' Raises ServeSizeUpdating before any SQL runs, passing the current row and Gx_mode.
            AfterConfirmServesize()
            ' ServeSizeID is left out of the column list because the database generates it.
            ' SCOPE_IDENTITY() in the same batch returns the value produced by this insert.
            cmServesize = connDefault.GetCommand("INSERT INTO [ServeSize] ([FoodID], [Measure], [GramWeight]) VALUES (@FoodID, @Measure, @GramWeight); SELECT SCOPE_IDENTITY()", False)
            If (cmServesize.IDbCommand.Parameters.Count = 0) Then
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Measure", DbType.AnsiString, 255))
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GramWeight", DbType.Decimal))
            End If
            cmServesize.ErrorMask = cmServesize.ErrorMask Or CType(16, Deklarit.Data.ErrorMask)
            cmServesize.SetParameter(0, rowServeSize("FoodID"))
            cmServesize.SetParameter(1, rowServeSize("Measure"))
            cmServesize.SetParameter(2, rowServeSize("GramWeight"))

            Dim ServeSizeDataReader As IDataReader
            ServeSizeDataReader = cmServesize.FetchData
            ' SCOPE_IDENTITY() comes back as a numeric value, hence GetDecimal followed by
            ' Convert.ToInt32. If the database assigns 1042, the row's ServeSizeID becomes 1042
            ' before the Updated event fires.
            rowServeSize.ServeSizeID = Convert.ToInt32(ServeSizeDataReader.GetDecimal(0))
            ServeSizeDataReader.Close()

            ' Raised only after the row holds its database key, so handlers see the final
            ' ServeSizeID.
            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Insert))

        End Sub

#End Region

#Region "Event Update "

        ''' <summary>
        ''' Rewrites the three non-key columns of the serve size identified by rowServeSize's
        ''' ServeSizeID, after the optimistic check has passed.
        ''' </summary>
        Private Sub UpdateServesize()
            Dim cmServesize As ReadWriteCommand

            CheckOptimisticConcurrencyServesize()

            AfterConfirmServesize()
            ' ServeSizeID appears only in the WHERE clause, so this path cannot change a row's
            ' key.
            cmServesize = connDefault.GetCommand("UPDATE [ServeSize] SET [FoodID]=@FoodID, [Measure]=@Measure, [GramWeight]=@GramWeight " & _
             " WHERE [ServeSizeID] = @ServeSizeID", False)
            If (cmServesize.IDbCommand.Parameters.Count = 0) Then
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@Measure", DbType.AnsiString, 255))
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GramWeight", DbType.Decimal))
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If
            cmServesize.SetParameter(0, rowServeSize("FoodID"))
            cmServesize.SetParameter(1, rowServeSize("Measure"))
            cmServesize.SetParameter(2, rowServeSize("GramWeight"))
            ' Index 3 binds the fourth parameter added above. The indices must follow the order in
            ' which the parameters were added.
            cmServesize.SetParameter(3, rowServeSize("ServeSizeID"))
            cmServesize.ExecuteStmt()

            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Update))

        End Sub

#End Region

#Region "Event Delete "

        ''' <summary>
        ''' Deletes one serve size. A foreign-key conflict is explained through
        ''' CheckDeleteErrorsServesize, and afterwards the row is marked deleted in the DataSet.
        ''' </summary>
        Private Sub DeleteServesize()

            ' Forces Delete mode so that the concurrency check runs and ServeSizeUpdating reports
            ' a delete.
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyServesize()

            AfterConfirmServesize()

            Dim cmServesize As ReadWriteCommand
            cmServesize = connDefault.GetCommand("DELETE FROM [ServeSize] " & _
            " WHERE [ServeSizeID] = @ServeSizeID", False)
            If (cmServesize.IDbCommand.Parameters.Count = 0) Then
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If
            cmServesize.ErrorMask = cmServesize.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
            cmServesize.SetParameter(0, rowServeSize("ServeSizeID"))

            cmServesize.ExecuteStmt()
            ' After a foreign-key error the referencing ClientFoodAnalysis rows are looked up to
            ' raise a specific exception. If that lookup finds none, the method carries on and
            ' raises the Updated event.
            If cmServesize.ForeignKeyError Then
                CheckDeleteErrorsServesize()
            End If

            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Delete))
            ' Called on rowServeSize, which for a deleted row is the clone made in
            ' ReadRowServesize, not the row being enumerated.
            rowServeSize.Delete()

            sMode65 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode65

        End Sub

#End Region

#Region "Event Check Delete Errors "

        ''' <summary>
        ''' Checks whether any ClientFoodAnalysis row still refers to the serve size being deleted,
        ''' and throws ClientFoodAnalysisInvalidDeleteException if so.
        ''' </summary>
        Private Sub CheckDeleteErrorsServesize()

            Dim ServeSizeDataReader As IDataReader
            Dim cmServesize As ReadWriteCommand
            ' TOP 1 is enough because only the existence of a reference matters, not how many
            ' there are.
            cmServesize = connDefault.GetCommand("SELECT TOP 1 [ClientFoodAnalysisGUID] FROM [ClientFoodAnalysis] WITH (NOLOCK) WHERE [ServeSizeID] = @ServeSizeID ", False)
            If (cmServesize.IDbCommand.Parameters.Count = 0) Then
                cmServesize.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ServeSizeID", DbType.Int32))
            End If

            cmServesize.SetParameter(0, rowServeSize("ServeSizeID"))

            ServeSizeDataReader = cmServesize.FetchData
            If cmServesize.HasMoreRows Then
                ServeSizeDataReader.Close()
                ' The "del" resource is formatted here with a fixed table name and without an
                ' explicit culture.
                Throw New ClientFoodAnalysisInvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "ClientFoodAnalysis"))
            End If
            ServeSizeDataReader.Close()

        End Sub

#End Region

#Region "Event Scan Start/Load/Next/End "

        ''' <summary>
        ''' Opens a reader over the serve sizes of the single food named by rowServeSize's FoodID,
        ''' ordered by key, and loads the first record into that row.
        ''' </summary>
        Private Sub ScanStartServesize()

            cmServeSizeSelect2 = connDefault.GetCommand("SELECT [FoodID], [ServeSizeID], [Measure], [GramWeight] FROM [ServeSize] WITH (NOLOCK) WHERE [FoodID] = @FoodID ORDER BY [ServeSizeID] ", False)
            If (cmServeSizeSelect2.IDbCommand.Parameters.Count = 0) Then
                cmServeSizeSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If
            cmServeSizeSelect2.SetParameter(0, rowServeSize("FoodID"))
            ServeSizeSelect2 = cmServeSizeSelect2.FetchData
            RcdFound65 = 0
            ScanLoadServesize()

        End Sub


        ''' <summary>
        ''' Builds, without running it, one query for the serve sizes of every selected group,
        ''' joining ServeSize to Food, FoodCategory and the group set. sCondition is the group
        ''' filter. The FROM clause splices in m_SubSelTopString38, which
        ''' SubLvlScanStartFoodcategory built earlier in the same scan from the same startRow,
        ''' maxRows and condition.
        ''' </summary>
        Private Sub SubLvlScanStartServesize(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereStringSub = ""

            ' A non-negative maxRows selects a paged group set and a negative one selects all
            ' groups. startRow 0 uses TOP, and any other start uses ROW_NUMBER.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    m_WhereString = sCondition
                    ' With maxRows 10, the groups are the first 10 FoodGroupIDs in key order, and
                    ' the serve sizes are joined to those IDs through alias TMX.
                    m_SubSelTopString65 = "(SELECT TOP " & maxRows.ToString & " TM1.[FoodGroupID] " & " FROM [FoodGroups]  TM1 " & m_WhereString & " ORDER BY TM1.[FoodGroupID] )"
                    scmdbuf = "SELECT T3.[FoodCategoryID], T1.[FoodID], T1.[ServeSizeID], T1.[Measure], T1.[GramWeight] FROM ((([ServeSize] T1 WITH (NOLOCK) INNER JOIN [Food] T2 WITH (NOLOCK) ON T2.[FoodID] = T1.[FoodID]) INNER JOIN [FoodCategory] T3 WITH (NOLOCK) ON T3.[FoodCategoryID] = T2.[FoodCategoryID]) INNER JOIN  " & m_SubSelTopString38 & "  TMX ON TMX.[FoodGroupID] = T3.[FoodGroupID]) ORDER BY T1.[ServeSizeID]"
                Else
                    m_WhereString = sCondition
                    ' The row number is 1-based, so startRow 20 and maxRows 10 keep DK_PAGENUM 21
                    ' to 30.
                    m_SubSelTopString65 = "( SELECT * FROM ( SELECT TM1.[FoodGroupID], ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[FoodGroupID] " & " ) AS DK_PAGENUM " & "  FROM [FoodGroups]  TM1 " & " " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ")"
                    scmdbuf = "SELECT T3.[FoodCategoryID], T1.[FoodID], T1.[ServeSizeID], T1.[Measure], T1.[GramWeight] FROM ((([ServeSize] T1 WITH (NOLOCK) INNER JOIN [Food] T2 WITH (NOLOCK) ON T2.[FoodID] = T1.[FoodID]) INNER JOIN [FoodCategory] T3 WITH (NOLOCK) ON T3.[FoodCategoryID] = T2.[FoodCategoryID]) INNER JOIN  " & m_SubSelTopString38 & "  TMX ON TMX.[FoodGroupID] = T3.[FoodGroupID]) ORDER BY T1.[ServeSizeID]"
                End If
            Else
                ' With no paging, the condition filters the joined FoodGroups table directly. It
                ' is " WHERE TM1.[FoodGroupID] = @FoodGroupID" for a keyed load and empty for a
                ' full load.
                m_WhereString = sCondition
                m_SubSelTopString65 = "[FoodGroups]"
                scmdbuf = "SELECT T3.[FoodCategoryID], T1.[FoodID], T1.[ServeSizeID], T1.[Measure], T1.[GramWeight] FROM ((([ServeSize] T1 WITH (NOLOCK) INNER JOIN [Food] T2 WITH (NOLOCK) ON T2.[FoodID] = T1.[FoodID]) INNER JOIN [FoodCategory] T3 WITH (NOLOCK) ON T3.[FoodCategoryID] = T2.[FoodCategoryID]) INNER JOIN  " & m_SubSelTopString38 & "  TM1 WITH (NOLOCK) ON TM1.[FoodGroupID] = T3.[FoodGroupID])" & m_WhereString & " ORDER BY T1.[ServeSizeID] "
            End If

            ' Only the command is created here. The caller binds @FoodGroupID if the condition
            ' needs it, and then SubLvlFetchServesize executes it.
            cmServeSizeSelect2 = connDefault.GetCommand(scmdbuf, False)

        End Sub

        ''' <summary>
        ''' Runs the prepared sub-level query and loads its first record into a fresh serve-size
        ''' row. RcdFound65 is set to 1 if a record exists.
        ''' </summary>
        Private Sub SubLvlFetchServesize()
            CreateNewRowServesize()
            ' FetchData is expected to set the command's HasMoreRows for the first record, which
            ' ScanLoadServesize tests.
            ServeSizeSelect2 = cmServeSizeSelect2.FetchData
            RcdFound65 = 0
            ScanLoadServesize()
        End Sub


        ''' <summary>
        ''' Read advances the reader and its result becomes HasMoreRows. ScanLoadServesize then
        ''' fills the current row only when a record was found.
        ''' </summary>
        Private Sub ScanNextServesize()

            cmServeSizeSelect2.HasMoreRows = ServeSizeSelect2.Read
            RcdFound65 = 0
            ScanLoadServesize()

        End Sub

        ''' <summary>
        ''' Advances past a record without copying it into a row, setting RcdFound65 to 1 if one
        ''' exists.
        ''' </summary>
        Private Sub SkipNextServesize()

            cmServeSizeSelect2.HasMoreRows = ServeSizeSelect2.Read
            RcdFound65 = 0
            If cmServeSizeSelect2.HasMoreRows Then
                RcdFound65 = 1
            End If

        End Sub

        ''' <summary>
        ''' Copies reader ordinals 1 to 4 into the row. This matches the sub-level query, whose
        ''' ordinal 0 is the category key and is not stored on serve sizes.
        ''' </summary>
        Private Sub ScanLoadServesize()
            Gx_mode = StatementType.Select

            If cmServeSizeSelect2.HasMoreRows Then
                RcdFound65 = 1
                rowServeSize("FoodID") = dsDefault.Db.GetString(ServeSizeSelect2, 1)
                rowServeSize("ServeSizeID") = dsDefault.Db.GetInt32(ServeSizeSelect2, 2)
                rowServeSize("Measure") = dsDefault.Db.GetString(ServeSizeSelect2, 3)
                rowServeSize("GramWeight") = dsDefault.Db.GetDecimal(ServeSizeSelect2, 4)
            End If

        End Sub

        ''' <summary>
        ''' Closes the serve-size reader, freeing the connection for the next statement.
        ''' </summary>
        Private Sub ScanEndServesize()

            ServeSizeSelect2.Close()

        End Sub

#End Region

#Region "Event After Confirm "

        ''' <summary>
        ''' Tells handlers a serve-size statement is about to run, passing the row and the current
        ''' Gx_mode.
        ''' </summary>
        Private Sub AfterConfirmServesize()

            OnServeSizeUpdating(New ServeSizeEventArgs(rowServeSize, Gx_mode))

        End Sub

#End Region

#Region "Event Add Row "

        ''' <summary>
        ''' Adds the detached row to its table. A row can join a table only once, so the load loops
        ''' create a new row after each add.
        ''' </summary>
        Private Sub AddRowServesize()

            FoodAnalysisSet.ServeSize.AddServeSizeRow(rowServeSize)

        End Sub

#End Region

#Region " Event Definitions "

        ''' <summary>
        ''' Raised after each successful insert, update or delete of a serve size, with the row and
        ''' statement type.
        ''' </summary>
        Public Event ServeSizeUpdated As ServeSizeUpdateEventHandler

        ''' <summary>
        ''' Fires the event only when at least one handler is attached.
        ''' </summary>
        Private Sub OnServeSizeUpdated(ByVal e As ServeSizeEventArgs)
            If Not ServeSizeUpdatedEvent Is Nothing Then
                RaiseEvent ServeSizeUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised just before each serve-size statement is sent, once its optimistic check has
        ''' passed.
        ''' </summary>
        Public Event ServeSizeUpdating As ServeSizeUpdateEventHandler

        Private Sub OnServeSizeUpdating(ByVal e As ServeSizeEventArgs)
            If Not ServeSizeUpdatingEvent Is Nothing Then
                RaiseEvent ServeSizeUpdating(Me, e)
            End If
        End Sub

#End Region


#End Region

#Region " Food "

#Region "Event load children "
        ''' <summary>
        ''' Appends the food row filled from the reader to the Food table.
        ''' </summary>
        Private Sub LoadRowFood()
            AddRowFood()
        End Sub
#End Region

#Region "Event Read Data "

        ''' <summary>
        ''' Prepares rowFood for writing. It sets Gx_mode from the row state and captures every
        ''' non-key column as the baseline for CheckOptimisticConcurrencyFood.
        ''' </summary>
        Private Sub ReadRowFood()

            Me.Gx_mode = Mode.FromRowState(rowFood.RowState)
            ' Unchanged or modified rows supply their Original version. Added rows supply current
            ' values because they have no original.
            If rowFood.RowState <> DataRowState.Added Then
                Me.m__FoodCategoryIDOriginal = rowFood("FoodCategoryID", DataRowVersion.Original)
                Me.m__FoodNameOriginal = rowFood("FoodName", DataRowVersion.Original)
                Me.m__MOISOriginal = rowFood("MOIS", DataRowVersion.Original)
                Me.m__ENERGYOriginal = rowFood("ENERGY", DataRowVersion.Original)
                Me.m__ENERGYDFOriginal = rowFood("ENERGYDF", DataRowVersion.Original)
                Me.m__PROTOriginal = rowFood("PROT", DataRowVersion.Original)
                Me.m__FATOriginal = rowFood("FAT", DataRowVersion.Original)
                Me.m__CHOOriginal = rowFood("CHO", DataRowVersion.Original)
                Me.m__TOTSUGOriginal = rowFood("TOTSUG", DataRowVersion.Original)
                Me.m__STARCHOriginal = rowFood("STARCH", DataRowVersion.Original)
                Me.m__DFUNOriginal = rowFood("DFUN", DataRowVersion.Original)
                Me.m__POriginal = rowFood("P", DataRowVersion.Original)
                Me.m__RETOriginal = rowFood("RET", DataRowVersion.Original)
                Me.m__CHOLOriginal = rowFood("CHOL", DataRowVersion.Original)
                Me.m__KOriginal = rowFood("K", DataRowVersion.Original)
                Me.m__CAOriginal = rowFood("CA", DataRowVersion.Original)
                Me.m__MGOriginal = rowFood("MG", DataRowVersion.Original)
                Me.m__FEOriginal = rowFood("FE", DataRowVersion.Original)
                Me.m__ZNOriginal = rowFood("ZN", DataRowVersion.Original)
                Me.m__RETEQOriginal = rowFood("RETEQ", DataRowVersion.Original)
                Me.m__BCAREQOriginal = rowFood("BCAREQ", DataRowVersion.Original)
                Me.m__B1Original = rowFood("B1", DataRowVersion.Original)
                Me.m__B2Original = rowFood("B2", DataRowVersion.Original)
                Me.m__NIACEQOriginal = rowFood("NIACEQ", DataRowVersion.Original)
                Me.m__B3Original = rowFood("B3", DataRowVersion.Original)
                Me.m__NIACDEROriginal = rowFood("NIACDER", DataRowVersion.Original)
                Me.m__FOLTOTOriginal = rowFood("FOLTOT", DataRowVersion.Original)
                Me.m__VITCOriginal = rowFood("VITC", DataRowVersion.Original)
                Me.m__ETOHMOriginal = rowFood("ETOHM", DataRowVersion.Original)
                Me.m__TOTSATFDOriginal = rowFood("TOTSATFD", DataRowVersion.Original)
                Me.m__TOTMONOFDOriginal = rowFood("TOTMONOFD", DataRowVersion.Original)
                Me.m__TOTPOLYFDOriginal = rowFood("TOTPOLYFD", DataRowVersion.Original)
                Me.m__SODIUMOriginal = rowFood("SODIUM", DataRowVersion.Original)

            Else
                Me.m__FoodCategoryIDOriginal = rowFood("FoodCategoryID")
                Me.m__FoodNameOriginal = rowFood("FoodName")
                Me.m__MOISOriginal = rowFood("MOIS")
                Me.m__ENERGYOriginal = rowFood("ENERGY")
                Me.m__ENERGYDFOriginal = rowFood("ENERGYDF")
                Me.m__PROTOriginal = rowFood("PROT")
                Me.m__FATOriginal = rowFood("FAT")
                Me.m__CHOOriginal = rowFood("CHO")
                Me.m__TOTSUGOriginal = rowFood("TOTSUG")
                Me.m__STARCHOriginal = rowFood("STARCH")
                Me.m__DFUNOriginal = rowFood("DFUN")
                Me.m__POriginal = rowFood("P")
                Me.m__RETOriginal = rowFood("RET")
                Me.m__CHOLOriginal = rowFood("CHOL")
                Me.m__KOriginal = rowFood("K")
                Me.m__CAOriginal = rowFood("CA")
                Me.m__MGOriginal = rowFood("MG")
                Me.m__FEOriginal = rowFood("FE")
                Me.m__ZNOriginal = rowFood("ZN")
                Me.m__RETEQOriginal = rowFood("RETEQ")
                Me.m__BCAREQOriginal = rowFood("BCAREQ")
                Me.m__B1Original = rowFood("B1")
                Me.m__B2Original = rowFood("B2")
                Me.m__NIACEQOriginal = rowFood("NIACEQ")
                Me.m__B3Original = rowFood("B3")
                Me.m__NIACDEROriginal = rowFood("NIACDER")
                Me.m__FOLTOTOriginal = rowFood("FOLTOT")
                Me.m__VITCOriginal = rowFood("VITC")
                Me.m__ETOHMOriginal = rowFood("ETOHM")
                Me.m__TOTSATFDOriginal = rowFood("TOTSATFD")
                Me.m__TOTMONOFDOriginal = rowFood("TOTMONOFD")
                Me.m__TOTPOLYFDOriginal = rowFood("TOTPOLYFD")
                Me.m__SODIUMOriginal = rowFood("SODIUM")
            End If

            ' _Gxremove is shared with the category and group levels. Callers test it straight
            ' after this call, before any nested processing can overwrite it.
            Me._Gxremove = (rowFood.RowState = DataRowState.Deleted)

            If Me._Gxremove Then
                ' The clone holds the original values of the deleted food, which the check and the
                ' DELETE read through rowFood.
                rowFood = CType(DataSetUtil.CloneOriginalDataRow(rowFood), FoodAnalysisDataSet.FoodRow)
            End If

        End Sub

#End Region

#Region "Event Check Extended Table "

        ''' <summary>
        ''' Rejects a food row if any nutrient column converts to zero, naming that column in
        ''' EmptyNotAllowedException. It runs for inserts and updates but not for deletes, and
        ''' before the INSERT or UPDATE is sent.
        ''' </summary>
        Private Sub CheckExtendedTableFood()
            ' For example, a row with MOIS 0 stops here with "MOIS" in the message. The later
            ' columns are not checked once one fails.
            If Convert.ToDecimal(rowFood.MOIS) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "MOIS"))
            End If
            ' Some messages use a display spelling, such as "Energy", "Fat" and "Sodium", rather
            ' than the column name.
            If Convert.ToDecimal(rowFood.ENERGY) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Energy"))
            End If
            If Convert.ToDecimal(rowFood.ENERGYDF) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "ENERGYDF"))
            End If
            If Convert.ToDecimal(rowFood.PROT) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "PROT"))
            End If
            If Convert.ToDecimal(rowFood.FAT) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Fat"))
            End If
            If Convert.ToDecimal(rowFood.CHO) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "CHO"))
            End If
            If Convert.ToDecimal(rowFood.TOTSUG) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "TOTSUG"))
            End If
            If Convert.ToDecimal(rowFood.STARCH) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "STARCH"))
            End If
            If Convert.ToDecimal(rowFood.DFUN) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "DFUN"))
            End If
            If Convert.ToDecimal(rowFood.P) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "P"))
            End If
            If Convert.ToDecimal(rowFood.RET) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "RET"))
            End If
            If Convert.ToDecimal(rowFood.CHOL) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "CHOL"))
            End If
            If Convert.ToDecimal(rowFood.K) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "K"))
            End If
            If Convert.ToDecimal(rowFood.CA) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "CA"))
            End If
            If Convert.ToDecimal(rowFood.MG) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "MG"))
            End If
            If Convert.ToDecimal(rowFood.FE) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "FE"))
            End If
            If Convert.ToDecimal(rowFood.ZN) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "ZN"))
            End If
            If Convert.ToDecimal(rowFood.RETEQ) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "RETEQ"))
            End If
            If Convert.ToDecimal(rowFood.BCAREQ) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "BCAREQ"))
            End If
            If Convert.ToDecimal(rowFood.B1) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "B1"))
            End If
            If Convert.ToDecimal(rowFood.B2) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "B2"))
            End If
            If Convert.ToDecimal(rowFood.NIACEQ) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "NIACEQ"))
            End If
            If Convert.ToDecimal(rowFood.B3) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "B3"))
            End If
            If Convert.ToDecimal(rowFood.NIACDER) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "NIACDER"))
            End If
            If Convert.ToDecimal(rowFood.FOLTOT) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "FOLTOT"))
            End If
            If Convert.ToDecimal(rowFood.VITC) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "VITC"))
            End If
            If Convert.ToDecimal(rowFood.ETOHM) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "ETOHM"))
            End If
            If Convert.ToDecimal(rowFood.TOTSATFD) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "TOTSATFD"))
            End If
            If Convert.ToDecimal(rowFood.TOTMONOFD) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "TOTMONOFD"))
            End If
            If Convert.ToDecimal(rowFood.TOTPOLYFD) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "TOTPOLYFD"))
            End If
            If Convert.ToDecimal(rowFood.SODIUM) = 0 Then
                ' Last of the checks. A food that passes has a non-zero value in every nutrient
                ' column.
                Throw New EmptyNotAllowedException(String.Format(m_resourceManager.GetString("notnullempty"), "Sodium"))
            End If
        End Sub

#End Region

#Region "Event Check Optimistic Concurrency "

        ''' <summary>
        ''' Re-reads the stored food under an update lock and compares every non-key column with the
        ''' originals from ReadRowFood. It throws if the row is locked, missing or different.
        ''' Inserts skip the check.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyFood()

            If Not (Gx_mode = StatementType.Insert) Then
                Dim cmFood As ReadWriteCommand
                ' Ordinals: FoodCategoryID 0, FoodID 1 (the key, never compared), FoodName 2, then
                ' the nutrient columns 3 to 33 in the same order as the comparisons below.
                cmFood = connDefault.GetCommand("SELECT [FoodCategoryID], [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [P], [RET], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM] FROM [Food] WITH (UPDLOCK) WHERE [FoodID] = @FoodID ", False)
                If (cmFood.IDbCommand.Parameters.Count = 0) Then
                    cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
                End If

                cmFood.SetParameter(0, rowFood("FoodID"))
                Dim FoodDataReader As IDataReader
                FoodDataReader = cmFood.FetchData
                If cmFood.Locked Then
                    FoodDataReader.Close()
                    Throw New FoodDataLockedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("lock"), resourceManagerTables.GetString("Food")))
                Else
                    ' Reset before the comparisons. Each of the following Ifs ORs its results into
                    ' this flag, so one mismatch anywhere makes the last If throw.
                    Me._Condition = False

                    ' The first batch covers a missing row, the category, the name and the first
                    ' three nutrients.
                    If (Not cmFood.HasMoreRows) OrElse (Not StringUtil.ObjectStringEquals(m__FoodCategoryIDOriginal, dsDefault.Db.GetString(FoodDataReader, 0))) OrElse (Not StringUtil.ObjectStringEquals(m__FoodNameOriginal, dsDefault.Db.GetString(FoodDataReader, 2))) OrElse (Not m__MOISOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 3))) OrElse (Not m__ENERGYOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 4))) OrElse (Not m__ENERGYDFOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 5))) Then

                        Me._Condition = True

                    End If

                    ' Once _Condition is True, OrElse short-circuits, so the remaining columns are
                    ' not read from the reader.
                    If Me._Condition OrElse (Not m__PROTOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 6))) OrElse (Not m__FATOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 7))) OrElse (Not m__CHOOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 8))) OrElse (Not m__TOTSUGOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 9))) OrElse (Not m__STARCHOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 10))) Then

                        Me._Condition = True

                    End If

                    If Me._Condition OrElse (Not m__DFUNOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 11))) OrElse (Not m__POriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 12))) OrElse (Not m__RETOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 13))) OrElse (Not m__CHOLOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 14))) OrElse (Not m__KOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 15))) Then

                        Me._Condition = True

                    End If

                    If Me._Condition OrElse (Not m__CAOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 16))) OrElse (Not m__MGOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 17))) OrElse (Not m__FEOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 18))) OrElse (Not m__ZNOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 19))) OrElse (Not m__RETEQOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 20))) Then

                        Me._Condition = True

                    End If

                    If Me._Condition OrElse (Not m__BCAREQOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 21))) OrElse (Not m__B1Original.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 22))) OrElse (Not m__B2Original.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 23))) OrElse (Not m__NIACEQOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 24))) OrElse (Not m__B3Original.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 25))) Then

                        Me._Condition = True

                    End If

                    If Me._Condition OrElse (Not m__NIACDEROriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 26))) OrElse (Not m__FOLTOTOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 27))) OrElse (Not m__VITCOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 28))) OrElse (Not m__ETOHMOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 29))) OrElse (Not m__TOTSATFDOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 30))) Then

                        Me._Condition = True

                    End If

                    ' The last batch decides. It closes the reader and raises
                    ' FoodDataChangedException if any batch found a difference.
                    If Me._Condition OrElse (Not m__TOTMONOFDOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 31))) OrElse (Not m__TOTPOLYFDOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 32))) OrElse (Not m__SODIUMOriginal.Equals(dsDefault.Db.GetDecimalNE(FoodDataReader, 33))) Then

                        FoodDataReader.Close()
                        Throw New FoodDataChangedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("waschg"), resourceManagerTables.GetString("Food")))

                    End If
                End If
                ' The success path closes the reader before the write statement that follows.
                FoodDataReader.Close()
            End If

        End Sub

#End Region

#Region "Event Insert "

        ''' <summary>
        ''' Inserts rowFood and then its changed serve sizes. The order is: concurrency check (a
        ''' no-op for Insert), nutrient validation, Updating event, INSERT, duplicate-key test,
        ''' Updated event, children.
        ''' </summary>
        Private Sub InsertFood()
            Dim cmFood As ReadWriteCommand
            CheckOptimisticConcurrencyFood()

            CheckExtendedTableFood()

            AfterConfirmFood()
            ' FoodID is supplied by the row, not generated, so a clash with an existing key is
            ' possible and is tested below.
            cmFood = connDefault.GetCommand("INSERT INTO [Food] ([FoodCategoryID], [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [P], [RET], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM]) VALUES (@FoodCategoryID, @FoodID, @FoodName, @MOIS, @ENERGY, @ENERGYDF, @PROT, @FAT, @CHO, @TOTSUG, @STARCH, @DFUN, @P, @RET, @CHOL, @K, @CA, @MG, @FE, @ZN, @RETEQ, @BCAREQ, @B1, @B2, @NIACEQ, @B3, @NIACDER, @FOLTOT, @VITC, @ETOHM, @TOTSATFD, @TOTMONOFD, @TOTPOLYFD, @SODIUM)", False)
            If (cmFood.IDbCommand.Parameters.Count = 0) Then
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodName", DbType.AnsiString, 350))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MOIS", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ENERGY", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ENERGYDF", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PROT", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FAT", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CHO", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTSUG", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@STARCH", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DFUN", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@P", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RET", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CHOL", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@K", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CA", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MG", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FE", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ZN", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RETEQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BCAREQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@B1", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@B2", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NIACEQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@B3", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NIACDER", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FOLTOT", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@VITC", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ETOHM", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTSATFD", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTMONOFD", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTPOLYFD", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SODIUM", DbType.Decimal))
            End If
            cmFood.ErrorMask = cmFood.ErrorMask Or CType(16, Deklarit.Data.ErrorMask)
            cmFood.SetParameter(0, rowFood("FoodCategoryID"))
            cmFood.SetParameter(1, rowFood("FoodID"))
            cmFood.SetParameter(2, rowFood("FoodName"))
            cmFood.SetParameterNumeric(3, rowFood("MOIS"))
            cmFood.SetParameterNumeric(4, rowFood("ENERGY"))
            cmFood.SetParameterNumeric(5, rowFood("ENERGYDF"))
            cmFood.SetParameterNumeric(6, rowFood("PROT"))
            cmFood.SetParameterNumeric(7, rowFood("FAT"))
            cmFood.SetParameterNumeric(8, rowFood("CHO"))
            cmFood.SetParameterNumeric(9, rowFood("TOTSUG"))
            cmFood.SetParameterNumeric(10, rowFood("STARCH"))
            cmFood.SetParameterNumeric(11, rowFood("DFUN"))
            cmFood.SetParameterNumeric(12, rowFood("P"))
            cmFood.SetParameterNumeric(13, rowFood("RET"))
            cmFood.SetParameterNumeric(14, rowFood("CHOL"))
            cmFood.SetParameterNumeric(15, rowFood("K"))
            cmFood.SetParameterNumeric(16, rowFood("CA"))
            cmFood.SetParameterNumeric(17, rowFood("MG"))
            cmFood.SetParameterNumeric(18, rowFood("FE"))
            cmFood.SetParameterNumeric(19, rowFood("ZN"))
            cmFood.SetParameterNumeric(20, rowFood("RETEQ"))
            cmFood.SetParameterNumeric(21, rowFood("BCAREQ"))
            cmFood.SetParameterNumeric(22, rowFood("B1"))
            cmFood.SetParameterNumeric(23, rowFood("B2"))
            cmFood.SetParameterNumeric(24, rowFood("NIACEQ"))
            cmFood.SetParameterNumeric(25, rowFood("B3"))
            cmFood.SetParameterNumeric(26, rowFood("NIACDER"))
            cmFood.SetParameterNumeric(27, rowFood("FOLTOT"))
            cmFood.SetParameterNumeric(28, rowFood("VITC"))
            cmFood.SetParameterNumeric(29, rowFood("ETOHM"))
            cmFood.SetParameterNumeric(30, rowFood("TOTSATFD"))
            cmFood.SetParameterNumeric(31, rowFood("TOTMONOFD"))
            cmFood.SetParameterNumeric(32, rowFood("TOTPOLYFD"))
            cmFood.SetParameterNumeric(33, rowFood("SODIUM"))
            cmFood.ExecuteStmt()
            ' A duplicate FoodID raises FoodDuplicateKeyException with the "noupdate" text, before
            ' the Updated event and before any child row is written.
            If cmFood.DupKey Then
                Throw New FoodDuplicateKeyException(m_resourceManager.GetString("noupdate"))
            End If
            OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Insert))
            ' Children go after the parent insert, so every new serve size refers to a food that
            ' already exists.
            ProcessLevelFood()

        End Sub

#End Region

#Region "Event Update "

        ''' <summary>
        ''' Updates every non-key column of the food, after the concurrency check and nutrient
        ''' validation, and then writes its changed serve sizes.
        ''' </summary>
        Private Sub UpdateFood()
            Dim cmFood As ReadWriteCommand

            CheckOptimisticConcurrencyFood()

            CheckExtendedTableFood()

            AfterConfirmFood()
            ' FoodID is only in the WHERE clause. If the key was edited in the DataSet, the
            ' concurrency check looks up the new value, and when no such food exists the update
            ' fails with FoodDataChangedException.
            cmFood = connDefault.GetCommand("UPDATE [Food] SET [FoodCategoryID]=@FoodCategoryID, [FoodName]=@FoodName, [MOIS]=@MOIS, [ENERGY]=@ENERGY, [ENERGYDF]=@ENERGYDF, [PROT]=@PROT, [FAT]=@FAT, [CHO]=@CHO, [TOTSUG]=@TOTSUG, [STARCH]=@STARCH, [DFUN]=@DFUN, [P]=@P, [RET]=@RET, [CHOL]=@CHOL, [K]=@K, [CA]=@CA, [MG]=@MG, [FE]=@FE, [ZN]=@ZN, [RETEQ]=@RETEQ, [BCAREQ]=@BCAREQ, [B1]=@B1, [B2]=@B2, [NIACEQ]=@NIACEQ, [B3]=@B3, [NIACDER]=@NIACDER, [FOLTOT]=@FOLTOT, [VITC]=@VITC, [ETOHM]=@ETOHM, [TOTSATFD]=@TOTSATFD, [TOTMONOFD]=@TOTMONOFD, [TOTPOLYFD]=@TOTPOLYFD, [SODIUM]=@SODIUM " & _
             " WHERE [FoodID] = @FoodID", False)
            If (cmFood.IDbCommand.Parameters.Count = 0) Then
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodName", DbType.AnsiString, 350))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MOIS", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ENERGY", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ENERGYDF", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PROT", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FAT", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CHO", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTSUG", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@STARCH", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DFUN", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@P", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RET", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CHOL", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@K", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CA", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MG", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FE", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ZN", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RETEQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@BCAREQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@B1", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@B2", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NIACEQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@B3", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NIACDER", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FOLTOT", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@VITC", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ETOHM", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTSATFD", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTMONOFD", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TOTPOLYFD", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SODIUM", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If
            cmFood.SetParameter(0, rowFood("FoodCategoryID"))
            cmFood.SetParameter(1, rowFood("FoodName"))
            cmFood.SetParameterNumeric(2, rowFood("MOIS"))
            cmFood.SetParameterNumeric(3, rowFood("ENERGY"))
            cmFood.SetParameterNumeric(4, rowFood("ENERGYDF"))
            cmFood.SetParameterNumeric(5, rowFood("PROT"))
            cmFood.SetParameterNumeric(6, rowFood("FAT"))
            cmFood.SetParameterNumeric(7, rowFood("CHO"))
            cmFood.SetParameterNumeric(8, rowFood("TOTSUG"))
            cmFood.SetParameterNumeric(9, rowFood("STARCH"))
            cmFood.SetParameterNumeric(10, rowFood("DFUN"))
            cmFood.SetParameterNumeric(11, rowFood("P"))
            cmFood.SetParameterNumeric(12, rowFood("RET"))
            cmFood.SetParameterNumeric(13, rowFood("CHOL"))
            cmFood.SetParameterNumeric(14, rowFood("K"))
            cmFood.SetParameterNumeric(15, rowFood("CA"))
            cmFood.SetParameterNumeric(16, rowFood("MG"))
            cmFood.SetParameterNumeric(17, rowFood("FE"))
            cmFood.SetParameterNumeric(18, rowFood("ZN"))
            cmFood.SetParameterNumeric(19, rowFood("RETEQ"))
            cmFood.SetParameterNumeric(20, rowFood("BCAREQ"))
            cmFood.SetParameterNumeric(21, rowFood("B1"))
            cmFood.SetParameterNumeric(22, rowFood("B2"))
            cmFood.SetParameterNumeric(23, rowFood("NIACEQ"))
            cmFood.SetParameterNumeric(24, rowFood("B3"))
            cmFood.SetParameterNumeric(25, rowFood("NIACDER"))
            cmFood.SetParameterNumeric(26, rowFood("FOLTOT"))
            cmFood.SetParameterNumeric(27, rowFood("VITC"))
            cmFood.SetParameterNumeric(28, rowFood("ETOHM"))
            cmFood.SetParameterNumeric(29, rowFood("TOTSATFD"))
            cmFood.SetParameterNumeric(30, rowFood("TOTMONOFD"))
            cmFood.SetParameterNumeric(31, rowFood("TOTPOLYFD"))
            cmFood.SetParameterNumeric(32, rowFood("SODIUM"))
            ' The key is bound last, at index 33, matching the order in which the parameters were
            ' added.
            cmFood.SetParameter(33, rowFood("FoodID"))
            cmFood.ExecuteStmt()

            OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Update))
            ' Children are matched against the food's current FoodID in
            ' ProcessNestedLevelServesize.
            ProcessLevelFood()

        End Sub

#End Region

#Region "Event Delete "

        ''' <summary>
        ''' Deletes a food. It first writes the food's changed serve sizes, which includes deleting
        ''' those marked deleted, and then deletes the food itself.
        ''' </summary>
        Private Sub DeleteFood()

            Gx_mode = StatementType.Delete

            ' Compares against the originals from ReadRowFood. rowFood is the clone of the deleted
            ' row at this point.
            CheckOptimisticConcurrencyFood()

            ' Only changed serve-size rows in the DataSet are written. Serve sizes still stored
            ' but not marked deleted remain, and they make the DELETE below fail on the foreign
            ' key.
            ProcessNestedLevelServesize()

            AfterConfirmFood()
            Dim cmFood As ReadWriteCommand
            cmFood = connDefault.GetCommand("DELETE FROM [Food] " & _
             " WHERE [FoodID] = @FoodID", False)
            If (cmFood.IDbCommand.Parameters.Count = 0) Then
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If
            cmFood.ErrorMask = cmFood.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
            cmFood.SetParameter(0, rowFood("FoodID"))

            cmFood.ExecuteStmt()
            If cmFood.ForeignKeyError Then
                ' A remaining reference raises InvalidDeleteException naming ServeSize, and the
                ' transaction in Update is then rolled back.
                Throw New Deklarit.InvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "ServeSize"))
            End If

            OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Delete))
            ' Marks the clone deleted, after the Updated event has been raised with it.
            rowFood.Delete()

            sMode33 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode33

        End Sub

#End Region

#Region "Event Process Nested Tables "

        ''' <summary>
        ''' For the food in rowFood, finds every changed serve-size row that belongs to it and
        ''' inserts, deletes or updates it. Each call scans the whole ServeSize table, so the work
        ''' grows with foods times serve sizes.
        ''' </summary>
        Private Sub ProcessNestedLevelServesize()

            For Each row As DataRow In FoodAnalysisSet.ServeSize

                ' Process the row depending in its state
                rowServeSize = CType(row, FoodAnalysisDataSet.ServeSizeRow)
                Dim bIsFound As Boolean
                ' Unchanged serve sizes are skipped, so they produce no statement even when their
                ' food is deleted.
                If Helpers.IsRowChanged(rowServeSize) Then
                    If rowServeSize.RowState <> DataRowState.Deleted Then
                        ' Both keys are trimmed of trailing spaces because fixed-length columns
                        ' come back padded. "01001   " therefore matches "01001". The comparison
                        ' is case-sensitive, so "01001a" does not match "01001A".
                        bIsFound = (String.Compare(rowServeSize.FoodID.TrimEnd(Space(1)), rowFood.FoodID.TrimEnd(Space(1)), False, CultureInfo.CurrentCulture) = 0)
                    Else
                        ' A deleted row's current values cannot be read, so its Original FoodID is
                        ' compared with Equals. That comparison does no trimming and needs the
                        ' exact stored value.
                        bIsFound = rowServeSize("FoodID", DataRowVersion.Original).Equals(rowFood.FoodID)
                    End If
                    If bIsFound Then
                        ReadRowServesize()
                        ' Tested on rowServeSize after ReadRowServesize, which for a deleted row
                        ' has already swapped in the clone.
                        If rowServeSize.RowState = DataRowState.Added Then

                            ' Gx_mode is set explicitly before each call, because Insert, Update
                            ' and Delete decide on the concurrency check and report their mode
                            ' from it.
                            Gx_mode = StatementType.Insert
                            InsertServesize()

                        ElseIf _Gxremove85 Then

                            Gx_mode = StatementType.Delete
                            DeleteServesize()

                        Else
                            Gx_mode = StatementType.Update
                            UpdateServesize()
                        End If
                    End If
                End If
            Next

        End Sub
#End Region

#Region "Event Process Level (for definition) "

        ''' <summary>
        ''' Writes the food's changed serve sizes and then restores Gx_mode, which the nested
        ''' statements change, for the caller.
        ''' </summary>
        Private Sub ProcessLevelFood()

            sMode33 = Gx_mode
            ProcessNestedLevelServesize()

            Gx_mode = sMode33
        End Sub

#End Region

#Region "Event Scan Start/Load/Next/End "

        ''' <summary>
        ''' Opens a reader over the foods of the one category named by rowFood's FoodCategoryID and
        ''' loads the first record into rowFood.
        ''' </summary>
        Private Sub ScanStartFood()

            cmFoodSelect2 = connDefault.GetCommand("SELECT [FoodCategoryID], [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [P], [RET], [CHOL], [K], [CA], [MG], [FE], [ZN], [RETEQ], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM] FROM [Food] WITH (NOLOCK) WHERE [FoodCategoryID] = @FoodCategoryID ORDER BY [FoodID] ", False)
            If (cmFoodSelect2.IDbCommand.Parameters.Count = 0) Then
                cmFoodSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
            End If
            cmFoodSelect2.SetParameter(0, rowFood("FoodCategoryID"))
            FoodSelect2 = cmFoodSelect2.FetchData
            RcdFound33 = 0
            ScanLoadFood()

        End Sub


        ''' <summary>
        ''' Builds one query for the foods of every selected group, joining Food to FoodCategory and
        ''' the group set. The paging and condition rules are those of SubLvlScanStartServesize, and
        ''' the group subquery string is built here in m_SubSelTopString33.
        ''' </summary>
        Private Sub SubLvlScanStartFood(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereStringSub = ""

            If maxRows >= 0 Then
                If startRow = 0 Then
                    m_WhereString = sCondition
                    ' With startRow 0 and maxRows 10, only foods whose category belongs to one of
                    ' the first 10 groups by key are returned.
                    m_SubSelTopString33 = "(SELECT TOP " & maxRows.ToString & " TM1.[FoodGroupID] " & " FROM [FoodGroups]  TM1 " & m_WhereString & " ORDER BY TM1.[FoodGroupID] )"
                    scmdbuf = "SELECT T1.[FoodCategoryID], T1.[FoodID], T1.[FoodName], T1.[MOIS], T1.[ENERGY], T1.[ENERGYDF], T1.[PROT], T1.[FAT], T1.[CHO], T1.[TOTSUG], T1.[STARCH], T1.[DFUN], T1.[P], T1.[RET], T1.[CHOL], T1.[K], T1.[CA], T1.[MG], T1.[FE], T1.[ZN], T1.[RETEQ], T1.[BCAREQ], T1.[B1], T1.[B2], T1.[NIACEQ], T1.[B3], T1.[NIACDER], T1.[FOLTOT], T1.[VITC], T1.[ETOHM], T1.[TOTSATFD], T1.[TOTMONOFD], T1.[TOTPOLYFD], T1.[SODIUM] FROM (([Food] T1 WITH (NOLOCK) INNER JOIN [FoodCategory] T2 WITH (NOLOCK) ON T2.[FoodCategoryID] = T1.[FoodCategoryID]) INNER JOIN  " & m_SubSelTopString33 & "  TMX ON TMX.[FoodGroupID] = T2.[FoodGroupID]) ORDER BY T1.[FoodID]"
                Else
                    m_WhereString = sCondition
                    ' startRow 40 with maxRows 20 gives DK_PAGENUM 41 to 60, the same group page
                    ' that the group query itself loaded.
                    m_SubSelTopString33 = "( SELECT * FROM ( SELECT TM1.[FoodGroupID], ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[FoodGroupID] " & " ) AS DK_PAGENUM " & "  FROM [FoodGroups]  TM1 " & " " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ")"
                    scmdbuf = "SELECT T1.[FoodCategoryID], T1.[FoodID], T1.[FoodName], T1.[MOIS], T1.[ENERGY], T1.[ENERGYDF], T1.[PROT], T1.[FAT], T1.[CHO], T1.[TOTSUG], T1.[STARCH], T1.[DFUN], T1.[P], T1.[RET], T1.[CHOL], T1.[K], T1.[CA], T1.[MG], T1.[FE], T1.[ZN], T1.[RETEQ], T1.[BCAREQ], T1.[B1], T1.[B2], T1.[NIACEQ], T1.[B3], T1.[NIACDER], T1.[FOLTOT], T1.[VITC], T1.[ETOHM], T1.[TOTSATFD], T1.[TOTMONOFD], T1.[TOTPOLYFD], T1.[SODIUM] FROM (([Food] T1 WITH (NOLOCK) INNER JOIN [FoodCategory] T2 WITH (NOLOCK) ON T2.[FoodCategoryID] = T1.[FoodCategoryID]) INNER JOIN  " & m_SubSelTopString33 & "  TMX ON TMX.[FoodGroupID] = T2.[FoodGroupID]) ORDER BY T1.[FoodID]"
                End If
            Else
                m_WhereString = sCondition
                m_SubSelTopString33 = "[FoodGroups]"
                ' For the keyed load, the appended condition reads " WHERE TM1.[FoodGroupID] =
                ' @FoodGroupID", so the command needs that parameter bound before it runs.
                scmdbuf = "SELECT T1.[FoodCategoryID], T1.[FoodID], T1.[FoodName], T1.[MOIS], T1.[ENERGY], T1.[ENERGYDF], T1.[PROT], T1.[FAT], T1.[CHO], T1.[TOTSUG], T1.[STARCH], T1.[DFUN], T1.[P], T1.[RET], T1.[CHOL], T1.[K], T1.[CA], T1.[MG], T1.[FE], T1.[ZN], T1.[RETEQ], T1.[BCAREQ], T1.[B1], T1.[B2], T1.[NIACEQ], T1.[B3], T1.[NIACDER], T1.[FOLTOT], T1.[VITC], T1.[ETOHM], T1.[TOTSATFD], T1.[TOTMONOFD], T1.[TOTPOLYFD], T1.[SODIUM] FROM (([Food] T1 WITH (NOLOCK) INNER JOIN [FoodCategory] T2 WITH (NOLOCK) ON T2.[FoodCategoryID] = T1.[FoodCategoryID]) INNER JOIN  " & m_SubSelTopString33 & "  TM1 WITH (NOLOCK) ON TM1.[FoodGroupID] = T2.[FoodGroupID])" & m_WhereString & " ORDER BY T1.[FoodID] "
            End If

            ' Only prepared here. ScanByFoodGroupID binds the key next, and SubLvlFetchFood
            ' executes the command.
            cmFoodSelect2 = connDefault.GetCommand(scmdbuf, False)

        End Sub

        ''' <summary>
        ''' Runs the prepared food query and loads the first record into a fresh row, setting
        ''' RcdFound33 to 1 if there is one.
        ''' </summary>
        Private Sub SubLvlFetchFood()
            CreateNewRowFood()
            FoodSelect2 = cmFoodSelect2.FetchData
            RcdFound33 = 0
            ScanLoadFood()
        End Sub


        ''' <summary>
        ''' Advances the food reader and refills rowFood when another record exists. RcdFound33
        ''' drops to 0 at the end.
        ''' </summary>
        Private Sub ScanNextFood()

            cmFoodSelect2.HasMoreRows = FoodSelect2.Read
            RcdFound33 = 0
            ScanLoadFood()

        End Sub

        ''' <summary>
        ''' Advances past one food record without copying it, reporting through RcdFound33 whether a
        ''' record was there.
        ''' </summary>
        Private Sub SkipNextFood()

            cmFoodSelect2.HasMoreRows = FoodSelect2.Read
            RcdFound33 = 0
            If cmFoodSelect2.HasMoreRows Then
                RcdFound33 = 1
            End If

        End Sub

        ''' <summary>
        ''' Ordinals 0 to 33 follow the SELECT lists of both food queries: category, key, name, then
        ''' the nutrients in declaration order.
        ''' </summary>
        Private Sub ScanLoadFood()
            Gx_mode = StatementType.Select

            If cmFoodSelect2.HasMoreRows Then
                RcdFound33 = 1
                rowFood("FoodCategoryID") = dsDefault.Db.GetString(FoodSelect2, 0)
                rowFood("FoodID") = dsDefault.Db.GetString(FoodSelect2, 1)
                rowFood("FoodName") = dsDefault.Db.GetString(FoodSelect2, 2)
                rowFood("MOIS") = dsDefault.Db.GetDecimalNE(FoodSelect2, 3)
                rowFood("ENERGY") = dsDefault.Db.GetDecimalNE(FoodSelect2, 4)
                rowFood("ENERGYDF") = dsDefault.Db.GetDecimalNE(FoodSelect2, 5)
                rowFood("PROT") = dsDefault.Db.GetDecimalNE(FoodSelect2, 6)
                rowFood("FAT") = dsDefault.Db.GetDecimalNE(FoodSelect2, 7)
                rowFood("CHO") = dsDefault.Db.GetDecimalNE(FoodSelect2, 8)
                rowFood("TOTSUG") = dsDefault.Db.GetDecimalNE(FoodSelect2, 9)
                rowFood("STARCH") = dsDefault.Db.GetDecimalNE(FoodSelect2, 10)
                rowFood("DFUN") = dsDefault.Db.GetDecimalNE(FoodSelect2, 11)
                rowFood("P") = dsDefault.Db.GetDecimalNE(FoodSelect2, 12)
                rowFood("RET") = dsDefault.Db.GetDecimalNE(FoodSelect2, 13)
                rowFood("CHOL") = dsDefault.Db.GetDecimalNE(FoodSelect2, 14)
                rowFood("K") = dsDefault.Db.GetDecimalNE(FoodSelect2, 15)
                rowFood("CA") = dsDefault.Db.GetDecimalNE(FoodSelect2, 16)
                rowFood("MG") = dsDefault.Db.GetDecimalNE(FoodSelect2, 17)
                rowFood("FE") = dsDefault.Db.GetDecimalNE(FoodSelect2, 18)
                rowFood("ZN") = dsDefault.Db.GetDecimalNE(FoodSelect2, 19)
                rowFood("RETEQ") = dsDefault.Db.GetDecimalNE(FoodSelect2, 20)
                rowFood("BCAREQ") = dsDefault.Db.GetDecimalNE(FoodSelect2, 21)
                rowFood("B1") = dsDefault.Db.GetDecimalNE(FoodSelect2, 22)
                rowFood("B2") = dsDefault.Db.GetDecimalNE(FoodSelect2, 23)
                rowFood("NIACEQ") = dsDefault.Db.GetDecimalNE(FoodSelect2, 24)
                rowFood("B3") = dsDefault.Db.GetDecimalNE(FoodSelect2, 25)
                rowFood("NIACDER") = dsDefault.Db.GetDecimalNE(FoodSelect2, 26)
                rowFood("FOLTOT") = dsDefault.Db.GetDecimalNE(FoodSelect2, 27)
                rowFood("VITC") = dsDefault.Db.GetDecimalNE(FoodSelect2, 28)
                rowFood("ETOHM") = dsDefault.Db.GetDecimalNE(FoodSelect2, 29)
                rowFood("TOTSATFD") = dsDefault.Db.GetDecimalNE(FoodSelect2, 30)
                rowFood("TOTMONOFD") = dsDefault.Db.GetDecimalNE(FoodSelect2, 31)
                rowFood("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(FoodSelect2, 32)
                rowFood("SODIUM") = dsDefault.Db.GetDecimalNE(FoodSelect2, 33)
            End If

        End Sub

        ''' <summary>
        ''' Closes the food reader once the last record has been consumed.
        ''' </summary>
        Private Sub ScanEndFood()

            FoodSelect2.Close()

        End Sub

#End Region

#Region "Event After Confirm "

        ''' <summary>
        ''' Announces the coming food statement to handlers with the row and current Gx_mode. The
        ''' mode may have been changed by nested child steps run earlier in the same call.
        ''' </summary>
        Private Sub AfterConfirmFood()

            OnFoodUpdating(New FoodEventArgs(rowFood, Gx_mode))
        End Sub

#End Region

#Region "Event Create New Row "

        ''' <summary>
        ''' NewServeSizeRow gives a detached row with the table's schema and defaults. It joins the
        ''' table only when AddRowServesize is called.
        ''' </summary>
        Private Sub CreateNewRowServesize()
            rowServeSize = FoodAnalysisSet.ServeSize.NewServeSizeRow
        End Sub

#End Region

#Region "Event Load Children "


        ''' <summary>
        ''' Starts a per-food serve-size scan on a fresh row. The scan reads its FoodID filter from
        ''' that row.
        ''' </summary>
        Private Sub LoadChildServesize()
            CreateNewRowServesize()
            ScanStartServesize()
        End Sub

#End Region

#Region "Event Load Data "

        ''' <summary>
        ''' Adds each loaded serve size, then creates a fresh row and advances, until RcdFound65 is
        ''' 0. It finishes by closing the reader.
        ''' </summary>
        Private Sub LoadDataServesize()
            While RcdFound65 <> 0
                LoadRowServesize()

                Me.CreateNewRowServesize()
                ScanNextServesize()
            End While
            ScanEndServesize()
        End Sub

        ''' <summary>
        ''' Drains the sub-level serve-size query the same way. The empty row created after the last
        ''' record is left detached and is never added.
        ''' </summary>
        Private Sub SubLoadDataServesize()
            While RcdFound65 <> 0
                LoadRowServesize()

                Me.CreateNewRowServesize()
                ScanNextServesize()
            End While
            ScanEndServesize()
        End Sub
#End Region

#Region "Event Add Row "

        ''' <summary>
        ''' Appends rowFood to the Food table. The loops create a new row after each add, since a
        ''' row cannot be added twice.
        ''' </summary>
        Private Sub AddRowFood()

            FoodAnalysisSet.Food.AddFoodRow(rowFood)

        End Sub

#End Region

#Region " Event Definitions "

        ''' <summary>
        ''' Raised after each successful insert, update or delete of a food.
        ''' </summary>
        Public Event FoodUpdated As FoodUpdateEventHandler

        Private Sub OnFoodUpdated(ByVal e As FoodEventArgs)
            If Not FoodUpdatedEvent Is Nothing Then
                RaiseEvent FoodUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised just before each food statement is sent.
        ''' </summary>
        Public Event FoodUpdating As FoodUpdateEventHandler

        Private Sub OnFoodUpdating(ByVal e As FoodEventArgs)
            If Not FoodUpdatingEvent Is Nothing Then
                RaiseEvent FoodUpdating(Me, e)
            End If
        End Sub

#End Region


#End Region

#Region " FoodCategory "

#Region "Event load children "

        ''' <summary>
        ''' Appends the category row just filled from the reader to the FoodCategory table.
        ''' </summary>
        Private Sub LoadRowFoodcategory()
            AddRowFoodcategory()

        End Sub

#End Region

#Region "Event Read Data "

        ''' <summary>
        ''' Prepares rowFoodCategory for writing. It sets Gx_mode, captures the original group key
        ''' and name, and flags removal in the shared _Gxremove.
        ''' </summary>
        Private Sub ReadRowFoodcategory()

            Me.Gx_mode = Mode.FromRowState(rowFoodCategory.RowState)
            ' Added rows provide current values because they have no Original version.
            If rowFoodCategory.RowState <> DataRowState.Added Then
                Me.m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID", DataRowVersion.Original)
                Me.m__FoodCategoryOriginal = rowFoodCategory("FoodCategory", DataRowVersion.Original)

            Else
                Me.m__FoodGroupIDOriginal = rowFoodCategory("FoodGroupID")
                Me.m__FoodCategoryOriginal = rowFoodCategory("FoodCategory")
            End If

            ' ProcessNestedLevelFoodcategory reads this flag immediately. Any later ReadRowFood
            ' inside the category's processing replaces it.
            Me._Gxremove = (rowFoodCategory.RowState = DataRowState.Deleted)

            If Me._Gxremove Then
                ' The clone's original values feed the concurrency check, the DELETE and the food
                ' matching for a deleted category.
                rowFoodCategory = CType(DataSetUtil.CloneOriginalDataRow(rowFoodCategory), FoodAnalysisDataSet.FoodCategoryRow)
            End If

        End Sub

#End Region

#Region "Event Check Optimistic Concurrency "

        ''' <summary>
        ''' Re-reads the stored category under an update lock and throws if it is locked, missing,
        ''' or its group key or name differs from the originals. Inserts skip the check.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyFoodcategory()

            If Not (Gx_mode = StatementType.Insert) Then
                Dim cmFoodcategory As ReadWriteCommand
                ' Ordinal 0 is FoodGroupID and 2 is the category name. The key at 1 is not
                ' compared.
                cmFoodcategory = connDefault.GetCommand("SELECT [FoodGroupID], [FoodCategoryID], [FoodCategory] FROM [FoodCategory] WITH (UPDLOCK) WHERE [FoodCategoryID] = @FoodCategoryID ", False)
                If (cmFoodcategory.IDbCommand.Parameters.Count = 0) Then
                    cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
                End If

                cmFoodcategory.SetParameter(0, rowFoodCategory("FoodCategoryID"))
                Dim FoodCategoryDataReader As IDataReader
                FoodCategoryDataReader = cmFoodcategory.FetchData
                If cmFoodcategory.Locked Then
                    FoodCategoryDataReader.Close()
                    Throw New FoodCategoryDataLockedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("lock"), resourceManagerTables.GetString("FoodCategory")))
                Else

                    ' For example, moving a category to another group in a different session after
                    ' it was loaded makes the FoodGroupID comparison fail.
                    If (Not cmFoodcategory.HasMoreRows) OrElse (Not StringUtil.ObjectStringEquals(m__FoodGroupIDOriginal, dsDefault.Db.GetString(FoodCategoryDataReader, 0))) OrElse (Not StringUtil.ObjectStringEquals(m__FoodCategoryOriginal, dsDefault.Db.GetString(FoodCategoryDataReader, 2))) Then

                        FoodCategoryDataReader.Close()
                        Throw New FoodCategoryDataChangedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("waschg"), resourceManagerTables.GetString("FoodCategory")))

                    End If
                End If
                FoodCategoryDataReader.Close()
            End If

        End Sub

#End Region

#Region "Event Insert "

        ''' <summary>
        ''' Inserts rowFoodCategory, raising DuplicateKey if the key is taken, and then writes the
        ''' category's changed foods.
        ''' </summary>
        Private Sub InsertFoodcategory()
            Dim cmFoodcategory As ReadWriteCommand
            CheckOptimisticConcurrencyFoodcategory()

            AfterConfirmFoodcategory()
            ' FoodCategoryID is supplied by the row, so an existing key is reported through DupKey
            ' below.
            cmFoodcategory = connDefault.GetCommand("INSERT INTO [FoodCategory] ([FoodGroupID], [FoodCategoryID], [FoodCategory]) VALUES (@FoodGroupID, @FoodCategoryID, @FoodCategory)", False)
            If (cmFoodcategory.IDbCommand.Parameters.Count = 0) Then
                cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
                cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
                cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategory", DbType.AnsiString, 50))
            End If
            cmFoodcategory.ErrorMask = cmFoodcategory.ErrorMask Or CType(16, Deklarit.Data.ErrorMask)
            cmFoodcategory.SetParameter(0, rowFoodCategory("FoodGroupID"))
            cmFoodcategory.SetParameter(1, rowFoodCategory("FoodCategoryID"))
            cmFoodcategory.SetParameter(2, rowFoodCategory("FoodCategory"))
            cmFoodcategory.ExecuteStmt()
            ' A taken key raises FoodCategoryDuplicateKeyException before the Updated event and
            ' before any food is written.
            If cmFoodcategory.DupKey Then
                Throw New FoodCategoryDuplicateKeyException(m_resourceManager.GetString("noupdate"))
            End If
            OnFoodCategoryUpdated(New FoodCategoryEventArgs(rowFoodCategory, StatementType.Insert))
            ' Foods are written after the category exists, so new foods can reference it.
            ProcessLevelFoodcategory()

        End Sub

#End Region

#Region "Event Update "

        ''' <summary>
        ''' Updates the category's group and name, then writes its changed foods.
        ''' </summary>
        Private Sub UpdateFoodcategory()
            Dim cmFoodcategory As ReadWriteCommand

            CheckOptimisticConcurrencyFoodcategory()

            AfterConfirmFoodcategory()
            ' FoodCategoryID is only in the WHERE clause, so the key itself is never rewritten
            ' here.
            cmFoodcategory = connDefault.GetCommand("UPDATE [FoodCategory] SET [FoodGroupID]=@FoodGroupID, [FoodCategory]=@FoodCategory " & _
             " WHERE [FoodCategoryID] = @FoodCategoryID", False)
            If (cmFoodcategory.IDbCommand.Parameters.Count = 0) Then
                cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
                cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategory", DbType.AnsiString, 50))
                cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
            End If
            cmFoodcategory.SetParameter(0, rowFoodCategory("FoodGroupID"))
            cmFoodcategory.SetParameter(1, rowFoodCategory("FoodCategory"))
            cmFoodcategory.SetParameter(2, rowFoodCategory("FoodCategoryID"))
            cmFoodcategory.ExecuteStmt()

            OnFoodCategoryUpdated(New FoodCategoryEventArgs(rowFoodCategory, StatementType.Update))
            ' Foods are matched against the category's current FoodCategoryID.
            ProcessLevelFoodcategory()

        End Sub

#End Region

#Region "Event Delete "

        ''' <summary>
        ''' Deletes a category after first writing its changed foods, and so, transitively, their
        ''' changed serve sizes.
        ''' </summary>
        Private Sub DeleteFoodcategory()

            Gx_mode = StatementType.Delete

            CheckOptimisticConcurrencyFoodcategory()

            ' Only foods marked changed are processed. Stored foods not marked deleted keep the
            ' DELETE below from succeeding.
            ProcessNestedLevelFood()


            AfterConfirmFoodcategory()
            Dim cmFoodcategory As ReadWriteCommand
            cmFoodcategory = connDefault.GetCommand("DELETE FROM [FoodCategory] " & _
             " WHERE [FoodCategoryID] = @FoodCategoryID", False)
            If (cmFoodcategory.IDbCommand.Parameters.Count = 0) Then
                cmFoodcategory.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
            End If
            cmFoodcategory.ErrorMask = cmFoodcategory.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
            cmFoodcategory.SetParameter(0, rowFoodCategory("FoodCategoryID"))

            cmFoodcategory.ExecuteStmt()
            ' A remaining food raises InvalidDeleteException naming Food, which makes Update roll
            ' back everything.
            If cmFoodcategory.ForeignKeyError Then
                Throw New Deklarit.InvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "Food"))
            End If

            OnFoodCategoryUpdated(New FoodCategoryEventArgs(rowFoodCategory, StatementType.Delete))
            rowFoodCategory.Delete()

            sMode38 = Gx_mode
            Gx_mode = StatementType.Delete
            Gx_mode = sMode38

        End Sub

#End Region

#Region "Event Process Nested Tables "

        ''' <summary>
        ''' For the category in rowFoodCategory, inserts, deletes or updates every changed food row
        ''' that belongs to it. The whole Food table is scanned on every call.
        ''' </summary>
        Private Sub ProcessNestedLevelFood()

            For Each row As DataRow In FoodAnalysisSet.Food

                ' Process the row depending in its state
                rowFood = CType(row, FoodAnalysisDataSet.FoodRow)
                Dim bIsFound As Boolean
                If Helpers.IsRowChanged(rowFood) Then
                    If rowFood.RowState <> DataRowState.Deleted Then
                        ' Trailing spaces are trimmed on both keys, so a padded "0101" stored in
                        ' the fixed-length column matches "0101". The case-sensitive compare keeps
                        ' "01ab" and "01AB" apart.
                        bIsFound = (String.Compare(rowFood.FoodCategoryID.TrimEnd(Space(1)), rowFoodCategory.FoodCategoryID.TrimEnd(Space(1)), False, CultureInfo.CurrentCulture) = 0)
                    Else
                        ' Deleted rows only have Original values, compared with Equals and without
                        ' trimming.
                        bIsFound = rowFood("FoodCategoryID", DataRowVersion.Original).Equals(rowFoodCategory.FoodCategoryID)
                    End If
                    If bIsFound Then
                        ' Must run before the branch below, because it sets _Gxremove and, for
                        ' deleted rows, replaces rowFood with its clone.
                        ReadRowFood()
                        If rowFood.RowState = DataRowState.Added Then

                            Gx_mode = StatementType.Insert
                            InsertFood()

                        ElseIf _Gxremove Then

                            Gx_mode = StatementType.Delete
                            DeleteFood()

                        Else
                            Gx_mode = StatementType.Update
                            UpdateFood()
                        End If
                    End If
                End If
            Next

        End Sub
#End Region

#Region "Event Process Level (for definition) "

        ''' <summary>
        ''' Writes the category's changed foods and then restores the Gx_mode that those nested
        ''' statements changed.
        ''' </summary>
        Private Sub ProcessLevelFoodcategory()

            sMode38 = Gx_mode
            ProcessNestedLevelFood()

            Gx_mode = sMode38
        End Sub

#End Region

#Region "Event Scan Start/Load/Next/End "

        ''' <summary>
        ''' Opens a reader over the categories of the one group named by rowFoodCategory's
        ''' FoodGroupID, ordered by key.
        ''' </summary>
        Private Sub ScanStartFoodcategory()

            cmFoodCategorySelect2 = connDefault.GetCommand("SELECT [FoodGroupID], [FoodCategoryID], [FoodCategory] FROM [FoodCategory] WITH (NOLOCK) WHERE [FoodGroupID] = @FoodGroupID ORDER BY [FoodCategoryID] ", False)
            If (cmFoodCategorySelect2.IDbCommand.Parameters.Count = 0) Then
                cmFoodCategorySelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
            End If
            cmFoodCategorySelect2.SetParameter(0, rowFoodCategory("FoodGroupID"))
            FoodCategorySelect2 = cmFoodCategorySelect2.FetchData
            RcdFound38 = 0
            ScanLoadFoodcategory()

        End Sub


        ''' <summary>
        ''' Builds one query for the categories of every selected group. The group subquery string
        ''' it leaves in m_SubSelTopString38 is also spliced into the serve-size query built later
        ''' in the same scan.
        ''' </summary>
        Private Sub SubLvlScanStartFoodcategory(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereStringSub = ""

            If maxRows >= 0 Then
                If startRow = 0 Then
                    m_WhereString = sCondition
                    ' startRow 0 with maxRows 5 joins the categories to the first five
                    ' FoodGroupIDs in key order.
                    m_SubSelTopString38 = "(SELECT TOP " & maxRows.ToString & " TM1.[FoodGroupID] " & " FROM [FoodGroups]  TM1 " & m_WhereString & " ORDER BY TM1.[FoodGroupID] )"
                    scmdbuf = "SELECT T1.[FoodGroupID], T1.[FoodCategoryID], T1.[FoodCategory] FROM ([FoodCategory] T1 WITH (NOLOCK) INNER JOIN  " & m_SubSelTopString38 & "  TMX ON TMX.[FoodGroupID] = T1.[FoodGroupID]) ORDER BY T1.[FoodCategoryID]"
                Else
                    m_WhereString = sCondition
                    ' startRow 5 with maxRows 5 joins them to groups 6 to 10 in key order.
                    m_SubSelTopString38 = "( SELECT * FROM ( SELECT TM1.[FoodGroupID], ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[FoodGroupID] " & " ) AS DK_PAGENUM " & "  FROM [FoodGroups]  TM1 " & " " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ")"
                    scmdbuf = "SELECT T1.[FoodGroupID], T1.[FoodCategoryID], T1.[FoodCategory] FROM ([FoodCategory] T1 WITH (NOLOCK) INNER JOIN  " & m_SubSelTopString38 & "  TMX ON TMX.[FoodGroupID] = T1.[FoodGroupID]) ORDER BY T1.[FoodCategoryID]"
                End If
            Else
                m_WhereString = sCondition
                m_SubSelTopString38 = "[FoodGroups]"
                ' With no paging, the condition filters FoodGroups joined as TM1. It is empty for
                ' a full load, which then returns every category that has a group.
                scmdbuf = "SELECT T1.[FoodGroupID], T1.[FoodCategoryID], T1.[FoodCategory] FROM ([FoodCategory] T1 WITH (NOLOCK) INNER JOIN  " & m_SubSelTopString38 & "  TM1 WITH (NOLOCK) ON TM1.[FoodGroupID] = T1.[FoodGroupID])" & m_WhereString & " ORDER BY T1.[FoodCategoryID] "
            End If

            ' The command is executed later by SubLvlFetchFoodcategory, after any parameter
            ' binding.
            cmFoodCategorySelect2 = connDefault.GetCommand(scmdbuf, False)

        End Sub

        ''' <summary>
        ''' Runs the prepared category query and loads its first record into a fresh row.
        ''' </summary>
        Private Sub SubLvlFetchFoodcategory()
            CreateNewRowFoodcategory()
            FoodCategorySelect2 = cmFoodCategorySelect2.FetchData
            RcdFound38 = 0
            ScanLoadFoodcategory()
        End Sub


        ''' <summary>
        ''' Moves to the next category record and copies it in if there is one. RcdFound38 ends the
        ''' load loops when it drops to 0.
        ''' </summary>
        Private Sub ScanNextFoodcategory()

            cmFoodCategorySelect2.HasMoreRows = FoodCategorySelect2.Read
            RcdFound38 = 0
            ScanLoadFoodcategory()

        End Sub

        ''' <summary>
        ''' Moves past one category record without copying it, and reports through RcdFound38
        ''' whether one existed.
        ''' </summary>
        Private Sub SkipNextFoodcategory()

            cmFoodCategorySelect2.HasMoreRows = FoodCategorySelect2.Read
            RcdFound38 = 0
            If cmFoodCategorySelect2.HasMoreRows Then
                RcdFound38 = 1
            End If

        End Sub

        ''' <summary>
        ''' Ordinals 0 to 2 match the column order of every category query built in this class.
        ''' </summary>
        Private Sub ScanLoadFoodcategory()
            Gx_mode = StatementType.Select

            If cmFoodCategorySelect2.HasMoreRows Then
                RcdFound38 = 1
                rowFoodCategory("FoodGroupID") = dsDefault.Db.GetString(FoodCategorySelect2, 0)
                rowFoodCategory("FoodCategoryID") = dsDefault.Db.GetString(FoodCategorySelect2, 1)
                rowFoodCategory("FoodCategory") = dsDefault.Db.GetString(FoodCategorySelect2, 2)
            End If

        End Sub

        ''' <summary>
        ''' Closes the category reader after the load loop.
        ''' </summary>
        Private Sub ScanEndFoodcategory()

            FoodCategorySelect2.Close()

        End Sub

#End Region

#Region "Event After Confirm "

        ''' <summary>
        ''' Announces the coming category statement with its row and current Gx_mode.
        ''' </summary>
        Private Sub AfterConfirmFoodcategory()

            OnFoodCategoryUpdating(New FoodCategoryEventArgs(rowFoodCategory, Gx_mode))

        End Sub

#End Region

#Region "Event Create New Row "

        ''' <summary>
        ''' Makes a detached food row for the next record. It is added to the table only by
        ''' AddRowFood.
        ''' </summary>
        Private Sub CreateNewRowFood()
            rowFood = FoodAnalysisSet.Food.NewFoodRow
        End Sub

#End Region

#Region "Event Load Children "


        ''' <summary>
        ''' Starts a per-category food scan on a fresh row, which supplies the FoodCategoryID
        ''' filter.
        ''' </summary>
        Private Sub LoadChildFood()
            CreateNewRowFood()
            ScanStartFood()
        End Sub

#End Region

#Region "Event Load Data "

        ''' <summary>
        ''' Adds each food record and advances until RcdFound33 is 0, then closes the reader.
        ''' </summary>
        Private Sub LoadDataFood()
            While RcdFound33 <> 0
                LoadRowFood()

                Me.CreateNewRowFood()
                ScanNextFood()
            End While
            ScanEndFood()

        End Sub

        ''' <summary>
        ''' Drains the sub-level food query. The fresh row created after the final record is left
        ''' out of the table.
        ''' </summary>
        Private Sub SubLoadDataFood()
            While RcdFound33 <> 0
                LoadRowFood()

                Me.CreateNewRowFood()
                ScanNextFood()
            End While
            ScanEndFood()

        End Sub
#End Region

#Region "Event Add Row "

        ''' <summary>
        ''' Appends rowFoodCategory to its table. A new row is created after each add because a row
        ''' cannot be added twice.
        ''' </summary>
        Private Sub AddRowFoodcategory()

            FoodAnalysisSet.FoodCategory.AddFoodCategoryRow(rowFoodCategory)

        End Sub

#End Region

#Region " Event Definitions "

        ''' <summary>
        ''' Raised after each category insert, update or delete succeeds.
        ''' </summary>
        Public Event FoodCategoryUpdated As FoodCategoryUpdateEventHandler

        Private Sub OnFoodCategoryUpdated(ByVal e As FoodCategoryEventArgs)
            If Not FoodCategoryUpdatedEvent Is Nothing Then
                RaiseEvent FoodCategoryUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised just before each category statement is sent.
        ''' </summary>
        Public Event FoodCategoryUpdating As FoodCategoryUpdateEventHandler

        Private Sub OnFoodCategoryUpdating(ByVal e As FoodCategoryEventArgs)
            If Not FoodCategoryUpdatingEvent Is Nothing Then
                RaiseEvent FoodCategoryUpdating(Me, e)
            End If
        End Sub

#End Region


#End Region

#Region " FoodGroups "

#Region "Event load children "

        ''' <summary>
        ''' Appends the group row filled from the reader to the FoodGroups table.
        ''' </summary>
        Private Sub LoadRowFoodgroups()
            AddRowFoodgroups()
        End Sub

#End Region

#Region "Event Read Data "

        ''' <summary>
        ''' Prepares rowFoodGroups for Update. It sets Gx_mode from its state, captures the original
        ''' name, and flags removal in _Gxremove.
        ''' </summary>
        Private Sub ReadRowFoodgroups()

            Me.Gx_mode = Mode.FromRowState(rowFoodGroups.RowState)
            If rowFoodGroups.RowState <> DataRowState.Added Then
                ' The name is the only non-key column of a group, so it is the only value the
                ' concurrency check needs.
                Me.m__FoodGroupOriginal = rowFoodGroups("FoodGroup", DataRowVersion.Original)

            Else
                Me.m__FoodGroupOriginal = rowFoodGroups("FoodGroup")
            End If

            ' Update tests this flag straight after the call, before
            ' ProcessNestedLevelFoodcategory can overwrite it.
            Me._Gxremove = (rowFoodGroups.RowState = DataRowState.Deleted)

            If Me._Gxremove Then
                ' A deleted row's current values cannot be read, so the check and the DELETE use
                ' the clone of its original version.
                rowFoodGroups = CType(DataSetUtil.CloneOriginalDataRow(rowFoodGroups), FoodAnalysisDataSet.FoodGroupsRow)
            End If

        End Sub

#End Region

#Region "Event Get By Primary Key "

        ''' <summary>
        ''' Reads the group whose key is in rowFoodGroups and overwrites that row with the stored
        ''' values. RcdFound34 becomes 1 when found and 0 otherwise.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmFoodgroups As ReadWriteCommand
            cmFoodgroups = connDefault.GetCommand("SELECT [FoodGroupID], [FoodGroup] FROM [FoodGroups] WITH (NOLOCK) WHERE [FoodGroupID] = @FoodGroupID ", False)
            If (cmFoodgroups.IDbCommand.Parameters.Count = 0) Then
                cmFoodgroups.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
            End If

            cmFoodgroups.SetParameter(0, rowFoodGroups("FoodGroupID"))
            Dim FoodGroupsDataReader As IDataReader
            FoodGroupsDataReader = cmFoodgroups.FetchData
            ' On a miss the row keeps whatever values it had, and only RcdFound34 reports the
            ' absence.
            If cmFoodgroups.HasMoreRows Then
                RcdFound34 = 1
                rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(FoodGroupsDataReader, 0)
                rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(FoodGroupsDataReader, 1)

                sMode34 = Gx_mode

                Gx_mode = StatementType.Select
                Gx_mode = sMode34

            Else
                RcdFound34 = 0
            End If
            FoodGroupsDataReader.Close()

        End Sub

#End Region

#Region "Event Check Optimistic Concurrency "

        ''' <summary>
        ''' Re-reads the stored group under an update lock and throws if it is locked, missing, or
        ''' its name differs from the original. Inserts skip the check.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyFoodgroups()
            If Not (Gx_mode = StatementType.Insert) Then
                Dim cmFoodgroups As ReadWriteCommand
                cmFoodgroups = connDefault.GetCommand("SELECT [FoodGroupID], [FoodGroup] FROM [FoodGroups] WITH (UPDLOCK) WHERE [FoodGroupID] = @FoodGroupID ", False)
                If (cmFoodgroups.IDbCommand.Parameters.Count = 0) Then
                    cmFoodgroups.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
                End If

                cmFoodgroups.SetParameter(0, rowFoodGroups("FoodGroupID"))
                Dim FoodGroupsDataReader As IDataReader
                FoodGroupsDataReader = cmFoodgroups.FetchData
                If cmFoodgroups.Locked Then
                    FoodGroupsDataReader.Close()
                    Throw New FoodGroupsDataLockedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("lock"), resourceManagerTables.GetString("FoodGroups")))
                Else

                    ' Only the name at ordinal 1 is compared, since the key at 0 was used to find
                    ' the row.
                    If (Not cmFoodgroups.HasMoreRows) OrElse (Not StringUtil.ObjectStringEquals(m__FoodGroupOriginal, dsDefault.Db.GetString(FoodGroupsDataReader, 1))) Then
                        FoodGroupsDataReader.Close()
                        Throw New FoodGroupsDataChangedException(String.Format(CultureInfo.InvariantCulture, m_resourceManager.GetString("waschg"), resourceManagerTables.GetString("FoodGroups")))
                    End If
                End If
                FoodGroupsDataReader.Close()
            End If

        End Sub

#End Region

#Region "Event Insert "

        ''' <summary>
        ''' Inserts the group, rejects a duplicate key, then writes the group's changed categories
        ''' and clears IsModified.
        ''' </summary>
        Private Sub InsertFoodgroups()
            Dim cmFoodgroups As ReadWriteCommand

            CheckOptimisticConcurrencyFoodgroups()

            ' Handlers receive FoodGroupsUpdating before the INSERT, with Gx_mode as set by
            ' ReadRowFoodgroups.
            AfterConfirmFoodgroups()
            ' FoodGroupID comes from the row rather than being generated, so a collision is
            ' possible and is tested below.
            cmFoodgroups = connDefault.GetCommand("INSERT INTO [FoodGroups] ([FoodGroupID], [FoodGroup]) VALUES (@FoodGroupID, @FoodGroup)", False)
            If (cmFoodgroups.IDbCommand.Parameters.Count = 0) Then
                cmFoodgroups.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
                cmFoodgroups.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroup", DbType.AnsiString, 350))
            End If
            cmFoodgroups.ErrorMask = cmFoodgroups.ErrorMask Or CType(16, Deklarit.Data.ErrorMask)
            cmFoodgroups.SetParameter(0, rowFoodGroups("FoodGroupID"))
            cmFoodgroups.SetParameter(1, rowFoodGroups("FoodGroup"))
            cmFoodgroups.ExecuteStmt()
            ' A taken key raises FoodGroupsDuplicateKeyException, which Update turns into a
            ' rollback of the whole save.
            If cmFoodgroups.DupKey Then
                Throw New FoodGroupsDuplicateKeyException(m_resourceManager.GetString("noupdate"))
            End If
            OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Insert))
            ' Categories are written after their group exists, so new categories can reference it.
            ProcessLevelFoodgroups()
            EndLevelFoodgroups()
        End Sub

#End Region

#Region "Event Update "

        ''' <summary>
        ''' Updates the group name, then writes the group's changed categories and clears
        ''' IsModified.
        ''' </summary>
        Private Sub UpdateFoodgroups()
            Dim cmFoodgroups As ReadWriteCommand

            CheckOptimisticConcurrencyFoodgroups()

            AfterConfirmFoodgroups()
            ' FoodGroupID is only in the WHERE clause, so an edited key makes the concurrency
            ' check look for a row under the new key.
            cmFoodgroups = connDefault.GetCommand("UPDATE [FoodGroups] SET [FoodGroup]=@FoodGroup " & _
             " WHERE [FoodGroupID] = @FoodGroupID", False)
            If (cmFoodgroups.IDbCommand.Parameters.Count = 0) Then
                cmFoodgroups.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroup", DbType.AnsiString, 350))
                cmFoodgroups.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
            End If
            cmFoodgroups.SetParameter(0, rowFoodGroups("FoodGroup"))
            cmFoodgroups.SetParameter(1, rowFoodGroups("FoodGroupID"))
            cmFoodgroups.ExecuteStmt()

            OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Update))

            ' Runs whether or not the name changed, so edited categories of this group are written
            ' in the same pass.
            ProcessLevelFoodgroups()
            EndLevelFoodgroups()
        End Sub

#End Region

#Region "Event Delete "

        ''' <summary>
        ''' Deletes a group after writing its changed categories, which removes those marked deleted
        ''' together with their changed foods and serve sizes.
        ''' </summary>
        Private Sub Delete()

            ' Forces Delete mode so that the concurrency check runs rather than being skipped as
            ' an insert.
            Gx_mode = StatementType.Delete

            CheckOptimisticConcurrencyFoodgroups()

            ' Child rows still stored and not marked deleted in the DataSet remain, and they block
            ' the DELETE below.
            ProcessNestedLevelFoodcategory()

            AfterConfirmFoodgroups()
            Dim cmFoodgroups As ReadWriteCommand
            cmFoodgroups = connDefault.GetCommand("DELETE FROM [FoodGroups] " & _
             " WHERE [FoodGroupID] = @FoodGroupID", False)
            If (cmFoodgroups.IDbCommand.Parameters.Count = 0) Then
                cmFoodgroups.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
            End If
            cmFoodgroups.ErrorMask = cmFoodgroups.ErrorMask Or CType(2, Deklarit.Data.ErrorMask)
            cmFoodgroups.SetParameter(0, rowFoodGroups("FoodGroupID"))

            cmFoodgroups.ExecuteStmt()
            ' A remaining category raises InvalidDeleteException naming FoodCategory.
            If cmFoodgroups.ForeignKeyError Then
                Throw New Deklarit.InvalidDeleteException(String.Format(m_resourceManager.GetString("del"), "FoodCategory"))
            End If

            OnFoodGroupsUpdated(New FoodGroupsEventArgs(rowFoodGroups, StatementType.Delete))
            ' Marks the clone deleted. The row being enumerated in Update keeps its Deleted state
            ' until the final AcceptChanges.
            rowFoodGroups.Delete()

            sMode34 = Gx_mode
            Gx_mode = StatementType.Delete

            ' Clears IsModified before Gx_mode is restored for the caller.
            EndLevelFoodgroups()
            Gx_mode = sMode34

        End Sub

#End Region

#Region "Event Process Nested Tables "

        ''' <summary>
        ''' For the group in rowFoodGroups, inserts, deletes or updates each changed category that
        ''' belongs to it. The whole FoodCategory table is scanned on every call.
        ''' </summary>
        Private Sub ProcessNestedLevelFoodcategory()

            For Each row As DataRow In FoodAnalysisSet.FoodCategory

                ' Process the row depending in its state
                rowFoodCategory = CType(row, FoodAnalysisDataSet.FoodCategoryRow)
                Dim bIsFound As Boolean
                If Helpers.IsRowChanged(rowFoodCategory) Then
                    If rowFoodCategory.RowState <> DataRowState.Deleted Then
                        ' Trailing spaces are trimmed on both keys, so a stored "1 " matches "1".
                        ' The case-sensitive compare keeps "ab" and "AB" apart.
                        bIsFound = (String.Compare(rowFoodCategory.FoodGroupID.TrimEnd(Space(1)), rowFoodGroups.FoodGroupID.TrimEnd(Space(1)), False, CultureInfo.CurrentCulture) = 0)
                    Else
                        ' Deleted categories only have Original values, compared with Equals and
                        ' without trimming.
                        bIsFound = rowFoodCategory("FoodGroupID", DataRowVersion.Original).Equals(rowFoodGroups.FoodGroupID)
                    End If
                    If bIsFound Then
                        ' Must come first, because it sets _Gxremove and, for deleted rows, swaps
                        ' in the clone that the branch below tests.
                        ReadRowFoodcategory()
                        If rowFoodCategory.RowState = DataRowState.Added Then

                            Gx_mode = StatementType.Insert
                            InsertFoodcategory()

                        ElseIf _Gxremove Then

                            Gx_mode = StatementType.Delete
                            DeleteFoodcategory()

                        Else
                            Gx_mode = StatementType.Update
                            UpdateFoodcategory()
                        End If
                    End If
                End If
            Next

        End Sub
#End Region

#Region "Event Process Level (for definition) "

        ''' <summary>
        ''' Writes the group's changed categories and then restores Gx_mode, which nested statements
        ''' change.
        ''' </summary>
        Private Sub ProcessLevelFoodgroups()

            sMode34 = Gx_mode
            ProcessNestedLevelFoodcategory()

            Gx_mode = sMode34
        End Sub

#End Region

#Region "Event End Level "

        ''' <summary>
        ''' Resets IsModified after each group is written, and before Gx_mode is restored in Delete.
        ''' </summary>
        Private Sub EndLevelFoodgroups()
            IsModified = 0
        End Sub

#End Region

#Region "Event Scan Start/Load/Next/End "

        ''' <summary>
        ''' Loads the group whose key is in rowFoodGroups and, if found, its categories, foods and
        ''' serve sizes. Each lower level comes from one joined query filtered by the same key
        ''' condition.
        ''' </summary>
        Private Sub ScanByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' This condition is kept in m_WhereString and reused in every child query, so all four
            ' queries refer to @FoodGroupID.
            m_WhereString = " WHERE TM1.[FoodGroupID] = @FoodGroupID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' With startRow 0, TOP limits the result to maxRows rows. A maxRows of 0
                    ' yields no group.
                    scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString34 & "  FROM [FoodGroups] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[FoodGroupID]"
                Else
                    ' For any other start, rows are numbered in key order and the page kept.
                    ' startRow 3 with maxRows 2 keeps DK_PAGENUM 4 and 5.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString34 & ", ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[FoodGroupID]" & " ) AS DK_PAGENUM " & "  FROM [FoodGroups] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
                End If
            Else
                ' The branch taken by FillByFoodGroupID, whose maxRows of -1 asks for no limit.
                scmdbuf = "SELECT " & m_SelectString34 & " FROM [FoodGroups] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[FoodGroupID] "
            End If

            cmFoodgroupsSelect4 = connDefault.GetCommand(scmdbuf, False)
            If (cmFoodgroupsSelect4.IDbCommand.Parameters.Count = 0) Then
                cmFoodgroupsSelect4.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
            End If
            ' The key comes from the carrier row that FillByFoodGroupID filled before calling.
            cmFoodgroupsSelect4.SetParameter(0, rowFoodGroups("FoodGroupID"))
            FoodGroupsSelect4 = cmFoodgroupsSelect4.FetchData
            RcdFound34 = 0
            ' Copies the first record, if any, into the carrier row and sets RcdFound34.
            ScanLoadFoodgroups()

            ' Adds the loaded groups, closes the reader and points rowFoodGroups at the last group
            ' added. The parameter binding below depends on that.
            LoadDataFoodgroups(maxRows)

            ' Child queries run only when a group was loaded, so a missing key costs a single
            ' query.
            If RcdFound34 > 0 Then

                SubLvlScanStartFoodcategory(m_WhereString, startRow, maxRows)

                ' Binds the one parameter that the key condition introduced into the category
                ' query.
                SetParametersFoodGroupIDFoodgroups(cmFoodCategorySelect2)

                ' Executes the category query and loads its first record.
                SubLvlFetchFoodcategory()

                ' Adds every category of the group, then closes that reader so the next query can
                ' run.
                SubLoadDataFoodcategory()

                SubLvlScanStartFood(m_WhereString, startRow, maxRows)

                ' The food query carries the same condition, so it needs the same key bound.
                SetParametersFoodGroupIDFoodgroups(cmFoodSelect2)

                SubLvlFetchFood()

                ' Adds every food of the group's categories and closes the reader.
                SubLoadDataFood()

                SubLvlScanStartServesize(m_WhereString, startRow, maxRows)

                ' The serve-size query also embeds the condition and needs the key bound.
                SetParametersFoodGroupIDFoodgroups(cmServeSizeSelect2)

                SubLvlFetchServesize()

                ' Adds every serve size of the group's foods and closes the last reader.
                SubLoadDataServesize()

            End If

        End Sub

        Private Sub SetParametersFoodGroupIDFoodgroups(ByVal m_Command As ReadWriteCommand)
            If (m_Command.IDbCommand.Parameters.Count = 0) Then
                m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodGroupID", DbType.AnsiStringFixedLength, 2))
            End If
            m_Command.SetParameter(0, rowFoodGroups("FoodGroupID"))
        End Sub

        ''' <summary>
        ''' Loads every group, or one page of them when maxRows is non-negative, and then the
        ''' matching categories, foods and serve sizes with one query per level.
        ''' </summary>
        Private Sub ScanStartFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' An empty condition means the child queries get no filter and no parameter beyond the
            ' group page.
            m_WhereString = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' For example, startRow 0 with maxRows 25 reads the first 25 groups in key
                    ' order.
                    scmdbuf = "SELECT TOP " & maxRows.ToString & "  " & m_SelectString34 & "  FROM [FoodGroups] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[FoodGroupID]"
                Else
                    ' startRow 25 with maxRows 25 reads rows numbered 26 to 50.
                    scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString34 & ", ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[FoodGroupID]" & " ) AS DK_PAGENUM " & "  FROM [FoodGroups] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
                End If
            Else
                scmdbuf = "SELECT " & m_SelectString34 & " FROM [FoodGroups] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[FoodGroupID] "
            End If

            cmFoodgroupsSelect4 = connDefault.GetCommand(scmdbuf, False)
            ' Executed at once, since this query has no parameters to bind.
            FoodGroupsSelect4 = cmFoodgroupsSelect4.FetchData
            RcdFound34 = 0
            ScanLoadFoodgroups()

            LoadDataFoodgroups(maxRows)

            ' Child levels are read only if at least one group was loaded. An empty page stops
            ' after one query.
            If RcdFound34 > 0 Then

                SubLvlScanStartFoodcategory(m_WhereString, startRow, maxRows)

                ' Kept for symmetry with the keyed scan. The full-load child queries have no
                ' parameters, so nothing needs binding.
                SetParametersFoodgroupsFoodgroups(cmFoodCategorySelect2)

                SubLvlFetchFoodcategory()

                SubLoadDataFoodcategory()

                SubLvlScanStartFood(m_WhereString, startRow, maxRows)

                SetParametersFoodgroupsFoodgroups(cmFoodSelect2)

                SubLvlFetchFood()

                SubLoadDataFood()

                SubLvlScanStartServesize(m_WhereString, startRow, maxRows)

                SetParametersFoodgroupsFoodgroups(cmServeSizeSelect2)

                SubLvlFetchServesize()

                SubLoadDataServesize()

            End If

        End Sub

        ''' <summary>
        ''' Binds nothing because the full and paged child queries use no parameters.
        ''' </summary>
        Private Sub SetParametersFoodgroupsFoodgroups(ByVal m_Command As ReadWriteCommand)
        End Sub


        ''' <summary>
        ''' Advances the group reader and refills rowFoodGroups when a record exists. RcdFound34 is
        ''' 0 at the end.
        ''' </summary>
        Private Sub ScanNextFoodgroups()

            cmFoodgroupsSelect4.HasMoreRows = FoodGroupsSelect4.Read
            RcdFound34 = 0
            ScanLoadFoodgroups()

        End Sub

        ''' <summary>
        ''' Copies key and name from ordinals 0 and 1 when the reader has a current record, setting
        ''' RcdFound34 to 1.
        ''' </summary>
        Private Sub ScanLoadFoodgroups()
            Gx_mode = StatementType.Select

            If cmFoodgroupsSelect4.HasMoreRows Then
                RcdFound34 = 1
                rowFoodGroups("FoodGroupID") = dsDefault.Db.GetString(FoodGroupsSelect4, 0)
                rowFoodGroups("FoodGroup") = dsDefault.Db.GetString(FoodGroupsSelect4, 1)
            End If

        End Sub

        ''' <summary>
        ''' Closes the group reader. LoadDataFoodgroups calls this before any child query runs on
        ''' the connection.
        ''' </summary>
        Private Sub ScanEndFoodgroups()

            FoodGroupsSelect4.Close()

        End Sub

#End Region

#Region "Event After Confirm "

        ''' <summary>
        ''' Announces the coming group statement with its row and current Gx_mode.
        ''' </summary>
        Private Sub AfterConfirmFoodgroups()

            OnFoodGroupsUpdating(New FoodGroupsEventArgs(rowFoodGroups, Gx_mode))
        End Sub

#End Region

#Region "Event Create New Row "

        ''' <summary>
        ''' Makes a detached group row, added only through AddRowFoodgroups.
        ''' </summary>
        Private Sub CreateNewRowFoodgroups()
            rowFoodGroups = FoodAnalysisSet.FoodGroups.NewFoodGroupsRow
        End Sub

#End Region

#Region "Event Load Children "


        ''' <summary>
        ''' Runs a full or paged load with row notifications and constraint checking suspended on
        ''' all four tables. It restores the caller's EnforceConstraints setting afterwards.
        ''' </summary>
        Private Sub LoadChildFoodgroups(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowFoodgroups()
            ' Saved so the flag can be put back exactly as the caller had it once loading ends.
            Dim bFlagIntegrityCheck As Boolean = FoodAnalysisSet.EnforceConstraints
            ' BeginLoadData suspends notifications, index maintenance and constraints while many
            ' rows are added. EndLoadData below turns them back on.
            FoodAnalysisSet.ServeSize.BeginLoadData()
            FoodAnalysisSet.Food.BeginLoadData()
            FoodAnalysisSet.FoodCategory.BeginLoadData()
            FoodAnalysisSet.FoodGroups.BeginLoadData()

            ' Reads the groups and, below them, every level that belongs to those groups.
            ScanStartFoodgroups(startRow, maxRows)
            FoodAnalysisSet.ServeSize.EndLoadData()
            FoodAnalysisSet.Food.EndLoadData()
            FoodAnalysisSet.FoodCategory.EndLoadData()
            FoodAnalysisSet.FoodGroups.EndLoadData()
            ' Writing the saved value back makes the set enforce constraints again when they were
            ' on before.
            FoodAnalysisSet.EnforceConstraints = bFlagIntegrityCheck
        End Sub

#End Region

#Region "Event Load Data "

        ''' <summary>
        ''' Adds group records from the open reader until it runs out or maxRows rows were added,
        ''' then closes it. RcdFound34 reports whether any group was loaded.
        ''' </summary>
        Private Sub LoadDataFoodgroups(ByVal maxRows As Integer)
            Dim RowCount As Integer = 0
            If RcdFound34 <> 0 Then
                ' Copies the current record into rowFoodGroups again before the loop.
                ScanLoadFoodgroups()
                ' A negative maxRows never equals RowCount, so every record is taken. maxRows 3
                ' stops after the third group.
                While RcdFound34 <> 0 AndAlso RowCount <> maxRows

                    RowCount = RowCount + 1

                    LoadRowFoodgroups()

                    Me.CreateNewRowFoodgroups()
                    ScanNextFoodgroups()
                End While
            End If

            ' A loop that ended because the reader ran out has left RcdFound34 at 0. This sets it
            ' back to 1 whenever rows were added, so child scans run and FillByFoodGroupID reports
            ' success.
            IF RowCount > 0 Then
                RcdFound34 = 1
            End If

            ' Closed here so the connection is free for the child queries that follow.
            ScanEndFoodgroups()

            ' The loop leaves rowFoodGroups pointing at a fresh empty row. Pointing it at the last
            ' group added lets SetParametersFoodGroupIDFoodgroups bind the real key, for example
            ' "05" after a keyed load of "05".
            If FoodAnalysisSet.FoodGroups.Count > 0 Then
                rowFoodGroups = FoodAnalysisSet.FoodGroups(FoodAnalysisSet.FoodGroups.Count - 1)
            End If

        End Sub

#End Region

#Region "Event Load By Primary Key "

        ''' <summary>
        ''' Runs the keyed load with row notifications and constraints suspended on all four tables,
        ''' then restores the caller's EnforceConstraints.
        ''' </summary>
        Private Sub LoadByFoodGroupID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim bFlagIntegrityCheck As Boolean = FoodAnalysisSet.EnforceConstraints
            FoodAnalysisSet.ServeSize.BeginLoadData()
            FoodAnalysisSet.Food.BeginLoadData()
            FoodAnalysisSet.FoodCategory.BeginLoadData()
            FoodAnalysisSet.FoodGroups.BeginLoadData()

            ' Reads the requested group and, if it exists, all its descendants.
            ScanByFoodGroupID(startRow, maxRows)

            FoodAnalysisSet.ServeSize.EndLoadData()
            FoodAnalysisSet.Food.EndLoadData()
            FoodAnalysisSet.FoodCategory.EndLoadData()
            FoodAnalysisSet.FoodGroups.EndLoadData()
            FoodAnalysisSet.EnforceConstraints = bFlagIntegrityCheck

            ' Leaves rowFoodGroups on the last group in the table once loading ends.
            If FoodAnalysisSet.FoodGroups.Count > 0 Then
                Me.rowFoodGroups = FoodAnalysisSet.FoodGroups(FoodAnalysisSet.FoodGroups.Count - 1)
            End If
        End Sub

#End Region

#Region "Event Create New Row "

        ''' <summary>
        ''' Makes a detached category row, added only through AddRowFoodcategory.
        ''' </summary>
        Private Sub CreateNewRowFoodcategory()
            rowFoodCategory = FoodAnalysisSet.FoodCategory.NewFoodCategoryRow
        End Sub

#End Region

#Region "Event Load Children "


        ''' <summary>
        ''' Starts a per-group category scan on a fresh row, which supplies the FoodGroupID filter.
        ''' </summary>
        Private Sub LoadChildFoodcategory()
            CreateNewRowFoodcategory()
            ScanStartFoodcategory()
        End Sub

#End Region

#Region "Event Load Data "

        ''' <summary>
        ''' Adds each category record and advances until RcdFound38 is 0, then closes the reader.
        ''' </summary>
        Private Sub LoadDataFoodcategory()
            While RcdFound38 <> 0
                LoadRowFoodcategory()

                Me.CreateNewRowFoodcategory()
                ScanNextFoodcategory()
            End While
            ScanEndFoodcategory()

        End Sub

        ''' <summary>
        ''' Drains the sub-level category query. The empty row created after the final record is not
        ''' added.
        ''' </summary>
        Private Sub SubLoadDataFoodcategory()
            While RcdFound38 <> 0
                LoadRowFoodcategory()

                Me.CreateNewRowFoodcategory()
                ScanNextFoodcategory()
            End While
            ScanEndFoodcategory()

        End Sub
#End Region

#Region "Event Add Row "

        ''' <summary>
        ''' Appends rowFoodGroups to its table. The loop creates a new row after each add because a
        ''' row can join a table only once.
        ''' </summary>
        Private Sub AddRowFoodgroups()

            FoodAnalysisSet.FoodGroups.AddFoodGroupsRow(rowFoodGroups)

        End Sub

#End Region

#Region " Event Definitions "

        ''' <summary>
        ''' Raised after each group insert, update or delete succeeds.
        ''' </summary>
        Public Event FoodGroupsUpdated As FoodGroupsUpdateEventHandler

        Private Sub OnFoodGroupsUpdated(ByVal e As FoodGroupsEventArgs)
            If Not FoodGroupsUpdatedEvent Is Nothing Then
                RaiseEvent FoodGroupsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised just before each group statement is sent.
        ''' </summary>
        Public Event FoodGroupsUpdating As FoodGroupsUpdateEventHandler

        Private Sub OnFoodGroupsUpdating(ByVal e As FoodGroupsEventArgs)
            If Not FoodGroupsUpdatingEvent Is Nothing Then
                RaiseEvent FoodGroupsUpdating(Me, e)
            End If
        End Sub

#End Region

#End Region

#Region " Delegates "

        ''' <summary>
        ''' Handler signature for the category events: the adapter as sender plus the row and
        ''' statement type.
        ''' </summary>
        Public Delegate Sub FoodCategoryUpdateEventHandler(ByVal sender As Object, ByVal e As FoodCategoryEventArgs)

        ''' <summary>
        ''' Handler signature for FoodGroupsUpdating and FoodGroupsUpdated.
        ''' </summary>
        Public Delegate Sub FoodGroupsUpdateEventHandler(ByVal sender As Object, ByVal e As FoodGroupsEventArgs)

        ''' <summary>
        ''' Handler signature for FoodUpdating and FoodUpdated.
        ''' </summary>
        Public Delegate Sub FoodUpdateEventHandler(ByVal sender As Object, ByVal e As FoodEventArgs)

        ''' <summary>
        ''' Handler signature for ServeSizeUpdating and ServeSizeUpdated.
        ''' </summary>
        Public Delegate Sub ServeSizeUpdateEventHandler(ByVal sender As Object, ByVal e As ServeSizeEventArgs)

#End Region

#Region " Exception Classes "

        ''' <summary>
        ''' Raised by the keyed Fill when FillByFoodGroupID finds no group with the requested key.
        ''' </summary>
        <Serializable()> _
        Public Class FoodGroupsNotFoundException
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

            ''' <summary>
            ''' Serialization constructor, so the exception can be rebuilt after crossing a
            ''' serialization boundary.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Raised when the update-locked read of a serve size reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class ServeSizeDataLockedException
            Inherits Deklarit.DataLockedException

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
        ''' Raised when a serve size being updated or deleted no longer exists or differs from the
        ''' values first read.
        ''' </summary>
        <Serializable()> _
        Public Class ServeSizeDataChangedException
            Inherits Deklarit.DataChangedException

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
        ''' Carries the serve-size row and statement type to the Updating and Updated handlers.
        ''' </summary>
        Public Class ServeSizeEventArgs
            Inherits EventArgs

            Private m_dataRow As FoodAnalysisDataSet.ServeSizeRow
            Private m_statementType As StatementType

            Public Sub New(ByVal row As FoodAnalysisDataSet.ServeSizeRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' A handler can replace Row, but the adapter never reads the args back, so the
            ''' replacement does not change which row is written.
            ''' </summary>
            Public Property Row() As FoodAnalysisDataSet.ServeSizeRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As FoodAnalysisDataSet.ServeSizeRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Raised when a serve-size delete fails because ClientFoodAnalysis rows still refer to it.
        ''' </summary>
        <Serializable()> _
        Public Class ClientFoodAnalysisInvalidDeleteException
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
        ''' Raised when the update-locked read of a food reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class FoodDataLockedException
            Inherits Deklarit.DataLockedException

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
        ''' Raised when a food being updated or deleted is missing or any of its columns changed
        ''' since it was read.
        ''' </summary>
        <Serializable()> _
        Public Class FoodDataChangedException
            Inherits Deklarit.DataChangedException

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
        ''' Raised when inserting a food whose FoodID is already stored.
        ''' </summary>
        <Serializable()> _
        Public Class FoodDuplicateKeyException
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

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Carries the food row and statement type to FoodUpdating and FoodUpdated handlers.
        ''' </summary>
        Public Class FoodEventArgs
            Inherits EventArgs

            Private m_dataRow As FoodAnalysisDataSet.FoodRow
            Private m_statementType As StatementType

            Public Sub New(ByVal row As FoodAnalysisDataSet.FoodRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Replacing the row in a handler has no effect on what the adapter sends, since the
            ''' args are not read back.
            ''' </summary>
            Public Property Row() As FoodAnalysisDataSet.FoodRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As FoodAnalysisDataSet.FoodRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Raised when the update-locked read of a category reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class FoodCategoryDataLockedException
            Inherits Deklarit.DataLockedException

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
        ''' Raised when a category being updated or deleted is missing or its group or name changed
        ''' since it was read.
        ''' </summary>
        <Serializable()> _
        Public Class FoodCategoryDataChangedException
            Inherits Deklarit.DataChangedException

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
        ''' Raised when inserting a category whose FoodCategoryID is already stored.
        ''' </summary>
        <Serializable()> _
        Public Class FoodCategoryDuplicateKeyException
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

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Carries the category row and statement type to FoodCategoryUpdating and
        ''' FoodCategoryUpdated handlers.
        ''' </summary>
        Public Class FoodCategoryEventArgs
            Inherits EventArgs

            Private m_dataRow As FoodAnalysisDataSet.FoodCategoryRow
            Private m_statementType As StatementType

            Public Sub New(ByVal row As FoodAnalysisDataSet.FoodCategoryRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As FoodAnalysisDataSet.FoodCategoryRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As FoodAnalysisDataSet.FoodCategoryRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Raised when the update-locked read of a group reports the row as locked.
        ''' </summary>
        <Serializable()> _
        Public Class FoodGroupsDataLockedException
            Inherits Deklarit.DataLockedException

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
        ''' Raised when a group being updated or deleted is missing or its name changed since it was
        ''' read.
        ''' </summary>
        <Serializable()> _
        Public Class FoodGroupsDataChangedException
            Inherits Deklarit.DataChangedException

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
        ''' Raised when inserting a group whose FoodGroupID is already stored.
        ''' </summary>
        <Serializable()> _
        Public Class FoodGroupsDuplicateKeyException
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

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Carries the group row and statement type to FoodGroupsUpdating and FoodGroupsUpdated
        ''' handlers.
        ''' </summary>
        Public Class FoodGroupsEventArgs
            Inherits EventArgs

            Private m_dataRow As FoodAnalysisDataSet.FoodGroupsRow
            Private m_statementType As StatementType

            Public Sub New(ByVal row As FoodAnalysisDataSet.FoodGroupsRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            Public Property Row() As FoodAnalysisDataSet.FoodGroupsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As FoodAnalysisDataSet.FoodGroupsRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

#End Region

#Region " Data Members and Public Properties "
#Region "Delarations (as in GXNamespace.smf) "

        ''' <summary>
        ''' Holds the last COUNT(*) result from GetInternalRecordCount. Initialize resets it to 0.
        ''' </summary>
        Private recordCount As Integer
        ''' <summary>
        ''' Data store created anew by every InitializeMembers and disposed by Cleanup. Every
        ''' connection and command of an operation is obtained through it.
        ''' </summary>
        Private dsDefault As DataStore
        ' RESOURCE MANAGER
        Private m_resourceManager As System.Resources.ResourceManager
        ''' <summary>
        ''' Reads the "Tables" resources of this assembly. These supply the table names put into
        ''' lock, change and not-found messages.
        ''' </summary>
        Private resourceManagerTables As System.Resources.ResourceManager
        ' CONNECTION HANDLER
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Found flag of the group level. It is 1 while the group reader has a current record, and
        ''' after LoadDataFoodgroups it tells whether any group was loaded.
        ''' </summary>
        Private RcdFound34 As Short
        ''' <summary>
        ''' Found flag of the serve-size scans. The load loops run while it is non-zero.
        ''' </summary>
        Private RcdFound65 As Short
        ''' <summary>
        ''' Shared SQL text buffer, overwritten by each query builder just before GetCommand reads
        ''' it.
        ''' </summary>
        Private scmdbuf As String
        ''' <summary>
        ''' Command and reader pair used only by the record count.
        ''' </summary>
        Private cmFoodGroupsSelect1 As ReadWriteCommand
        Private FoodGroupsSelect1 As IDataReader
        ''' <summary>
        ''' Serve-size sub-level command and reader. The command is built in one step, bound in the
        ''' next and executed in a third, so it has to live in a field.
        ''' </summary>
        Private cmServeSizeSelect2 As ReadWriteCommand
        Private ServeSizeSelect2 As IDataReader
        ''' <summary>
        ''' Food-level command and reader, shared by the per-category scan and the sub-level scan.
        ''' </summary>
        Private cmFoodSelect2 As ReadWriteCommand
        Private FoodSelect2 As IDataReader
        ''' <summary>
        ''' Category-level command and reader, shared by the per-group scan and the sub-level scan.
        ''' </summary>
        Private cmFoodCategorySelect2 As ReadWriteCommand
        Private FoodCategorySelect2 As IDataReader
        ''' <summary>
        ''' Group-level command and reader, used by both the full and the keyed scan.
        ''' </summary>
        Private cmFoodgroupsSelect4 As ReadWriteCommand
        Private FoodGroupsSelect4 As IDataReader
        ''' <summary>
        ''' Found flag of the food scans, driving their load loops.
        ''' </summary>
        Private RcdFound33 As Short
        ''' <summary>
        ''' Found flag of the category scans, driving their load loops.
        ''' </summary>
        Private RcdFound38 As Short
        ''' <summary>
        ''' Cleared by EndLevelFoodgroups after each group write, and reset by Initialize.
        ''' </summary>
        Private IsModified As Short
        ''' <summary>
        ''' Group subquery string assigned by SubLvlScanStartServesize.
        ''' </summary>
        Private m_SubSelTopString65 As String
        Private m_WhereStringSub As String
        ''' <summary>
        ''' Group subquery string built by SubLvlScanStartFood and spliced into the food query.
        ''' </summary>
        Private m_SubSelTopString33 As String
        ''' <summary>
        ''' Group subquery string built by SubLvlScanStartFoodcategory. The category and serve-size
        ''' queries both splice it in, so the category builder must run first.
        ''' </summary>
        Private m_SubSelTopString38 As String
        Private m_WhereString As String
        ''' <summary>
        ''' Removal flag shared by the group, category and food levels. It is valid only right after
        ''' the matching ReadRow call.
        ''' </summary>
        Private _Gxremove As Boolean
        ''' <summary>
        ''' Removal flag for serve sizes, kept apart so their processing does not disturb _Gxremove.
        ''' </summary>
        Private _Gxremove85 As Boolean
        ''' <summary>
        ''' Accumulates mismatches across the batched comparisons in CheckOptimisticConcurrencyFood.
        ''' </summary>
        Private _Condition As Boolean
        ''' <summary>
        ''' Current statement mode. The concurrency checks test it, the Updating events report it,
        ''' and the scans reset it to Select.
        ''' </summary>
        Private Gx_mode As StatementType
        ''' <summary>
        ''' Mode saved around serve-size deletes. Each level has its own save slot so nested calls
        ''' do not overwrite the outer one.
        ''' </summary>
        Private sMode65 As StatementType
        ''' <summary>
        ''' Saves Gx_mode around food-level work, in ProcessLevelFood and DeleteFood.
        ''' </summary>
        Private sMode33 As StatementType
        ''' <summary>
        ''' Saves Gx_mode around category-level work, in ProcessLevelFoodcategory and
        ''' DeleteFoodcategory.
        ''' </summary>
        Private sMode38 As StatementType
        ''' <summary>
        ''' Saves Gx_mode around group-level work, in ProcessLevelFoodgroups, Delete and
        ''' GetByPrimaryKey.
        ''' </summary>
        Private sMode34 As StatementType
        ''' <summary>
        ''' Original column values captured by ReadRowServesize and compared by
        ''' CheckOptimisticConcurrencyServesize. The food, category and group fields below follow
        ''' the same pattern for their levels.
        ''' </summary>
        Private m__FoodIDOriginal As Object
        Private m__MeasureOriginal As Object
        Private m__GramWeightOriginal As Object
        ''' <summary>
        ''' From here to SODIUM: the food originals, one field per compared column, filled by
        ''' ReadRowFood.
        ''' </summary>
        Private m__FoodCategoryIDOriginal As Object
        Private m__FoodNameOriginal As Object
        Private m__MOISOriginal As Object
        Private m__ENERGYOriginal As Object
        Private m__ENERGYDFOriginal As Object
        Private m__PROTOriginal As Object
        Private m__FATOriginal As Object
        Private m__CHOOriginal As Object
        Private m__TOTSUGOriginal As Object
        Private m__STARCHOriginal As Object
        Private m__DFUNOriginal As Object
        Private m__POriginal As Object
        Private m__RETOriginal As Object
        Private m__CHOLOriginal As Object
        Private m__KOriginal As Object
        Private m__CAOriginal As Object
        Private m__MGOriginal As Object
        Private m__FEOriginal As Object
        Private m__ZNOriginal As Object
        Private m__RETEQOriginal As Object
        Private m__BCAREQOriginal As Object
        Private m__B1Original As Object
        Private m__B2Original As Object
        Private m__NIACEQOriginal As Object
        Private m__B3Original As Object
        Private m__NIACDEROriginal As Object
        Private m__FOLTOTOriginal As Object
        Private m__VITCOriginal As Object
        Private m__ETOHMOriginal As Object
        Private m__TOTSATFDOriginal As Object
        Private m__TOTMONOFDOriginal As Object
        Private m__TOTPOLYFDOriginal As Object
        Private m__SODIUMOriginal As Object
        ''' <summary>
        ''' Category originals captured by ReadRowFoodcategory for its concurrency check.
        ''' </summary>
        Private m__FoodGroupIDOriginal As Object
        Private m__FoodCategoryOriginal As Object
        ''' <summary>
        ''' The single group original, the name, compared by CheckOptimisticConcurrencyFoodgroups.
        ''' </summary>
        Private m__FoodGroupOriginal As Object
        Private m_Command As ReadWriteCommand
#End Region
        ''' <summary>
        ''' Gives an operation a clean start: an empty working set, reset fields and resources, and
        ''' a new data store for the configured SQL Server connection string.
        ''' </summary>
        Private Sub InitializeMembers()
            ' Replaced right away by the callers with the set they were given. This line only
            ' makes sure the field is never left over from an earlier operation.
            FoodAnalysisSet = New FoodAnalysisDataSet

            ' Must run before the data store is created, because it may also fill Transaction from
            ' the thread slot.
            Initialize()

            ' Built with the SQL Server 2005 handler and the SqlClient provider, keyed to the same
            ' transaction slot name that Initialize reads.
            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        End Sub

        ''' <summary>
        ''' Disposes the current data store. Every entry point that called InitializeMembers reaches
        ''' it in a Finally, or just before throwing.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Loads the resource managers and sets every found flag, SQL string, removal flag and
        ''' original-value field back to its starting value.
        ''' </summary>
        Private Sub Initialize()
            ' Shared resource manager supplying message formats such as "lock", "waschg", "del"
            ' and "noupdate".
            m_resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

            RcdFound34 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            ' Each original starts as a fresh Object, a placeholder until the matching ReadRow
            ' call stores a real value.
            Me.m__FoodIDOriginal = New Object
            Me.m__MeasureOriginal = New Object
            Me.m__GramWeightOriginal = New Object
            _Gxremove85 = False
            RcdFound65 = 0
            m_SubSelTopString65 = ""
            m_WhereStringSub = ""
            Me.m__FoodCategoryIDOriginal = New Object
            Me.m__FoodNameOriginal = New Object
            Me.m__MOISOriginal = New Object
            Me.m__ENERGYOriginal = New Object
            Me.m__ENERGYDFOriginal = New Object
            Me.m__PROTOriginal = New Object
            Me.m__FATOriginal = New Object
            Me.m__CHOOriginal = New Object
            Me.m__TOTSUGOriginal = New Object
            Me.m__STARCHOriginal = New Object
            Me.m__DFUNOriginal = New Object
            Me.m__POriginal = New Object
            Me.m__RETOriginal = New Object
            Me.m__CHOLOriginal = New Object
            Me.m__KOriginal = New Object
            Me.m__CAOriginal = New Object
            Me.m__MGOriginal = New Object
            Me.m__FEOriginal = New Object
            Me.m__ZNOriginal = New Object
            Me.m__RETEQOriginal = New Object
            Me.m__BCAREQOriginal = New Object
            Me.m__B1Original = New Object
            Me.m__B2Original = New Object
            Me.m__NIACEQOriginal = New Object
            Me.m__B3Original = New Object
            Me.m__NIACDEROriginal = New Object
            Me.m__FOLTOTOriginal = New Object
            Me.m__VITCOriginal = New Object
            Me.m__ETOHMOriginal = New Object
            Me.m__TOTSATFDOriginal = New Object
            Me.m__TOTMONOFDOriginal = New Object
            Me.m__TOTPOLYFDOriginal = New Object
            Me.m__SODIUMOriginal = New Object
            _Condition = False
            RcdFound33 = 0
            m_SubSelTopString33 = ""
            Me.m__FoodGroupIDOriginal = New Object
            Me.m__FoodCategoryOriginal = New Object
            RcdFound38 = 0
            m_SubSelTopString38 = ""
            Me.m__FoodGroupOriginal = New Object
            IsModified = 0
            m_WhereString = ""

            ' With no transaction set, the adapter takes the one stored in the thread's named
            ' slot. Thread.GetData returns Nothing when that slot is empty.
            If Transaction Is Nothing Then
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If

        End Sub

#End Region

    End Class

#End Region


End Namespace
