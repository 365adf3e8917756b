' Loads and saves rows of the ServeSize table in a SQL Server Compact database through the
' Deklarit data layer, serving both IDataAdapter and IServeSizeDataAdapter callers. Each public
' operation calls InitializeMembers to build a fresh DataStore and reset state, gets a
' ReadWriteConnection on the current transaction, and ends with Cleanup, which disposes that
' store. Reads run one SELECT and walk its reader through the Scan helpers and LoadDataServesize,
' which share rowServeSize as key carrier and row buffer and RcdFound65 as the "on a row" flag,
' adding rows to the typed dataset with optional paging. Update walks the changed rows inside one
' database transaction, dispatching each to an insert, update or delete statement, raising
' ServeSizeUpdating before and ServeSizeUpdated after each one, and commits only if every row
' succeeds.
Option Explicit On
Option Strict Off

Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Text
Imports System.Resources
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Deklarit.EnterpriseLibrary.Security

Namespace MPBF.SQLCE


    ''' <summary>
    ''' An instance keeps the connection, reader, current row and flags of one operation in its
    ''' fields between helper calls, so two operations running at once on the same instance would
    ''' overwrite each other's state.
    ''' </summary>
    Public Class ServeSizeDataAdapter
        Implements IDataAdapter
        Implements IServeSizeDataAdapter

#Region "Declarations - ServeSize"

        ''' <summary>
        ''' Every public Fill and Update replaces this with the caller's dataset after
        ''' InitializeMembers has set a fresh one; new rows are created from and added to its
        ''' ServeSize table.
        ''' </summary>
        Private ServeSizeSet As ServeSizeDataSet

        ''' <summary>
        ''' Passed to every GetReadWriteConnection call so the operation joins this transaction;
        ''' when nothing has been set, Initialize fills it from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' Shared working row: it carries the search key into ScanByServeSizeID and ScanByFoodID,
        ''' receives each fetched row in ScanLoadServesize, and during Update holds the row being
        ''' written.
        ''' </summary>
        Private rowServeSize As ServeSizeDataSet.ServeSizeRow

        ''' <summary>
        ''' Created by GetFillParameters with one ServeSizeID parameter; if the caller sets its
        ''' Value, Fill(ServeSizeDataSet) loads just that row instead of the whole table.
        ''' </summary>
        Private fillDataParameters As SqlCeParameter()

        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Column order matters: ScanLoadServesize reads by ordinal, 0 as Int32 ServeSizeID, 1 as
        ''' string Measure, 2 as Decimal GramWeight, 3 as string FoodID, so reordering this list
        ''' breaks every scan.
        ''' </summary>
        Private ReadOnly m_SelectString65 As String = "TM1.[ServeSizeID], TM1.[Measure], TM1.[GramWeight], TM1.[FoodID]"

        Public Delegate Sub ServeSizeUpdateEventHandler(ByVal sender As Object, ByVal e As ServeSizeEventArgs)

        ''' <summary>
        ''' ServeSizeUpdated fires after each insert, update or delete statement has run;
        ''' ServeSizeUpdating fires before it.
        ''' </summary>
        Public Event ServeSizeUpdated As ServeSizeUpdateEventHandler
        Public Event ServeSizeUpdating As ServeSizeUpdateEventHandler

#End Region

#Region "Declarations - Extended"

        ''' <summary>
        ''' Statement type passed to ServeSizeUpdating handlers; ReadRowServesize derives it from
        ''' the row state, Delete forces it to Delete, and ScanLoadServesize sets Select.
        ''' </summary>
        Private Gx_mode As StatementType
        Private sMode65 As StatementType
        ''' <summary>
        ''' 1 while the scan reader is positioned on a row, 0 otherwise; after LoadDataServesize it
        ''' is 1 exactly when at least one row was loaded.
        ''' </summary>
        Private RcdFound65 As Short
        Private IsModified As Short

        Dim recordCount As Integer
        Dim scmdbuf As String
        Dim m_WhereString As String
        ''' <summary>
        ''' True while Update is handling a row whose state is Deleted; chooses Delete over
        ''' UpdateServesize.
        ''' </summary>
        Dim _Gxremove As Boolean
        ''' <summary>
        ''' Set by ReadRowServesize to the row's Original values for existing rows, or its current
        ''' values for added rows.
        ''' </summary>
        Dim m__MeasureOriginal As Object
        Dim m__GramWeightOriginal As Object
        Dim m__FoodIDOriginal As Object

#End Region

#Region "Declarations - DatabaseCommon"

        ''' <summary>
        ''' Created anew by every InitializeMembers call and disposed by Cleanup.
        ''' </summary>
        Dim dsDefault As DataStore
        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager

#End Region

#Region "Declarations - DatabaseConnection"

        Private connDefault As ReadWriteConnection

#End Region

#Region "Declarations - DatabaseCommands"

        ''' <summary>
        ''' Count-by-food command and its reader, used only by GetInternalRecordCountByFoodID.
        ''' </summary>
        Dim cmServeSizeSelect1 As ReadWriteCommand
        Dim ServeSizeSelect1 As IDataReader

        ''' <summary>
        ''' Count-all command and its reader, used only by GetInternalRecordCount.
        ''' </summary>
        Dim cmServeSizeSelect2 As ReadWriteCommand
        Dim ServeSizeSelect2 As IDataReader

        ''' <summary>
        ''' Scan command and reader shared by every Scan helper; its HasMoreRows property is what
        ''' ScanLoadServesize tests for the current row.
        ''' </summary>
        Dim cmServeSizeSelect5 As ReadWriteCommand
        Dim ServeSizeSelect5 As IDataReader

#End Region

#Region "Construction"

        ''' <summary>
        ''' Resets per-operation state; the DataStore it builds must be released with Cleanup, so
        ''' callers pair the two with Try/Finally.
        ''' </summary>
        Private Sub InitializeMembers()
            ServeSizeSet = New ServeSizeDataSet
            Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

#End Region

#Region "DataAdapter implementation - ServeSize"

        ''' <summary>
        ''' The setter ignores its value; the getter always returns Passthrough. MissingSchemaAction
        ''' below behaves the same way with Ignore.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal value As System.Data.MissingMappingAction)

            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal value As System.Data.MissingSchemaAction)

            End Set
        End Property

        ''' <summary>
        ''' A new empty collection is returned on each call, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

            ' Just copy incoming DataTables, don't expect any info back that's needed.
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables

        End Function

        Public Overridable Function Fill(ByVal dataSet As ServeSizeDataSet, ByVal dataRecord As IDataRecord) As Integer
            ' The record must contain a ServeSizeID column convertible to Integer; the load then
            ' goes through the key-based Fill, which throws if no row matches.
            Return Fill(dataSet, CType(dataRecord("ServeSizeID"), Integer))
        End Function

        Public Overridable Function Fill(ByVal dataSet As ServeSizeDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("ServeSizeID"), Integer))
        End Function

        ''' <summary>
        ''' Throws ServeSizeNotFoundException when no row has this key, with the message built from
        ''' the "inex" resource and the localized table name; on success it returns 0, not a row
        ''' count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ServeSizeDataSet, ByVal serveSizeID As Integer) As Integer Implements IServeSizeDataAdapter.Fill
            If Not FillByServeSizeID(dataSet, serveSizeID) Then
                Throw New ServeSizeNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ServeSize")))
            Else
                Return 0
            End If
        End Function

        Public Overridable Function Fill(ByVal dataSet As ServeSizeDataSet) As Integer Implements IServeSizeDataAdapter.Fill
            ' Uses the parameter from GetFillParameters only when one exists and its Value was
            ' set; otherwise the whole table is loaded.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
            Else
                Try
                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    ServeSizeSet = dataSet

                    ' startRow 0 with maxRows -1 loads every row, because the fetched-row counter
                    ' in LoadDataServesize starts at 0 and only grows, so it never equals -1.
                    LoadChildServesize(0, -1)

                    ' Marks the loaded rows Unchanged so a later Update does not send them back as
                    ' inserts.
                    dataSet.AcceptChanges()

                Finally
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Returns True when at least one row was loaded, False when none matched; unlike Fill with
        ''' a key it does not throw on a miss.
        ''' </summary>
        Public Overridable Function FillByServeSizeID(ByVal dataSet As ServeSizeDataSet, ByVal serveSizeID As Integer) As Boolean Implements IServeSizeDataAdapter.FillByServeSizeID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ServeSizeSet = dataSet
                ' The row is created but never added to the table; it only carries the key that
                ' ScanByServeSizeID reads.
                rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow()
                rowServeSize.ServeSizeID = serveSizeID

                LoadByServeSizeID(0, -1)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
            ' RcdFound65 is read after Cleanup; LoadDataServesize leaves it at 1 when any row was
            ' fetched and 0 otherwise.
            If (RcdFound65 = 0) Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' Loads every ServeSize row whose FoodID equals foodID and always returns 0;
        ''' GetRecordCountByFoodID gives the count.
        ''' </summary>
        Public Overridable Function FillByFoodID(ByVal dataSet As ServeSizeDataSet, ByVal foodID As String) As Integer Implements IServeSizeDataAdapter.FillByFoodID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ServeSizeSet = dataSet
                rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow()
                rowServeSize.FoodID = foodID

                LoadByFoodID(0, -1)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged variant: for example, startRow 10 and maxRows 5 skip the first ten matching rows
        ''' in ServeSizeID order and load at most the next five.
        ''' </summary>
        Public Overridable Function FillPageByFoodID(ByVal dataSet As ServeSizeDataSet, ByVal foodID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IServeSizeDataAdapter.FillPageByFoodID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ServeSizeSet = dataSet
                rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow()
                rowServeSize.FoodID = foodID

                LoadByFoodID(startRow, maxRows)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
            Return 0

        End Function

        ''' <summary>
        ''' Runs a COUNT query in its own DataStore, disposed in Finally even when the query fails.
        ''' </summary>
        Public Overridable Function GetRecordCountByFoodID(ByVal foodID As String) As Integer Implements IServeSizeDataAdapter.GetRecordCountByFoodID
            Dim recCount As Integer
            Try
                InitializeMembers()
                recCount = GetInternalRecordCountByFoodID(foodID)
            Finally
                Cleanup()
            End Try
            Return recCount
        End Function

        Private Function GetInternalRecordCountByFoodID(ByVal foodID As String) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmServeSizeSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ServeSize] WHERE [FoodID] = ? ", False)

            ' Parameters are added only when the command has none, so a command that comes back
            ' with its parameter already in place is not given a duplicate.
            If cmServeSizeSelect1.IDbCommand.Parameters.Count = 0 Then
                cmServeSizeSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            End If
            cmServeSizeSelect1.SetParameter(0, foodID)

            ServeSizeSelect1 = cmServeSizeSelect1.FetchData()
            ' A NULL count result is treated as 0.
            If ServeSizeSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ServeSizeSelect1.GetInt32(0)
            End If
            ServeSizeSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' A typed ServeSizeDataSet is filled directly; any other DataSet gets a temporary typed
        ''' set that is filled and then merged into it.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IServeSizeDataAdapter.Fill
            ServeSizeSet = TryCast(dataSet, ServeSizeDataSet)
            If ServeSizeSet IsNot Nothing Then
                Return Fill(ServeSizeSet)
            Else
                ServeSizeSet = New ServeSizeDataSet
                Fill(ServeSizeSet)
                ' Merge brings in the ServeSize table with its rows, so the caller's DataSet gains
                ' that table if it lacked it.
                dataSet.Merge(ServeSizeSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Same paging rules as FillPageByFoodID but over the whole table, ordered by ServeSizeID.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As ServeSizeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IServeSizeDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ServeSizeSet = dataSet

                LoadChildServesize(startRow, maxRows)
                dataSet.AcceptChanges()

            Finally
                Cleanup()
            End Try
            Return 0

        End Function

        Public Overridable Function GetRecordCount() As Integer Implements IServeSizeDataAdapter.GetRecordCount
            Dim recCount As Integer
            Try
                InitializeMembers()
                recCount = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
            Return recCount
        End Function

        ''' <summary>
        ''' Counts every row in ServeSize; a NULL result is treated as 0, as in the count by food.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            cmServeSizeSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ServeSize] ", False)


            ServeSizeSelect2 = cmServeSizeSelect2.FetchData()
            If ServeSizeSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ServeSizeSelect2.GetInt32(0)
            End If
            ServeSizeSelect2.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' The array is created once and then returned on every call, so a Value set by the caller
        ''' is still there when Fill(ServeSizeDataSet) reads it.
        ''' </summary>
        Public Overridable Function GetFillParameters() As Global.System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

            If (Me.fillDataParameters Is Nothing) Then

                Dim param As New SqlCeParameter("ServeSizeID", SqlDbType.Int)


                Me.fillDataParameters = New SqlCeParameter() {param}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Writes every changed row of a ServeSizeDataSet in one database transaction and returns
        ''' 0; any other argument type is rejected with ArgumentException.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update, IServeSizeDataAdapter.Update
            InitializeMembers()

            ServeSizeSet = TryCast(dataSet, ServeSizeDataSet)

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If ServeSizeSet IsNot Nothing Then
                Try
                    ' All row statements run inside this transaction, so a failure on any row
                    ' undoes the rows already written.
                    connDefault.BeginTransaction()
                    For Each rowServeSize In ServeSizeSet.ServeSize
                        ' Rows that Helpers.IsRowChanged does not report as changed are skipped
                        ' without any statement or event.
                        If Helpers.IsRowChanged(rowServeSize) Then

                            ReadRowServesize()

                            ' Added rows are inserted; of the remaining changed rows, Deleted ones
                            ' are deleted and the rest updated.
                            If rowServeSize.RowState = DataRowState.Added Then
                                InsertServesize()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateServesize()
                                End If

                            End If
                        End If
                    Next

                    ' AcceptChanges runs only after a successful commit, so after a rollback the
                    ' dataset still holds its pending changes and can be resubmitted.
                    connDefault.Commit()
                    dataSet.AcceptChanges()
                Catch ex As Exception
                    ' Any exception from a row statement, an event handler or an integrity check
                    ' rolls back the whole batch and is rethrown to the caller.
                    connDefault.Rollback()
                    Throw ex
                Finally
                    Cleanup()
                End Try
            Else
                ' Reached for Nothing and for a DataSet of another type, which the assignment above
                ' turns into Nothing.
                Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0

        End Function

#End Region

#Region "Private subroutines - ServeSize"

        ''' <summary>
        ''' Adds the filled rowServeSize to the table; LoadDataServesize then creates a new row for
        ''' the next fetch.
        ''' </summary>
        Private Sub LoadRowServesize()
            AddRowServesize()
        End Sub

        ''' <summary>
        ''' Prepares rowServeSize for writing: sets the statement mode, captures pre-edit values,
        ''' and flags deletions.
        ''' </summary>
        Private Sub ReadRowServesize()

            Gx_mode = Deklarit.Utils.Mode.FromRowState(rowServeSize.RowState)

            ' Added rows have no Original version in ADO.NET, so their current values are captured
            ' instead.
            If (rowServeSize.RowState <> DataRowState.Added) Then
                m__MeasureOriginal = rowServeSize("Measure", DataRowVersion.Original)
                m__GramWeightOriginal = rowServeSize("GramWeight", DataRowVersion.Original)
                m__FoodIDOriginal = rowServeSize("FoodID", DataRowVersion.Original)
            Else
                m__MeasureOriginal = rowServeSize("Measure")
                m__GramWeightOriginal = rowServeSize("GramWeight")
                m__FoodIDOriginal = rowServeSize("FoodID")
            End If
            _Gxremove = (rowServeSize.RowState = DataRowState.Deleted)

            If _Gxremove Then
                ' A Deleted row's current values cannot be read in ADO.NET, so the delete works on
                ' a clone built from its original values, which still carries the key.
                rowServeSize = DataSetUtil.CloneOriginalDataRow(rowServeSize)
            End If
        End Sub

        ''' <summary>
        ''' Called after a write reported a foreign-key error; it throws
        ''' FoodForeignKeyNotFoundException when no Food row has the row's FoodID and otherwise
        ''' throws the general ForeignKeyNotFoundException, so it never returns normally.
        ''' </summary>
        Private Sub CheckIntegrityErrorsServesize()
            Dim integrity As ReadWriteCommand
            Dim dr As IDataReader


            integrity = connDefault.GetNewCommand("SELECT [FoodID] FROM [Food] WHERE [FoodID] = ? ", False)
            If integrity.IDbCommand.Parameters.Count = 0 Then
                integrity.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            End If
            integrity.SetParameter(0, rowServeSize("FoodID"))
            dr = integrity.FetchData()
            ' HasMoreRows false means the lookup returned no row, meaning the referenced Food does
            ' not exist.
            If (Not integrity.HasMoreRows) Then
                dr.Close()
                Throw New FoodForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Food")))
            End If
            dr.Close()
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub


        ''' <summary>
        ''' Reads the row whose ServeSizeID equals rowServeSize's key into rowServeSize and sets
        ''' RcdFound65 to 1 on a hit or 0 on a miss.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmStandard As ReadWriteCommand


            cmStandard = connDefault.GetNewCommand("SELECT [ServeSizeID], [Measure], [GramWeight], [FoodID] FROM [ServeSize] WHERE [ServeSizeID] = ? ", False)
            If cmStandard.IDbCommand.Parameters.Count = 0 Then
                cmStandard.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
            End If
            cmStandard.SetParameter(0, rowServeSize("ServeSizeID"))

            Dim dr As IDataReader
            dr = cmStandard.FetchData()
            If cmStandard.HasMoreRows Then
                RcdFound65 = 1
                rowServeSize("ServeSizeID") = dsDefault.Db.GetInt32(dr, 0)
                rowServeSize("Measure") = dsDefault.Db.GetString(dr, 1)
                rowServeSize("GramWeight") = dsDefault.Db.GetDecimal(dr, 2)
                rowServeSize("FoodID") = dsDefault.Db.GetString(dr, 3)

                sMode65 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode65
            Else
                RcdFound65 = 0
            End If


            dr.Close()
        End Sub

        ''' <summary>
        ''' Raises ServeSizeUpdating, gives the row a new key, inserts it, checks foreign-key
        ''' errors, then raises ServeSizeUpdated.
        ''' </summary>
        Private Sub InsertServesize()
            Dim cmUpdate As ReadWriteCommand
            Dim drInsertServesize As IDataReader
            Dim cmMaxID As ReadWriteCommand

            ' Handlers of ServeSizeUpdating see the row before its new ServeSizeID is assigned.
            AfterConfirmServesize()

            ' Create command for selecting max codes
            cmMaxID = connDefault.GetNewCommand("SELECT  MAX(ServeSizeID) FROM [ServeSize] ", True)
            ' New key is the current maximum plus one: with rows 1, 2 and 7 present the new row
            ' gets 8, and with an empty table MAX is NULL and the row gets 1.
            drInsertServesize = cmMaxID.FetchData()
            If drInsertServesize.IsDBNull(0) Then
                rowServeSize.ServeSizeID = 1
            Else
                rowServeSize.ServeSizeID = drInsertServesize.GetInt64(0) + 1
            End If
            drInsertServesize.Close()

            cmUpdate = connDefault.GetNewCommand("INSERT INTO [ServeSize] ([ServeSizeID], [Measure], [GramWeight], [FoodID]) VALUES (?, ?, ?, ?)", False)
            If cmUpdate.IDbCommand.Parameters.Count = 0 Then
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("Measure", SqlDbType.NVarChar, 255))
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("GramWeight", SqlDbType.Money))
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            End If
            ' Not-null and foreign-key violation bits are added to the command's ErrorMask;
            ' ForeignKeyError is tested after execution.
            cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.NOT_NULL_VIOLATION
            cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.FK_VIOLATION
            cmUpdate.SetParameter(0, rowServeSize("ServeSizeID"))
            cmUpdate.SetParameter(1, rowServeSize("Measure"))
            cmUpdate.SetParameter(2, rowServeSize("GramWeight"))
            cmUpdate.SetParameter(3, rowServeSize("FoodID"))
            cmUpdate.ExecuteStmt()

            ' A reported foreign-key error is turned into an exception by
            ' CheckIntegrityErrorsServesize, which rolls back the batch in Update.
            If (cmUpdate.ForeignKeyError) Then
                CheckIntegrityErrorsServesize()
            End If

            ' Handlers receive rowServeSize, which now holds the generated ServeSizeID.
            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Insert))
            EndLevelServesize()

        End Sub


        ''' <summary>
        ''' Updates the three data columns of the row identified by its ServeSizeID, with the same
        ''' event and foreign-key handling as InsertServesize.
        ''' </summary>
        Private Sub UpdateServesize()
            Dim cmUpdate As ReadWriteCommand


            AfterConfirmServesize()
            ' The key parameter comes last, matching the placeholder order of SET followed by
            ' WHERE.
            cmUpdate = connDefault.GetNewCommand("UPDATE [ServeSize] SET [Measure]=?, [GramWeight]=?, [FoodID]=?  WHERE [ServeSizeID] = ?", False)
            If cmUpdate.IDbCommand.Parameters.Count = 0 Then
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("Measure", SqlDbType.NVarChar, 255))
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("GramWeight", SqlDbType.Money))
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
                cmUpdate.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
            End If
            cmUpdate.ErrorMask = cmUpdate.ErrorMask Or ErrorMask.NOT_NULL_VIOLATION Or ErrorMask.ForeignKey
            cmUpdate.SetParameter(0, rowServeSize("Measure"))
            cmUpdate.SetParameter(1, rowServeSize("GramWeight"))
            cmUpdate.SetParameter(2, rowServeSize("FoodID"))
            cmUpdate.SetParameter(3, rowServeSize("ServeSizeID"))
            cmUpdate.ExecuteStmt()
            If (cmUpdate.ForeignKeyError) Then
                CheckIntegrityErrorsServesize()
            End If

            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Update))
            EndLevelServesize()

        End Sub

        ''' <summary>
        ''' Deletes by key using the clone made in ReadRowServesize; a referencing
        ''' ClientFoodAnalysis row causes an exception before any event reports the delete.
        ''' </summary>
        Private Sub Delete()
            Gx_mode = StatementType.Delete
            AfterConfirmServesize()

            Dim cmDel = connDefault.GetNewCommand("DELETE FROM [ServeSize]  WHERE [ServeSizeID] = ?", False)
            If cmDel.IDbCommand.Parameters.Count = 0 Then
                cmDel.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
            End If


            cmDel.ErrorMask = cmDel.ErrorMask Or ErrorMask.NOT_NULL_VIOLATION Or ErrorMask.ForeignKey


            cmDel.SetParameter(0, rowServeSize("ServeSizeID"))

            cmDel.ExecuteStmt()

            If (cmDel.ForeignKeyError) Then
                ' Only reached when the delete reported a foreign-key error;
                ' CheckDeleteErrorsServesize throws if ClientFoodAnalysis rows reference this
                ' ServeSizeID.
                CheckDeleteErrorsServesize()
            End If

            OnServeSizeUpdated(New ServeSizeEventArgs(rowServeSize, StatementType.Delete))
            ' Deletes the working clone, not the row in the caller's dataset; that row stays
            ' Deleted until Update calls AcceptChanges.
            rowServeSize.Delete()

            sMode65 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelServesize()
            Gx_mode = sMode65

        End Sub

        ''' <summary>
        ''' Throws ClientFoodAnalysisInvalidDeleteException when any ClientFoodAnalysis row still
        ''' has this ServeSizeID; returns normally when none do.
        ''' </summary>
        Private Sub CheckDeleteErrorsServesize()
            Dim integrity As ReadWriteCommand
            Dim dr As IDataReader


            integrity = connDefault.GetNewCommand("SELECT [ClientFoodAnalysisGUID] FROM [ClientFoodAnalysis] WHERE [ServeSizeID] = ? ", False)
            If integrity.IDbCommand.Parameters.Count = 0 Then integrity.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
            integrity.SetParameter(0, rowServeSize("ServeSizeID"))
            dr = integrity.FetchData()
            If (integrity.HasMoreRows) Then
                dr.Close()
                Throw New ClientFoodAnalysisInvalidDeleteException(String.Format(resourceManager.GetString("del"), "ClientFoodAnalysis"))
            End If
            dr.Close()


        End Sub

        ''' <summary>
        ''' Clears the modified flag once a row has been written.
        ''' </summary>
        Private Sub EndLevelServesize()

            IsModified = 0

        End Sub


        ''' <summary>
        ''' Opens the scan reader on rows with the key held in rowServeSize and loads the first one,
        ''' if any, into rowServeSize; paging is applied afterwards by LoadDataServesize.
        ''' </summary>
        Private Sub ScanByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[ServeSizeID] = ?"
            Dim sqlStatement = "SELECT " & m_SelectString65 & "  FROM [ServeSize] TM1" & m_WhereString & "  ORDER BY TM1.[ServeSizeID] "
            cmServeSizeSelect5 = connDefault.GetNewCommand(sqlStatement, False)
            If cmServeSizeSelect5.IDbCommand.Parameters.Count = 0 Then cmServeSizeSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ServeSizeID", SqlDbType.Int))
            cmServeSizeSelect5.SetParameter(0, rowServeSize("ServeSizeID"))
            ServeSizeSelect5 = cmServeSizeSelect5.FetchData()

            ' RcdFound65 is cleared first so that it ends at 1 only when ScanLoadServesize finds a
            ' row.
            RcdFound65 = 0
            ScanLoadServesize()
        End Sub

        ''' <summary>
        ''' Same as ScanByServeSizeID but filters on the FoodID held in rowServeSize; the parameter
        ''' is typed NChar of length 8.
        ''' </summary>
        Private Sub ScanByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[FoodID] = ?"
            Dim sqlStatement = "SELECT " & m_SelectString65 & "  FROM [ServeSize] TM1" & m_WhereString & "  ORDER BY TM1.[ServeSizeID] "
            cmServeSizeSelect5 = connDefault.GetNewCommand(sqlStatement, False)
            If cmServeSizeSelect5.IDbCommand.Parameters.Count = 0 Then cmServeSizeSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("FoodID", SqlDbType.NChar, 8))
            cmServeSizeSelect5.SetParameter(0, rowServeSize("FoodID"))
            ServeSizeSelect5 = cmServeSizeSelect5.FetchData()

            RcdFound65 = 0
            ScanLoadServesize()
        End Sub

        ''' <summary>
        ''' Opens the scan reader on the whole table in ServeSizeID order and loads its first row,
        ''' if any.
        ''' </summary>
        Private Sub ScanStartServesize(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            Dim sqlStatement = "SELECT " & m_SelectString65 & "  FROM [ServeSize] TM1" & m_WhereString & "  ORDER BY TM1.[ServeSizeID] "

            cmServeSizeSelect5 = connDefault.GetNewCommand(sqlStatement, False)
            ServeSizeSelect5 = cmServeSizeSelect5.FetchData()
            RcdFound65 = 0

            ScanLoadServesize()
        End Sub

        ''' <summary>
        ''' Advances the reader and loads the next row into rowServeSize, leaving RcdFound65 at 0
        ''' when the reader is exhausted.
        ''' </summary>
        Private Sub ScanNextServesize()
            cmServeSizeSelect5.HasMoreRows = ServeSizeSelect5.Read
            RcdFound65 = 0
            ScanLoadServesize()
        End Sub

        ''' <summary>
        ''' Advances the reader without copying values, used to skip rows before the requested page.
        ''' </summary>
        Private Sub SkipNextServesize()
            cmServeSizeSelect5.HasMoreRows = ServeSizeSelect5.Read
            RcdFound65 = 0
            If cmServeSizeSelect5.HasMoreRows Then RcdFound65 = 1
        End Sub

        ''' <summary>
        ''' Copies the current reader row into rowServeSize only when HasMoreRows says a row is
        ''' available; values go through dsDefault.Db getters by ordinal.
        ''' </summary>
        Private Sub ScanLoadServesize()
            Gx_mode = StatementType.Select
            If cmServeSizeSelect5.HasMoreRows Then
                RcdFound65 = 1
                rowServeSize("ServeSizeID") = dsDefault.Db.GetInt32(ServeSizeSelect5, 0)
                rowServeSize("Measure") = dsDefault.Db.GetString(ServeSizeSelect5, 1)
                rowServeSize("GramWeight") = dsDefault.Db.GetDecimal(ServeSizeSelect5, 2)
                rowServeSize("FoodID") = dsDefault.Db.GetString(ServeSizeSelect5, 3)
            End If
        End Sub

        ''' <summary>
        ''' Closes the shared scan reader; LoadDataServesize calls this after every load.
        ''' </summary>
        Private Sub ScanEndServesize()
            ServeSizeSelect5.Close()
        End Sub

        ''' <summary>
        ''' Raises ServeSizeUpdating with the current row and Gx_mode before each write statement.
        ''' </summary>
        Private Sub AfterConfirmServesize()

            OnServeSizeUpdating(New ServeSizeEventArgs(rowServeSize, Gx_mode))

        End Sub

#End Region

#Region "Get and Load Data - ServeSize"

        Private Sub CreateNewRowServesize()
            rowServeSize = ServeSizeSet.ServeSize.NewServeSizeRow()
        End Sub

        ''' <summary>
        ''' Loads the whole table, or a page of it, into ServeSizeSet starting with a fresh buffer
        ''' row.
        ''' </summary>
        Private Sub LoadChildServesize(ByVal startRow As Integer, ByVal maxRows As Integer)

            CreateNewRowServesize()

            ' EnforceConstraints is saved and restored around the load; BeginLoadData and
            ' EndLoadData suspend and resume notifications, constraints and index upkeep, and
            ' EndLoadData may throw if loaded rows violate a constraint.
            Dim enforce As Boolean = ServeSizeSet.EnforceConstraints
            ServeSizeSet.ServeSize.BeginLoadData()

            ScanStartServesize(startRow, maxRows)
            LoadDataServesize(startRow, maxRows)

            ServeSizeSet.ServeSize.EndLoadData()
            ServeSizeSet.EnforceConstraints = enforce

        End Sub

        ''' <summary>
        ''' Skips startRow rows, then adds rows until the reader ends or maxRows rows were added;
        ''' for example startRow 2 and maxRows 3 over rows A to F skips A and B, adds C, D and E,
        ''' and stops with F unread.
        ''' </summary>
        Private Sub LoadDataServesize(ByVal startRow As Integer, ByVal maxRows As Integer)
            While (RcdFound65 <> 0 AndAlso startRow > 0)
                ' Skip startRow records.
                SkipNextServesize()
                startRow -= 1
            End While
            Dim fetchedRows As Integer = 0
            If RcdFound65 <> 0 Then
                ' Reloads the current row because SkipNextServesize only moves the reader; with
                ' startRow 0 this reloads the row the opening scan already read.
                ScanLoadServesize()
                While RcdFound65 <> 0 AndAlso fetchedRows <> maxRows
                    fetchedRows += 1
                    LoadRowServesize()
                    CreateNewRowServesize()
                    ScanNextServesize()
                End While
            End If
            ' The loop always ends with RcdFound65 at 0 or with the page full, so it is set back
            ' to 1 here to report that rows were loaded.
            If fetchedRows > 0 Then RcdFound65 = 1
            ScanEndServesize()
        End Sub

#End Region

#Region "Foreign Key Get and Load Data - ServeSize"


        ''' <summary>
        ''' Loads the rows matching the ServeSizeID held in rowServeSize, saving and restoring
        ''' EnforceConstraints as LoadChildServesize does.
        ''' </summary>
        Private Sub LoadByServeSizeID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforce As Boolean = ServeSizeSet.EnforceConstraints
            ServeSizeSet.ServeSize.BeginLoadData()

            ScanByServeSizeID(startRow, maxRows)
            LoadDataServesize(startRow, maxRows)

            ServeSizeSet.ServeSize.EndLoadData()
            ServeSizeSet.EnforceConstraints = enforce

        End Sub
        ''' <summary>
        ''' Loads the rows matching the FoodID held in rowServeSize, with the same
        ''' EnforceConstraints handling.
        ''' </summary>
        Private Sub LoadByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim enforce As Boolean = ServeSizeSet.EnforceConstraints
            ServeSizeSet.ServeSize.BeginLoadData()

            ScanByFoodID(startRow, maxRows)
            LoadDataServesize(startRow, maxRows)

            ServeSizeSet.ServeSize.EndLoadData()
            ServeSizeSet.EnforceConstraints = enforce

        End Sub

        ''' <summary>
        ''' Adds the buffer row to the table; it must not already belong to a table, which holds
        ''' because CreateNewRowServesize makes a new one after each add.
        ''' </summary>
        Private Sub AddRowServesize()
            ServeSizeSet.ServeSize.AddServeSizeRow(rowServeSize)
        End Sub

#End Region

#Region "ITableUpdate - ServeSize"

        Private Sub OnServeSizeUpdated(ByVal e As ServeSizeEventArgs)
            RaiseEvent ServeSizeUpdated(Me, e)
        End Sub

        Private Sub OnServeSizeUpdating(ByVal e As ServeSizeEventArgs)
            RaiseEvent ServeSizeUpdating(Me, e)
        End Sub


#End Region

#Region "Housekeeping - DatabaseCommon"

        ''' <summary>
        ''' Disposes the DataStore made by InitializeMembers; every public method calls this in
        ''' Finally or before throwing.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

#End Region

#Region "Initialization - DatabaseCommon"

        ''' <summary>
        ''' Resets the per-operation fields and loads the two resource managers used for error
        ''' messages: the shared one and the "Tables" resources of this assembly.
        ''' </summary>
        Private Sub Initialize()


            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

            'Reserved variables
            RcdFound65 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__MeasureOriginal = New Object
            m__GramWeightOriginal = New Object
            m__FoodIDOriginal = New Object

            IsModified = 0

            m_WhereString = ""
            If Transaction Is Nothing Then
                ' Takes the transaction stored in the thread's named data slot, so code that
                ' placed one there has this adapter join it without setting Transaction.
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#End Region

#Region "Nested class ServeSizeEventArgs"

        ''' <summary>
        ''' Passed to ServeSizeUpdating and ServeSizeUpdated with the row being written and the kind
        ''' of statement.
        ''' </summary>
        Public Class ServeSizeEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As ServeSizeDataSet.ServeSizeRow

            Public Sub New(ByVal row As ServeSizeDataSet.ServeSizeRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Settable, so a handler can swap the row object it is given; the adapter keeps
            ''' writing its own rowServeSize.
            ''' </summary>
            Public Property Row() As ServeSizeDataSet.ServeSizeRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal value As ServeSizeDataSet.ServeSizeRow)
                    m_dataRow = value
                End Set
            End Property
        End Class

#End Region

#Region "Exceptions for ServeSize"
        ''' <summary>
        ''' Thrown by Fill with a key when no ServeSize row matches; the other exception classes
        ''' below follow the same constructor pattern.
        ''' </summary>
        <Serializable()> _
        Public Class ServeSizeNotFoundException
            Inherits Deklarit.DataNotFoundException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Serialization constructor used when the exception is deserialized, matching the
            ''' Serializable attribute.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                    ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class
        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsServesize when the FoodID of an inserted or updated row
        ''' has no Food row.
        ''' </summary>
        <Serializable()> _
        Public Class FoodForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                    ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class
        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsServesize when a foreign-key error was reported but the
        ''' Food row exists.
        ''' </summary>
        <Serializable()> _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                    ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class
        ''' <summary>
        ''' Thrown by CheckDeleteErrorsServesize when ClientFoodAnalysis rows still reference the
        ''' ServeSize row being deleted.
        ''' </summary>
        <Serializable()> _
        Public Class ClientFoodAnalysisInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException
            Public Sub New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As System.Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
                    ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

#End Region

    End Class


End Namespace
