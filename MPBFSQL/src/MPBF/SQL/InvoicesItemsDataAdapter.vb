' Moves rows of the InvoicesItems table between SQL Server and a typed InvoicesItemsDataSet,
' serving both IDataAdapter and an adapter interface that adds key, foreign-key and paged lookups.
' Each public entry point builds fresh state through InitializeMembers and takes a connection from
' a new DataStore. It then runs a Scan or count query, and its Finally block calls Cleanup to
' dispose that DataStore. Reads go through one shared reader and the shared row field
' rowInvoicesItems: a Scan method opens the reader, ScanLoadInvoicesitems copies the current
' record into the row, and LoadDataInvoicesitems adds rows and advances. Update writes changed
' rows inside one transaction, running validation and an optimistic concurrency check before each
' INSERT, UPDATE or DELETE and raising Updating and Updated events around the statement. All
' per-call state lives in instance fields, so overlapping calls on one instance would share it.
Option Strict Off
Option Explicit On

Imports Deklarit.Utils
Imports Microsoft.VisualBasic.FileIO
Imports System.Collections.Generic
Imports vellaLix.MPBF.SQL

Imports System.Data.SqlClient
Imports System.Threading
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Data

Imports System.Runtime.serialization

Namespace MPBF.SQL
Partial public Class InvoicesItemsDataAdapter
	Implements System.Data.IDataAdapter
    Implements IInvoicesItemsDataAdapter

	''' <summary>
	''' Typed dataset the current call reads into or writes from; InitializeMembers replaces it with
	''' an empty set, and each public method then points it at the caller's dataset.
	''' </summary>
	Private InvoicesItemsSet As InvoicesItemsDataSet
	''' <summary>
	''' Transaction handed to GetReadWriteConnection; when it is still Nothing during Initialize, it
	''' is taken from the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' The single working row that every private step reads and writes: a key carrier for lookups,
	''' the record being loaded during scans, or the changed row during Update.
	''' </summary>
	Private rowInvoicesItems as InvoicesItemsDataSet.InvoicesItemsRow
    ''' <summary>
    ''' Created lazily by GetFillParameters; when its first entry has a Value,
    ''' Fill(InvoicesItemsDataSet) turns into a lookup by InvoiceItemGUID.
    ''' </summary>
    Dim fillDataParameters() As System.Data.Common.DbParameter

	''' <summary>
	''' Column list shared by every Scan query. The reader ordinals 0 to 11 read in
	''' ScanLoadInvoicesitems follow this order, so a column added or moved here must be matched
	''' there. ConsultationTypeColour and AccountGUID come from the joined Items row T2.
	''' </summary>
	Private ReadOnly m_SelectString43 As String = "TM1.[InvoiceItemGUID], TM1.[InvoiceItemSellPrice], TM1.[ItemDiscount], TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], TM1.[InvoiceItemDescription], T2.[ConsultationTypeColour], TM1.[GLGUID], TM1.[ItemGUID], T2.[AccountGUID], TM1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID"

    ''' <summary>
    ''' Raised after each successful INSERT, UPDATE or DELETE in Update, carrying the written row
    ''' and the statement type.
    ''' </summary>
    Public Event InvoicesItemsUpdated As InvoicesItemsUpdateEventHandler

    Private Sub OnInvoicesItemsUpdated(e As InvoicesItemsEventArgs)
        RaiseEvent InvoicesItemsUpdated(Me, e)
    End Sub

    ''' <summary>
    ''' Raised after validation and before the statement runs; an exception thrown by a handler
    ''' reaches Update's Catch block and rolls back the whole batch.
    ''' </summary>
    Public Event InvoicesItemsUpdating As InvoicesItemsUpdateEventHandler

    Private Sub OnInvoicesItemsUpdating(e As InvoicesItemsEventArgs)
        RaiseEvent InvoicesItemsUpdating(Me, e)
    End Sub

''' <summary>
''' Prepares per-call state: an empty dataset, reset fields and resource managers through
''' Initialize, and a new SQL Server DataStore built on the configured connection string. Cleanup
''' disposes that DataStore, so every public method that touches the database calls this first.
''' </summary>
Private Sub InitializeMembers()

        InvoicesItemsSet = new InvoicesItemsDataSet()
        Initialize()

        dsDefault = new DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", vellaLix.MPBF.SQL.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    end sub

	'    This methods sets the current transaction in the DataAdapter
	Public Property Transaction() As IDbTransaction Implements IInvoicesItemsDataAdapter.Transaction
		Get
			Return daCurrentTransaction
		End get
		Set(Value as IDbTransaction)
			' Set this before calling a Fill or Update method to run inside a caller's
			' transaction; Initialize reads the thread slot only while this is still Nothing.
			daCurrentTransaction = Value
		End set
	End Property

    ''' <summary>
    ''' The getter always reports Passthrough and the setter discards its value, because columns are
    ''' assigned by name in code rather than through mappings.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; assignments are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new empty collection on each read, so mappings added to the returned object are not
    ''' kept and never affect loading.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim tableMaps As ITableMappingCollection
            tableMaps = New System.Data.Common.DataTableMappingCollection()
            Return tableMaps
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in dataSet without adding or changing any schema, and never
    ''' consults schemaType. For a dataset with no tables the array is declared with upper bound -1,
    ''' which gives an empty array.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' Reads the InvoiceItemGUID column from the record and delegates to the key lookup, which
    ''' throws when no row matches; the column value must convert to Guid or CType fails.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet, ByVal dataRecord As IDataRecord) As Integer
        Return Fill(dataSet, CType(dataRecord("InvoiceItemGUID"), Guid))
    End Function

    ''' <summary>
    ''' Same as the IDataRecord overload, for a DataRow source.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet, ByVal dataRecord As DataRow) As Integer
        Return Fill(dataSet, CType(dataRecord("InvoiceItemGUID"), Guid))
    End Function

    ''' <summary>
    ''' Loads the single row whose key is invoiceItemGUID into dataSet and throws
    ''' InvoicesItemsNotFoundException when none matches. The return value is always 0, not a row
    ''' count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.Fill
        If Not FillByInvoiceItemGUID(dataSet, invoiceItemGUID) Then
            Throw New InvoicesItemsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Invoices Items")))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' When a fill parameter has a Value, the call becomes a key lookup; the value goes through
    ''' ToString and is parsed, so either a Guid or its string form works. Otherwise every row of
    ''' the table is loaded unpaged and the dataset's changes are accepted.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet) As Integer Implements IInvoicesItemsDataAdapter.Fill
        If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
        Else
            Try
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                InvoicesItemsSet = dataSet
                ' Start row 0 with max rows -1 selects the unpaged query, which has no TOP clause.
                LoadChildInvoicesitems(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Puts the key into a detached row so ScanByInvoiceItemGUID can read it as the query
    ''' parameter, loads any match, and reports whether one was found. RcdFound43 ends at 1 when
    ''' LoadDataInvoicesitems added at least one row, and at 0 otherwise.
    ''' </summary>
    Public Overridable Function FillByInvoiceItemGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemGUID As Guid) As Boolean Implements IInvoicesItemsDataAdapter.FillByInvoiceItemGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            ' NewInvoicesItemsRow creates a row that is not yet in the table; here it only carries
            ' the key value into the scan.
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
            rowInvoicesItems.InvoiceItemGUID = invoiceItemGUID
            LoadByInvoiceItemGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        If RcdFound43 = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads every row that references the given appointment. No match leaves the dataset as it
    ''' was, and the method still returns 0.
    ''' </summary>
    Public Overridable Function FillByInvoiceItemAppointmentGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemAppointmentGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.FillByInvoiceItemAppointmentGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
            rowInvoicesItems.InvoiceItemAppointmentGUID = invoiceItemAppointmentGUID
            LoadByInvoiceItemAppointmentGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of the appointment lookup: rows are ordered by InvoiceItemGUID and the first
    ''' startRow rows are skipped. For startRow 20 and maxRows 10 the query keeps row numbers 21 to
    ''' 30. A negative maxRows loads all rows and ignores startRow.
    ''' </summary>
    Public Overridable Function FillPageByInvoiceItemAppointmentGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemAppointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPageByInvoiceItemAppointmentGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
            rowInvoicesItems.InvoiceItemAppointmentGUID = invoiceItemAppointmentGUID
            LoadByInvoiceItemAppointmentGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts matching rows with a NOLOCK read and disposes the DataStore afterwards, even when the
    ''' query throws.
    ''' </summary>
    Public Overridable Function GetRecordCountByInvoiceItemAppointmentGUID(ByVal invoiceItemAppointmentGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.GetRecordCountByInvoiceItemAppointmentGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByInvoiceItemAppointmentGUID(invoiceItemAppointmentGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Uses the shared fields cmInvoicesItemsSelect1 and InvoicesItemsSelect1 and closes the reader
    ''' before returning; a NULL aggregate is reported as 0.
    ''' </summary>
    Private Function GetInternalRecordCountByInvoiceItemAppointmentGUID(ByVal invoiceItemAppointmentGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmInvoicesItemsSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [InvoicesItems] WITH (NOLOCK) WHERE [InvoiceItemAppointmentGUID] = @InvoiceItemAppointmentGUID ", False)
        ' The parameter is added only when the command returned by GetCommand has none, so a
        ' command that already carries it does not get a second copy; its value is then set by
        ' ordinal 0.
        If cmInvoicesItemsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect1.SetParameterGuid(0, invoiceItemAppointmentGUID)
        InvoicesItemsSelect1 = cmInvoicesItemsSelect1.FetchData()
        If InvoicesItemsSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = InvoicesItemsSelect1.GetInt32(0)
        End If
        InvoicesItemsSelect1.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Loads every row whose ItemGUID matches, unpaged; returns 0 whether or not anything was
    ''' found.
    ''' </summary>
    Public Overridable Function FillByItemGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal itemGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.FillByItemGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
            rowInvoicesItems.ItemGUID = itemGUID
            LoadByItemGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of the ItemGUID lookup, with the same startRow and maxRows rules as
    ''' FillPageByInvoiceItemAppointmentGUID.
    ''' </summary>
    Public Overridable Function FillPageByItemGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal itemGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPageByItemGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
            rowInvoicesItems.ItemGUID = itemGUID
            LoadByItemGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts rows for one ItemGUID with a NOLOCK read; the DataStore is disposed in the Finally
    ''' block.
    ''' </summary>
    Public Overridable Function GetRecordCountByItemGUID(ByVal itemGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.GetRecordCountByItemGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByItemGUID(itemGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same count pattern as the appointment count, on command and reader pair 2.
    ''' </summary>
    Private Function GetInternalRecordCountByItemGUID(ByVal itemGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmInvoicesItemsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [InvoicesItems] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
        If cmInvoicesItemsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect2.SetParameterGuid(0, itemGUID)
        InvoicesItemsSelect2 = cmInvoicesItemsSelect2.FetchData()
        If InvoicesItemsSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = InvoicesItemsSelect2.GetInt32(0)
        End If
        InvoicesItemsSelect2.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Loads every row whose GLGUID matches, unpaged; returns 0 whether or not anything was found.
    ''' </summary>
    Public Overridable Function FillByGLGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal gLGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.FillByGLGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
            rowInvoicesItems.GLGUID = gLGUID
            LoadByGLGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Paged form of the GLGUID lookup, with the same startRow and maxRows rules as the other page
    ''' methods.
    ''' </summary>
    Public Overridable Function FillPageByGLGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal gLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPageByGLGUID
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
            rowInvoicesItems.GLGUID = gLGUID
            LoadByGLGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts rows for one GLGUID with a NOLOCK read; the DataStore is disposed in the Finally
    ''' block.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLGUID(ByVal gLGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.GetRecordCountByGLGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLGUID(gLGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Same count pattern on command and reader pair 3.
    ''' </summary>
    Private Function GetInternalRecordCountByGLGUID(ByVal gLGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmInvoicesItemsSelect3 = connDefault.GetCommand("SELECT COUNT(*) FROM [InvoicesItems] WITH (NOLOCK) WHERE [GLGUID] = @GLGUID ", False)
        If cmInvoicesItemsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect3.SetParameterGuid(0, gLGUID)
        InvoicesItemsSelect3 = cmInvoicesItemsSelect3.FetchData()
        If InvoicesItemsSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = InvoicesItemsSelect3.GetInt32(0)
        End If
        InvoicesItemsSelect3.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Entry point of IDataAdapter. A typed set is filled in place. Any other DataSet gets a
    ''' temporary typed set that is filled and then merged in, which adds the InvoicesItems table
    ''' and its rows to the caller's set.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IInvoicesItemsDataAdapter.Fill
        InvoicesItemsSet = TryCast(dataSet, InvoicesItemsDataSet)
        If InvoicesItemsSet IsNot Nothing Then
            Return Fill(InvoicesItemsSet)
        Else
            InvoicesItemsSet = New InvoicesItemsDataSet()
            Fill(InvoicesItemsSet)
            dataSet.Merge(InvoicesItemsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pages over the whole table with the same startRow and maxRows rules as the keyed page
    ''' methods; rows are ordered by InvoiceItemGUID.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As InvoicesItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPage
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            InvoicesItemsSet = dataSet
            LoadChildInvoicesitems(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts all rows of the table with a NOLOCK read and disposes the DataStore afterwards.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IInvoicesItemsDataAdapter.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' No WHERE clause, so no parameter is added to command pair 4.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        cmInvoicesItemsSelect4 = connDefault.GetCommand("SELECT COUNT(*) FROM [InvoicesItems] WITH (NOLOCK) ", False)
        InvoicesItemsSelect4 = cmInvoicesItemsSelect4.FetchData()
        If InvoicesItemsSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = InvoicesItemsSelect4.GetInt32(0)
        End If
        InvoicesItemsSelect4.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Creates the one fill parameter on the first call and returns the same array afterwards, so a
    ''' caller sets its Value and then calls Fill. For example, setting GetFillParameters()(0).Value
    ''' to a key and then calling Fill(set) loads just that row, or throws when it is missing.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim parm As System.Data.Common.DbParameter = factory.CreateParameter()
            parm.ParameterName = "InvoiceItemGUID"
            parm.DbType = DbType.Guid
            fillDataParameters = New System.Data.Common.DbParameter() {parm}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Writes every changed row of the typed set inside one transaction on the connection. For each
    ''' row whose state shows a change, ReadRowInvoicesitems captures the original values. An Added
    ''' row is then inserted, a Deleted row removed and any other changed row updated. The first
    ''' exception rolls back the whole batch and is rethrown, leaving row states pending; the
    ''' DataStore is disposed on every path.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IInvoicesItemsDataAdapter.Update
        ' A Nothing argument passes the cast and reaches the ArgumentException branch; a DataSet
        ' of another type raises InvalidCastException here, before any connection work.
        Dim typedSet As InvoicesItemsDataSet = CType(dataSet, InvoicesItemsDataSet)
        InitializeMembers()
        InvoicesItemsSet = typedSet
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        If InvoicesItemsSet IsNot Nothing Then
            Try
                connDefault.BeginTransaction()
                ' rowInvoicesItems is reassigned for each row because the insert, update and
                ' delete steps read that field rather than taking a parameter.
                For Each row As InvoicesItemsDataSet.InvoicesItemsRow In InvoicesItemsSet.InvoicesItems
                    rowInvoicesItems = row
                    If Deklarit.Data.Helpers.IsRowChanged(rowInvoicesItems) Then
                        ReadRowInvoicesitems()
                        If rowInvoicesItems.RowState = DataRowState.Added Then
                            InsertInvoicesitems()
                        ElseIf _Gxremove Then
                            Delete()
                        Else
                            UpdateInvoicesitems()
                        End If
                    End If
                Next
                ' AcceptChanges runs after Commit, so a failed commit leaves the rows pending.
                connDefault.Commit()
                dataSet.AcceptChanges()
            Catch ex As Exception
                ' Rollback runs before the rethrow, so rows already written in this batch are not
                ' committed.
                connDefault.Rollback()
                Throw ex
            Finally
                Cleanup()
            End Try
        Else
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset"))
        End If
        ' Returns 0 rather than a count of written rows.
        Return 0
    End Function

    ''' <summary>
    ''' Computes the derived amounts on the scanned row and then appends it to the table.
    ''' </summary>
    Private Sub LoadRowInvoicesitems()
        OnLoadActionsInvoicesitems()
        AddRowInvoicesitems()
    End Sub

    ''' <summary>
    ''' Sets Gx_mode from the row state and stores the values the row held when it was loaded, which
    ''' CheckOptimisticConcurrencyInvoicesitems later compares with the database. An Added row has
    ''' no Original version, so its current values are stored instead.
    ''' </summary>
    Private Sub ReadRowInvoicesitems()
        Gx_mode = Mode.FromRowState(rowInvoicesItems.RowState)
        If rowInvoicesItems.RowState <> DataRowState.Added Then
            m__InvoiceItemSellPriceOriginal = rowInvoicesItems("InvoiceItemSellPrice", DataRowVersion.Original)
            m__ItemDiscountOriginal = rowInvoicesItems("ItemDiscount", DataRowVersion.Original)
            m__ItemGSTAmountOriginal = rowInvoicesItems("ItemGSTAmount", DataRowVersion.Original)
            m__ItemQuantityOriginal = rowInvoicesItems("ItemQuantity", DataRowVersion.Original)
            m__InvoiceItemCodeOriginal = rowInvoicesItems("InvoiceItemCode", DataRowVersion.Original)
            m__InvoiceItemDescriptionOriginal = rowInvoicesItems("InvoiceItemDescription", DataRowVersion.Original)
            m__GLGUIDOriginal = rowInvoicesItems("GLGUID", DataRowVersion.Original)
            m__ItemGUIDOriginal = rowInvoicesItems("ItemGUID", DataRowVersion.Original)
            m__InvoiceItemAppointmentGUIDOriginal = rowInvoicesItems("InvoiceItemAppointmentGUID", DataRowVersion.Original)
        Else
            m__InvoiceItemSellPriceOriginal = rowInvoicesItems("InvoiceItemSellPrice")
            m__ItemDiscountOriginal = rowInvoicesItems("ItemDiscount")
            m__ItemGSTAmountOriginal = rowInvoicesItems("ItemGSTAmount")
            m__ItemQuantityOriginal = rowInvoicesItems("ItemQuantity")
            m__InvoiceItemCodeOriginal = rowInvoicesItems("InvoiceItemCode")
            m__InvoiceItemDescriptionOriginal = rowInvoicesItems("InvoiceItemDescription")
            m__GLGUIDOriginal = rowInvoicesItems("GLGUID")
            m__ItemGUIDOriginal = rowInvoicesItems("ItemGUID")
            m__InvoiceItemAppointmentGUIDOriginal = rowInvoicesItems("InvoiceItemAppointmentGUID")
        End If
        ' Reading current values from a Deleted DataRow throws, so the row is replaced by the copy
        ' that DataSetUtil.CloneOriginalDataRow returns, and the later steps read from that copy.
        _Gxremove = (rowInvoicesItems.RowState = DataRowState.Deleted)
        If _Gxremove Then
            rowInvoicesItems = CType(DataSetUtil.CloneOriginalDataRow(rowInvoicesItems), InvoicesItemsDataSet.InvoicesItemsRow)
        End If
    End Sub

    ''' <summary>
    ''' Copies the lookup columns from the Items row, leaving them as they are when no Items row
    ''' exists, and recomputes the derived amounts. For example, price 100, discount 10, GST 9 and
    ''' quantity 3 give nett 99, total 297, price total 300, discount total 30, price less discount
    ''' 270 and GST total 27.
    ''' </summary>
    Private Sub LoadInvoicesitems()
        Dim cmItemsSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
        If cmItemsSelect.IDbCommand.Parameters.Count = 0 Then
            cmItemsSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End If
        cmItemsSelect.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))
        Dim ItemsSelect As IDataReader = cmItemsSelect.FetchData()
        If cmItemsSelect.HasMoreRows Then
            rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(ItemsSelect, 0)
            rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(ItemsSelect, 1)
        End If
        ItemsSelect.Close()
        ' The nett price is per unit (price minus discount plus GST); each total multiplies a
        ' per-unit figure by the quantity.
        rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount
        If Not rowInvoicesItems.IsItemNettPriceNull() Then
            rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
        End If
        rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity
        rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
        If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull() AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull() Then
            rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
        End If
        rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
    End Sub

    ''' <summary>
    ''' Computes the same derived amounts as LoadInvoicesitems without the Items lookup, because the
    ''' scan query already brings ConsultationTypeColour and AccountGUID through its join.
    ''' </summary>
    Private Sub OnLoadActionsInvoicesitems()
        rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount
        If Not rowInvoicesItems.IsItemNettPriceNull() Then
            rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
        End If
        rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity
        rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
        If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull() AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull() Then
            rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
        End If
        rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
    End Sub

    ''' <summary>
    ''' Validation before an insert or update: the referenced Items row must exist, and its lookup
    ''' columns are copied into the row. The derived amounts are recomputed, and InvoiceItemGUID,
    ''' GLGUID and ItemGUID must not be Guid.Empty. The Items query runs first, so an empty ItemGUID
    ''' fails there unless an Items row with that key exists.
    ''' </summary>
    Private Sub CheckExtendedTableInvoicesitems()
        Dim cmItemsSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
        If cmItemsSelect.IDbCommand.Parameters.Count = 0 Then
            cmItemsSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End If
        cmItemsSelect.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))
        Dim ItemsSelect As IDataReader = cmItemsSelect.FetchData()
        ' The reader is closed before throwing, so no open reader is left on the connection inside
        ' the transaction.
        If Not cmItemsSelect.HasMoreRows Then
            ItemsSelect.Close()
            Throw New ItemsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
        End If
        rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(ItemsSelect, 0)
        rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(ItemsSelect, 1)
        ItemsSelect.Close()
        rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount
        If Not rowInvoicesItems.IsItemNettPriceNull() Then
            rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
        End If
        rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity
        rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
        If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull() AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull() Then
            rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
        End If
        rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
        If Guid.Empty.Equals(rowInvoicesItems.InvoiceItemGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Invoice Item GUID"))
        End If
        If Guid.Empty.Equals(rowInvoicesItems.GLGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "GLGUID"))
        End If
        If Guid.Empty.Equals(rowInvoicesItems.ItemGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Item GUID"))
        End If
    End Sub

    ''' <summary>
    ''' Called only after a statement reported a foreign-key error, to name the missing parent.
    ''' GeneralLedger is checked first, then the appointment when one is set. If those parents
    ''' exist, or the appointment is Nothing or empty, the generic ForeignKeyNotFoundException is
    ''' thrown, so every path ends in an exception.
    ''' </summary>
    Private Sub CheckIntegrityErrorsInvoicesitems()
        Dim AppointmentsSelect As IDataReader
        Dim cmAppointmentsSelect As ReadWriteCommand
        Dim cmGeneralLedgerSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [GLGUID] FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLGUID] = @GLGUID ", False)
        If cmGeneralLedgerSelect.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
        End If
        cmGeneralLedgerSelect.SetParameterGuid(0, rowInvoicesItems("GLGUID"))
        Dim GeneralLedgerSelect As IDataReader = cmGeneralLedgerSelect.FetchData()
        If Not cmGeneralLedgerSelect.HasMoreRows Then
            GeneralLedgerSelect.Close()
            Throw New GeneralLedgerForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedger")))
        End If
        GeneralLedgerSelect.Close()
        ' A null or empty appointment reference counts as no appointment and is not looked up.
        If Not rowInvoicesItems.IsInvoiceItemAppointmentGUIDNull() Then
            If Not Guid.Empty.Equals(rowInvoicesItems.InvoiceItemAppointmentGUID) Then
                cmAppointmentsSelect = connDefault.GetCommand("SELECT [AppointmentGUID] AS InvoiceItemAppointmentGUID FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentGUID] = @InvoiceItemAppointmentGUID ", False)
                If cmAppointmentsSelect.IDbCommand.Parameters.Count = 0 Then
                    cmAppointmentsSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", DbType.Guid))
                End If
                cmAppointmentsSelect.SetParameterGuid(0, rowInvoicesItems("InvoiceItemAppointmentGUID"))
                AppointmentsSelect = cmAppointmentsSelect.FetchData()
                If Not cmAppointmentsSelect.HasMoreRows Then
                    If Not rowInvoicesItems.InvoiceItemAppointmentGUID.Equals(Guid.Empty) Then
                        AppointmentsSelect.Close()
                        Throw New AppointmentsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointments")))
                    End If
                End If
                AppointmentsSelect.Close()
            End If
        End If
        ' ForeignKeyNotFoundException here resolves to the nested class of that name, which
        ' derives from the Deklarit type.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

    ''' <summary>
    ''' Reloads the row whose key is in rowInvoicesItems straight from InvoicesItems and sets
    ''' RcdFound43 to 1 or 0. Gx_mode is saved in sMode43 and set to Select while LoadInvoicesitems
    ''' runs, then restored.
    ''' </summary>
    Private Sub GetByPrimaryKey()
        Dim cmInvoicesItemsSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [GLGUID], [ItemGUID], [InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID FROM [InvoicesItems] WITH (NOLOCK) WHERE [InvoiceItemGUID] = @InvoiceItemGUID ", False)
        If cmInvoicesItemsSelect.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
        Dim InvoicesItemsSelect As IDataReader = cmInvoicesItemsSelect.FetchData()
        If cmInvoicesItemsSelect.HasMoreRows Then
            RcdFound43 = 1
            rowInvoicesItems("InvoiceItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect, 0)
            rowInvoicesItems("InvoiceItemSellPrice") = dsDefault.Db.GetDecimal(InvoicesItemsSelect, 1)
            rowInvoicesItems("ItemDiscount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect, 2)
            rowInvoicesItems("ItemGSTAmount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect, 3)
            rowInvoicesItems("ItemQuantity") = dsDefault.Db.GetInt32(InvoicesItemsSelect, 4)
            rowInvoicesItems("InvoiceItemCode") = dsDefault.Db.GetString(InvoicesItemsSelect, 5)
            rowInvoicesItems("InvoiceItemDescription") = dsDefault.Db.GetString(InvoicesItemsSelect, 6)
            rowInvoicesItems("GLGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect, 7)
            rowInvoicesItems("ItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect, 8)
            rowInvoicesItems("InvoiceItemAppointmentGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect, 9)
            sMode43 = Gx_mode
            Gx_mode = StatementType.Select
            LoadInvoicesitems()
            Gx_mode = sMode43
        Else
            RcdFound43 = 0
        End If
        InvoicesItemsSelect.Close()
    End Sub

    ''' <summary>
    ''' Guards updates and deletes against changes made since the row was read. It re-reads the
    ''' record with UPDLOCK inside the transaction and throws InvoicesItemsDataLockedException when
    ''' the command reports a lock. It throws InvoicesItemsDataChangedException when the record is
    ''' gone or any column differs from the stored originals. Nothing is checked when Gx_mode is
    ''' Insert.
    ''' </summary>
    Private Sub CheckOptimisticConcurrencyInvoicesitems()
        If Gx_mode <> StatementType.Insert Then
            Dim cmInvoicesItemsLock As ReadWriteCommand = connDefault.GetCommand("SELECT [InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [GLGUID], [ItemGUID], [InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID FROM [InvoicesItems] WITH (UPDLOCK) WHERE [InvoiceItemGUID] = @InvoiceItemGUID ", False)
            If cmInvoicesItemsLock.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
            End If
            cmInvoicesItemsLock.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
            Dim InvoicesItemsLock As IDataReader = cmInvoicesItemsLock.FetchData()
            If cmInvoicesItemsLock.Locked Then
                InvoicesItemsLock.Close()
                Throw New InvoicesItemsDataLockedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("InvoicesItems")))
            End If
            ' _Condition carries the result of the first five comparisons into the second test.
            ' OrElse stops at the first difference, so a missing record never reaches the column
            ' reads.
            _Condition = False
            ' The originals are boxed values compared with Equals, so a decimal or integer matches
            ' only when both its type and its value agree. String columns are compared through
            ' StringUtil.ObjectStringEquals.
            If Not cmInvoicesItemsLock.HasMoreRows OrElse _
               Not m__InvoiceItemSellPriceOriginal.Equals(dsDefault.Db.GetDecimal(InvoicesItemsLock, 1)) OrElse _
               Not m__ItemDiscountOriginal.Equals(dsDefault.Db.GetDecimal(InvoicesItemsLock, 2)) OrElse _
               Not m__ItemGSTAmountOriginal.Equals(dsDefault.Db.GetDecimal(InvoicesItemsLock, 3)) OrElse _
               Not m__ItemQuantityOriginal.Equals(dsDefault.Db.GetInt32(InvoicesItemsLock, 4)) OrElse _
               Not StringUtil.ObjectStringEquals(m__InvoiceItemCodeOriginal, dsDefault.Db.GetString(InvoicesItemsLock, 5)) Then
                _Condition = True
            End If
            If _Condition OrElse _
               Not StringUtil.ObjectStringEquals(m__InvoiceItemDescriptionOriginal, dsDefault.Db.GetString(InvoicesItemsLock, 6)) OrElse _
               Not m__GLGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(InvoicesItemsLock, 7)) OrElse _
               Not m__ItemGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(InvoicesItemsLock, 8)) OrElse _
               Not m__InvoiceItemAppointmentGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(InvoicesItemsLock, 9)) Then
                InvoicesItemsLock.Close()
                Throw New InvoicesItemsDataChangedException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("InvoicesItems")))
            End If
            InvoicesItemsLock.Close()
        End If
    End Sub

    ''' <summary>
    ''' Validation, the Updating event and the INSERT run in that order, so a failed check or an
    ''' exception from a handler stops the row before any SQL is sent. A duplicate key throws
    ''' InvoicesItemsDuplicateKeyException, and a foreign-key error goes to
    ''' CheckIntegrityErrorsInvoicesitems, which throws. Only a clean insert raises
    ''' InvoicesItemsUpdated.
    ''' </summary>
    Private Sub InsertInvoicesitems()
        CheckOptimisticConcurrencyInvoicesitems()
        CheckExtendedTableInvoicesitems()
        AfterConfirmInvoicesitems()
        Dim cmInvoicesItemsInsert As ReadWriteCommand = connDefault.GetCommand("INSERT INTO [InvoicesItems] ([InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [GLGUID], [ItemGUID], [InvoiceItemAppointmentGUID]) VALUES (@InvoiceItemGUID, @InvoiceItemSellPrice, @ItemDiscount, @ItemGSTAmount, @ItemQuantity, @InvoiceItemCode, @InvoiceItemDescription, @GLGUID, @ItemGUID, @InvoiceItemAppointmentGUID)", False)
        If cmInvoicesItemsInsert.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemSellPrice", DbType.Currency))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemDiscount", DbType.Currency))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGSTAmount", DbType.Currency))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemQuantity", DbType.Int32))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemCode", DbType.AnsiString, 50))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemDescription", DbType.AnsiString, 250))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
            cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", DbType.Guid))
        End If
        ' Both error bits are added to the mask before execution, and the DupKey and
        ' ForeignKeyError flags are read after ExecuteStmt instead of catching an exception.
        cmInvoicesItemsInsert.ErrorMask = cmInvoicesItemsInsert.ErrorMask Or ErrorMask.ForeignKeyError
        cmInvoicesItemsInsert.ErrorMask = cmInvoicesItemsInsert.ErrorMask Or ErrorMask.DuplicateKeyError
        ' The parameter ordinals follow the column order in the INSERT text, so reordering either
        ' one requires reordering the other.
        cmInvoicesItemsInsert.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
        cmInvoicesItemsInsert.SetParameter(1, rowInvoicesItems("InvoiceItemSellPrice"))
        cmInvoicesItemsInsert.SetParameter(2, rowInvoicesItems("ItemDiscount"))
        cmInvoicesItemsInsert.SetParameter(3, rowInvoicesItems("ItemGSTAmount"))
        cmInvoicesItemsInsert.SetParameter(4, rowInvoicesItems("ItemQuantity"))
        cmInvoicesItemsInsert.SetParameter(5, rowInvoicesItems("InvoiceItemCode"))
        cmInvoicesItemsInsert.SetParameter(6, rowInvoicesItems("InvoiceItemDescription"))
        cmInvoicesItemsInsert.SetParameterGuid(7, rowInvoicesItems("GLGUID"))
        cmInvoicesItemsInsert.SetParameterGuid(8, rowInvoicesItems("ItemGUID"))
        cmInvoicesItemsInsert.SetParameterGuid(9, rowInvoicesItems("InvoiceItemAppointmentGUID"))
        cmInvoicesItemsInsert.ExecuteStmt()
        If cmInvoicesItemsInsert.DupKey Then
            Throw New InvoicesItemsDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        If cmInvoicesItemsInsert.ForeignKeyError Then
            CheckIntegrityErrorsInvoicesitems()
        End If
        OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems, StatementType.Insert))
        EndLevelInvoicesitems()
    End Sub

    ''' <summary>
    ''' Follows the same sequence as InsertInvoicesitems for an UPDATE keyed by InvoiceItemGUID.
    ''' Only the foreign-key bit is masked, and the SET list leaves InvoiceItemGUID out.
    ''' </summary>
    Private Sub UpdateInvoicesitems()
        CheckOptimisticConcurrencyInvoicesitems()
        CheckExtendedTableInvoicesitems()
        AfterConfirmInvoicesitems()
        Dim cmInvoicesItemsUpdate As ReadWriteCommand = connDefault.GetCommand("UPDATE [InvoicesItems] SET [InvoiceItemSellPrice]=@InvoiceItemSellPrice, [ItemDiscount]=@ItemDiscount, [ItemGSTAmount]=@ItemGSTAmount, [ItemQuantity]=@ItemQuantity, [InvoiceItemCode]=@InvoiceItemCode, [InvoiceItemDescription]=@InvoiceItemDescription, [GLGUID]=@GLGUID, [ItemGUID]=@ItemGUID, [InvoiceItemAppointmentGUID]=@InvoiceItemAppointmentGUID  WHERE [InvoiceItemGUID] = @InvoiceItemGUID", False)
        If cmInvoicesItemsUpdate.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemSellPrice", DbType.Currency))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemDiscount", DbType.Currency))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGSTAmount", DbType.Currency))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemQuantity", DbType.Int32))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemCode", DbType.AnsiString, 50))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemDescription", DbType.AnsiString, 250))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", DbType.Guid))
            ' The key parameter is added last because the WHERE clause follows the SET list; it is
            ' set at ordinal 9 below.
            cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
        End If
        cmInvoicesItemsUpdate.ErrorMask = cmInvoicesItemsUpdate.ErrorMask Or ErrorMask.ForeignKeyError
        cmInvoicesItemsUpdate.SetParameter(0, rowInvoicesItems("InvoiceItemSellPrice"))
        cmInvoicesItemsUpdate.SetParameter(1, rowInvoicesItems("ItemDiscount"))
        cmInvoicesItemsUpdate.SetParameter(2, rowInvoicesItems("ItemGSTAmount"))
        cmInvoicesItemsUpdate.SetParameter(3, rowInvoicesItems("ItemQuantity"))
        cmInvoicesItemsUpdate.SetParameter(4, rowInvoicesItems("InvoiceItemCode"))
        cmInvoicesItemsUpdate.SetParameter(5, rowInvoicesItems("InvoiceItemDescription"))
        cmInvoicesItemsUpdate.SetParameterGuid(6, rowInvoicesItems("GLGUID"))
        cmInvoicesItemsUpdate.SetParameterGuid(7, rowInvoicesItems("ItemGUID"))
        cmInvoicesItemsUpdate.SetParameterGuid(8, rowInvoicesItems("InvoiceItemAppointmentGUID"))
        cmInvoicesItemsUpdate.SetParameterGuid(9, rowInvoicesItems("InvoiceItemGUID"))
        cmInvoicesItemsUpdate.ExecuteStmt()
        If cmInvoicesItemsUpdate.ForeignKeyError Then
            CheckIntegrityErrorsInvoicesitems()
        End If
        OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems, StatementType.Update))
        EndLevelInvoicesitems()
    End Sub

    ''' <summary>
    ''' Deletes the record after the concurrency check. OnDeleteControlsInvoicesitems fills the
    ''' lookup and derived values before the Updating event, so handlers receive a row with those
    ''' values set. Afterwards the working row is marked deleted, and Gx_mode is saved and restored
    ''' around EndLevelInvoicesitems.
    ''' </summary>
    Private Sub Delete()
        Gx_mode = StatementType.Delete
        CheckOptimisticConcurrencyInvoicesitems()
        OnDeleteControlsInvoicesitems()
        AfterConfirmInvoicesitems()
        Dim cmInvoicesItemsDelete As ReadWriteCommand = connDefault.GetCommand("DELETE FROM [InvoicesItems]  WHERE [InvoiceItemGUID] = @InvoiceItemGUID", False)
        If cmInvoicesItemsDelete.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
        End If
        cmInvoicesItemsDelete.ErrorMask = cmInvoicesItemsDelete.ErrorMask Or ErrorMask.ForeignKeyError
        cmInvoicesItemsDelete.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
        cmInvoicesItemsDelete.ExecuteStmt()
        OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems, StatementType.Delete))
        rowInvoicesItems.Delete()
        sMode43 = Gx_mode
        Gx_mode = StatementType.Delete
        EndLevelInvoicesitems()
        Gx_mode = sMode43
    End Sub

    ''' <summary>
    ''' Computes the same amounts as LoadInvoicesitems in a different order. When the Items row no
    ''' longer exists, the lookup columns are simply left as they are and the delete goes ahead.
    ''' </summary>
    Private Sub OnDeleteControlsInvoicesitems()
        Dim cmItemsSelect As ReadWriteCommand = connDefault.GetCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
        If cmItemsSelect.IDbCommand.Parameters.Count = 0 Then
            cmItemsSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End If
        cmItemsSelect.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))
        Dim ItemsSelect As IDataReader = cmItemsSelect.FetchData()
        If cmItemsSelect.HasMoreRows Then
            rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(ItemsSelect, 0)
            rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(ItemsSelect, 1)
        End If
        ItemsSelect.Close()
        rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount
        rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity
        rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
        If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull() AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull() Then
            rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
        End If
        rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
        If Not rowInvoicesItems.IsItemNettPriceNull() Then
            rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
        End If
    End Sub

    ''' <summary>
    ''' Resets IsModified after each written row.
    ''' </summary>
    Private Sub EndLevelInvoicesitems()
        IsModified = 0
    End Sub

    ''' <summary>
    ''' Builds one of three SELECTs joining InvoicesItems to Items and filtered by InvoiceItemGUID:
    ''' TOP maxRows for the first page, a ROW_NUMBER window for later pages, or an unlimited query
    ''' when maxRows is negative. Only startRow and maxRows are concatenated into the text, and both
    ''' are integers; the key travels as a parameter. The inner join drops rows whose ItemGUID has
    ''' no Items row.
    ''' </summary>
    Private Sub ScanByInvoiceItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[InvoiceItemGUID] = @InvoiceItemGUID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString43 & "  FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID]"
            Else
                ' For example, startRow 20 and maxRows 10 keep DK_PAGENUM 21 to 30. The extra
                ' DK_PAGENUM column follows the twelve listed columns, so it does not shift the
                ' ordinals that ScanLoadInvoicesitems reads.
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString43 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[InvoiceItemGUID] ) AS DK_PAGENUM   FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString43 & " FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID] "
        End If
        cmInvoicesItemsSelect7 = connDefault.GetCommand(scmdbuf, False)
        If cmInvoicesItemsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect7.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
        InvoicesItemsSelect7 = cmInvoicesItemsSelect7.FetchData()
        ' RcdFound43 is cleared before the first record is loaded, so a value left by an earlier
        ' call cannot count as a found record.
        RcdFound43 = 0
        ScanLoadInvoicesitems()
        LoadDataInvoicesitems(maxRows)
    End Sub

    ''' <summary>
    ''' Same query shapes as ScanByInvoiceItemGUID, filtered by InvoiceItemAppointmentGUID and still
    ''' ordered by InvoiceItemGUID.
    ''' </summary>
    Private Sub ScanByInvoiceItemAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[InvoiceItemAppointmentGUID] = @InvoiceItemAppointmentGUID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString43 & "  FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString43 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[InvoiceItemGUID] ) AS DK_PAGENUM   FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString43 & " FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID] "
        End If
        cmInvoicesItemsSelect7 = connDefault.GetCommand(scmdbuf, False)
        If cmInvoicesItemsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect7.SetParameterGuid(0, rowInvoicesItems("InvoiceItemAppointmentGUID"))
        InvoicesItemsSelect7 = cmInvoicesItemsSelect7.FetchData()
        RcdFound43 = 0
        ScanLoadInvoicesitems()
        LoadDataInvoicesitems(maxRows)
    End Sub

    ''' <summary>
    ''' Same query shapes as ScanByInvoiceItemGUID, filtered by ItemGUID.
    ''' </summary>
    Private Sub ScanByItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ItemGUID] = @ItemGUID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString43 & "  FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString43 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[InvoiceItemGUID] ) AS DK_PAGENUM   FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString43 & " FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID] "
        End If
        cmInvoicesItemsSelect7 = connDefault.GetCommand(scmdbuf, False)
        If cmInvoicesItemsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect7.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))
        InvoicesItemsSelect7 = cmInvoicesItemsSelect7.FetchData()
        RcdFound43 = 0
        ScanLoadInvoicesitems()
        LoadDataInvoicesitems(maxRows)
    End Sub

    ''' <summary>
    ''' Same query shapes as ScanByInvoiceItemGUID, filtered by GLGUID.
    ''' </summary>
    Private Sub ScanByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[GLGUID] = @GLGUID"
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString43 & "  FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString43 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[InvoiceItemGUID] ) AS DK_PAGENUM   FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString43 & " FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID] "
        End If
        cmInvoicesItemsSelect7 = connDefault.GetCommand(scmdbuf, False)
        If cmInvoicesItemsSelect7.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
        End If
        cmInvoicesItemsSelect7.SetParameterGuid(0, rowInvoicesItems("GLGUID"))
        InvoicesItemsSelect7 = cmInvoicesItemsSelect7.FetchData()
        RcdFound43 = 0
        ScanLoadInvoicesitems()
        LoadDataInvoicesitems(maxRows)
    End Sub

    ''' <summary>
    ''' Unfiltered variant used by Fill and FillPage; m_WhereString is empty, so no parameter is
    ''' added.
    ''' </summary>
    Private Sub ScanStartInvoicesitems(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString43 & "  FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " & m_SelectString43 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[InvoiceItemGUID] ) AS DK_PAGENUM   FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID]) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " & m_SelectString43 & " FROM ([InvoicesItems] TM1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = TM1.[ItemGUID])" & m_WhereString & " ORDER BY TM1.[InvoiceItemGUID] "
        End If
        cmInvoicesItemsSelect7 = connDefault.GetCommand(scmdbuf, False)
        InvoicesItemsSelect7 = cmInvoicesItemsSelect7.FetchData()
        RcdFound43 = 0
        ScanLoadInvoicesitems()
        LoadDataInvoicesitems(maxRows)
    End Sub

    ''' <summary>
    ''' Advances the shared reader, records in HasMoreRows whether a record was read, and loads it
    ''' into the current working row.
    ''' </summary>
    Private Sub ScanNextInvoicesitems()
        cmInvoicesItemsSelect7.HasMoreRows = InvoicesItemsSelect7.Read()
        RcdFound43 = 0
        ScanLoadInvoicesitems()
    End Sub

    ''' <summary>
    ''' Copies the reader's current record into rowInvoicesItems and sets RcdFound43 to 1 when
    ''' HasMoreRows is set; otherwise RcdFound43 keeps the 0 set by the caller.
    ''' </summary>
    Private Sub ScanLoadInvoicesitems()
        Gx_mode = StatementType.Select
        If cmInvoicesItemsSelect7.HasMoreRows Then
            RcdFound43 = 1
            rowInvoicesItems("InvoiceItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect7, 0)
            rowInvoicesItems("InvoiceItemSellPrice") = dsDefault.Db.GetDecimal(InvoicesItemsSelect7, 1)
            rowInvoicesItems("ItemDiscount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect7, 2)
            rowInvoicesItems("ItemGSTAmount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect7, 3)
            rowInvoicesItems("ItemQuantity") = dsDefault.Db.GetInt32(InvoicesItemsSelect7, 4)
            rowInvoicesItems("InvoiceItemCode") = dsDefault.Db.GetString(InvoicesItemsSelect7, 5)
            rowInvoicesItems("InvoiceItemDescription") = dsDefault.Db.GetString(InvoicesItemsSelect7, 6)
            rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(InvoicesItemsSelect7, 7)
            rowInvoicesItems("GLGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect7, 8)
            rowInvoicesItems("ItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect7, 9)
            rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect7, 10)
            rowInvoicesItems("InvoiceItemAppointmentGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect7, 11)
            rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(InvoicesItemsSelect7, 7)
            rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect7, 10)
        End If
    End Sub

    ''' <summary>
    ''' Closes the shared reader; LoadDataInvoicesitems calls this whether or not any row was read.
    ''' </summary>
    Private Sub ScanEndInvoicesitems()
        InvoicesItemsSelect7.Close()
    End Sub

    ''' <summary>
    ''' Raises InvoicesItemsUpdating with the current Gx_mode as the statement type.
    ''' </summary>
    Private Sub AfterConfirmInvoicesitems()
        OnInvoicesItemsUpdating(New InvoicesItemsEventArgs(rowInvoicesItems, Gx_mode))
    End Sub

    ''' <summary>
    ''' Each scanned record needs its own DataRow, because a row already added to the table cannot
    ''' be added again for the next record.
    ''' </summary>
    Private Sub CreateNewRowInvoicesitems()
        rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow()
    End Sub

    ''' <summary>
    ''' Full-table load. A fresh working row receives the first record, and loading runs between
    ''' BeginLoadData and EndLoadData. Afterwards the dataset's EnforceConstraints value from before
    ''' the load is written back.
    ''' </summary>
    Private Sub LoadChildInvoicesitems(ByVal startRow As Integer, ByVal maxRows As Integer)
        CreateNewRowInvoicesitems()
        Dim enforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
        InvoicesItemsSet.InvoicesItems.BeginLoadData()
        ScanStartInvoicesitems(startRow, maxRows)
        InvoicesItemsSet.InvoicesItems.EndLoadData()
        InvoicesItemsSet.EnforceConstraints = enforceConstraints
    End Sub

    ''' <summary>
    ''' Drives the read loop after a Scan method has read the first record. While a record is
    ''' present and fewer than maxRows have been added, it computes derived values, adds the row,
    ''' creates a new working row and reads the next record. A negative maxRows never equals the
    ''' counter, so all records load; with maxRows 2 and five matches it stops after two. The reader
    ''' is then closed.
    ''' </summary>
    Private Sub LoadDataInvoicesitems(ByVal maxRows As Integer)
        Dim loadedRows As Integer = 0
        If RcdFound43 <> 0 Then
            ScanLoadInvoicesitems()
            Do While RcdFound43 <> 0 AndAlso loadedRows <> maxRows
                loadedRows += 1
                LoadRowInvoicesitems()
                CreateNewRowInvoicesitems()
                ScanNextInvoicesitems()
            Loop
        End If
        ' Sets RcdFound43 back to 1 when anything was added, because the loop ends with it at 0
        ' once the reader runs out; FillByInvoiceItemGUID relies on this.
        If loadedRows > 0 Then
            RcdFound43 = 1
        End If
        ScanEndInvoicesitems()
        ' Points rowInvoicesItems at the last row in the table rather than at the unused row
        ' created last. The table may hold rows from before this call, so that row is not
        ' necessarily one just loaded.
        If InvoicesItemsSet.InvoicesItems.Count > 0 Then
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems(InvoicesItemsSet.InvoicesItems.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' The keyed variants wrap their Scan method in BeginLoadData and EndLoadData and restore
    ''' EnforceConstraints like LoadChildInvoicesitems, but they keep the existing working row that
    ''' carries the key.
    ''' </summary>
    Private Sub LoadByInvoiceItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
        InvoicesItemsSet.InvoicesItems.BeginLoadData()
        ScanByInvoiceItemGUID(startRow, maxRows)
        InvoicesItemsSet.InvoicesItems.EndLoadData()
        InvoicesItemsSet.EnforceConstraints = enforceConstraints
        If InvoicesItemsSet.InvoicesItems.Count > 0 Then
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems(InvoicesItemsSet.InvoicesItems.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as LoadByInvoiceItemGUID, scanning by GLGUID.
    ''' </summary>
    Private Sub LoadByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
        InvoicesItemsSet.InvoicesItems.BeginLoadData()
        ScanByGLGUID(startRow, maxRows)
        InvoicesItemsSet.InvoicesItems.EndLoadData()
        InvoicesItemsSet.EnforceConstraints = enforceConstraints
        If InvoicesItemsSet.InvoicesItems.Count > 0 Then
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems(InvoicesItemsSet.InvoicesItems.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as LoadByInvoiceItemGUID, scanning by ItemGUID.
    ''' </summary>
    Private Sub LoadByItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
        InvoicesItemsSet.InvoicesItems.BeginLoadData()
        ScanByItemGUID(startRow, maxRows)
        InvoicesItemsSet.InvoicesItems.EndLoadData()
        InvoicesItemsSet.EnforceConstraints = enforceConstraints
        If InvoicesItemsSet.InvoicesItems.Count > 0 Then
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems(InvoicesItemsSet.InvoicesItems.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as LoadByInvoiceItemGUID, scanning by InvoiceItemAppointmentGUID.
    ''' </summary>
    Private Sub LoadByInvoiceItemAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim enforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
        InvoicesItemsSet.InvoicesItems.BeginLoadData()
        ScanByInvoiceItemAppointmentGUID(startRow, maxRows)
        InvoicesItemsSet.InvoicesItems.EndLoadData()
        InvoicesItemsSet.EnforceConstraints = enforceConstraints
        If InvoicesItemsSet.InvoicesItems.Count > 0 Then
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems(InvoicesItemsSet.InvoicesItems.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Adding a row that already belongs to the table throws, and CreateNewRowInvoicesitems avoids
    ''' that by supplying a new row after each add.
    ''' </summary>
    Private Sub AddRowInvoicesitems()
        InvoicesItemsSet.InvoicesItems.AddInvoicesItemsRow(rowInvoicesItems)
    End Sub

''' <summary>
''' 1 when the reader's current record was loaded or, after LoadDataInvoicesitems, when any row was
''' added; otherwise 0.
''' </summary>
Private RcdFound43 As Int16

Private IsModified As Int16

Private recordCount As Integer
''' <summary>
''' SQL text of the most recent Scan query.
''' </summary>
Private scmdbuf As String

''' <summary>
''' WHERE clause of the current Scan, empty for full-table loads.
''' </summary>
Private m_WhereString As String = ""
''' <summary>
''' True while the row being written came from a Deleted row.
''' </summary>
Private _Gxremove As Boolean
Private _Condition As Boolean

    ''' <summary>
    ''' Created by InitializeMembers and disposed by Cleanup at the end of each public call.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
''' <summary>
''' Supplies the message templates used for every exception thrown here.
''' </summary>
Private resourceManager As System.Resources.ResourceManager
''' <summary>
''' Supplies table display names from the assembly's Tables resource, inserted into the messages.
''' </summary>
Private resourceManagerTables As System.Resources.ResourceManager
	''' <summary>
	''' Connection for the current call, obtained with daCurrentTransaction so that statements join
	''' that transaction.
	''' </summary>
	Private connDefault As Deklarit.Data.ReadWriteConnection
	''' <summary>
	''' Command and reader pairs 1 to 4 serve the three filtered counts and the full count; pair 7
	''' is shared by every Scan method and the read loop.
	''' </summary>
	Private cmInvoicesItemsSelect1 As Deklarit.Data.ReadWriteCommand
	Private InvoicesItemsSelect1 as IDataReader
	Private cmInvoicesItemsSelect2 As Deklarit.Data.ReadWriteCommand
	Private InvoicesItemsSelect2 as IDataReader
	Private cmInvoicesItemsSelect3 As Deklarit.Data.ReadWriteCommand
	Private InvoicesItemsSelect3 as IDataReader
	Private cmInvoicesItemsSelect4 As Deklarit.Data.ReadWriteCommand
	Private InvoicesItemsSelect4 as IDataReader
	Private cmInvoicesItemsSelect7 As Deklarit.Data.ReadWriteCommand
	Private InvoicesItemsSelect7 as IDataReader


    ''' <summary>
    ''' Statement type of the current step: Select while scanning, taken from the row state in
    ''' Update, and forced to Delete in Delete.
    ''' </summary>
    Private Gx_mode As StatementType
    ''' <summary>
    ''' Holds Gx_mode while GetByPrimaryKey or Delete temporarily changes it.
    ''' </summary>
    Private sMode43 As StatementType

''' <summary>
''' Column values the row had when it was read, compared with the locked record in
''' CheckOptimisticConcurrencyInvoicesitems. With Option Strict Off and no As clause they are
''' Object, so they hold boxed values.
''' </summary>
Private m__InvoiceItemSellPriceOriginal, _
    m__ItemDiscountOriginal, _
    m__ItemGSTAmountOriginal, _
    m__ItemQuantityOriginal, _
    m__InvoiceItemCodeOriginal, _
    m__InvoiceItemDescriptionOriginal, _
    m__GLGUIDOriginal, _
    m__ItemGUIDOriginal, _
    m__InvoiceItemAppointmentGUIDOriginal
''' <summary>
''' Resets the per-call fields before each operation, so RcdFound43, the stored originals and the
''' WHERE text carry nothing over from an earlier call. The transaction is taken from the thread
''' slot only when the caller has not set one.
''' </summary>
Private Sub Initialize()
    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
	RcdFound43 = 0
    scmdbuf = ""
    recordCount = 0
	_Gxremove = false
	' Each original starts as a plain Object, which equals no column value, until
	' ReadRowInvoicesitems stores real ones.
	m__InvoiceItemSellPriceOriginal = new Object
	m__ItemDiscountOriginal = new Object
	m__ItemGSTAmountOriginal = new Object
	m__ItemQuantityOriginal = new Object
	m__InvoiceItemCodeOriginal = new Object
	m__InvoiceItemDescriptionOriginal = new Object
	m__GLGUIDOriginal = new Object
	m__ItemGUIDOriginal = new Object
	m__InvoiceItemAppointmentGUIDOriginal = new Object
	_Condition = false
	IsModified = 0
	m_WhereString = ""

    if (Transaction is nothing) then
        Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
    end if
end sub

''' <summary>
''' Passed to both events. Row is the working row (for a delete, the copy holding its original
''' values), and StatementType is the operation being written.
''' </summary>
Public Class InvoicesItemsEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As InvoicesItemsDataSet.InvoicesItemsRow, ByVal statementType As StatementType)
            m_dataRow = row
            m_statementType = statementType
        End Sub

        Public ReadOnly Property StatementType As StatementType
            Get
                Return m_statementType
            End Get
        End Property

        Private m_statementType As StatementType

        ''' <summary>
        ''' Row is settable, but the adapter never reads the property back after raising an event,
        ''' so replacing the reference has no effect on the write.
        ''' </summary>
        Property Row() As InvoicesItemsDataSet.InvoicesItemsRow
            Get
                Return m_dataRow
            End Get
            Set(value As InvoicesItemsDataSet.InvoicesItemsRow)
                m_dataRow = value
            End Set
        End Property

        Private m_dataRow As InvoicesItemsDataSet.InvoicesItemsRow
    End Class

    ''' <summary>
    ''' Signature shared by InvoicesItemsUpdating and InvoicesItemsUpdated handlers.
    ''' </summary>
    Public Delegate Sub InvoicesItemsUpdateEventHandler(ByVal sender As Object, ByVal e As InvoicesItemsEventArgs)


    ''' <summary>
    ''' Disposes the DataStore created by InitializeMembers. Public methods call it from a Finally
    ''' block or just before throwing, and the next call builds a new DataStore.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

	''' <summary>
	''' Thrown by Fill when no row has the requested InvoiceItemGUID.
	''' </summary>
	<Serializable()>
    Public Class InvoicesItemsNotFoundException
        Inherits Deklarit.DataNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        ''' <summary>
        ''' Deserialization constructor that lets the exception cross serialization boundaries; the
        ''' other exception classes below define the same one.
        ''' </summary>
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
	''' <summary>
	''' Thrown by CheckExtendedTableInvoicesitems when the referenced Items row is missing.
	''' </summary>
	<Serializable()>
    Public Class ItemsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
	''' <summary>
	''' Thrown after a foreign-key error on a write when the row's GLGUID has no GeneralLedger row.
	''' </summary>
	<Serializable()>
    Public Class GeneralLedgerForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
	''' <summary>
	''' Thrown after a foreign-key error on a write when a non-empty appointment reference has no
	''' Appointments row.
	''' </summary>
	<Serializable()>
    Public Class AppointmentsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    ''' <summary>
    ''' Nested type that hides the Deklarit class of the same name inside this adapter; thrown when
    ''' a foreign-key error matches none of the specific parent checks.
    ''' </summary>
    <Serializable()>
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
	''' <summary>
	''' Thrown when the UPDLOCK read in the concurrency check reports the record as locked.
	''' </summary>
	<Serializable()>
    Public Class InvoicesItemsDataLockedException
        Inherits Deklarit.DataLockedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
	''' <summary>
	''' Thrown when the record has vanished or any compared column differs from the values read
	''' earlier.
	''' </summary>
	<Serializable()>
    Public Class InvoicesItemsDataChangedException
        Inherits Deklarit.DataChangedException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
	''' <summary>
	''' Thrown when an INSERT reports a duplicate key.
	''' </summary>
	<Serializable()>
    Public Class InvoicesItemsDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
End Class
End Namespace
