' Reads and writes rows of the Food table between a SQL Server database and a typed FoodDataSet,
' and exposes this through IDataAdapter and IFoodDataAdapter. Each public operation first calls
' InitializeMembers to build a new DataStore and pick up a transaction, then gets a connection and
' works through shared instance fields: the current row rowFood, the scan command and reader, and
' the RcdFound33 flag. It calls Cleanup in a Finally block to dispose the store. Reads build
' SELECT text from one fixed column list, filter it by FoodID or FoodCategoryID if asked, and page
' it with TOP or ROW_NUMBER, copying each reader row into a new FoodRow. Update walks the changed
' rows inside one transaction. For each row it checks the database's current values under an
' update lock, validates the numeric columns, raises FoodUpdating and FoodUpdated around the
' statement, and rolls everything back on the first exception. Because every call rewrites the
' same fields, calls on one instance must not overlap.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports System.Text
Imports System.Resources
Imports System.Globalization

Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils
Imports vellaLix.MPBF.SQL

Imports vellaLix.DK
Imports System.Threading

#End Region

Namespace MPBF.SQL

    ''' <summary>
    ''' Adapter for the Food table. It keeps no connection between calls: each public method opens
    ''' what it needs through a fresh DataStore and disposes it before returning or throwing.
    ''' </summary>
    Public Class FoodDataAdapter
        Implements System.Data.IDataAdapter, IFoodDataAdapter

#Region " Constructor "

        ''' <summary>
        ''' No setup happens here. Resource managers, the DataStore and the transaction are all set
        ''' by InitializeMembers at the start of each public call, so a new instance is usable
        ''' immediately.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

#End Region

#Region " ExtendedSelect TM1 "

        ''' <summary>
        ''' Column list shared by the three scan methods. ScanLoadFood reads the reader by ordinal,
        ''' so FoodID must stay at 0, FoodName at 1, the numeric columns at 2 through 32 and
        ''' FoodCategoryID at 33. Reordering or inserting a column here without changing
        ''' ScanLoadFood would put values into the wrong fields.
        ''' </summary>
        Private ReadOnly m_SelectString33 As String = "TM1.[FoodID], TM1.[FoodName], TM1.[MOIS], TM1.[ENERGY], TM1.[ENERGYDF], TM1.[PROT], TM1.[FAT], TM1.[CHO], TM1.[TOTSUG], TM1.[STARCH], TM1.[DFUN], TM1.[CHOL], TM1.[K], TM1.[CA], TM1.[P], TM1.[MG], TM1.[FE], TM1.[ZN], TM1.[RETEQ], TM1.[RET], TM1.[BCAREQ], TM1.[B1], TM1.[B2], TM1.[NIACEQ], TM1.[B3], TM1.[NIACDER], TM1.[FOLTOT], TM1.[VITC], TM1.[ETOHM], TM1.[TOTSATFD], TM1.[TOTMONOFD], TM1.[TOTPOLYFD], TM1.[SODIUM], TM1.[FoodCategoryID]"

#End Region

#Region " Data Access Members " 'Database connectivity; initiated from connDefault
        ''' <summary>
        ''' Dataset the current call reads into or writes from. InitializeMembers replaces it with
        ''' an empty FoodDataSet, and then each public method points it at the caller's dataset.
        ''' </summary>
        Private FoodSet As FoodDataSet
        ''' <summary>
        ''' Transaction handed to GetReadWriteConnection on every call. If it is Nothing when
        ''' Initialize runs, Initialize fills it from the thread's named data slot, so a transaction
        ''' stored there by other code is joined without being passed in.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Current row. During loads it is the buffer that ScanLoadFood fills before the row is
        ''' added to the table. During Update it is the row being written. After a load it is left
        ''' pointing at the last row of the Food table.
        ''' </summary>
        Private rowFood As FoodDataSet.FoodRow

        ''' <summary>
        ''' Holds the single FoodID parameter created by GetFillParameters. It stays Nothing until
        ''' that method runs, and Fill(FoodDataSet) checks it to decide between loading one row and
        ''' loading all rows.
        ''' </summary>
        Private fillDataParameters() As DbParameter

#End Region

#Region " Event Memebers "

        ''' <summary>
        ''' Carries the row and statement kind to FoodUpdating and FoodUpdated handlers. The adapter
        ''' passes its own rowFood object, so handlers see the live row. Assigning a different row
        ''' to Row changes only the event argument, not the row the adapter writes.
        ''' </summary>
        Public Class FoodEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As FoodDataSet.FoodRow

            Public Sub New(ByVal row As FoodDataSet.FoodRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            ''' <summary>
            ''' Insert, Update or Delete for write events. For FoodUpdating it is whatever Gx_mode
            ''' held when the event was raised.
            ''' </summary>
            Public ReadOnly Property StatementType() As StatementType
                Get
                    StatementType = m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Settable, but the adapter never reads it back after raising the event.
            ''' </summary>
            Public Property Row() As FoodDataSet.FoodRow
                Get
                    Row = m_dataRow
                End Get
                Set(ByVal Value As FoodDataSet.FoodRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Signature shared by FoodUpdating and FoodUpdated.
        ''' </summary>
        Public Delegate Sub FoodUpdateEventHandler(ByVal sender As Object, ByVal e As FoodEventArgs)

        ''' <summary>
        ''' Raised after a row's INSERT, UPDATE or DELETE has run without a duplicate-key or
        ''' integrity exception, but before the transaction commits. A later row's failure rolls
        ''' back the whole batch, including rows whose FoodUpdated already fired.
        ''' </summary>
        Public Event FoodUpdated As FoodUpdateEventHandler

        ''' <summary>
        ''' FoodUpdatedEvent is the backing field Visual Basic generates for the FoodUpdated event.
        ''' The test skips raising when no handler is attached.
        ''' </summary>
        Private Sub OnFoodUpdated(ByVal e As FoodEventArgs)

            If Not (FoodUpdatedEvent Is Nothing) Then
                RaiseEvent FoodUpdated(Me, e)
            End If

        End Sub

        ''' <summary>
        ''' Raised through AfterConfirmFood after the concurrency check and, for inserts and
        ''' updates, after the column validation, but before the SQL statement runs. An exception
        ''' thrown by a handler aborts the whole Update and rolls it back.
        ''' </summary>
        Public Event FoodUpdating As FoodUpdateEventHandler

        Private Sub OnFoodUpdating(ByVal e As FoodEventArgs)

            If Not (FoodUpdatingEvent Is Nothing) Then
                RaiseEvent FoodUpdating(Me, e)
            End If

        End Sub

#End Region

#Region " Exception Classes "

        ''' <summary>
        ''' Thrown by Fill(dataSet, foodID) when no Food row has the requested key. Like the other
        ''' exception classes below, it only forwards the standard four constructors to its base
        ''' class.
        ''' </summary>
        <Serializable()> Public Class FoodNotFoundException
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

            ''' <summary>
            ''' Needed so the Serializable exception can be rebuilt from serialized data. The other
            ''' exception classes here have the same constructor for the same reason.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsFood when an insert or update names a FoodCategoryID that
        ''' has no row in FoodCategory.
        ''' </summary>
        <Serializable()> Public Class FoodCategoryForeignKeyNotFoundException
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

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsFood when the database reported a foreign key error but
        ''' the category lookup found the category.
        ''' </summary>
        <Serializable()> Public Class ForeignKeyNotFoundException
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

            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class

        ''' <summary>
        ''' Thrown by CheckOptimisticConcurrencyFood when the command reports the Food row as locked
        ''' while it reads that row under UPDLOCK.
        ''' </summary>
        <Serializable()> Public Class FoodDataLockedException
            Inherits DataLockedException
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
        ''' Thrown when the row is missing or any stored column differs from the value the dataset
        ''' recorded as original, so an edit cannot overwrite someone else's change.
        ''' </summary>
        <Serializable()> Public Class FoodDataChangedException
            Inherits DataChangedException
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
        ''' Thrown by InsertFood when the database rejects the new row's FoodID as a duplicate.
        ''' </summary>
        <Serializable()> Public Class FoodDuplicateKeyException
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
        ''' Thrown by CheckDeleteErrorsFood when a Food row cannot be deleted because at least one
        ''' ServeSize row still refers to its FoodID.
        ''' </summary>
        <Serializable()> Public Class ServeSizeInvalidDeleteException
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

#End Region

#Region " Transaction "

        ''' <summary>
        ''' External transaction for all later calls. When it is set, GetReadWriteConnection
        ''' receives it. When it is Nothing, Initialize takes the transaction from the thread data
        ''' slot instead.
        ''' </summary>
        Public Property Transaction() As IDbTransaction Implements IFoodDataAdapter.Transaction
            Get
                Transaction = daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

#End Region

#Region " IDataAdapter Properties "

        ''' <summary>
        ''' The getter returns Passthrough in every case, and the setter body is empty, so assigned
        ''' values have no effect.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                MissingMappingAction = System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' The getter returns Ignore in every case, and assigned values have no effect.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read returns a new empty collection, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                TableMappings = New DataTableMappingCollection()
            End Get
        End Property

#End Region

        'Methods implemented for side effect variable initialization
        '(required before Load sub is run!)
        Private Sub InitializeMembers()
            ' Replaced with a new empty set so a value from a previous call is never reused. Each
            ' public method then assigns the caller's dataset.
            FoodSet = New FoodDataSet
            ' Must run before the DataStore is built. It loads the resource managers, resets the
            ' per-call fields and fills Transaction from the thread slot, and the connection calls
            ' that follow read that transaction.
            Me.Initialize()
            ' A new DataStore for the SqlClient provider and the configured connection string on
            ' every call. Cleanup disposes it, so each public method must call InitializeMembers
            ' before touching dsDefault.
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

#Region " Fill Methods "

        ''' <summary>
        ''' Adds no schema and ignores schemaType. It returns the tables the dataset already has, in
        ''' collection order.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            ' Sized to Count - 1 as the upper bound. A dataset with no tables gives an upper bound
            ' of -1, which is an empty array, so CopyTo and the return still work.
            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function

        ''' <summary>
        ''' Takes the key from the record's FoodID column, converts it to String and loads that
        ''' single row. The record must expose a FoodID column.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As FoodDataSet, ByVal dataRecord As IDataRecord) As Integer
            Return Fill(dataSet, CType(dataRecord("FoodID"), String))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, but the key comes from a DataRow's FoodID column.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As FoodDataSet, ByVal dataRecord As DataRow) As Integer
            Return Fill(dataSet, CType(dataRecord("FoodID"), String))
        End Function

        ''' <summary>
        ''' Loads one Food row by key. Unlike FillByFoodID, a missing row is an error here rather
        ''' than a False result.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As FoodDataSet, ByVal foodID As String) As Integer Implements IFoodDataAdapter.Fill
            If Not FillByFoodID(dataSet, foodID) Then
                ' The message is the "inex" resource formatted with the localized "Food" table
                ' name from the Tables resources.
                Throw New FoodNotFoundException(String.Format(CultureInfo.InvariantCulture, resManager.GetString("inex"), resourceManagerTables.GetString("Food")))
            End If

            ' Returns 0 rather than a row count. Success is shown by not throwing.
            Return 0
        End Function

        Public Overridable Function Fill(ByVal dataSet As FoodDataSet) As Integer Implements IFoodDataAdapter.Fill
            ' Once GetFillParameters has been called, Fill loads only the row whose FoodID is in
            ' the first parameter's Value; an unset Value loads every row. An unknown FoodID
            ' throws FoodNotFoundException.
            If Not (fillDataParameters Is Nothing) AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Uses the parameter's value as text. For example, a Value of "00012345" loads
                ' just that FoodID through Fill(dataSet, foodID).
                Fill(dataSet, fillDataParameters(0).Value.ToString())
            Else
                Try
                    ' InitializeMembers runs inside the Try here, so Cleanup still runs if it
                    ' fails after creating the store.
                    InitializeMembers()
                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    FoodSet = dataSet

                    ' startRow 0 with maxRows -1 selects the unpaged branch of ScanStartFood, so
                    ' every Food row is read, ordered by FoodID.
                    LoadChildFood(0, -1)
                    ' Rows arrive through AddFoodRow in the Added state. Accepting them marks them
                    ' Unchanged, so a later Update on this dataset does not try to insert them
                    ' again.
                    dataSet.AcceptChanges()
                Finally
                    Cleanup()
                End Try
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Returns True if at least one row with this FoodID was loaded, and False otherwise. Rows
        ''' already in the dataset do not affect the result.
        ''' </summary>
        Public Overridable Function FillByFoodID(ByVal dataSet As FoodDataSet, ByVal foodID As String) As Boolean Implements IFoodDataAdapter.FillByFoodID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                FoodSet = dataSet
                ' The new row is never added to the table. It only carries the key, because
                ' ScanByFoodID reads the filter value from rowFood("FoodID").
                rowFood = FoodSet.Food.NewFoodRow()
                rowFood.FoodID = foodID
                ' maxRows -1 means no limit. The WHERE clause on the key already restricts the
                ' result to matching rows.
                LoadByFoodID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' RcdFound33 is left by LoadDataFood: it is set to 1 when any row was loaded and stays
            ' 0 when the scan found nothing. The field survives Cleanup, so it can be read here.
            If RcdFound33 = 0 Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' Loads every Food row whose FoodCategoryID matches, ordered by FoodID, and returns 0
        ''' whether or not any matched.
        ''' </summary>
        Public Overridable Function FillByFoodCategoryID(ByVal dataSet As FoodDataSet, ByVal foodCategoryID As String) As Integer Implements IFoodDataAdapter.FillByFoodCategoryID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                FoodSet = dataSet
                ' Only a carrier for the filter value, which ScanByFoodCategoryID reads from
                ' rowFood("FoodCategoryID"). The row is not added to the table.
                rowFood = FoodSet.Food.NewFoodRow()
                rowFood.FoodCategoryID = foodCategoryID
                LoadByFoodCategoryID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function


        ''' <summary>
        ''' One page of a category. startRow is the zero-based number of rows to skip and maxRows
        ''' the page size. For example, startRow 20 and maxRows 10 load rows 21 to 30 of the FoodID
        ''' order.
        ''' </summary>
        Public Overridable Function FillPageByFoodCategoryID(ByVal dataSet As FoodDataSet, ByVal foodCategoryID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodDataAdapter.FillPageByFoodCategoryID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                FoodSet = dataSet
                rowFood = FoodSet.Food.NewFoodRow()
                rowFood.FoodCategoryID = foodCategoryID
                LoadByFoodCategoryID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Count of Food rows in one category, computed in the database without loading rows.
        ''' </summary>
        Public Overridable Function GetRecordCountByFoodCategoryID(ByVal foodCategoryID As String) As Integer Implements IFoodDataAdapter.GetRecordCountByFoodCategoryID
            Try
                InitializeMembers()
                Return GetInternalRecordCountByFoodCategoryID(foodCategoryID)
            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Expects InitializeMembers to have run. Its public caller does that and disposes the
        ''' store afterward.
        ''' </summary>
        Private Function GetInternalRecordCountByFoodCategoryID(ByVal foodCategoryID As String) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' NOLOCK lets the count run without waiting on row locks, so it can include rows from
            ' uncommitted transactions.
            cmFoodSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Food] WITH (NOLOCK) WHERE [FoodCategoryID] = @FoodCategoryID ", False)
            ' The parameter is added only when the command has none, so a command returned with
            ' its parameter already present does not get a second one.
            If cmFoodSelect1.IDbCommand.Parameters.Count = 0 Then
                cmFoodSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
            End If

            ' The value is sent as a fixed-length ANSI string of 4, which matches the
            ' FoodCategoryID column used elsewhere in this adapter.
            cmFoodSelect1.SetParameter(0, foodCategoryID)
            FoodSelect1 = cmFoodSelect1.FetchData()
            ' COUNT(*) returns a number even when no rows match, and in that case the method
            ' returns 0. The DBNull branch maps a null result to 0 as well.
            If FoodSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = FoodSelect1.GetInt32(0)
            End If
            ' The reader is closed before returning, so the count leaves no open result set on the
            ' connection.
            FoodSelect1.Close()
            Return recordCount
        End Function

#Region " IDataAdapter implementation "

        ''' <summary>
        ''' Accepts any DataSet. A FoodDataSet is filled directly. Any other dataset is filled
        ''' through a temporary FoodDataSet and merged, so its Food table ends up with the loaded
        ''' rows.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IFoodDataAdapter.Fill
            FoodSet = TryCast(dataSet, FoodDataSet)
            If Not (FoodSet Is Nothing) Then
                Return Fill(FoodSet)
            Else
                FoodSet = New FoodDataSet
                Fill(FoodSet)
                ' Merge copies the loaded Food table and its rows into the caller's dataset. The
                ' temporary set was already accepted, so the merged rows come in unchanged.
                dataSet.Merge(FoodSet)
                Return 0
            End If
        End Function

#End Region

        ''' <summary>
        ''' One page of the whole table in FoodID order, using the same startRow and maxRows rules
        ''' as FillPageByFoodCategoryID. startRow 0 becomes a TOP query.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As FoodDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IFoodDataAdapter.FillPage
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                FoodSet = dataSet
                LoadChildFood(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Number of rows in the Food table, read with NOLOCK like the category count.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IFoodDataAdapter.GetRecordCount
            Try
                InitializeMembers()
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Same pattern as the category count, without a parameter.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmFoodSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Food] WITH (NOLOCK) ", False)
            FoodSelect2 = cmFoodSelect2.FetchData()
            If FoodSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = FoodSelect2.GetInt32(0)
            End If
            FoodSelect2.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Created on the first call and returned on later calls, so a Value the caller sets on the
        ''' returned parameter stays in place. Fill(FoodDataSet) then reads it and loads only that
        ''' FoodID.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                ' The parameter comes from the SqlClient provider factory, which matches the
                ' provider used by the DataStore.
                Dim dbProvFact As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim param0 As DbParameter

                param0 = dbProvFact.CreateParameter
                param0.ParameterName = "FoodID"
                param0.DbType = DbType.AnsiStringFixedLength
                ' A single-element array. Fill reads only index 0.
                fillDataParameters = New DbParameter() {param0}
            End If

            Return fillDataParameters
        End Function

#End Region

#Region " IDataAdapter Methods "

        ' FoodSet must contain Food
        '
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IFoodDataAdapter.Update
            ' Must run first: it disposes nothing but creates the store and resolves the
            ' transaction that GetReadWriteConnection uses below.
            InitializeMembers()

            FoodSet = TryCast(dataSet, FoodDataSet)
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' A dataset that is not a FoodDataSet is refused with ArgumentException after Cleanup,
            ' and nothing is written.
            If Not (FoodSet Is Nothing) Then
                Try
                    ' Every row's statement runs inside this one database transaction, so all the
                    ' changes in the dataset are committed together or not at all.
                    connDefault.BeginTransaction()

                    ' Rows are taken in table order, and the same rowFood field carries each one
                    ' through the helper methods below.
                    For Each _rowFood As FoodDataSet.FoodRow In FoodSet.Food
                        Me.rowFood = _rowFood
                        ' Unchanged rows are skipped, so filled rows that were accepted cause no
                        ' statements.
                        If Helpers.IsRowChanged(rowFood) Then
                            ' Captures the row's original values and mode before any statement
                            ' runs. For deleted rows it also swaps rowFood for a readable copy,
                            ' which Delete relies on.
                            ReadRowFood()
                            ' An Added row is inserted. Other changed rows are either deleted or
                            ' updated according to the _Gxremove flag that ReadRowFood just set.
                            If rowFood.RowState = DataRowState.Added Then
                                InsertFood()
                            Else
                                If _Gxremove Then
                                    Delete()
                                Else
                                    UpdateFood()
                                End If
                            End If
                        End If
                    Next

                    ' Commit happens only after every changed row succeeded. Any exception above
                    ' skips it and reaches the Rollback below.
                    connDefault.Commit()
                    ' Accepting changes only after commit keeps the dataset's pending changes
                    ' intact when the batch fails, so the caller can fix the data and call Update
                    ' again.
                    dataSet.AcceptChanges()
                Catch e As Exception
                    ' Undoes every statement run in this call, including rows whose FoodUpdated
                    ' event already fired, before the exception is passed on to the caller.
                    connDefault.Rollback()
                    Throw e
                Finally
                    Cleanup()
                End Try
            Else
                ' Cleanup runs on this path too, because the store was already created before the
                ' type check.
                Cleanup()
                Throw New ArgumentException(resManager.GetString("nulldset"))
            End If
            Return 0
        End Function

#End Region

#Region " RecordSet to Members "

        ''' <summary>
        ''' Adds the buffered rowFood to the Food table. LoadDataFood calls it once per scanned row
        ''' before starting a new buffer.
        ''' </summary>
        Private Sub LoadRowFood()
            AddRowFood()
        End Sub

#End Region

#Region " Member Initialization "

        ''' <summary>
        ''' Prepares one changed row for writing. It sets Gx_mode from the row state and records the
        ''' value of every column except FoodID in the m__...Original fields that
        ''' CheckOptimisticConcurrencyFood compares against the database.
        ''' </summary>
        Private Sub ReadRowFood()
            Me.Gx_mode = Mode.FromRowState(rowFood.RowState)

            ' Modified and Deleted rows have an Original version, which holds the values last
            ' loaded or accepted. Added rows have none, so their current values fill the fields;
            ' the concurrency check does not run for Insert mode in any case.
            If rowFood.RowState <> DataRowState.Added Then
                ' Reading with DataRowVersion.Original works even for Deleted rows, whose current
                ' version can no longer be read.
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
                Me.m__CHOLOriginal = rowFood("CHOL", DataRowVersion.Original)
                Me.m__KOriginal = rowFood("K", DataRowVersion.Original)
                Me.m__CAOriginal = rowFood("CA", DataRowVersion.Original)
                Me.m__POriginal = rowFood("P", DataRowVersion.Original)
                Me.m__MGOriginal = rowFood("MG", DataRowVersion.Original)
                Me.m__FEOriginal = rowFood("FE", DataRowVersion.Original)
                Me.m__ZNOriginal = rowFood("ZN", DataRowVersion.Original)
                Me.m__RETEQOriginal = rowFood("RETEQ", DataRowVersion.Original)
                Me.m__RETOriginal = rowFood("RET", DataRowVersion.Original)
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
                Me.m__FoodCategoryIDOriginal = rowFood("FoodCategoryID", DataRowVersion.Original)
            Else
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
                Me.m__CHOLOriginal = rowFood("CHOL")
                Me.m__KOriginal = rowFood("K")
                Me.m__CAOriginal = rowFood("CA")
                Me.m__POriginal = rowFood("P")
                Me.m__MGOriginal = rowFood("MG")
                Me.m__FEOriginal = rowFood("FE")
                Me.m__ZNOriginal = rowFood("ZN")
                Me.m__RETEQOriginal = rowFood("RETEQ")
                Me.m__RETOriginal = rowFood("RET")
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
                Me.m__FoodCategoryIDOriginal = rowFood("FoodCategoryID")
            End If
            ' Remembers that this row is a deletion. Update uses the flag to choose Delete over
            ' UpdateFood.
            Me._Gxremove = (rowFood.RowState = DataRowState.Deleted)

            If Me._Gxremove Then
                ' In ADO.NET, reading a Deleted row without naming a version throws. Delete and
                ' CheckDeleteErrorsFood read rowFood("FoodID") plainly, so they work on a copy
                ' made from the original values.
                rowFood = CType(DataSetUtil.CloneOriginalDataRow(rowFood), FoodDataSet.FoodRow)
            End If
        End Sub

#End Region

#Region " Process Level "

        ''' <summary>
        ''' Applied to inserts and updates but not to deletes. Every numeric column from MOIS
        ''' through SODIUM must be non-zero, and the first zero found stops the write with
        ''' EmptyNotAllowedException, which names the column.
        ''' </summary>
        Private Sub CheckExtendedTableFood()
            ' For example, MOIS = 0 or 0.0 converts to decimal zero and throws here, while MOIS =
            ' 0.01 passes. The column names in the messages follow the strings given in each
            ' check, such as "Energy" and "Fat".
            If Convert.ToDecimal(rowFood.MOIS) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "MOIS"))
            End If
            If Convert.ToDecimal(rowFood.ENERGY) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "Energy"))
            End If
            If Convert.ToDecimal(rowFood.ENERGYDF) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "ENERGYDF"))
            End If
            If Convert.ToDecimal(rowFood.PROT) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "PROT"))
            End If
            If Convert.ToDecimal(rowFood.FAT) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "Fat"))
            End If
            If Convert.ToDecimal(rowFood.CHO) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "CHO"))
            End If
            If Convert.ToDecimal(rowFood.TOTSUG) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "TOTSUG"))
            End If
            If Convert.ToDecimal(rowFood.STARCH) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "STARCH"))
            End If
            If Convert.ToDecimal(rowFood.DFUN) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "DFUN"))
            End If
            If Convert.ToDecimal(rowFood.CHOL) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "CHOL"))
            End If
            If Convert.ToDecimal(rowFood.K) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "K"))
            End If
            If Convert.ToDecimal(rowFood.CA) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "CA"))
            End If
            If Convert.ToDecimal(rowFood.P) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "P"))
            End If
            If Convert.ToDecimal(rowFood.MG) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "MG"))
            End If
            If Convert.ToDecimal(rowFood.FE) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "FE"))
            End If
            If Convert.ToDecimal(rowFood.ZN) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "ZN"))
            End If
            If Convert.ToDecimal(rowFood.RETEQ) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "RETEQ"))
            End If
            If Convert.ToDecimal(rowFood.RET) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "RET"))
            End If
            If Convert.ToDecimal(rowFood.BCAREQ) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "BCAREQ"))
            End If
            If Convert.ToDecimal(rowFood.B1) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "B1"))
            End If
            If Convert.ToDecimal(rowFood.B2) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "B2"))
            End If
            If Convert.ToDecimal(rowFood.NIACEQ) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "NIACEQ"))
            End If
            If Convert.ToDecimal(rowFood.B3) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "B3"))
            End If
            If Convert.ToDecimal(rowFood.NIACDER) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "NIACDER"))
            End If
            If Convert.ToDecimal(rowFood.FOLTOT) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "FOLTOT"))
            End If
            If Convert.ToDecimal(rowFood.VITC) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "VITC"))
            End If
            If Convert.ToDecimal(rowFood.ETOHM) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "ETOHM"))
            End If
            If Convert.ToDecimal(rowFood.TOTSATFD) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "TOTSATFD"))
            End If
            If Convert.ToDecimal(rowFood.TOTMONOFD) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "TOTMONOFD"))
            End If
            If Convert.ToDecimal(rowFood.TOTPOLYFD) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "TOTPOLYFD"))
            End If
            If Convert.ToDecimal(rowFood.SODIUM) = 0 Then
                Throw New EmptyNotAllowedException(String.Format(resManager.GetString("notnullempty"), "Sodium"))
            End If
        End Sub

        ''' <summary>
        ''' Runs only after the database reported a foreign key error on an insert or update. It
        ''' looks the row's FoodCategoryID up in FoodCategory to choose which exception to throw,
        ''' and it always ends by throwing.
        ''' </summary>
        Private Sub CheckIntegrityErrorsFood()
            Dim cmCheck As ReadWriteCommand
            Dim check As IDataReader
            Dim _cmStmt0 As String = "SELECT [FoodCategoryID] FROM [FoodCategory] WITH (NOLOCK) WHERE [FoodCategoryID] = @FoodCategoryID "

            cmCheck = connDefault.GetCommand(_cmStmt0, False)
            If cmCheck.IDbCommand.Parameters.Count = 0 Then
                cmCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
            End If

            ' The category value comes from the current row, the same value the failed statement
            ' sent.
            cmCheck.SetParameter(0, rowFood("FoodCategoryID"))
            check = cmCheck.FetchData()

            ' No matching category means the row referred to a category that does not exist, so
            ' the category-specific exception is thrown.
            If Not cmCheck.HasMoreRows Then
                check.Close()
                Throw New FoodCategoryForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resManager.GetString("inex"), resourceManagerTables.GetString("FoodCategory")))
            End If

            ' Reaching here means the category exists, so the generic foreign key exception
            ' follows.
            check.Close()

            'Unknown reason (Check pass okay but database error caught
            'This could occure because of lack of permissions on the
            'other table. Switch to different user account on database
            'server!
            Throw New ForeignKeyNotFoundException(resManager.GetString("refinterror"))
        End Sub

        ''' <summary>
        ''' Reads one Food row by rowFood's FoodID into rowFood itself, overwriting its columns, and
        ''' sets RcdFound33 to 1 or 0 to report whether the row was found.
        ''' </summary>
        Private Sub GetByPrimaryKey()
            Dim cmFood As ReadWriteCommand
            Dim Food As IDataReader
            Dim _cmStmt0 As String = "SELECT [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [CHOL], [K], [CA], [P], [MG], [FE], [ZN], [RETEQ], [RET], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WITH (NOLOCK) WHERE [FoodID] = @FoodID "

            cmFood = connDefault.GetCommand(_cmStmt0, False)
            If cmFood.IDbCommand.Parameters.Count = 0 Then
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If

            cmFood.SetParameter(0, rowFood("FoodID"))
            Food = cmFood.FetchData()

            ' HasMoreRows reports whether the reader is positioned on a row. The ordinals read
            ' below follow the SELECT list above, 0 to 33.
            If cmFood.HasMoreRows Then
                RcdFound33 = 1
                rowFood("FoodID") = dsDefault.Db.GetString(Food, 0)
                rowFood("FoodName") = dsDefault.Db.GetString(Food, 1)
                rowFood("MOIS") = dsDefault.Db.GetDecimalNE(Food, 2)
                rowFood("ENERGY") = dsDefault.Db.GetDecimalNE(Food, 3)
                rowFood("ENERGYDF") = dsDefault.Db.GetDecimalNE(Food, 4)
                rowFood("PROT") = dsDefault.Db.GetDecimalNE(Food, 5)
                rowFood("FAT") = dsDefault.Db.GetDecimalNE(Food, 6)
                rowFood("CHO") = dsDefault.Db.GetDecimalNE(Food, 7)
                rowFood("TOTSUG") = dsDefault.Db.GetDecimalNE(Food, 8)
                rowFood("STARCH") = dsDefault.Db.GetDecimalNE(Food, 9)
                rowFood("DFUN") = dsDefault.Db.GetDecimalNE(Food, 10)
                rowFood("CHOL") = dsDefault.Db.GetDecimalNE(Food, 11)
                rowFood("K") = dsDefault.Db.GetDecimalNE(Food, 12)
                rowFood("CA") = dsDefault.Db.GetDecimalNE(Food, 13)
                rowFood("P") = dsDefault.Db.GetDecimalNE(Food, 14)
                rowFood("MG") = dsDefault.Db.GetDecimalNE(Food, 15)
                rowFood("FE") = dsDefault.Db.GetDecimalNE(Food, 16)
                rowFood("ZN") = dsDefault.Db.GetDecimalNE(Food, 17)
                rowFood("RETEQ") = dsDefault.Db.GetDecimalNE(Food, 18)
                rowFood("RET") = dsDefault.Db.GetDecimalNE(Food, 19)
                rowFood("BCAREQ") = dsDefault.Db.GetDecimalNE(Food, 20)
                rowFood("B1") = dsDefault.Db.GetDecimalNE(Food, 21)
                rowFood("B2") = dsDefault.Db.GetDecimalNE(Food, 22)
                rowFood("NIACEQ") = dsDefault.Db.GetDecimalNE(Food, 23)
                rowFood("B3") = dsDefault.Db.GetDecimalNE(Food, 24)
                rowFood("NIACDER") = dsDefault.Db.GetDecimalNE(Food, 25)
                rowFood("FOLTOT") = dsDefault.Db.GetDecimalNE(Food, 26)
                rowFood("VITC") = dsDefault.Db.GetDecimalNE(Food, 27)
                rowFood("ETOHM") = dsDefault.Db.GetDecimalNE(Food, 28)
                rowFood("TOTSATFD") = dsDefault.Db.GetDecimalNE(Food, 29)
                rowFood("TOTMONOFD") = dsDefault.Db.GetDecimalNE(Food, 30)
                rowFood("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(Food, 31)
                rowFood("SODIUM") = dsDefault.Db.GetDecimalNE(Food, 32)
                rowFood("FoodCategoryID") = dsDefault.Db.GetString(Food, 33)
                ' Gx_mode is saved and then put back, so it ends with the value it had on entry.
                sMode33 = Gx_mode
                Gx_mode = StatementType.Select
                Gx_mode = sMode33
            Else
                RcdFound33 = 0
            End If

            Food.Close()
        End Sub

        ''' <summary>
        ''' Only Update and Delete reach the body. It re-reads the stored row by FoodID with an
        ''' update lock and compares every column against the values ReadRowFood saved, throwing if
        ''' the row is locked, missing or changed since it was loaded.
        ''' </summary>
        Private Sub CheckOptimisticConcurrencyFood()

            ' Insert mode skips the check, since there is no stored row to compare against yet.
            If Gx_mode <> StatementType.Insert Then
                Dim cmFood As ReadWriteCommand
                Dim Food As IDataReader
                ' UPDLOCK keeps an update lock on the row until the surrounding transaction from
                ' Update ends, so no one else can change the row between this check and the
                ' statement that follows.
                Dim _cmStmt0 As String = "SELECT [FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], [FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [CHOL], [K], [CA], [P], [MG], [FE], [ZN], [RETEQ], [RET], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], [VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID] FROM [Food] WITH (UPDLOCK) WHERE [FoodID] = @FoodID "

                cmFood = connDefault.GetCommand(_cmStmt0, False)
                If cmFood.IDbCommand.Parameters.Count = 0 Then
                    cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
                End If

                cmFood.SetParameter(0, rowFood("FoodID"))
                Food = cmFood.FetchData()

                ' A lock reported by the command is raised as FoodDataLockedException naming the
                ' Food table.
                If cmFood.Locked Then
                    Food.Close()
                    Throw New FoodDataLockedException(String.Format(CultureInfo.InvariantCulture, resManager.GetString("lock"), resourceManagerTables.GetString("Food")))
                End If
                ' The comparisons are split into chained groups. Each group starts with
                ' _Condition, so once a mismatch is found, the later groups short-circuit without
                ' reading more columns.
                _Condition = False
                ' A missing row counts as changed. OrElse stops at the first true test, so no
                ' columns are read from a reader that has no row. FoodName is compared as strings
                ' and the numeric columns with Equals.
                If Not cmFood.HasMoreRows OrElse
                    Not StringUtil.ObjectStringEquals(m__FoodNameOriginal, dsDefault.Db.GetString(Food, 1)) OrElse
                    Not m__MOISOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 2)) OrElse
                    Not m__ENERGYOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 3)) OrElse
                    Not m__ENERGYDFOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 4)) OrElse
                    Not m__PROTOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 5)) Then
                    _Condition = True
                End If
                ' For example, if FAT was 3.2 when loaded and another user saved 3.5, the FAT test
                ' is true and _Condition becomes True. Every later group is then true at once, and
                ' the last group throws FoodDataChangedException.
                If _Condition OrElse
                    Not m__FATOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 6)) OrElse
                    Not m__CHOOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 7)) OrElse
                    Not m__TOTSUGOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 8)) OrElse
                    Not m__STARCHOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 9)) OrElse
                    Not m__DFUNOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 10)) Then
                    _Condition = True
                End If
                If _Condition OrElse
                    Not m__CHOLOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 11)) OrElse
                    Not m__KOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 12)) OrElse
                    Not m__CAOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 13)) OrElse
                    Not m__POriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 14)) OrElse
                    Not m__MGOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 15)) Then
                    _Condition = True
                End If
                If _Condition OrElse
                    Not m__FEOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 16)) OrElse
                    Not m__ZNOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 17)) OrElse
                    Not m__RETEQOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 18)) OrElse
                    Not m__RETOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 19)) OrElse
                    Not m__BCAREQOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 20)) Then
                    _Condition = True
                End If
                If _Condition OrElse
                    Not m__B1Original.Equals(dsDefault.Db.GetDecimalNE(Food, 21)) OrElse
                    Not m__B2Original.Equals(dsDefault.Db.GetDecimalNE(Food, 22)) OrElse
                    Not m__NIACEQOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 23)) OrElse
                    Not m__B3Original.Equals(dsDefault.Db.GetDecimalNE(Food, 24)) OrElse
                    Not m__NIACDEROriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 25)) Then
                    _Condition = True
                End If
                If _Condition OrElse
                    Not m__FOLTOTOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 26)) OrElse
                    Not m__VITCOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 27)) OrElse
                    Not m__ETOHMOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 28)) OrElse
                    Not m__TOTSATFDOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 29)) OrElse
                    Not m__TOTMONOFDOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 30)) Then
                    _Condition = True
                End If
                ' The last group decides. Any earlier mismatch, or a difference in TOTPOLYFD,
                ' SODIUM or FoodCategoryID, closes the reader and throws.
                If _Condition OrElse
                    Not m__TOTPOLYFDOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 31)) OrElse
                    Not m__SODIUMOriginal.Equals(dsDefault.Db.GetDecimalNE(Food, 32)) OrElse
                    Not StringUtil.ObjectStringEquals(m__FoodCategoryIDOriginal, dsDefault.Db.GetString(Food, 33)) Then
                    Food.Close()
                    'If something has happened to the row, do not update
                    Throw New FoodDataChangedException(String.Format(CultureInfo.InvariantCulture, resManager.GetString("waschg"), resourceManagerTables.GetString("Food")))
                End If
                ' All columns matched. The reader is closed, and the update lock stays held by the
                ' transaction.
                Food.Close()
            End If
        End Sub

        ''' <summary>
        ''' Writes one Added row. Checks run first, then FoodUpdating, then the INSERT. After that,
        ''' duplicate-key and foreign-key results are turned into this adapter's exceptions before
        ''' FoodUpdated is raised.
        ''' </summary>
        Private Sub InsertFood()
            CheckOptimisticConcurrencyFood()
            ' Rejects zero numeric columns before any SQL is sent.
            CheckExtendedTableFood()
            ' Raises FoodUpdating with the row and Gx_mode, so handlers see the row just before it
            ' is written.
            AfterConfirmFood()

            Dim cmFood As ReadWriteCommand
            Dim _cmStmt0 As String = _
                "INSERT INTO [Food] ([FoodID], [FoodName], [MOIS], [ENERGY], [ENERGYDF], [PROT], " + _
                "[FAT], [CHO], [TOTSUG], [STARCH], [DFUN], [CHOL], [K], [CA], [P], [MG], [FE], " + _
                "[ZN], [RETEQ], [RET], [BCAREQ], [B1], [B2], [NIACEQ], [B3], [NIACDER], [FOLTOT], " + _
                "[VITC], [ETOHM], [TOTSATFD], [TOTMONOFD], [TOTPOLYFD], [SODIUM], [FoodCategoryID]) " + _
                "VALUES (@FoodID, @FoodName, @MOIS, @ENERGY, @ENERGYDF, @PROT, @FAT, @CHO, @TOTSUG, " + _
                "@STARCH, @DFUN, @CHOL, @K, @CA, @P, @MG, @FE, @ZN, @RETEQ, @RET, @BCAREQ, @B1, " + _
                "@B2, @NIACEQ, @B3, @NIACDER, @FOLTOT, @VITC, @ETOHM, @TOTSATFD, @TOTMONOFD, @TOTPOLYFD, @SODIUM, @FoodCategoryID)"

            ' Parameters are added only when the command has none. Their order must match the
            ' SetParameter indexes below, because values are set by position.
            cmFood = connDefault.GetCommand(_cmStmt0, False)
            If cmFood.IDbCommand.Parameters.Count = 0 Then
                ' FoodID is fixed-length ANSI of 8, FoodName variable ANSI up to 350, and
                ' FoodCategoryID fixed-length ANSI of 4, the same sizes used by the key and
                ' category lookups elsewhere.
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
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CHOL", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@K", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CA", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@P", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MG", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FE", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ZN", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RETEQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RET", DbType.Decimal))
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
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
            End If

            ' Both error bits are set so the code can read cmFood.ForeignKeyError and
            ' cmFood.DupKey after ExecuteStmt and choose which exception to throw.
            cmFood.ErrorMask = cmFood.ErrorMask Or ErrorMask.FOREIGN_KEY
            cmFood.ErrorMask = cmFood.ErrorMask Or ErrorMask.DUPLICATE_KEY

            ' Indexes 0 to 33 follow the order of the INSERT's VALUES list and of the
            ' Parameters.Add calls. The numeric columns go through SetParameterNumeric.
            cmFood.SetParameter(0, rowFood("FoodID"))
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
            cmFood.SetParameterNumeric(11, rowFood("CHOL"))
            cmFood.SetParameterNumeric(12, rowFood("K"))
            cmFood.SetParameterNumeric(13, rowFood("CA"))
            cmFood.SetParameterNumeric(14, rowFood("P"))
            cmFood.SetParameterNumeric(15, rowFood("MG"))
            cmFood.SetParameterNumeric(16, rowFood("FE"))
            cmFood.SetParameterNumeric(17, rowFood("ZN"))
            cmFood.SetParameterNumeric(18, rowFood("RETEQ"))
            cmFood.SetParameterNumeric(19, rowFood("RET"))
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
            cmFood.SetParameter(33, rowFood("FoodCategoryID"))
            cmFood.ExecuteStmt()

            ' A duplicate FoodID is reported before the foreign key check, so a row with both
            ' problems is reported as a duplicate.
            If cmFood.DupKey Then
                Throw New FoodDuplicateKeyException(resManager.GetString("noupdate"))
            End If

            ' CheckIntegrityErrorsFood always throws, so a foreign key failure never reaches
            ' FoodUpdated.
            If cmFood.ForeignKeyError Then
                CheckIntegrityErrorsFood()
            End If

            ' Reached only when the insert raised neither error, and the transaction is still
            ' open.
            OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Insert))

            ' Resets IsModified after the row is written.
            EndLevelFood()
        End Sub

        ''' <summary>
        ''' Same sequence as InsertFood, for rows that are neither Added nor Deleted. The
        ''' concurrency check runs here because Gx_mode is not Insert.
        ''' </summary>
        Private Sub UpdateFood()
            CheckOptimisticConcurrencyFood()
            CheckExtendedTableFood()
            AfterConfirmFood()

            Dim cmFood As ReadWriteCommand
            Dim _cmStmt0 As String = _
                "UPDATE [Food] " + _
                "SET [FoodName]=@FoodName, [MOIS]=@MOIS, [ENERGY]=@ENERGY, [ENERGYDF]=@ENERGYDF, " + _
                "[PROT]=@PROT, [FAT]=@FAT, [CHO]=@CHO, [TOTSUG]=@TOTSUG, [STARCH]=@STARCH, " + _
                "[DFUN]=@DFUN, [CHOL]=@CHOL, [K]=@K, [CA]=@CA, [P]=@P, [MG]=@MG, [FE]=@FE, " + _
                "[ZN]=@ZN, [RETEQ]=@RETEQ, [RET]=@RET, [BCAREQ]=@BCAREQ, [B1]=@B1, [B2]=@B2, " + _
                "[NIACEQ]=@NIACEQ, [B3]=@B3, [NIACDER]=@NIACDER, [FOLTOT]=@FOLTOT, [VITC]=@VITC, " + _
                "[ETOHM]=@ETOHM, [TOTSATFD]=@TOTSATFD, [TOTMONOFD]=@TOTMONOFD, [TOTPOLYFD]=@TOTPOLYFD, [SODIUM]=@SODIUM, [FoodCategoryID]=@FoodCategoryID  " + _
                "WHERE [FoodID] = @FoodID"

            cmFood = connDefault.GetCommand(_cmStmt0, False)
            If cmFood.IDbCommand.Parameters.Count = 0 Then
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
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CHOL", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@K", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CA", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@P", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MG", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FE", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ZN", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RETEQ", DbType.Decimal))
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@RET", DbType.Decimal))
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
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
                ' FoodID is added last because it feeds the WHERE clause, which comes after the
                ' SET list in the statement text, and indexes follow that order.
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If

            ' Only foreign key errors are mapped. The statement does not change FoodID, so no
            ' duplicate-key branch is needed.
            cmFood.ErrorMask = cmFood.ErrorMask Or ErrorMask.FOREIGN_KEY
            cmFood.SetParameter(0, rowFood("FoodName"))
            cmFood.SetParameterNumeric(1, rowFood("MOIS"))
            cmFood.SetParameterNumeric(2, rowFood("ENERGY"))
            cmFood.SetParameterNumeric(3, rowFood("ENERGYDF"))
            cmFood.SetParameterNumeric(4, rowFood("PROT"))
            cmFood.SetParameterNumeric(5, rowFood("FAT"))
            cmFood.SetParameterNumeric(6, rowFood("CHO"))
            cmFood.SetParameterNumeric(7, rowFood("TOTSUG"))
            cmFood.SetParameterNumeric(8, rowFood("STARCH"))
            cmFood.SetParameterNumeric(9, rowFood("DFUN"))
            cmFood.SetParameterNumeric(10, rowFood("CHOL"))
            cmFood.SetParameterNumeric(11, rowFood("K"))
            cmFood.SetParameterNumeric(12, rowFood("CA"))
            cmFood.SetParameterNumeric(13, rowFood("P"))
            cmFood.SetParameterNumeric(14, rowFood("MG"))
            cmFood.SetParameterNumeric(15, rowFood("FE"))
            cmFood.SetParameterNumeric(16, rowFood("ZN"))
            cmFood.SetParameterNumeric(17, rowFood("RETEQ"))
            cmFood.SetParameterNumeric(18, rowFood("RET"))
            cmFood.SetParameterNumeric(19, rowFood("BCAREQ"))
            cmFood.SetParameterNumeric(20, rowFood("B1"))
            cmFood.SetParameterNumeric(21, rowFood("B2"))
            cmFood.SetParameterNumeric(22, rowFood("NIACEQ"))
            cmFood.SetParameterNumeric(23, rowFood("B3"))
            cmFood.SetParameterNumeric(24, rowFood("NIACDER"))
            cmFood.SetParameterNumeric(25, rowFood("FOLTOT"))
            cmFood.SetParameterNumeric(26, rowFood("VITC"))
            cmFood.SetParameterNumeric(27, rowFood("ETOHM"))
            cmFood.SetParameterNumeric(28, rowFood("TOTSATFD"))
            cmFood.SetParameterNumeric(29, rowFood("TOTMONOFD"))
            cmFood.SetParameterNumeric(30, rowFood("TOTPOLYFD"))
            cmFood.SetParameterNumeric(31, rowFood("SODIUM"))
            cmFood.SetParameter(32, rowFood("FoodCategoryID"))
            ' Index 33 is the key in the WHERE clause. The row's current FoodID is used, and
            ' ReadRowFood does not record an original for it.
            cmFood.SetParameter(33, rowFood("FoodID"))
            cmFood.ExecuteStmt()

            ' Only a category that does not exist, or the generic case, can raise this here. Both
            ' paths end in an exception.
            If cmFood.ForeignKeyError Then
                CheckIntegrityErrorsFood()
            End If

            OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Update))

            EndLevelFood()
        End Sub

        ''' <summary>
        ''' Deletes the stored row for rowFood's FoodID. It checks concurrency and raises
        ''' FoodUpdating, but the numeric-column validation is not applied.
        ''' </summary>
        Private Sub Delete()
            ' Set explicitly so the concurrency check runs and FoodUpdating reports Delete,
            ' whatever mode ReadRowFood chose.
            Gx_mode = StatementType.Delete
            CheckOptimisticConcurrencyFood()
            AfterConfirmFood()

            Dim cmFood As ReadWriteCommand
            Dim _cmStmt0 As String = "DELETE FROM [Food] " + _
                " WHERE [FoodID] = @FoodID"

            cmFood = connDefault.GetCommand(_cmStmt0, False)
            If cmFood.IDbCommand.Parameters.Count = 0 Then
                cmFood.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If

            ' Foreign key errors are flagged rather than thrown, so the code can check whether
            ' ServeSize rows still refer to this food.
            cmFood.ErrorMask = cmFood.ErrorMask Or ErrorMask.FOREIGN_KEY
            cmFood.SetParameter(0, rowFood("FoodID"))
            cmFood.ExecuteStmt()

            ' CheckDeleteErrorsFood throws only if a ServeSize row still refers to the FoodID. If
            ' none does, it returns quietly, and the method continues as though the delete
            ' succeeded.
            If cmFood.ForeignKeyError Then
                CheckDeleteErrorsFood()
            End If

            ' FoodUpdated receives the copy made from the original values, since the row in the
            ' caller's dataset is already Deleted.
            OnFoodUpdated(New FoodEventArgs(rowFood, StatementType.Delete))
            rowFood.Delete()

            ' Gx_mode is saved, set to Delete for EndLevelFood, and then put back.
            sMode33 = Gx_mode
            Gx_mode = StatementType.Delete
            EndLevelFood()
            Gx_mode = sMode33
        End Sub

        ''' <summary>
        ''' Looks for a ServeSize row that refers to the food being deleted. TOP 1 is enough because
        ''' one referring row already blocks the delete.
        ''' </summary>
        Private Sub CheckDeleteErrorsFood()
            Dim cmCheck As ReadWriteCommand
            Dim check As IDataReader
            Dim _cmStmt0 As String = "SELECT TOP 1 [ServeSizeID] FROM [ServeSize] WITH (NOLOCK) WHERE [FoodID] = @FoodID "

            cmCheck = connDefault.GetCommand(_cmStmt0, False)
            If cmCheck.IDbCommand.Parameters.Count = 0 Then
                cmCheck.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If

            cmCheck.SetParameter(0, rowFood("FoodID"))
            check = cmCheck.FetchData()

            If cmCheck.HasMoreRows Then
                check.Close()
                Throw New ServeSizeInvalidDeleteException(String.Format(resManager.GetString("del"), "ServeSize"))
            End If

            check.Close()
        End Sub

        ''' <summary>
        ''' Resets IsModified to 0. Both the insert and update paths call this after FoodUpdated,
        ''' and the delete path calls it after deleting the row.
        ''' </summary>
        Private Sub EndLevelFood()
            IsModified = 0
        End Sub

#End Region

#Region " Scan Methods "

        ''' <summary>
        ''' Builds and runs a SELECT filtered by FoodID, then loads the results. maxRows below 0
        ''' means no limit. startRow 0 uses TOP. Any other startRow uses a ROW_NUMBER window.
        ''' </summary>
        Private Sub ScanByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[FoodID] = @FoodID"
            ' With maxRows 0 the TOP branch asks for no rows. In LoadDataFood the loop stops once
            ' the row count equals maxRows, so the two limits agree.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " +
                    Me.m_SelectString33 + "  FROM [Food] TM1 WITH (NOLOCK)" +
                    Me.m_WhereString + " ORDER BY TM1.[FoodID]"
                Else
                    ' For startRow 20 and maxRows 10, the window is BETWEEN 21 AND 30, because
                    ' ROW_NUMBER starts at 1. The filter sits inside the subquery, so rows are
                    ' numbered only among matching rows.
                    scmdbuf = " SELECT * FROM ( SELECT  " +
                    Me.m_SelectString33 + ", ROW_NUMBER() OVER " +
                    " (" +
                    "  ORDER BY TM1.[FoodID] " +
                    ") AS DK_PAGENUM" +
                    "   FROM [Food] TM1 WITH (NOLOCK) " +
                    Me.m_WhereString +
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                ' The unpaged branch, used when maxRows is negative, for example -1 from the Fill
                ' methods.
                scmdbuf = "SELECT " + Me.m_SelectString33 + " FROM [Food] TM1 WITH (NOLOCK)" + _
                Me.m_WhereString + " ORDER BY TM1.[FoodID] "
            End If

            ' Only integers built from startRow and maxRows are pasted into the text. The key
            ' itself travels as the @FoodID parameter.
            cmFoodSelect5 = connDefault.GetCommand(scmdbuf, False)
            If cmFoodSelect5.IDbCommand.Parameters.Count = 0 Then
                cmFoodSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodID", DbType.AnsiStringFixedLength, 8))
            End If

            ' The filter value comes from rowFood, which the caller set on an unattached row
            ' before calling.
            cmFoodSelect5.SetParameter(0, rowFood("FoodID"))

            FoodSelect5 = cmFoodSelect5.FetchData()

            ' RcdFound33 is cleared so that ScanLoadFood alone decides whether the first row
            ' exists.
            RcdFound33 = 0
            ScanLoadFood()

            LoadDataFood(maxRows)
        End Sub

        ''' <summary>
        ''' Same construction as ScanByFoodID, filtered on FoodCategoryID with a 4-character
        ''' parameter and still ordered by FoodID within the category.
        ''' </summary>
        Private Sub ScanByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = " WHERE TM1.[FoodCategoryID] = @FoodCategoryID"
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " +
                    Me.m_SelectString33 + "  FROM [Food] TM1 WITH (NOLOCK)" +
                    Me.m_WhereString + " ORDER BY TM1.[FoodID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " +
                    Me.m_SelectString33 + ", ROW_NUMBER() OVER " +
                    " (" +
                    "  ORDER BY TM1.[FoodID] " +
                    ") AS DK_PAGENUM" +
                    "   FROM [Food] TM1 WITH (NOLOCK) " +
                    Me.m_WhereString +
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + Me.m_SelectString33 + " FROM [Food] TM1 WITH (NOLOCK)" + _
                Me.m_WhereString + " ORDER BY TM1.[FoodID] "
            End If

            cmFoodSelect5 = connDefault.GetCommand(scmdbuf, False)
            If cmFoodSelect5.IDbCommand.Parameters.Count = 0 Then
                cmFoodSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@FoodCategoryID", DbType.AnsiStringFixedLength, 4))
            End If

            cmFoodSelect5.SetParameter(0, rowFood("FoodCategoryID"))

            FoodSelect5 = cmFoodSelect5.FetchData()

            RcdFound33 = 0
            ScanLoadFood()

            LoadDataFood(maxRows)
        End Sub


        ''' <summary>
        ''' Same paging rules with no WHERE clause, so it reads the whole Food table in FoodID
        ''' order.
        ''' </summary>
        Private Sub ScanStartFood(ByVal startRow As Integer, ByVal maxRows As Integer)
            m_WhereString = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + Me.m_SelectString33 + "  FROM [Food] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[FoodID]"
                Else
                    scmdbuf = " SELECT * FROM ( SELECT  " + Me.m_SelectString33 + ", ROW_NUMBER() OVER " + " (" + "  ORDER BY TM1.[FoodID] " + ") AS DK_PAGENUM" +
                    "   FROM [Food] TM1 WITH (NOLOCK) " + Me.m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT " + Me.m_SelectString33 + " FROM [Food] TM1 WITH (NOLOCK)" + Me.m_WhereString + " ORDER BY TM1.[FoodID] "
            End If

            ' The statement has no parameters, so none are added or set before fetching.
            cmFoodSelect5 = connDefault.GetCommand(scmdbuf, False)

            FoodSelect5 = cmFoodSelect5.FetchData()

            RcdFound33 = 0
            ScanLoadFood()

            LoadDataFood(maxRows)
        End Sub

        ''' <summary>
        ''' Moves the reader forward and reloads the buffer. When Read returns False, HasMoreRows
        ''' turns False and RcdFound33 stays 0, which ends the loop in LoadDataFood.
        ''' </summary>
        Private Sub ScanNextFood()
            cmFoodSelect5.HasMoreRows = FoodSelect5.Read()
            RcdFound33 = 0
            ScanLoadFood()
        End Sub

        ''' <summary>
        ''' Copies the reader's current row into rowFood by ordinal and sets RcdFound33 to 1. If
        ''' there is no current row, rowFood is left as it is and RcdFound33 keeps whatever its
        ''' caller set.
        ''' </summary>
        Private Sub ScanLoadFood()
            ' Loaded rows are handled in Select mode. A later Update sets Gx_mode again through
            ' ReadRowFood.
            Gx_mode = StatementType.Select
            If cmFoodSelect5.HasMoreRows Then
                RcdFound33 = 1
                rowFood("FoodID") = dsDefault.Db.GetString(FoodSelect5, 0)
                rowFood("FoodName") = dsDefault.Db.GetString(FoodSelect5, 1)
                rowFood("MOIS") = dsDefault.Db.GetDecimalNE(FoodSelect5, 2)
                rowFood("ENERGY") = dsDefault.Db.GetDecimalNE(FoodSelect5, 3)
                rowFood("ENERGYDF") = dsDefault.Db.GetDecimalNE(FoodSelect5, 4)
                rowFood("PROT") = dsDefault.Db.GetDecimalNE(FoodSelect5, 5)
                rowFood("FAT") = dsDefault.Db.GetDecimalNE(FoodSelect5, 6)
                rowFood("CHO") = dsDefault.Db.GetDecimalNE(FoodSelect5, 7)
                rowFood("TOTSUG") = dsDefault.Db.GetDecimalNE(FoodSelect5, 8)
                rowFood("STARCH") = dsDefault.Db.GetDecimalNE(FoodSelect5, 9)
                rowFood("DFUN") = dsDefault.Db.GetDecimalNE(FoodSelect5, 10)
                rowFood("CHOL") = dsDefault.Db.GetDecimalNE(FoodSelect5, 11)
                rowFood("K") = dsDefault.Db.GetDecimalNE(FoodSelect5, 12)
                rowFood("CA") = dsDefault.Db.GetDecimalNE(FoodSelect5, 13)
                rowFood("P") = dsDefault.Db.GetDecimalNE(FoodSelect5, 14)
                rowFood("MG") = dsDefault.Db.GetDecimalNE(FoodSelect5, 15)
                rowFood("FE") = dsDefault.Db.GetDecimalNE(FoodSelect5, 16)
                rowFood("ZN") = dsDefault.Db.GetDecimalNE(FoodSelect5, 17)
                rowFood("RETEQ") = dsDefault.Db.GetDecimalNE(FoodSelect5, 18)
                rowFood("RET") = dsDefault.Db.GetDecimalNE(FoodSelect5, 19)
                rowFood("BCAREQ") = dsDefault.Db.GetDecimalNE(FoodSelect5, 20)
                rowFood("B1") = dsDefault.Db.GetDecimalNE(FoodSelect5, 21)
                rowFood("B2") = dsDefault.Db.GetDecimalNE(FoodSelect5, 22)
                rowFood("NIACEQ") = dsDefault.Db.GetDecimalNE(FoodSelect5, 23)
                rowFood("B3") = dsDefault.Db.GetDecimalNE(FoodSelect5, 24)
                rowFood("NIACDER") = dsDefault.Db.GetDecimalNE(FoodSelect5, 25)
                rowFood("FOLTOT") = dsDefault.Db.GetDecimalNE(FoodSelect5, 26)
                rowFood("VITC") = dsDefault.Db.GetDecimalNE(FoodSelect5, 27)
                rowFood("ETOHM") = dsDefault.Db.GetDecimalNE(FoodSelect5, 28)
                rowFood("TOTSATFD") = dsDefault.Db.GetDecimalNE(FoodSelect5, 29)
                rowFood("TOTMONOFD") = dsDefault.Db.GetDecimalNE(FoodSelect5, 30)
                rowFood("TOTPOLYFD") = dsDefault.Db.GetDecimalNE(FoodSelect5, 31)
                rowFood("SODIUM") = dsDefault.Db.GetDecimalNE(FoodSelect5, 32)
                rowFood("FoodCategoryID") = dsDefault.Db.GetString(FoodSelect5, 33)
            End If
        End Sub

        ''' <summary>
        ''' Closes the scan reader. LoadDataFood calls it on every path, even when no row was found.
        ''' </summary>
        Private Sub ScanEndFood()
            FoodSelect5.Close()
        End Sub

        ''' <summary>
        ''' The only place FoodUpdating is raised. The mode passed along is whatever Gx_mode holds
        ''' at that moment.
        ''' </summary>
        Private Sub AfterConfirmFood()
            OnFoodUpdating(New FoodEventArgs(rowFood, Gx_mode))
        End Sub

#End Region

#Region " Load Methods "

        ''' <summary>
        ''' Gives ScanLoadFood a fresh, unattached buffer, so the previous row already added to the
        ''' table is not overwritten.
        ''' </summary>
        Private Sub CreateNewRowFood()
            rowFood = FoodSet.Food.NewFoodRow
        End Sub

        ''' <summary>
        ''' Full-table or paged load. It prepares an empty buffer and wraps the scan in
        ''' BeginLoadData and EndLoadData, then puts back the dataset's EnforceConstraints value.
        ''' </summary>
        Private Sub LoadChildFood(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowFood()
            ' Saved so the caller's setting is restored after loading.
            Dim __EnforceConstraints As Boolean = FoodSet.EnforceConstraints
            ' BeginLoadData suspends notifications, index maintenance and constraint checks while
            ' rows are added. EndLoadData turns them back on and checks the rows then.
            FoodSet.Food.BeginLoadData()
            ScanStartFood(startRow, maxRows)
            FoodSet.Food.EndLoadData()
            FoodSet.EnforceConstraints = __EnforceConstraints
        End Sub

        ''' <summary>
        ''' Adds the scanned rows to the table, stopping when the reader runs out or after maxRows
        ''' rows. For example, with three matching rows and maxRows 2, rows one and two are added,
        ''' and the third is read into a new buffer but never added.
        ''' </summary>
        Private Sub LoadDataFood(ByVal maxRows As Integer)
            Dim rowCount As Integer = 0
            ' The scan method already read the first row. If it found nothing, nothing is added.
            If RcdFound33 <> 0 Then
                ' Copies the current reader row into the fresh buffer, which CreateNewRowFood may
                ' have replaced since the first read.
                ScanLoadFood()
                ' With maxRows -1, rowCount never equals it, so every row is added until Read
                ' returns False. For three rows the loop runs three times and then ends with
                ' RcdFound33 at 0.
                Do While RcdFound33 <> 0 AndAlso rowCount <> maxRows
                    rowCount += 1
                    LoadRowFood()
                    CreateNewRowFood()
                    ScanNextFood()
                Loop
            End If

            ' The loop leaves RcdFound33 at 0 when it ends because the reader ran out, so it is
            ' set back to 1 here to report that rows were found.
            If rowCount > 0 Then
                RcdFound33 = 1
            End If

            ScanEndFood()

            ' rowFood is left on the table's last row. The buffer created after the final row is
            ' dropped.
            If FoodSet.Food.Count > 0 Then
                rowFood = FoodSet.Food(FoodSet.Food.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Key load. Unlike LoadChildFood it makes no new buffer first, because rowFood already
        ''' holds the FoodID that the scan filters on.
        ''' </summary>
        Private Sub LoadByFoodID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim __EnforceConstraints As Boolean = FoodSet.EnforceConstraints
            FoodSet.Food.BeginLoadData()
            ScanByFoodID(startRow, maxRows)
            FoodSet.Food.EndLoadData()
            FoodSet.EnforceConstraints = __EnforceConstraints

            If FoodSet.Food.Count > 0 Then
                rowFood = FoodSet.Food(FoodSet.Food.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Category load, the same as the key load but filtered on FoodCategoryID. rowFood must
        ''' already carry the category value when this is called.
        ''' </summary>
        Private Sub LoadByFoodCategoryID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Dim __EnforceConstraints As Boolean = FoodSet.EnforceConstraints
            FoodSet.Food.BeginLoadData()
            ScanByFoodCategoryID(startRow, maxRows)
            FoodSet.Food.EndLoadData()
            FoodSet.EnforceConstraints = __EnforceConstraints

            If FoodSet.Food.Count > 0 Then
                rowFood = FoodSet.Food(FoodSet.Food.Count - 1)
            End If
        End Sub

        ''' <summary>
        ''' Adds the buffered row to the caller's Food table through the typed dataset's AddFoodRow.
        ''' </summary>
        Private Sub AddRowFood()
            FoodSet.Food.AddFoodRow(rowFood)
        End Sub

#End Region

#Region " Cleanup "

        ''' <summary>
        ''' Disposes the DataStore made by InitializeMembers. Every public method reaches this in a
        ''' Finally block or on its error path, so the next call needs InitializeMembers again.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

#End Region

#Region "MPBF Fields"
        ''' <summary>
        ''' Resets all per-call fields. The Original fields start as fresh placeholder objects until
        ''' ReadRowFood overwrites them with real column values.
        ''' </summary>
        Private Sub Initialize()
            ' Shared message resources for keys such as "inex", "lock", "waschg", "noupdate",
            ' "del" and "refinterror".
            resManager = Deklarit.Utils.ResourceManager.Instance
            ' Table names for messages come from the "Tables" resources embedded in this assembly.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
            RcdFound33 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            m__FoodNameOriginal = New Object
            m__MOISOriginal = New Object
            m__ENERGYOriginal = New Object
            m__ENERGYDFOriginal = New Object
            m__PROTOriginal = New Object
            m__FATOriginal = New Object
            m__CHOOriginal = New Object
            m__TOTSUGOriginal = New Object
            m__STARCHOriginal = New Object
            m__DFUNOriginal = New Object
            m__CHOLOriginal = New Object
            m__KOriginal = New Object
            m__CAOriginal = New Object
            m__POriginal = New Object
            m__MGOriginal = New Object
            m__FEOriginal = New Object
            m__ZNOriginal = New Object
            m__RETEQOriginal = New Object
            m__RETOriginal = New Object
            m__BCAREQOriginal = New Object
            m__B1Original = New Object
            m__B2Original = New Object
            m__NIACEQOriginal = New Object
            m__B3Original = New Object
            m__NIACDEROriginal = New Object
            m__FOLTOTOriginal = New Object
            m__VITCOriginal = New Object
            m__ETOHMOriginal = New Object
            m__TOTSATFDOriginal = New Object
            m__TOTMONOFDOriginal = New Object
            m__TOTPOLYFDOriginal = New Object
            m__SODIUMOriginal = New Object
            m__FoodCategoryIDOriginal = New Object
            Me._Condition = False
            IsModified = 0
            m_WhereString = ""
            'Get current transaction from thread, if not already present
            If Transaction Is Nothing Then
                ' Reads the transaction from the thread's named data slot. It runs only when none
                ' is set, so a Transaction assigned earlier is kept.
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Holds 1 when the last scan or key lookup found a row, and 0 otherwise. FillByFoodID
        ''' reads it after Cleanup to return True or False.
        ''' </summary>
        Private RcdFound33 As Short
        ''' <summary>
        ''' Reset to 0 by Initialize and EndLevelFood. Nothing in this class sets it to anything
        ''' else.
        ''' </summary>
        Private IsModified As Short
        ''' <summary>
        ''' Result of the last count query. Both count methods overwrite it before returning it.
        ''' </summary>
        Private recordCount As Integer
        ''' <summary>
        ''' SELECT text built by the scan methods just before they run it.
        ''' </summary>
        Private scmdbuf As String
        ''' <summary>
        ''' WHERE clause fragment for the current scan, empty for the full-table scan. It is
        ''' inserted into both the TOP and the ROW_NUMBER forms of the query.
        ''' </summary>
        Private m_WhereString As String

        ''' <summary>
        ''' True while a Deleted row is being processed. ReadRowFood sets it and Update reads it to
        ''' choose between Delete and UpdateFood.
        ''' </summary>
        Dim _Gxremove As Boolean
        ''' <summary>
        ''' Running mismatch flag for the grouped comparisons in CheckOptimisticConcurrencyFood.
        ''' </summary>
        Private _Condition As Boolean

        ''' <summary>
        ''' Per-call store made by InitializeMembers and disposed by Cleanup. It supplies
        ''' connections, parameters and typed column reads.
        ''' </summary>
        Private dsDefault As DataStore
        Private resManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Connection for the current call, taken from dsDefault with the current transaction.
        ''' Update begins, commits and rolls back its transaction on it.
        ''' </summary>
        Private connDefault As ReadWriteConnection

        ''' <summary>
        ''' Command and reader pair for the category count.
        ''' </summary>
        Dim cmFoodSelect1 As ReadWriteCommand
        Dim FoodSelect1 As IDataReader
        ''' <summary>
        ''' Command and reader pair for the full-table count.
        ''' </summary>
        Dim cmFoodSelect2 As ReadWriteCommand
        Dim FoodSelect2 As IDataReader
        ''' <summary>
        ''' Command and reader shared by all three scans. ScanLoadFood, ScanNextFood and ScanEndFood
        ''' work on whichever scan opened them last.
        ''' </summary>
        Dim cmFoodSelect5 As ReadWriteCommand
        Dim FoodSelect5 As IDataReader

        ''' <summary>
        ''' Statement kind of the row being processed. ReadRowFood, Delete and ScanLoadFood set it,
        ''' and the concurrency check and FoodUpdating read it.
        ''' </summary>
        Dim Gx_mode As StatementType
        ''' <summary>
        ''' Temporary copy of Gx_mode, used where the mode is changed for one step and then put
        ''' back.
        ''' </summary>
        Dim sMode33 As StatementType
        ''' <summary>
        ''' Values the row had when it was loaded, one field per column except FoodID. ReadRowFood
        ''' fills them, and the concurrency check compares them with the database.
        ''' </summary>
        Dim m__FoodNameOriginal As Object
        Dim m__MOISOriginal As Object
        Dim m__ENERGYOriginal As Object
        Dim m__ENERGYDFOriginal As Object
        Dim m__PROTOriginal As Object
        Dim m__FATOriginal As Object
        Dim m__CHOOriginal As Object
        Dim m__TOTSUGOriginal As Object
        Dim m__STARCHOriginal As Object
        Dim m__DFUNOriginal As Object
        Dim m__CHOLOriginal As Object
        Dim m__KOriginal As Object
        Dim m__CAOriginal As Object
        Dim m__POriginal As Object
        Dim m__MGOriginal As Object
        Dim m__FEOriginal As Object
        Dim m__ZNOriginal As Object
        Dim m__RETEQOriginal As Object
        Dim m__RETOriginal As Object
        Dim m__BCAREQOriginal As Object
        Dim m__B1Original As Object
        Dim m__B2Original As Object
        Dim m__NIACEQOriginal As Object
        Dim m__B3Original As Object
        Dim m__NIACDEROriginal As Object
        Dim m__FOLTOTOriginal As Object
        Dim m__VITCOriginal As Object
        Dim m__ETOHMOriginal As Object
        Dim m__TOTSATFDOriginal As Object
        Dim m__TOTMONOFDOriginal As Object
        Dim m__TOTPOLYFDOriginal As Object
        Dim m__SODIUMOriginal As Object
        Dim m__FoodCategoryIDOriginal As Object
#End Region

#Region "MPBF Methods "
#End Region

    End Class

End Namespace
