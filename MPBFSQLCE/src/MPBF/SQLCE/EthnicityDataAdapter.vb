' Moves rows of the Ethnicity table between a SQL Server Compact database and a typed
' EthnicityDataSet, through the IDataAdapter contract and IEthnicityDataAdapter. Each public entry
' point runs in the same order: InitializeMembers builds a fresh DataStore and resets the shared
' fields, a read-write connection is taken for the current transaction, the work runs through the
' shared rowEthnicity and scan reader fields, and Cleanup disposes the store. Reads open a scan,
' then LoadDataEthnicity skips and copies rows into the dataset. Update walks changed rows inside
' one database transaction and sends each to insert, update or delete, raising EthnicityUpdating
' before and EthnicityUpdated after each statement. Calls on one instance share these fields, so
' overlapping calls on the same adapter are not independent.
Option Strict On
Option Explicit On

Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data
Imports vellaLix.MPBF
Imports vellaLix.MPBF.Practice
Imports System.Security.Permissions
Imports System.Reflection
Imports System.Threading
Imports System.Globalization

Namespace MPBF.SQLCE
    Public Class EthnicityDataAdapter
        Implements System.Data.IDataAdapter, IEthnicityDataAdapter

#Region "Class Instance Members"

        'the Result dataset
        Private EthnicitySet As EthnicityDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection on every call; when it is Nothing at Initialize, it is
        ''' filled from the thread's named data slot, so a transaction stored on the thread is
        ''' picked up.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' The row currently being read into or written; scan methods copy column values into it,
        ''' and Update's For Each loop reassigns it, replacing it for deleted rows with a clone of
        ''' the original values.
        ''' </summary>
        Private rowEthnicity As EthnicityDataSet.EthnicityRow

        ''' <summary>
        ''' Created on first use by GetFillParameters with a single EthnicityGUID parameter; when
        ''' the caller gives it a Value, Fill(EthnicityDataSet) narrows to that one key.
        ''' </summary>
        Private fillDataParameters As SqlCeParameter()
        ''' <summary>
        ''' Column list shared by both scan queries; TM1 is the table alias their FROM clauses
        ''' declare.
        ''' </summary>
        Private ReadOnly m_SelectString119 As String = "TM1.[EthnicityGUID], TM1.[Ethnicity]"

        ''' <summary>
        ''' 1 when the scan is positioned on a row (or, after LoadDataEthnicity, when at least one
        ''' row was added), 0 otherwise; LoadDataEthnicity loops on it and FillByEthnicityGUID turns
        ''' it into its Boolean result.
        ''' </summary>
        Private RcdFound119 As Short
        Private IsModified As Short

        Private recordCount As Int32
        Private scmdbuf As String
        Private m_WhereString As String

        ''' <summary>
        ''' Set by ReadRowEthnicity when the row being processed is Deleted, which makes Update call
        ''' Delete rather than UpdateEthnicity.
        ''' </summary>
        Private _Gxremove As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmEthnicitySelect1 As ReadWriteCommand
        Private EthnicitySelect1 As IDataReader
        ''' <summary>
        ''' Command and reader of the open scan; the command's HasMoreRows is kept in step with each
        ''' Read result, and ScanEndEthnicity closes the reader.
        ''' </summary>
        Private cmEthnicitySelect3 As ReadWriteCommand
        Private EthnicitySelect3 As IDataReader
        ''' <summary>
        ''' Statement type passed to EthnicityUpdating handlers: derived from the row state in
        ''' ReadRowEthnicity, forced to Delete in Delete and to Select while scanning.
        ''' </summary>
        Private Gx_mode As StatementType
        Private sMode119 As StatementType
        Private m__EthnicityOriginal As Object

        ''' <summary>
        ''' Must run before any database access, because it creates the DataStore that Cleanup
        ''' disposes; it also replaces EthnicitySet with an empty dataset, which the callers then
        ''' overwrite with the dataset they were given.
        ''' </summary>
        Private Sub InitializeMembers()
            EthnicitySet = New EthnicityDataSet
            Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

#End Region

#Region "Access methods"

        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns Passthrough and the setter discards its value, so the mapping action
        ''' cannot be changed.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Likewise fixed at Ignore; assigned values are dropped.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' A new empty collection is built on each get, so mappings added to it are not kept and
        ''' Fill never consults them.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

#End Region

#Region "Standard Data Adapter methods and functions"

        ''' <summary>
        ''' Reads no schema from the database and ignores schemaType; it returns the tables the
        ''' dataset already holds. An empty dataset gives an empty array, since the upper bound is
        ''' Count - 1 = -1.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

            Dim retTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(retTables, 0)
            Return retTables

        End Function


        ''' <summary>
        ''' Both overloads take the key from the EthnicityGUID column; the CType fails if that value
        ''' is DBNull or not a Guid.
        ''' </summary>
        Overridable Function Fill(ByVal dataSet As EthnicityDataSet, _
                                    ByVal dataRecord As IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord("EthnicityGUID"), System.Guid))
        End Function

        Overridable Function Fill(ByVal dataSet As EthnicityDataSet, _
                                   ByVal dataRecord As System.Data.DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("EthnicityGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Returns 0 on success; where FillByEthnicityGUID returns False for a missing key, this
        ''' overload throws EthnicityNotFoundException with a message built from two resource
        ''' strings.
        ''' </summary>
        Overridable Function Fill(ByVal dataSet As EthnicityDataSet, ByVal ethnicityGUID As System.Guid) As Integer Implements IEthnicityDataAdapter.Fill

            If (FillByEthnicityGUID(dataSet, ethnicityGUID)) Then
                Return 0
            Else
                Throw New EthnicityNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Ethnicity")))
            End If

        End Function

        Public Overridable Function Fill(ByVal dataSet As EthnicityDataSet) As Integer Implements IEthnicityDataAdapter.Fill

            ' A parameter with a value loads only that key, and a missing key throws; the value
            ' goes through ToString, so it must be a Guid or a string in a Guid format. Otherwise
            ' every row is loaded: startRow 0 and maxRows -1, which the page counter never equals,
            ' so there is no limit.
            If (Not fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Try
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    EthnicitySet = dataSet
                    LoadChildEthnicity(0, -1)
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0

        End Function

        ''' <summary>
        ''' Seeds a detached new row with the key so ScanByEthnicityGUID can bind it; matching rows
        ''' are added to the dataset, and the result reflects whether any row was added.
        ''' </summary>
        Overridable Function FillByEthnicityGUID(ByVal dataSet As EthnicityDataSet, ByVal ethnicityGUID As System.Guid) As Boolean Implements IEthnicityDataAdapter.FillByEthnicityGUID

            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                EthnicitySet = dataSet
                ' The row only holds the key until LoadDataEthnicity fills it with fetched values
                ' and adds it to the table.
                rowEthnicity = EthnicitySet.Ethnicity.NewEthnicityRow
                rowEthnicity.EthnicityGUID = ethnicityGUID
                LoadByEthnicityGUID(0, -1)
                ' Marks the loaded rows Unchanged, so a later Update on this dataset does not
                ' insert them again.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
            If RcdFound119 = 0 Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' A typed dataset is filled directly; any other DataSet is filled through a temporary
        ''' EthnicityDataSet and then merged, so its tables and columns come from the typed schema.
        ''' </summary>
        Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, _
                                                                  IEthnicityDataAdapter.Fill

            EthnicitySet = TryCast(dataSet, EthnicityDataSet)
            If Not EthnicitySet Is Nothing Then
                Return Fill(EthnicitySet)
            Else
                EthnicitySet = New EthnicityDataSet
                Fill(EthnicitySet)
                dataSet.Merge(EthnicitySet)
                Return 0
            End If

        End Function

        ''' <summary>
        ''' startRow rows are skipped by reading past them and maxRows caps the rows added, in
        ''' EthnicityGUID order. Example: startRow 20 and maxRows 10 load the 21st to 30th rows;
        ''' maxRows 0 loads none, and a negative maxRows loads the rest.
        ''' </summary>
        Overridable Function FillPage(ByVal dataSet As EthnicityDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IEthnicityDataAdapter.FillPage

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

        'Gets the count of records in the table
        Overridable Function GetRecordCount() As Integer Implements IEthnicityDataAdapter.GetRecordCount
            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' A DBNull count is turned into 0, and the reader is closed before the value is returned.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmEthnicitySelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Ethnicity] ", False)

            EthnicitySelect1 = cmEthnicitySelect1.FetchData
            If EthnicitySelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = EthnicitySelect1.GetInt32(0)
            End If
            EthnicitySelect1.Close()

            Return recordCount
        End Function

        ''' <summary>
        ''' The array is cached, so a value set on the parameter persists across later Fill calls on
        ''' this adapter.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

            If fillDataParameters Is Nothing Then
                Dim parameterEthnicityGUID As New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier)
                fillDataParameters = New SqlCeParameter() {parameterEthnicityGUID}
            End If
            Return fillDataParameters

        End Function

        ''' <summary>
        ''' All changed rows are written inside one connection transaction; any exception rolls
        ''' everything back and is rethrown. AcceptChanges runs only after Commit, so after a
        ''' failure the dataset keeps its pending changes. The return value is 0, not a row count.
        ''' </summary>
        Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, _
                                                                  IEthnicityDataAdapter.Update

            InitializeMembers()
            EthnicitySet = TryCast(dataSet, EthnicityDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not EthnicitySet Is Nothing Then
                Try
                    connDefault.BeginTransaction()
                    For Each rowEthnicity In EthnicitySet.Ethnicity
                        ' Rows that Helpers.IsRowChanged rejects are passed over without any SQL
                        ' or events.
                        If Helpers.IsRowChanged(rowEthnicity) Then
                            ReadRowEthnicity()
                            ' Added rows are inserted, rows flagged as deleted by ReadRowEthnicity
                            ' are deleted, and every other changed row is updated.
                            If rowEthnicity.RowState = DataRowState.Added Then
                                InsertEthnicity()
                            ElseIf _Gxremove Then
                                Delete()
                            Else
                                UpdateEthnicity()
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
                ' Nothing gets this error, and so does a DataSet of another type, which the cast above
                ' turns into Nothing.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If

            Return 0

        End Function

#End Region

#Region "Data Reader methods"

        Private Sub LoadRowEthnicity()
            AddRowEthnicity()
        End Sub

        ''' <summary>
        ''' Must run before the statement methods: it sets Gx_mode, keeps the original Ethnicity
        ''' value (the current one for Added rows, which have no Original version), and for Deleted
        ''' rows swaps in a clone of the original version, since a deleted row's current values
        ''' cannot be read.
        ''' </summary>
        Private Sub ReadRowEthnicity()

            Gx_mode = Mode.FromRowState(rowEthnicity.RowState)

            If rowEthnicity.RowState <> DataRowState.Added Then
                m__EthnicityOriginal = rowEthnicity.Item("Ethnicity", DataRowVersion.Original)
            Else
                m__EthnicityOriginal = rowEthnicity.Item("Ethnicity")
            End If

            _Gxremove = rowEthnicity.RowState = DataRowState.Deleted
            If (_Gxremove) Then
                rowEthnicity = CType(DataSetUtil.CloneOriginalDataRow(rowEthnicity), EthnicityDataSet.EthnicityRow)
            End If

        End Sub

#End Region

#Region "Record Checking Procedures"

        'Checks that the Ethnicity GUID is not empty.
        Private Sub CheckExtendedTableEthnicity()
            ' Runs before the INSERT and UPDATE statements, so a key left as Guid.Empty is
            ' rejected before any SQL; Delete does not call it.
            If (System.Guid.Empty.Equals(rowEthnicity.EthnicityGUID)) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Ethnicity GUID"))
            End If
        End Sub

#End Region

#Region "DB Oriented Procedures"

        ''' <summary>
        ''' Looks up one row by key and copies its columns into rowEthnicity, setting RcdFound119 to
        ''' 1 or 0.
        ''' </summary>
        Private Sub GetByPrimaryKey()

            Dim cmSelect As ReadWriteCommand = connDefault.GetNewCommand("SELECT [EthnicityGUID], [Ethnicity] FROM [Ethnicity] WHERE [EthnicityGUID] = ? ", False)
            ' Parameters are added only when the command has none, so a command that already
            ' carries its parameter list does not get duplicates.
            If (cmSelect.IDbCommand.Parameters.Count = 0) Then
                cmSelect.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
            End If

            cmSelect.SetParameterGuid(0, rowEthnicity.Item("EthnicityGUID"))
            Dim dataReader As IDataReader = cmSelect.FetchData
            If cmSelect.HasMoreRows Then
                RcdFound119 = 1
                rowEthnicity.Item("EthnicityGUID") = dsDefault.Db.GetGuidNE(dataReader, 0)
                rowEthnicity.Item("Ethnicity") = dsDefault.Db.GetString(dataReader, 1)
                sMode119 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode119
            Else
                RcdFound119 = 0
            End If
            dataReader.Close()

        End Sub

        ''' <summary>
        ''' Order is validate, raise EthnicityUpdating, bind and execute, then raise
        ''' EthnicityUpdated; values are bound after the Updating event, so changes a handler makes
        ''' to the row's columns are what gets inserted.
        ''' </summary>
        Private Sub InsertEthnicity()

            CheckExtendedTableEthnicity()
            AfterConfirmEthnicity()

            Dim cmInsert As ReadWriteCommand = connDefault.GetNewCommand("INSERT INTO [Ethnicity] ([EthnicityGUID], [Ethnicity]) VALUES (?, ?)", False)
            If (cmInsert.IDbCommand.Parameters.Count = 0) Then
                cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
                cmInsert.IDbCommand.Parameters.Add(New SqlCeParameter("Ethnicity", SqlDbType.NVarChar, 50))
            End If

            ' Adding DuplicateKey to the mask lets a duplicate key be reported through DupKey()
            ' after execution, where it becomes EthnicityDuplicateKeyException and, inside Update,
            ' a rollback.
            cmInsert.ErrorMask = cmInsert.ErrorMask Or ErrorMask.DuplicateKey
            cmInsert.SetParameterGuid(0, rowEthnicity.Item("EthnicityGUID"))
            cmInsert.SetParameter(1, rowEthnicity.Item("Ethnicity"))
            cmInsert.ExecuteStmt()
            If cmInsert.DupKey() Then
                Throw New EthnicityDuplicateKeyException(resourceManager.GetString("noupdate"))
            Else
                OnEthnicityUpdated(New EthnicityEventArgs(rowEthnicity, StatementType.Insert))
            End If
            EndLevelEthnicity()

        End Sub

        ''' <summary>
        ''' Writes only the Ethnicity column, matched on the row's current EthnicityGUID value,
        ''' after the same validation and Updating event as an insert.
        ''' </summary>
        Private Sub UpdateEthnicity()

            CheckExtendedTableEthnicity()
            AfterConfirmEthnicity()

            Dim cmUpdate As ReadWriteCommand = connDefault.GetNewCommand("UPDATE [Ethnicity] SET " & _
                                                "[Ethnicity]=?  WHERE [EthnicityGUID] = ?", _
                                                False)
            If (cmUpdate.IDbCommand.Parameters.Count = 0) Then
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("Ethnicity", SqlDbType.NVarChar, 50))
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
            End If

            cmUpdate.SetParameter(0, rowEthnicity.Item("Ethnicity"))
            cmUpdate.SetParameterGuid(1, rowEthnicity.Item("EthnicityGUID"))
            cmUpdate.ExecuteStmt()
            OnEthnicityUpdated(New EthnicityEventArgs(rowEthnicity, StatementType.Update))
            EndLevelEthnicity()

        End Sub

        ''' <summary>
        ''' Values come from the original-version clone made in ReadRowEthnicity. A foreign-key
        ''' error is reported through ForeignKeyError; CheckDeleteErrorsEthnicity then throws when a
        ''' Client row references this key, otherwise execution goes on and EthnicityUpdated is
        ''' raised.
        ''' </summary>
        Private Sub Delete()

            Gx_mode = StatementType.Delete
            AfterConfirmEthnicity()

            Dim cmDelete As ReadWriteCommand = connDefault.GetNewCommand("DELETE FROM [Ethnicity]  WHERE [EthnicityGUID] = ?", False)
            If (cmDelete.IDbCommand.Parameters.Count = 0) Then
                cmDelete.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
            End If
            cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.ForeignKey
            cmDelete.SetParameterGuid(0, rowEthnicity.Item("EthnicityGUID"))
            cmDelete.ExecuteStmt()
            If cmDelete.ForeignKeyError Then
                CheckDeleteErrorsEthnicity()
            End If
            OnEthnicityUpdated(New EthnicityEventArgs(rowEthnicity, StatementType.Delete))
            rowEthnicity.Delete()
            sMode119 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelEthnicity()
            Gx_mode = sMode119

        End Sub

        ''' <summary>
        ''' Runs only after a foreign-key error; one matching Client row is enough to throw, and the
        ''' reader is closed before the throw.
        ''' </summary>
        Private Sub CheckDeleteErrorsEthnicity()

            Dim dataReader As IDataReader
            'Checks to see if child table Client exists
            Dim cmSelect As ReadWriteCommand = connDefault.GetNewCommand("SELECT [ClientGUID] " & _
                                            "FROM [Client] WHERE [EthnicityGUID] = ? ", False)
            If (cmSelect.IDbCommand.Parameters.Count = 0) Then
                cmSelect.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
            End If
            cmSelect.SetParameterGuid(0, rowEthnicity.Item("EthnicityGUID"))
            dataReader = cmSelect.FetchData
            If (cmSelect.HasMoreRows()) Then
                dataReader.Close()
                Throw New ClientInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Client"))
            End If
            dataReader.Close()

        End Sub

        ''' <summary>
        ''' Resets IsModified after each insert, update or delete.
        ''' </summary>
        Private Sub EndLevelEthnicity()

            IsModified = 0

        End Sub

#End Region

#Region "Scan Procedures"

        ''' <summary>
        ''' Binds the key from rowEthnicity, so the caller must seed that row first.
        ''' ScanLoadEthnicity tests HasMoreRows straight after FetchData with no Read, so the reader
        ''' is taken to be on its first row at this point.
        ''' </summary>
        Private Sub ScanByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[EthnicityGUID] = ?"
            Dim selStr As String = "SELECT " & m_SelectString119 & "  FROM [Ethnicity] TM1" & m_WhereString & "  ORDER BY TM1.[EthnicityGUID] "
            cmEthnicitySelect3 = connDefault.GetNewCommand(selStr, False)
            If (cmEthnicitySelect3.IDbCommand.Parameters.Count = 0) Then
                cmEthnicitySelect3.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
            End If
            cmEthnicitySelect3.SetParameterGuid(0, rowEthnicity.Item("EthnicityGUID"))
            EthnicitySelect3 = cmEthnicitySelect3.FetchData
            RcdFound119 = 0
            ScanLoadEthnicity()
        End Sub

        ''' <summary>
        ''' Opens a scan over all rows ordered by EthnicityGUID, which gives FillPage a stable order
        ''' to page through.
        ''' </summary>
        Private Sub ScanStartEthnicity(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            Dim selStr As String = "SELECT " & m_SelectString119 & "  FROM [Ethnicity] TM1" & m_WhereString & "  ORDER BY TM1.[EthnicityGUID] "
            cmEthnicitySelect3 = connDefault.GetNewCommand(selStr, False)
            EthnicitySelect3 = cmEthnicitySelect3.FetchData
            RcdFound119 = 0
            ScanLoadEthnicity()
        End Sub

        ''' <summary>
        ''' Advances the reader and copies the new row's values into rowEthnicity, which
        ''' LoadDataEthnicity has just replaced with a fresh row.
        ''' </summary>
        Private Sub ScanNextEthnicity()
            cmEthnicitySelect3.HasMoreRows = EthnicitySelect3.Read()
            RcdFound119 = 0
            ScanLoadEthnicity()
        End Sub

        ''' <summary>
        ''' Advances without copying any values, so rows before startRow are passed over cheaply.
        ''' </summary>
        Private Sub SkipNextEthnicity()
            cmEthnicitySelect3.HasMoreRows = EthnicitySelect3.Read()
            RcdFound119 = 0
            If cmEthnicitySelect3.HasMoreRows Then
                RcdFound119 = 1
            End If
        End Sub

        ''' <summary>
        ''' Copies values into rowEthnicity but does not add it to the table; that is left to
        ''' LoadRowEthnicity.
        ''' </summary>
        Private Sub ScanLoadEthnicity()
            Gx_mode = StatementType.Select
            If cmEthnicitySelect3.HasMoreRows Then
                RcdFound119 = 1
                rowEthnicity.Item("EthnicityGUID") = dsDefault.Db.GetGuidNE(EthnicitySelect3, 0)
                rowEthnicity.Item("Ethnicity") = dsDefault.Db.GetString(EthnicitySelect3, 1)
            End If
        End Sub

        Private Sub ScanEndEthnicity()

            EthnicitySelect3.Close()

        End Sub

#End Region

#Region "Confirm Procedures"

        ''' <summary>
        ''' Raised before the SQL runs; an exception from a handler stops the statement and, inside
        ''' Update, rolls back the whole batch.
        ''' </summary>
        Private Sub AfterConfirmEthnicity()

            OnEthnicityUpdating(New EthnicityEventArgs(rowEthnicity, Gx_mode))

        End Sub

#End Region

#Region "Load Procedures"

        Private Sub CreateNewRowEthnicity()

            rowEthnicity = EthnicitySet.Ethnicity.NewEthnicityRow

        End Sub

        ''' <summary>
        ''' BeginLoadData suspends notifications, index upkeep and constraints while rows are added;
        ''' the EnforceConstraints flag is saved first and restored after EndLoadData, so the
        ''' dataset keeps the setting it had.
        ''' </summary>
        Private Sub LoadChildEthnicity(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowEthnicity()
            Dim bEthnicityEnforceCts As Boolean = EthnicitySet.EnforceConstraints
            EthnicitySet.Ethnicity.BeginLoadData()
            ScanStartEthnicity(startRow, maxRows)
            LoadDataEthnicity(startRow, maxRows)
            EthnicitySet.Ethnicity.EndLoadData()
            EthnicitySet.EnforceConstraints = bEthnicityEnforceCts

        End Sub

        ''' <summary>
        ''' Example with five rows, startRow 2, maxRows 2: two SkipNext calls move from row 1 to row
        ''' 3, ScanLoad copies row 3, the loop adds rows 3 and 4 and stops when the counter reaches
        ''' 2, leaving row 5's values in a row never added.
        ''' </summary>
        Private Sub LoadDataEthnicity(ByVal startRow As Integer, ByVal maxRows As Integer)
            While RcdFound119 <> 0 AndAlso startRow > 0
                SkipNextEthnicity()
                startRow -= 1
            End While
            Dim recordCount As Integer = 0
            If (RcdFound119 <> 0) Then
                ' Copies the current row again, because skipping moved the reader past the row the
                ' scan start had copied.
                ScanLoadEthnicity()
                While RcdFound119 <> 0 AndAlso recordCount <> maxRows
                    recordCount += 1

                    LoadRowEthnicity()
                    CreateNewRowEthnicity()
                    ScanNextEthnicity()
                End While
            End If
            ' The loop leaves RcdFound119 at 0 once the reader runs out, so it is set back to 1
            ' when any row was added; FillByEthnicityGUID relies on this.
            If recordCount > 0 Then
                RcdFound119 = 1
            End If
            ScanEndEthnicity()
        End Sub

        ''' <summary>
        ''' Makes no new row first, because FillByEthnicityGUID has seeded rowEthnicity with the
        ''' key; that seeded row becomes the first row added.
        ''' </summary>
        Private Sub LoadByEthnicityGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim bEthnicityEnforceCts As Boolean = EthnicitySet.EnforceConstraints
            EthnicitySet.Ethnicity.BeginLoadData()
            ScanByEthnicityGUID(startRow, maxRows)
            LoadDataEthnicity(startRow, maxRows)
            EthnicitySet.Ethnicity.EndLoadData()
            EthnicitySet.EnforceConstraints = bEthnicityEnforceCts

        End Sub

        Private Sub AddRowEthnicity()
            EthnicitySet.Ethnicity.AddEthnicityRow(rowEthnicity)
        End Sub

#End Region

#Region "Event handlers"
        ''' <summary>
        ''' Raised after each statement in Update, inside the transaction, so the change is not yet
        ''' committed and a later failure can still roll it back.
        ''' </summary>
        Public Event EthnicityUpdated As EthnicityUpdateEventHandler

        Private Sub OnEthnicityUpdated(ByVal e As EthnicityEventArgs)
            If Not (EthnicityUpdatedEvent Is Nothing) Then
                RaiseEvent EthnicityUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised before each statement with the row about to be written.
        ''' </summary>
        Public Event EthnicityUpdating As EthnicityUpdateEventHandler

        Private Sub OnEthnicityUpdating(ByVal e As EthnicityEventArgs)
            If Not (EthnicityUpdatingEvent Is Nothing) Then
                RaiseEvent EthnicityUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Carries the row and statement type to handlers; Row is settable, but the adapter keeps
        ''' its own rowEthnicity reference, so replacing e.Row does not change which row is written.
        ''' </summary>
        Public Class EthnicityEventArgs
            Inherits EventArgs

            Private m_statementType As System.Data.StatementType
            Private m_dataRow As EthnicityDataSet.EthnicityRow

            Public Sub New(ByVal row As EthnicityDataSet.EthnicityRow, ByVal statementType As System.Data.StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As System.Data.StatementType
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

        ''' <summary>
        ''' Thrown by Fill(dataSet, ethnicityGUID) when no row has the key.
        ''' </summary>
        <Serializable()> _
             Public Class EthnicityNotFoundException
            Inherits DataNotFoundException

            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Serialization constructor, so the exception can be deserialized with its stored
            ''' data.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by InsertEthnicity when the database reports a duplicate key.
        ''' </summary>
        <Serializable()> _
             Public Class EthnicityDuplicateKeyException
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
        ''' Thrown by CheckDeleteErrorsEthnicity when a Client row still references the Ethnicity
        ''' key being deleted.
        ''' </summary>
        <Serializable()> _
            Public Class ClientInvalidDeleteException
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

        Public Delegate Sub EthnicityUpdateEventHandler(ByVal sender As Object, ByVal e As EthnicityEventArgs)

#End Region

#Region "Clean up"

        ''' <summary>
        ''' Disposes the DataStore created by InitializeMembers; each public call builds a new one,
        ''' so a disposed store is not reused.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

#End Region

#Region "Initialize Optimizations"

        ''' <summary>
        ''' Resets the per-call fields; the thread slot is read only when no transaction is set, so
        ''' a Transaction assigned explicitly takes precedence, and the slot name matches the one
        ''' given to the DataStore.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Table display names for messages come from a Tables resource in the executing
            ' assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
            RcdFound119 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__EthnicityOriginal = New Object
            IsModified = 0
            m_WhereString = ""
            If Transaction Is Nothing Then
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#End Region

    End Class

End Namespace
