' Moves rows of the Nutrients table between a SQL Server Compact database and a typed
' NutrientsDataSet: it reads all rows, a page of rows or one row by NutrientID, and writes added,
' changed and deleted rows back inside one local transaction. Each method that touches the
' database first calls InitializeMembers to reset per-call state and build a DataStore, takes a
' connection that joins the current transaction if there is one, and ends with Cleanup disposing
' that store. Reads go through one forward cursor: a Scan method opens a reader, ScanLoadNutrients
' copies the current record into the working row rowNutrients, and LoadDataNutrients skips, adds
' and advances. Writes raise NutrientsUpdating before each statement and NutrientsUpdated after
' it. All of this state lives in instance fields, so calls on one instance must not overlap.
Option Strict Off
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.Threading
Imports System.Resources
Imports System.Security.Principal
Imports System.Globalization
Imports vellaLix.BELBENIA.BO.Nutrients
Imports vellaLix.BELBENIA.BO
Imports Deklarit.Data
Imports Deklarit

Namespace MPBF.SQLCE


    Public Class NutrientsDataAdapter
        Implements IDataAdapter, INutrientsDataAdapter


        ''' <summary>
        ''' Dataset being filled or saved; InitializeMembers replaces it with an empty one, so each
        ''' public method reassigns it to the caller's dataset afterwards.
        ''' </summary>
        Private NutrientsSet As NutrientsDataSet
        ''' <summary>
        ''' Handed to GetReadWriteConnection on every call; if it is still Nothing when Initialize
        ''' runs, it is taken from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Working row shared by every step: scans write column values into it, and insert, update
        ''' and delete read their parameters from it.
        ''' </summary>
        Private rowNutrients As NutrientsDataSet.NutrientsRow
        ''' <summary>
        ''' Created on the first GetFillParameters call; once element 0 has a Value,
        ''' Fill(NutrientsDataSet) loads only that NutrientID.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter

        ''' <summary>
        ''' Runs Initialize before building the DataStore, because Initialize may pick up the
        ''' thread's transaction that the connection later joins; every DataStore made here is
        ''' disposed by Cleanup.
        ''' </summary>
        Private Sub InitializeMembers()
            NutrientsSet = New NutrientsDataSet()
            Me.Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ' IDataAdapter members
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Fixed value: the setter discards whatever is assigned.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Fixed value: the setter discards whatever is assigned.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns a new empty collection on each read, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' Neither reads the database nor looks at schemaType; it returns the dataset's existing
        ''' tables in an array, which has length 0 when the dataset has no tables.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function


        ''' <summary>
        ''' Reads the key from the record and loads that one nutrient; CType throws if the column
        ''' holds DBNull or a value that is not an integer.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As NutrientsDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord("NutrientID"), Integer))
        End Function
        Public Overridable Overloads Function Fill(ByVal dataSet As NutrientsDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("NutrientID"), Integer))
        End Function
        ''' <summary>
        ''' Returns 0 whether or not anything loaded; a missing key is reported only through
        ''' NutrientsNotFoundException, whose message combines the "inex" resource text with the
        ''' table's display name.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As NutrientsDataSet, ByVal nutrientID As Integer) As Integer Implements INutrientsDataAdapter.Fill
            If Not FillByNutrientID(dataSet, nutrientID) Then
                Throw New NutrientsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Nutrients")))
            End If
            Return 0
        End Function
        Public Overridable Overloads Function Fill(ByVal dataSet As NutrientsDataSet) As Integer Implements INutrientsDataAdapter.Fill
            ' Once GetFillParameters has been called and its Value set, Fill loads only the single
            ' nutrient whose NutrientID is in the parameter's Value, and throws
            ' NutrientsNotFoundException if none exists.
            If Not (fillDataParameters Is Nothing) AndAlso Not (fillDataParameters(0).Value Is Nothing) Then
                ' The Value is parsed from its string form, so an Integer 7 or the text "7" both
                ' load NutrientID 7, while non-numeric text makes Integer.Parse throw.
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    ' Assigned after InitializeMembers, since that call replaces NutrientsSet with
                    ' a new empty dataset.
                    NutrientsSet = dataSet
                    ' With maxRows -1 the loaded-row counter can never equal maxRows, so the loop
                    ' only stops when the reader runs out of records.
                    LoadChildNutrients(0, -1) ' no maxrows
                    ' Marks the loaded rows Unchanged so a later Update does not try to insert
                    ' them again.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0
        End Function
        ''' <summary>
        ''' Returns True when the row exists and False otherwise, instead of throwing as Fill does.
        ''' </summary>
        Public Overridable Function FillByNutrientID(ByVal dataSet As NutrientsDataSet, ByVal nutrientID As Integer) As Boolean Implements INutrientsDataAdapter.FillByNutrientID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NutrientsSet = dataSet
                ' This detached row holds only the key; ScanByNutrientID takes its parameter from
                ' it, and if the record exists the same row is filled and added to the table.
                rowNutrients = NutrientsSet.Nutrients.NewNutrientsRow()
                rowNutrients.NutrientID = nutrientID
                LoadByNutrientID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            ' Read after Cleanup: LoadDataNutrients leaves RcdFound51 at 1 only when at least one
            ' row was added.
            If RcdFound51 = 0 Then
                Return False
            End If
            Return True
        End Function
        ''' <summary>
        ''' A typed dataset is filled directly; any other dataset is filled through a new typed one
        ''' and then merged, and DataSet.Merge adds the Nutrients table if the target lacks it.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, INutrientsDataAdapter.Fill
            NutrientsSet = TryCast(dataSet, NutrientsDataSet)
            If Not NutrientsSet Is Nothing Then
                Return Fill(NutrientsSet)
            End If
            NutrientsSet = New NutrientsDataSet()
            Fill(NutrientsSet)
            dataSet.Merge(NutrientsSet)
            Return 0
        End Function

        ''' <summary>
        ''' Skips startRow records and loads at most maxRows in NutrientID order; for example
        ''' startRow 20 and maxRows 10 load the 21st to 30th records, and 0 is returned rather than
        ''' a count.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As NutrientsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements INutrientsDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                NutrientsSet = dataSet
                LoadChildNutrients(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            Return 0
        End Function
        Public Overridable Function GetRecordCount() As Integer Implements INutrientsDataAdapter.GetRecordCount
            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function
        ''' <summary>
        ''' Counts every row of the table. Column 0 is read without calling Read, relying on
        ''' FetchData having placed the reader on the first record, and a DBNull result counts as 0.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmNutrientsSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Nutrients] ", False)
            NutrientsSelect1 = cmNutrientsSelect1.FetchData()
            If NutrientsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = NutrientsSelect1.GetInt32(0)
            End If
            NutrientsSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' The same array is returned on each call, so a Value set on its first element is what
        ''' Fill(NutrientsDataSet) later reads.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If (fillDataParameters Is Nothing) Then
                fillDataParameters = New SqlCeParameter() {New SqlCeParameter("NutrientID", SqlDbType.Int)}
            End If

            Return fillDataParameters
        End Function


        ''' <summary>
        ''' Applies every changed row in one local transaction: Added rows are inserted, Deleted
        ''' rows removed and other changed rows updated. Any exception rolls everything back and is
        ''' thrown again, leaving the dataset's row states as they were.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, INutrientsDataAdapter.Update
            InitializeMembers()
            ' TryCast gives Nothing for an untyped DataSet as well as for Nothing, and both end in
            ' the ArgumentException below.
            NutrientsSet = TryCast(dataSet, NutrientsDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not NutrientsSet Is Nothing Then
                Try
                    connDefault.BeginTransaction()
                    Dim row As NutrientsDataSet.NutrientsRow
                    For Each row In NutrientsSet.Nutrients

                        rowNutrients = row
                        If Helpers.IsRowChanged(rowNutrients) Then
                            ' Must run before the branch: it sets _Gxremove and, for deleted rows,
                            ' swaps rowNutrients for a copy whose key can still be read.
                            ReadRowNutrients()
                            If rowNutrients.RowState = DataRowState.Added Then
                                InsertNutrients()
                            Else
                                ' Tests _Gxremove rather than RowState, because for deleted rows
                                ' rowNutrients is by now the cloned copy.
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateNutrients()
                                End If
                            End If
                        End If
                    Next row
                    ' Commits only after every row has succeeded; AcceptChanges afterwards turns
                    ' updated rows Unchanged and removes deleted ones from the table.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                ' The store was already built by InitializeMembers, so it is disposed before the
                ' argument error is thrown.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Adds the working row, just filled from the reader, to the Nutrients table.
        ''' </summary>
        Private Sub LoadRowNutrients()
            AddRowNutrients()
        End Sub

        Private m__NutrientDescriptionOriginal As Object
        Private m__NutrientDescriptionLongOriginal As Object
        Private m__NutrientScaleOriginal As Object
        Private m__NutrientDecimalPlacesOriginal As Object
        Private _Gxremove As Boolean
        ''' <summary>
        ''' Sets the statement mode from the row state and keeps the column values; an Added row has
        ''' no Original version, so its current values are used instead.
        ''' </summary>
        Private Sub ReadRowNutrients()
            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowNutrients.RowState)
            If rowNutrients.RowState <> DataRowState.Added Then
                m__NutrientDescriptionOriginal = rowNutrients("NutrientDescription", DataRowVersion.Original)
                m__NutrientDescriptionLongOriginal = rowNutrients("NutrientDescriptionLong", DataRowVersion.Original)
                m__NutrientScaleOriginal = rowNutrients("NutrientScale", DataRowVersion.Original)
                m__NutrientDecimalPlacesOriginal = rowNutrients("NutrientDecimalPlaces", DataRowVersion.Original)
            Else
                m__NutrientDescriptionOriginal = rowNutrients("NutrientDescription")
                m__NutrientDescriptionLongOriginal = rowNutrients("NutrientDescriptionLong")
                m__NutrientScaleOriginal = rowNutrients("NutrientScale")
                m__NutrientDecimalPlacesOriginal = rowNutrients("NutrientDecimalPlaces")
            End If
            _Gxremove = (rowNutrients.RowState = DataRowState.Deleted)
            If _Gxremove Then
                ' A Deleted row's current values cannot be read, so the row is replaced by a clone
                ' of its Original values, which is where Delete gets the NutrientID.
                rowNutrients = CType(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowNutrients), NutrientsDataSet.NutrientsRow)
            End If
        End Sub

        ' Extended Table
        Private Sub CheckExtendedTableNutrients()
            ' Runs before the NutrientsUpdating event, so a row that fails here raises no event
            ' and, inside Update, rolls back the whole batch.
            If rowNutrients.NutrientDescription.Length = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), New Object() {"Nutrient Description"}))
            End If
            If rowNutrients.NutrientDescriptionLong.Length = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), New Object() {"Nutrient Description Long"}))
            End If
            If rowNutrients.NutrientScale.Length = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), New Object() {"Nutrient Scale"}))
            End If
            ' A decimal-places value of 0 counts as empty, so 0 can never be written through
            ' Update.
            If rowNutrients.NutrientDecimalPlaces = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), New Object() {"Nutrient Decimal Places"}))
            End If

        End Sub

        ' Load, Insert, Update, Delete
        Private Sub GetByPrimaryKey()
            ' Looks up one row by key and copies its columns into rowNutrients, setting RcdFound51
            ' to 1 when found and 0 when not.
            Dim cmGetByPrimaryKey As ReadWriteCommand = connDefault.GetNewCommand("SELECT [NutrientID], [NutrientDescription], [NutrientDescriptionLong], [NutrientScale], [NutrientDecimalPlaces] FROM [Nutrients] WHERE [NutrientID] = ? ", False)
            ' Parameters are added only while the command has none yet.
            If cmGetByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
                cmGetByPrimaryKey.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientID", SqlDbType.Int))
            End If
            cmGetByPrimaryKey.SetParameter(0, rowNutrients("NutrientID"))
            Dim NutrientsGetByPrimaryKey As IDataReader = cmGetByPrimaryKey.FetchData()

            If cmGetByPrimaryKey.HasMoreRows Then
                RcdFound51 = 1
                rowNutrients("NutrientID") = dsDefault.Db.GetInt32(NutrientsGetByPrimaryKey, 0)
                rowNutrients("NutrientDescription") = dsDefault.Db.GetStringNE(NutrientsGetByPrimaryKey, 1)
                rowNutrients("NutrientDescriptionLong") = dsDefault.Db.GetStringNE(NutrientsGetByPrimaryKey, 2)
                rowNutrients("NutrientScale") = dsDefault.Db.GetStringNE(NutrientsGetByPrimaryKey, 3)
                rowNutrients("NutrientDecimalPlaces") = dsDefault.Db.GetInt16NE(NutrientsGetByPrimaryKey, 4)

                sMode51 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode51
            Else
                RcdFound51 = 0
            End If
            NutrientsGetByPrimaryKey.Close()
        End Sub

        ''' <summary>
        ''' Order is validate, raise NutrientsUpdating, execute the INSERT, check for a duplicate
        ''' key, then raise NutrientsUpdated.
        ''' </summary>
        Private Sub InsertNutrients()
            CheckExtendedTableNutrients()
            AfterConfirmNutrients()

            Dim cmNutrientsInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [Nutrients] ([NutrientID], [NutrientDescription], [NutrientDescriptionLong], [NutrientScale], [NutrientDecimalPlaces]) VALUES (?, ?, ?, ?, ?)", False)

            If cmNutrientsInsert.IDbCommand.Parameters.Count = 0 Then
                cmNutrientsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientID", SqlDbType.Int))
                ' Parameter lengths 10, 50 and 4 for the three text columns, in the same order as
                ' the placeholders in the INSERT.
                cmNutrientsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientDescription", SqlDbType.NVarChar, 10))
                cmNutrientsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientDescriptionLong", SqlDbType.NVarChar, 50))
                cmNutrientsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientScale", SqlDbType.NVarChar, 4))
                cmNutrientsInsert.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientDecimalPlaces", SqlDbType.SmallInt))
            End If
            ' With IgnoreDupKey set, a duplicate key is reported through DupKey instead of failing
            ' the statement, and is then turned into NutrientsDuplicateKeyException, which makes
            ' Update roll back.
            cmNutrientsInsert.ErrorMask = cmNutrientsInsert.ErrorMask Or ErrorMask.IgnoreDupKey
            cmNutrientsInsert.SetParameter(0, rowNutrients("NutrientID"))
            cmNutrientsInsert.SetParameterString(1, rowNutrients("NutrientDescription"))
            cmNutrientsInsert.SetParameterString(2, rowNutrients("NutrientDescriptionLong"))
            cmNutrientsInsert.SetParameterString(3, rowNutrients("NutrientScale"))
            cmNutrientsInsert.SetParameterNumeric(4, rowNutrients("NutrientDecimalPlaces"))
            cmNutrientsInsert.ExecuteStmt()

            If cmNutrientsInsert.DupKey Then
                Throw New NutrientsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            OnNutrientsUpdated(New NutrientsEventArgs(rowNutrients, StatementType.Insert))

            EndLevelNutrients()
        End Sub

        ''' <summary>
        ''' Validates and raises NutrientsUpdating before the UPDATE, then raises NutrientsUpdated
        ''' once it has run.
        ''' </summary>
        Private Sub UpdateNutrients()
            CheckExtendedTableNutrients()
            AfterConfirmNutrients()
            Dim cmNutrientsUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [Nutrients] SET [NutrientDescription]=?, [NutrientDescriptionLong]=?, [NutrientScale]=?, [NutrientDecimalPlaces]=?  WHERE [NutrientID] = ?", False)
            If cmNutrientsUpdate.IDbCommand.Parameters.Count = 0 Then
                cmNutrientsUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientDescription", SqlDbType.NVarChar, 10))
                cmNutrientsUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientDescriptionLong", SqlDbType.NVarChar, 50))
                cmNutrientsUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientScale", SqlDbType.NVarChar, 4))
                cmNutrientsUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientDecimalPlaces", SqlDbType.SmallInt))
                ' The key parameter is added last because its placeholder follows the four SET
                ' placeholders in the statement.
                cmNutrientsUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientID", SqlDbType.Int))
            End If

            cmNutrientsUpdate.SetParameterString(0, rowNutrients("NutrientDescription"))
            cmNutrientsUpdate.SetParameterString(1, rowNutrients("NutrientDescriptionLong"))
            cmNutrientsUpdate.SetParameterString(2, rowNutrients("NutrientScale"))
            cmNutrientsUpdate.SetParameterNumeric(3, rowNutrients("NutrientDecimalPlaces"))
            cmNutrientsUpdate.SetParameter(4, rowNutrients("NutrientID"))

            cmNutrientsUpdate.ExecuteStmt()

            OnNutrientsUpdated(New NutrientsEventArgs(rowNutrients, StatementType.Update))

            EndLevelNutrients()
        End Sub

        Private Sub Delete()
            ' Set before AfterConfirmNutrients so the NutrientsUpdating event reports a delete.
            Gx_mode = StatementType.Delete

            AfterConfirmNutrients()

            Dim cmNutrientsDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Nutrients]  WHERE [NutrientID] = ?", False)
            If cmNutrientsDelete.IDbCommand.Parameters.Count = 0 Then
                cmNutrientsDelete.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientID", SqlDbType.Int))
            End If
            ' IgnoreNotFound is added to the command's error mask before executing, so the delete
            ' does not fail when the key matches no row.
            cmNutrientsDelete.ErrorMask = cmNutrientsDelete.ErrorMask Or ErrorMask.IgnoreNotFound
            cmNutrientsDelete.SetParameter(0, rowNutrients("NutrientID"))
            cmNutrientsDelete.ExecuteStmt()

            OnNutrientsUpdated(New NutrientsEventArgs(rowNutrients, StatementType.Delete))

            ' Acts on rowNutrients, which for a deleted row is the clone made in ReadRowNutrients.
            rowNutrients.Delete()
            sMode51 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelNutrients()
            Gx_mode = sMode51
        End Sub

        Private IsModified As Short
        ''' <summary>
        ''' Only clears IsModified.
        ''' </summary>
        Private Sub EndLevelNutrients()
            IsModified = 0
        End Sub

        ' Scan statements
        Private cmNutrientsSelect3 As ReadWriteCommand
        ''' <summary>
        ''' Reader shared by all Scan methods; the Scan start methods open it, Scan/SkipNext advance
        ''' it, and ScanEndNutrients closes it.
        ''' </summary>
        Private NutrientsSelect3 As IDataReader
        Private scmdbuf As String
        Private m_WhereString As String
        ''' <summary>
        ''' startRow and maxRows are not used here; LoadDataNutrients applies them. The key comes
        ''' from the row FillByNutrientID prepared.
        ''' </summary>
        Private Sub ScanByNutrientID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[NutrientID] = ?"
            Dim stmt As String = "SELECT " & m_SelectString51 & "  FROM [Nutrients] TM1" & m_WhereString & "  ORDER BY TM1.[NutrientID] "
            cmNutrientsSelect3 = connDefault.GetNewCommand(stmt, False)
            If cmNutrientsSelect3.IDbCommand.Parameters.Count = 0 Then cmNutrientsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("NutrientID", SqlDbType.Int))
            cmNutrientsSelect3.SetParameter(0, rowNutrients("NutrientID"))
            NutrientsSelect3 = cmNutrientsSelect3.FetchData()
            RcdFound51 = 0
            ScanLoadNutrients()
        End Sub
        ''' <summary>
        ''' Reads the whole table ordered by NutrientID, so startRow counts positions in key order.
        ''' </summary>
        Private Sub ScanStartNutrients(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            Dim stmt As String = "SELECT " & m_SelectString51 & "  FROM [Nutrients] TM1" & m_WhereString & "  ORDER BY TM1.[NutrientID] "
            cmNutrientsSelect3 = connDefault.GetNewCommand(stmt, False)
            NutrientsSelect3 = cmNutrientsSelect3.FetchData()
            RcdFound51 = 0
            ScanLoadNutrients()
        End Sub
        ''' <summary>
        ''' Advances the reader and copies the new record into the fresh row that
        ''' CreateNewRowNutrients just made.
        ''' </summary>
        Private Sub ScanNextNutrients()
            cmNutrientsSelect3.HasMoreRows = NutrientsSelect3.Read()
            RcdFound51 = 0
            ScanLoadNutrients()
        End Sub
        ''' <summary>
        ''' Advances without copying any column, which is how LoadDataNutrients skips the first
        ''' startRow records.
        ''' </summary>
        Private Sub SkipNextNutrients()
            cmNutrientsSelect3.HasMoreRows = NutrientsSelect3.Read()
            RcdFound51 = 0
            If cmNutrientsSelect3.HasMoreRows Then
                RcdFound51 = 1
            End If
        End Sub
        ''' <summary>
        ''' Column ordinals 0 to 4 follow the column order in m_SelectString51; RcdFound51 stays 0
        ''' when the reader is past its last record.
        ''' </summary>
        Private Sub ScanLoadNutrients()
            Gx_mode = StatementType.Select
            If cmNutrientsSelect3.HasMoreRows Then
                RcdFound51 = 1
                rowNutrients("NutrientID") = dsDefault.Db.GetInt32(NutrientsSelect3, 0)
                rowNutrients("NutrientDescription") = dsDefault.Db.GetStringNE(NutrientsSelect3, 1)
                rowNutrients("NutrientDescriptionLong") = dsDefault.Db.GetStringNE(NutrientsSelect3, 2)
                rowNutrients("NutrientScale") = dsDefault.Db.GetStringNE(NutrientsSelect3, 3)
                rowNutrients("NutrientDecimalPlaces") = dsDefault.Db.GetInt16NE(NutrientsSelect3, 4)
            End If
        End Sub

        Private Sub ScanEndNutrients()
            NutrientsSelect3.Close()
        End Sub

        ''' <summary>
        ''' Raises NutrientsUpdating with the current mode; an exception from a handler stops the
        ''' statement from running and, inside Update, rolls back the batch.
        ''' </summary>
        Private Sub AfterConfirmNutrients()
            OnNutrientsUpdating(New NutrientsEventArgs(rowNutrients, Gx_mode))
        End Sub

        ''' <summary>
        ''' Detached row from the table's factory; it joins the table only through AddRowNutrients.
        ''' </summary>
        Private Sub CreateNewRowNutrients()
            rowNutrients = NutrientsSet.Nutrients.NewNutrientsRow()
        End Sub

        ''' <summary>
        ''' Makes a fresh working row, then scans the whole table; BeginLoadData suspends
        ''' notifications, index upkeep and constraint checks until EndLoadData, and the dataset's
        ''' EnforceConstraints setting is put back afterwards.
        ''' </summary>
        Private Sub LoadChildNutrients(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowNutrients()
            Dim oldEnforceConstraints As Boolean = NutrientsSet.EnforceConstraints
            NutrientsSet.Nutrients.BeginLoadData()
            ScanStartNutrients(startRow, maxRows)
            LoadDataNutrients(startRow, maxRows)
            NutrientsSet.Nutrients.EndLoadData()
            NutrientsSet.EnforceConstraints = oldEnforceConstraints
        End Sub

        ''' <summary>
        ''' On entry RcdFound51 is 1 if the reader is on a first record. With startRow 2, two
        ''' SkipNext calls move to the third record; ScanLoadNutrients copies it, and the loop then
        ''' adds the row, makes a new one and advances, stopping at maxRows or when the reader ends.
        ''' </summary>
        Private Sub LoadDataNutrients(ByVal startRow As Integer, ByVal maxRows As Integer)
            Do While RcdFound51 <> 0 AndAlso startRow > 0
                SkipNextNutrients()
                startRow = startRow - 1
            Loop
            Dim loadedRows As Integer = 0
            If RcdFound51 <> 0 Then
                ScanLoadNutrients()
                Do While RcdFound51 <> 0 AndAlso loadedRows <> maxRows
                    loadedRows = loadedRows + 1
                    LoadRowNutrients()
                    CreateNewRowNutrients()
                    ScanNextNutrients()
                Loop
            End If
            ' The loop ends with RcdFound51 at 0 once the reader is exhausted, so it is set back
            ' to 1 to tell callers something was found; when startRow passes the last record
            ' nothing loads and it stays 0.
            If loadedRows > 0 Then
                RcdFound51 = 1
            End If
            ScanEndNutrients()
        End Sub

        ''' <summary>
        ''' Same load frame as LoadChildNutrients but uses the key row already in rowNutrients
        ''' instead of creating one.
        ''' </summary>
        Private Sub LoadByNutrientID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim oldEnforceConstraints As Boolean = NutrientsSet.EnforceConstraints
            NutrientsSet.Nutrients.BeginLoadData()
            ScanByNutrientID(startRow, maxRows)
            LoadDataNutrients(startRow, maxRows)
            NutrientsSet.Nutrients.EndLoadData()
            NutrientsSet.EnforceConstraints = oldEnforceConstraints
        End Sub

        Private Sub AddRowNutrients()
            NutrientsSet.Nutrients.AddNutrientsRow(rowNutrients)
        End Sub

        ''' <summary>
        ''' Disposes the DataStore made by the latest InitializeMembers; the loading and saving
        ''' methods call it in a Finally block.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        Private cmNutrientsSelect1 As ReadWriteCommand
        Private NutrientsSelect1 As IDataReader
        ''' <summary>
        ''' 1 while the cursor or key lookup has a current record, 0 when not.
        ''' </summary>
        Private RcdFound51 As Short
        ''' <summary>
        ''' Statement type reported to the Updating and Updated events; sMode51 holds a saved copy
        ''' while Gx_mode is changed for a moment.
        ''' </summary>
        Private Gx_mode As StatementType
        Private sMode51 As StatementType

        ' Delegates/Events
        Public Class NutrientsEventArgs
            Inherits EventArgs

            ''' <summary>
            ''' Event data carrying the row being written and whether it is a Select, Insert, Update
            ''' or Delete.
            ''' </summary>
            Private m_statementType As StatementType
            Private m_dataRow As NutrientsDataSet.NutrientsRow

            Public Sub New(ByVal row As NutrientsDataSet.NutrientsRow, ByVal statementType As StatementType)
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Settable, so a handler can swap the row object the event refers to.
            ''' </summary>
            Public Property Row() As NutrientsDataSet.NutrientsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As NutrientsDataSet.NutrientsRow)
                    m_dataRow = Value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Thrown by Fill when the requested NutrientID is not in the table.
        ''' </summary>
        <Serializable()> _
        Public Class NutrientsNotFoundException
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
        ''' Thrown by InsertNutrients when the key already exists.
        ''' </summary>
        <Serializable()> _
        Public Class NutrientsDuplicateKeyException
            Inherits DuplicateKeyException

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
        ''' Raised after each insert, update or delete statement has run, still inside Update's
        ''' transaction.
        ''' </summary>
        Public Event NutrientsUpdated As NutrientsUpdateEventHandler
        Private Sub OnNutrientsUpdated(ByVal e As NutrientsEventArgs)
            If Not (NutrientsUpdatedEvent Is Nothing) Then
                RaiseEvent NutrientsUpdated(Me, e)
            End If
        End Sub
        ''' <summary>
        ''' Raised before each insert, update or delete statement, once validation has passed.
        ''' </summary>
        Public Event NutrientsUpdating As NutrientsUpdateEventHandler
        Private Sub OnNutrientsUpdating(ByVal e As NutrientsEventArgs)
            If Not (NutrientsUpdatingEvent Is Nothing) Then
                RaiseEvent NutrientsUpdating(Me, e)
            End If
        End Sub

        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Signature shared by both events; sender is this adapter.
        ''' </summary>
        Public Delegate Sub NutrientsUpdateEventHandler(ByVal sender As Object, ByVal e As NutrientsEventArgs)

        ' Private Members
        Private dsDefault As DataStore

        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Resets per-call state on each InitializeMembers; a transaction set through the property
        ''' takes priority over the one in the thread's named data slot.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Supplies the table display name used in the not-found message, read from the
            ' "Tables" resources of this assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            RcdFound51 = 0
            scmdbuf = ""
            Me.recordCount = 0
            _Gxremove = False
            Me.m__NutrientDescriptionOriginal = New Object()
            Me.m__NutrientDescriptionLongOriginal = New Object()
            Me.m__NutrientScaleOriginal = New Object()
            Me.m__NutrientDecimalPlacesOriginal = New Object()
            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Column order here must match the ordinals read in ScanLoadNutrients.
        ''' </summary>
        Private ReadOnly m_SelectString51 As String = "TM1.[NutrientID], TM1.[NutrientDescription], TM1.[NutrientDescriptionLong], TM1.[NutrientScale], TM1.[NutrientDecimalPlaces]"
        ''' <summary>
        ''' Result of the latest GetInternalRecordCount, reset to 0 by Initialize.
        ''' </summary>
        Private recordCount As Integer

    End Class
End Namespace
