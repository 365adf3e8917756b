' Moves rows of the Items table between a SQL Server CE database and a typed ItemsDataSet through
' the Deklarit DataStore layer, and implements IDataAdapter so it can be used where a standard
' adapter is expected. Each public operation first calls InitializeMembers to reset the shared
' fields and build a fresh DataStore. It then takes a connection bound to the adapter's
' transaction and, when done, disposes the store through Cleanup. Reads run one SELECT and walk
' its reader row by row into the shared rowItems field, adding each row to the Items table, with
' an optional skip count and page size. Update writes each changed row as an INSERT, UPDATE or
' DELETE inside one database transaction, raising ItemsUpdating before and ItemsUpdated after each
' statement, and turns key failures into the nested exception types.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports DeKlaritLibrary.SqlClient.Data


Namespace MPBF.SQLCE
''' <summary>
''' All per-call state lives in instance fields such as rowItems, dsDefault and the readers, so two
''' operations running at once on one instance would overwrite each other's state.
''' </summary>
Public Class ItemsDataAdapter
	Implements System.Data.IDataAdapter, vellaLix.MPBF.IItemsDataAdapter

	''' <summary>
	''' Target dataset of the current operation; the load helpers add rows to its Items table and
	''' Update walks that same table.
	''' </summary>
	Private ItemsSet As ItemsDataSet
	''' <summary>
	''' Passed to every GetReadWriteConnection call; when it is Nothing, Initialize fills it from
	''' the current thread's transaction slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	''' <summary>
	''' Current row shared by all private steps: scans copy reader columns into it and writes take
	''' their parameter values from it, so it must be set before any Scan, Insert, Update or Delete
	''' step runs.
	''' </summary>
	Private rowItems As ItemsDataSet.ItemsRow
	''' <summary>
	''' Created lazily by GetFillParameters; once its single ItemGUID value is set,
	''' Fill(ItemsDataSet) loads only that item instead of the whole table.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter
	''' <summary>
	''' Column list shared by the three scan queries; its order fixes the reader ordinals 0 to 11
	''' that ScanLoadItems reads, so a column added here must be added there at the same position.
	''' </summary>
	Private ReadOnly m_SelectString113 As String = _
	"TM1.[ItemGUID], TM1.[IsSaleable], TM1.[IsConsultationType], TM1.[GSTApplicable]," & _
	" TM1.[SellPriceIncludesGST], TM1.[ConsultationTypeColour], TM1.[ItemCode], TM1.[ItemDescription]," & _
	" TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[DefaultConsultationDuration], TM1.[AccountGUID]"

	#Region "DataAdapter events"
	''' <summary>
	''' Raised after a row's statement has run without a reported key error, carrying the
	''' StatementType of that statement.
	''' </summary>
	Public Event ItemsUpdated As ItemsUpdateEventHandler
	Private Sub OnItemsUpdated(ByVal e As ItemsEventArgs)
		' ItemsUpdatedEvent is the backing delegate VB generates for the event; it is Nothing
		' while no handler is attached.
		If ItemsUpdatedEvent IsNot Nothing Then
			RaiseEvent ItemsUpdated(Me, e)
		End If
	End Sub
	''' <summary>
	''' Raised through AfterConfirmItems before a row's statement is built, carrying Gx_mode as it
	''' stands for that row.
	''' </summary>
	Public Event ItemsUpdating As ItemsUpdateEventHandler
	Private Sub OnItemsUpdating(ByVal e As ItemsEventArgs)
		If ItemsUpdatingEvent IsNot Nothing Then
			RaiseEvent ItemsUpdating(Me, e)
		End If
	End Sub


	#End Region ' DataAdapterEvents

	''' <summary>
	''' Event data holding the row being written and the kind of statement run for it.
	''' </summary>
	Public Class ItemsEventArgs
		Inherits System.EventArgs
		Public Sub New(ByVal row As ItemsDataSet.ItemsRow, ByVal statementType As StatementType)
			m_dataRow = row
			m_statementType = statementType
		End Sub
		Private m_statementType As StatementType
		Private m_dataRow As ItemsDataSet.ItemsRow
		Public ReadOnly Property StatementType() As StatementType
			Get
				Return m_statementType
			End Get
		End Property
		''' <summary>
		''' ItemsUpdating fires before the parameter values are read from the row, so a handler that
		''' changes column values on Row changes what is written; assigning a different Row here
		''' replaces only this object's reference, not the adapter's row.
		''' </summary>
		Public Property Row() As ItemsDataSet.ItemsRow
			Get
				Return m_dataRow
			End Get
			Set(ByVal Value As ItemsDataSet.ItemsRow)
				m_dataRow = Value
			End Set
		End Property
	End Class

	'Exceptions
	#Region "Exceptions"
	#Region "ItemsNotFoundException"

	''' <summary>
	''' Thrown by Fill(ItemsDataSet, Guid) when no Items row has the requested ItemGUID.
	''' </summary>
	<Serializable()> _
	Public Class ItemsNotFoundException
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
		''' Deserialization constructor, required for a Serializable exception to be rebuilt from
		''' SerializationInfo.
		''' </summary>
		Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
			MyBase.New(info, context)
		End Sub
	End Class 

	#End Region
	#Region "AccountForeignKeyNotFoundException"

	''' <summary>
	''' Thrown by CheckIntegrityErrorsItems when the row's AccountGUID is set and non-empty but has
	''' no matching Account row.
	''' </summary>
	<Serializable()> _
	Public Class AccountForeignKeyNotFoundException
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

	#End Region
	#Region "ForeignKeyNotFoundException"

	''' <summary>
	''' Thrown by CheckIntegrityErrorsItems for any foreign-key failure that is not the
	''' missing-account case.
	''' </summary>
	<Serializable()> _
	Public Class ForeignKeyNotFoundException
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

	#End Region
	#Region "ItemsDuplicateKeyException"

	''' <summary>
	''' Thrown by InsertItems when the INSERT reports a duplicate key.
	''' </summary>
	<Serializable()> _
	Public Class ItemsDuplicateKeyException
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

	#End Region
	#Region "AppointmentsInvalidDeleteException"

	''' <summary>
	''' Thrown by CheckDeleteErrorsItems when an Appointments row still refers to the item through
	''' AppointmentItemGUID.
	''' </summary>
	<Serializable()> _
	Public Class AppointmentsInvalidDeleteException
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

	#End Region
	#Region "InvoicesItemsInvalidDeleteException"

	''' <summary>
	''' Thrown by CheckDeleteErrorsItems when an InvoicesItems row still refers to the item through
	''' ItemGUID.
	''' </summary>
	<Serializable()> _
	Public Class InvoicesItemsInvalidDeleteException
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

	#End Region
	#End Region ' Exceptions

	''' <summary>
	''' 1 while the scan reader is on a row, 0 once it is exhausted; the loops in LoadDataItems and
	''' the result of FillByItemGUID both depend on it.
	''' </summary>
	Private RcdFound113 As Int16
	Private IsModified As Int16
	Private scmdbuf As String
	Private recordCount As Integer
	''' <summary>
	''' Set by each Scan method before it builds its query; empty for the full-table scan.
	''' </summary>
	Private m_WhereString As String
	''' <summary>
	''' True while Update is handling a deleted row; ReadRowItems sets it and it selects the Delete
	''' branch.
	''' </summary>
	Private _Gxremove As Boolean
	''' <summary>
	''' ReadRowItems stores each column's Original version here for modified or deleted rows, and
	''' the current value for added rows.
	''' </summary>
	Private m__IsSaleableOriginal As Object
	Private m__IsConsultationTypeOriginal As Object
	Private m__GSTApplicableOriginal As Object
	Private m__SellPriceIncludesGSTOriginal As Object
	Private m__ConsultationTypeColourOriginal As Object
	Private m__ItemCodeOriginal As Object
	Private m__ItemDescriptionOriginal As Object
	Private m__ItemLongDescriptionOriginal As Object
	Private m__ItemSellPriceOriginal As Object
	Private m__DefaultConsultationDurationOriginal As Object
	Private m__AccountGUIDOriginal As Object
	''' <summary>
	''' Created anew by every InitializeMembers call and disposed by Cleanup, so each public
	''' operation works with its own DataStore.
	''' </summary>
	Private dsDefault As DataStore
	''' <summary>
	''' Message formats (inex, nulldset, noupdate, refinterror, notnullempty, del) come from this
	''' manager and table display names from the next; both stay Nothing until Initialize runs.
	''' </summary>
	Private resourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager
	Private connDefault As ReadWriteConnection
	''' <summary>
	''' Select1 and Select2 serve the two COUNT queries; Select4 serves all three scans and stays
	''' open across ScanNextItems and SkipNextItems until ScanEndItems closes it.
	''' </summary>
	Private cmItemsSelect1 As ReadWriteCommand
	Private ItemsSelect1 As IDataReader
	Private cmItemsSelect2 As ReadWriteCommand
	Private ItemsSelect2 As IDataReader
	Private cmItemsSelect4 As ReadWriteCommand
	Private ItemsSelect4 As IDataReader
	''' <summary>
	''' Statement kind for the current row as passed to ItemsUpdating; ScanLoadItems resets it to
	''' Select.
	''' </summary>
	Private Gx_mode As StatementType
	Private sMode113 As StatementType


	''' <summary>
	''' Sets nothing up: fields are filled only when a public operation calls InitializeMembers.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub


	''' <summary>
	''' Resets all per-operation state and opens a fresh DataStore on the configured connection
	''' string; callers then point ItemsSet at the caller's dataset in place of the new one created
	''' here.
	''' </summary>
	Private Sub InitializeMembers()
		ItemsSet = New ItemsDataSet
		Initialize
		' The slot name gives the store the same thread-local transaction slot that Initialize
		' reads.
		dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub
 
	''' <summary>
	''' A transaction set here before a call is used by that call's connection; Initialize reads the
	''' thread slot only while this is Nothing, so an explicit value wins.
	''' </summary>
	Public Property Transaction() As IDbTransaction Implements vellaLix.MPBF.IItemsDataAdapter.Transaction
		Get
			Return (daCurrentTransaction)
		End Get
		Set(ByVal set_Transaction As IDbTransaction)
			daCurrentTransaction = set_Transaction
		End Set
	End Property

	''' <summary>
	''' Always reports Passthrough; assigned values are discarded.
	''' </summary>
	Public Property MissingMappingAction As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
         Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

   ''' <summary>
   ''' Always reports Ignore; assigned values are discarded.
   ''' </summary>
   Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
      Get
         Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As System.Data.MissingSchemaAction)
      End Set
   End Property

	''' <summary>
	''' Returns a new empty collection on every read, so mappings added to it are not kept or
	''' applied.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' Returns the tables the dataset already holds, without any database query; for a dataset with
	''' no tables the bound is -1, giving an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim result(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(result, 0)
		Return result
	End Function

	''' <summary>
	''' The ItemGUID column must hold a boxed Guid, because CType from Object to Guid unboxes and
	''' does not parse text.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ItemsDataSet, ByVal dataRecord As IDataRecord) As Integer
		Return Me.Fill(dataSet, CType(dataRecord("ItemGUID"), Guid))
	End Function
	Public Overridable Overloads Function Fill(ByVal dataSet As ItemsDataSet, ByVal dataRecord As DataRow) As Integer
		Return Me.Fill(dataSet, CType(dataRecord("ItemGUID"), Guid))
	End Function


	''' <summary>
	''' Loads one item by key and throws ItemsNotFoundException when none matches; it returns 0 on
	''' success, not a row count.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ItemsDataSet, ByVal itemGUID As Guid) As Integer Implements IItemsDataAdapter.Fill

		If Not FillByItemGUID(dataSet, itemGUID) Then
			' resourceManager is set here because FillByItemGUID has already run
			' InitializeMembers.
			Throw New ItemsNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
		Else
			Return 0
		End If
	End Function


	''' <summary>
	''' Loads only the item named by the fill parameter when a value is set; otherwise it loads
	''' every Items row.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As ItemsDataSet) As Integer Implements IItemsDataAdapter.Fill

		' The parameter value goes through its string form into New Guid, so either a Guid value
		' or Guid text works, and any other text throws.
		If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
			Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
		Else
			Try
				InitializeMembers
				Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				ItemsSet = dataSet
				' Start row 0 and max rows -1 load everything, because the page loop in
				' LoadDataItems stops early only when its count equals maxRows, which never
				' happens for -1.
				LoadChildItems(0, -1)
				' Loaded rows are added in the Added state; accepting them marks them unchanged,
				' so a later Update does not insert them again.
				dataSet.AcceptChanges
			Finally
				Cleanup
			End Try
		End If
		Return 0
	End Function


	''' <summary>
	''' Returns True when at least one row was loaded, using RcdFound113 as LoadDataItems leaves it.
	''' </summary>
	Public Overridable Function FillByItemGUID(ByVal dataSet As ItemsDataSet, ByVal itemGUID As Guid) As Boolean Implements IItemsDataAdapter.FillByItemGUID
		InitializeMembers
		Try
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			ItemsSet = dataSet
			' This detached new row carries the key into ScanByItemGUID, which reads the parameter
			' from it; the same row then receives the first match's columns.
			rowItems = ItemsSet.Items.NewItemsRow
			rowItems.ItemGUID = itemGUID
			LoadByItemGUID(0, -1)
			dataSet.AcceptChanges
		Finally
			Cleanup
		End Try
		' Cleanup disposes only the store, so RcdFound113 still holds the load result here.
		If RcdFound113 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Loads every item of one account in ItemGUID order; returns 0, not the row count.
	''' </summary>
	Public Overridable Overloads Function FillByAccountGUID(ByVal dataSet As ItemsDataSet, ByVal accountGUID As Guid) As Integer Implements IItemsDataAdapter.FillByAccountGUID
		InitializeMembers
		Try
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			ItemsSet = dataSet
			rowItems = ItemsSet.Items.NewItemsRow
			rowItems.AccountGUID = accountGUID
			LoadByAccountGUID(0, -1)
			dataSet.AcceptChanges
		Finally
			Cleanup
		End Try
		Return 0
	End Function

	''' <summary>
	''' Like FillByAccountGUID but paged: startRow 20 with maxRows 10 skips twenty matching items
	''' and loads the 21st to 30th in ItemGUID order.
	''' </summary>
	Public Overridable Overloads Function FillPageByAccountGUID(ByVal dataSet As ItemsDataSet, ByVal accountGUID As Guid, startRow As Integer, maxRows As Integer) As Integer Implements IItemsDataAdapter.FillPageByAccountGUID
		InitializeMembers
		Try
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			ItemsSet = dataSet
			rowItems = ItemsSet.Items.NewItemsRow
			rowItems.AccountGUID = accountGUID
			LoadByAccountGUID(startRow, maxRows)
			dataSet.AcceptChanges
		Finally
			Cleanup
		End Try
		Return 0
	End Function

	Public Overridable Overloads Function GetRecordCountByAccountGUID(ByVal accountGUID As Guid) As System.Int32 Implements IItemsDataAdapter.GetRecordCountByAccountGUID
		Try
			InitializeMembers
			Return GetInternalRecordCountByAccountGUID(accountGUID)
		Finally
			Cleanup
		End Try
	End Function

	''' <summary>
	''' Counts items with the given AccountGUID; a NULL result becomes 0.
	''' </summary>
	Private Function GetInternalRecordCountByAccountGUID(ByVal accountGUID As Guid) As Integer

		Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		cmItemsSelect1 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Items] WHERE [AccountGUID] = ? ", False)
		' The parameter is added only when the command has none, so a command that already carries
		' it does not get a second one.
		If Me.cmItemsSelect1.IDbCommand.Parameters.Count = 0 Then
			Me.cmItemsSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
		End If
		cmItemsSelect1.SetParameterGuid(0, accountGUID)
		ItemsSelect1 = cmItemsSelect1.FetchData
		' Column 0 is read right after FetchData with no Read call, so FetchData leaves the reader
		' on its first row.
		If ItemsSelect1.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ItemsSelect1.GetInt32(0)
		End If
		ItemsSelect1.Close

		Return recordCount
	End Function


	''' <summary>
	''' A plain DataSet is filled through a temporary ItemsDataSet and then merged, so the caller's
	''' dataset gains the typed Items table and its rows.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, vellaLix.MPBF.IItemsDataAdapter.Fill

		Me.ItemsSet = TryCast(dataSet, ItemsDataSet)

		If Not (Me.ItemsSet Is Nothing) Then
			Return Fill(Me.ItemsSet)
		Else
			Me.ItemsSet = New ItemsDataSet
			Fill(Me.ItemsSet)
			dataSet.Merge(Me.ItemsSet)
			Return 0
		End If
	End Function


	''' <summary>
	''' Pages over all items in ItemGUID order, using the same skip and limit rules as
	''' FillPageByAccountGUID.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As ItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IItemsDataAdapter.FillPage
		InitializeMembers
		Try
			Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			ItemsSet = dataSet
			LoadChildItems(startRow, maxRows)
			dataSet.AcceptChanges
		Finally
			Cleanup
		End Try
		Return 0
	End Function


	Public Overridable Function GetRecordCount() As Integer Implements IItemsDataAdapter.GetRecordCount
		Try
			InitializeMembers
			Return GetInternalRecordCount
		Finally
			Cleanup
		End Try
	End Function

	''' <summary>
	''' Counts every Items row; a NULL result becomes 0.
	''' </summary>
	Private Function GetInternalRecordCount() As Integer

		Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		cmItemsSelect2 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Items] ", False)
		ItemsSelect2 = cmItemsSelect2.FetchData
		If ItemsSelect2.IsDBNull(0) Then
			recordCount = 0
		Else
			recordCount = ItemsSelect2.GetInt32(0)
		End If
		ItemsSelect2.Close

		Return recordCount
	End Function

	''' <summary>
	''' Returns the same one-element array on every call, so a value assigned to its ItemGUID
	''' parameter stays in force for later Fill(ItemsDataSet) calls on this instance.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If IsNothing(fillDataParameters) Then
			Dim prm As New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier)
			Me.fillDataParameters = New SqlCeParameter() {prm}
		End If
		Return Me.fillDataParameters
	End Function


	''' <summary>
	''' Writes every changed Items row in one transaction and accepts changes only after the commit;
	''' the first row that throws rolls back every statement of the batch, and the exception reaches
	''' the caller.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, vellaLix.MPBF.IItemsDataAdapter.Update
		InitializeMembers
		Me.ItemsSet = TryCast(dataSet, ItemsDataSet)
		Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		If Not (Me.ItemsSet Is Nothing) Then
			Try
				Me.connDefault.BeginTransaction
				Dim row As ItemsDataSet.ItemsRow
				For Each row In Me.ItemsSet.Items
					Me.rowItems = row
					' Rows that Helpers.IsRowChanged does not report as changed issue no
					' statement.
					If Helpers.IsRowChanged(Me.rowItems) Then
						ReadRowItems
						' Added rows are inserted, rows ReadRowItems flagged as deleted are
						' deleted, and all other changed rows are updated.
						If (Me.rowItems.RowState = DataRowState.Added) Then
							InsertItems
						ElseIf (Me._Gxremove) Then
							Delete
						Else
							UpdateItems
						End If
					End If

				Next
				Me.connDefault.Commit
				' Accepting only after Commit leaves row states untouched when any row fails, so
				' the same dataset can be submitted again.
				dataSet.AcceptChanges
			Catch e As Exception
				Dim ee As Exception = e
				Me.connDefault.Rollback()
				Throw ee
			Finally
				Cleanup
			End Try
		Else
			' InitializeMembers ran at the top, so the store is disposed and resourceManager is
			' available for the message.
			Cleanup()
			Throw New ArgumentException(resourceManager.GetString("nulldset"))
		End If
		Return 0
	End Function

	''' <summary>
	''' Adds the filled rowItems to the Items table through AddRowItems.
	''' </summary>
	Private Sub LoadRowItems

		AddRowItems
	End Sub


	''' <summary>
	''' Prepares the current row for writing: it sets Gx_mode from the row state, snapshots the
	''' original values and flags deletion.
	''' </summary>
	Private Sub ReadRowItems


		Gx_mode = Utils.Mode.FromRowState(rowItems.RowState)
		' An Added row has no Original version, so asking for one would throw; its current values
		' are stored instead.
		If Me.rowItems.RowState <> DataRowState.Added Then
	  		m__IsSaleableOriginal = Me.rowItems("IsSaleable", DataRowVersion.Original)
	  		m__IsConsultationTypeOriginal = Me.rowItems("IsConsultationType", DataRowVersion.Original)
	  		m__GSTApplicableOriginal = Me.rowItems("GSTApplicable", DataRowVersion.Original)
	  		m__SellPriceIncludesGSTOriginal = Me.rowItems("SellPriceIncludesGST", DataRowVersion.Original)
	  		m__ConsultationTypeColourOriginal = Me.rowItems("ConsultationTypeColour", DataRowVersion.Original)
	  		m__ItemCodeOriginal = Me.rowItems("ItemCode", DataRowVersion.Original)
	  		m__ItemDescriptionOriginal = Me.rowItems("ItemDescription", DataRowVersion.Original)
	  		m__ItemLongDescriptionOriginal = Me.rowItems("ItemLongDescription", DataRowVersion.Original)
	  		m__ItemSellPriceOriginal = Me.rowItems("ItemSellPrice", DataRowVersion.Original)
	  		m__DefaultConsultationDurationOriginal = Me.rowItems("DefaultConsultationDuration", DataRowVersion.Original)
	  		m__AccountGUIDOriginal = Me.rowItems("AccountGUID", DataRowVersion.Original)
		Else
	  		m__IsSaleableOriginal = Me.rowItems("IsSaleable")
	  		m__IsConsultationTypeOriginal = Me.rowItems("IsConsultationType")
	  		m__GSTApplicableOriginal = Me.rowItems("GSTApplicable")
	  		m__SellPriceIncludesGSTOriginal = Me.rowItems("SellPriceIncludesGST")
	  		m__ConsultationTypeColourOriginal = Me.rowItems("ConsultationTypeColour")
	  		m__ItemCodeOriginal = Me.rowItems("ItemCode")
	  		m__ItemDescriptionOriginal = Me.rowItems("ItemDescription")
	  		m__ItemLongDescriptionOriginal = Me.rowItems("ItemLongDescription")
	  		m__ItemSellPriceOriginal = Me.rowItems("ItemSellPrice")
	  		m__DefaultConsultationDurationOriginal = Me.rowItems("DefaultConsultationDuration")
	  		m__AccountGUIDOriginal = Me.rowItems("AccountGUID")
		End If

		_Gxremove = (Me.rowItems.RowState = DataRowState.Deleted)
		If _Gxremove Then
			' A deleted DataRow's current values cannot be read, so rowItems becomes a copy built
			' from its original version, which Delete and CheckDeleteErrorsItems read ItemGUID
			' from.
			Me.rowItems = CType(Utils.DataSetUtil.CloneOriginalDataRow(Me.rowItems), ItemsDataSet.ItemsRow)
		End If

	End Sub


	''' <summary>
	''' Rejects a row whose ItemGUID equals a default-constructed Guid, before any insert or update
	''' statement is built.
	''' </summary>
	Private Sub CheckExtendedTableItems

		Dim emptyUniqueIdentifier As New System.Guid
		If emptyUniqueIdentifier.Equals(Me.rowItems.ItemGUID) Then
			Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Item GUID"))
		End If

	End Sub


	''' <summary>
	''' Called only after a foreign-key error, and it never returns normally. It throws
	''' AccountForeignKeyNotFoundException when a set, non-empty AccountGUID has no Account row, and
	''' ForeignKeyNotFoundException in every other case.
	''' </summary>
	Private Sub CheckIntegrityErrorsItems

		If Not rowItems.IsAccountGUIDNull Then
			Dim reader As IDataReader
			Dim temp As ReadWriteCommand
			Dim emptyUniqueIdentifier As New System.Guid
			If Not emptyUniqueIdentifier.Equals(Me.rowItems.AccountGUID) Then
				temp = Me.connDefault.GetNewCommand("SELECT [AccountGUID] FROM [Account] WHERE [AccountGUID] = ? ", False)
				If temp.IDbCommand.Parameters.Count = 0 Then
					temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
				End If
				temp.SetParameterGuid(0, Me.rowItems("AccountGUID"))
				reader = temp.FetchData
				If Not temp.HasMoreRows Then
					If Not rowItems.AccountGUID.Equals(System.Guid.Empty) Then
						reader.Close
						Throw New AccountForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Account")))
					End If
				End If
				reader.Close
			End If
		End If
		Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
	End Sub


	''' <summary>
	''' Reloads the current row's columns from the database by its ItemGUID and sets RcdFound113 to
	''' 1 or 0; the reader ordinals follow the SELECT list order.
	''' </summary>
	Private Sub GetByPrimaryKey()
		Dim reader As IDataReader
		Dim temp As ReadWriteCommand

		temp = Me.connDefault.GetNewCommand("SELECT [ItemGUID], [IsSaleable], [IsConsultationType], [GSTApplicable]," & _
		" [SellPriceIncludesGST], [ConsultationTypeColour], [ItemCode], [ItemDescription], [ItemLongDescription]," & _
		" [ItemSellPrice], [DefaultConsultationDuration], [AccountGUID] FROM [Items] WHERE [ItemGUID] = ? ", False)
		If temp.IDbCommand.Parameters.Count = 0 Then
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
		End If
		temp.SetParameterGuid(0, Me.rowItems("ItemGUID"))		
		reader = temp.FetchData
		If temp.HasMoreRows Then
			RcdFound113 = 1
			Me.rowItems("ItemGUID") = dsDefault.Db.GetGuidNE(reader, (0))
			Me.rowItems("IsSaleable") = dsDefault.Db.GetBoolean(reader, (1))
			Me.rowItems("IsConsultationType") = dsDefault.Db.GetBoolean(reader, (2))
			Me.rowItems("GSTApplicable") = dsDefault.Db.GetBoolean(reader, (3))
			Me.rowItems("SellPriceIncludesGST") = dsDefault.Db.GetBoolean(reader, (4))
			Me.rowItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(reader, (5))
			Me.rowItems("ItemCode") = dsDefault.Db.GetStringNE(reader, (6))
			Me.rowItems("ItemDescription") = dsDefault.Db.GetStringNE(reader, (7))
			Me.rowItems("ItemLongDescription") = dsDefault.Db.GetString(reader, (8))
			Me.rowItems("ItemSellPrice") = dsDefault.Db.GetDecimal(reader, (9))
			Me.rowItems("DefaultConsultationDuration") = dsDefault.Db.GetInt32(reader, (10))
			Me.rowItems("AccountGUID") = dsDefault.Db.GetGuidNE(reader, (11))
			' Gx_mode is saved and then put back, so it leaves this method unchanged.
			sMode113 = Gx_mode
			Gx_mode = StatementType.Select
			Gx_mode = sMode113
		Else
			RcdFound113 = 0
		End If
		reader.Close
	End Sub


	''' <summary>
	''' Validates the key, raises ItemsUpdating, then inserts all twelve columns; the placeholders
	''' are positional, so the Add order and the SetParameter indexes must both follow the column
	''' list.
	''' </summary>
	Private Sub InsertItems


		CheckExtendedTableItems
		AfterConfirmItems()
		Dim temp As ReadWriteCommand
		temp = Me.connDefault.GetNewCommand("INSERT INTO [Items] ([ItemGUID], [IsSaleable], [IsConsultationType], [GSTApplicable], [SellPriceIncludesGST], [ConsultationTypeColour], [ItemCode], [ItemDescription], [ItemLongDescription], [ItemSellPrice], [DefaultConsultationDuration], [AccountGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
		If temp.IDbCommand.Parameters.Count = 0 Then
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("IsSaleable", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("IsConsultationType", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GSTApplicable", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SellPriceIncludesGST", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ConsultationTypeColour", SqlDbType.Int))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemCode", SqlDbType.NVarChar, 50))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemDescription", SqlDbType.NVarChar, 50))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemLongDescription", SqlDbType.NText))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemSellPrice", SqlDbType.Money))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DefaultConsultationDuration", SqlDbType.Int))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
		End If
		' DupKey and ForeignKeyError are read after ExecuteStmt for the two error kinds added to
		' the mask here.
		temp.ErrorMask = temp.ErrorMask Or ErrorMask.ForeignKey
		temp.ErrorMask = temp.ErrorMask Or ErrorMask.DuplicateKey
		temp.SetParameterGuid(0, Me.rowItems("ItemGUID"))
		temp.SetParameter(1, Me.rowItems("IsSaleable"))
		temp.SetParameter(2, Me.rowItems("IsConsultationType"))
		temp.SetParameter(3, Me.rowItems("GSTApplicable"))
		temp.SetParameter(4, Me.rowItems("SellPriceIncludesGST"))
		temp.SetParameter(5, Me.rowItems("ConsultationTypeColour"))
		temp.SetParameterString(6, Me.rowItems("ItemCode"))
		temp.SetParameterString(7, Me.rowItems("ItemDescription"))
		temp.SetParameter(8, Me.rowItems("ItemLongDescription"))
		temp.SetParameter(9, Me.rowItems("ItemSellPrice"))
		temp.SetParameter(10, Me.rowItems("DefaultConsultationDuration"))
		temp.SetParameterGuid(11, Me.rowItems("AccountGUID"))
		temp.ExecuteStmt
		' The duplicate-key check comes first, so a row failing both ways reports the duplicate.
		If temp.DupKey Then
			Throw New ItemsDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		If temp.ForeignKeyError Then
			CheckIntegrityErrorsItems
		End If
		' Reached only when no key error was reported, since both error branches throw.
		OnItemsUpdated(New ItemsEventArgs(rowItems, StatementType.Insert))
		EndLevelItems

	End Sub


	''' <summary>
	''' ItemGUID appears only in the WHERE clause, so an update never changes the key; its parameter
	''' is added last to match the last placeholder.
	''' </summary>
	Private Sub UpdateItems

		CheckExtendedTableItems
		AfterConfirmItems()
		Dim temp As ReadWriteCommand
		temp = Me.connDefault.GetNewCommand("UPDATE [Items] SET [IsSaleable]=?, [IsConsultationType]=?, [GSTApplicable]=?, [SellPriceIncludesGST]=?, [ConsultationTypeColour]=?, [ItemCode]=?, [ItemDescription]=?, [ItemLongDescription]=?, [ItemSellPrice]=?, [DefaultConsultationDuration]=?, [AccountGUID]=? " & _
		" WHERE [ItemGUID] = ?", False)
		If temp.IDbCommand.Parameters.Count = 0 Then
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("IsSaleable", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("IsConsultationType", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GSTApplicable", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("SellPriceIncludesGST", SqlDbType.Bit))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ConsultationTypeColour", SqlDbType.Int))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemCode", SqlDbType.NVarChar, 50))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemDescription", SqlDbType.NVarChar, 50))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemLongDescription", SqlDbType.NText))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemSellPrice", SqlDbType.Money))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("DefaultConsultationDuration", SqlDbType.Int))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
		End If
		' Only foreign-key errors are added to the mask for updates.
		temp.ErrorMask = temp.ErrorMask Or ErrorMask.ForeignKey
		temp.SetParameter(0, Me.rowItems("IsSaleable"))
		temp.SetParameter(1, Me.rowItems("IsConsultationType"))
		temp.SetParameter(2, Me.rowItems("GSTApplicable"))
		temp.SetParameter(3, Me.rowItems("SellPriceIncludesGST"))
		temp.SetParameter(4, Me.rowItems("ConsultationTypeColour"))
		temp.SetParameterString(5, Me.rowItems("ItemCode"))
		temp.SetParameterString(6, Me.rowItems("ItemDescription"))
		temp.SetParameter(7, Me.rowItems("ItemLongDescription"))
		temp.SetParameter(8, Me.rowItems("ItemSellPrice"))
		temp.SetParameter(9, Me.rowItems("DefaultConsultationDuration"))
		temp.SetParameterGuid(10, Me.rowItems("AccountGUID"))
		temp.SetParameterGuid(11, Me.rowItems("ItemGUID"))
		temp.ExecuteStmt
		If temp.ForeignKeyError Then
			CheckIntegrityErrorsItems
		End If
		OnItemsUpdated(New ItemsEventArgs(rowItems, StatementType.Update))
		EndLevelItems

	End Sub


	''' <summary>
	''' rowItems here is the original-version copy made by ReadRowItems, so the key used is the one
	''' the row was loaded with.
	''' </summary>
	Private Sub Delete

		Gx_mode = StatementType.Delete
		AfterConfirmItems()
		Dim temp As ReadWriteCommand

		temp = Me.connDefault.GetNewCommand("DELETE FROM [Items]  WHERE [ItemGUID] = ?", False)
		If temp.IDbCommand.Parameters.Count = 0 Then
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
		End If
		temp.ErrorMask = temp.ErrorMask Or ErrorMask.ForeignKey
		temp.SetParameterGuid(0, Me.rowItems("ItemGUID"))
		temp.ExecuteStmt
		If temp.ForeignKeyError Then
			' Called only when the DELETE reports a foreign-key error.
			CheckDeleteErrorsItems
		End If
		OnItemsUpdated(New ItemsEventArgs(rowItems, StatementType.Delete))
		' This deletes the copy; the dataset's own deleted row is removed when Update calls
		' AcceptChanges after the commit.
		rowItems.Delete
		' Gx_mode is saved and restored around EndLevelItems so the step runs in Delete mode and
		' leaves the mode as it was.
		sMode113 = Gx_mode
		Gx_mode = StatementType.Delete
		EndLevelItems
		Gx_mode = sMode113
	End Sub


	''' <summary>
	''' Looks for rows still referring to the item, first in Appointments and then in InvoicesItems,
	''' and throws the exception for the first table that has one; each reader is closed before the
	''' throw.
	''' </summary>
	Private Sub CheckDeleteErrorsItems
		Dim reader As IDataReader
		Dim temp As ReadWriteCommand
		temp = Me.connDefault.GetNewCommand("SELECT [AppointmentGUID] FROM [Appointments] WHERE [AppointmentItemGUID] = ? ", False)

		If temp.IDbCommand.Parameters.Count = 0 Then
			temp.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
		End If
		temp.SetParameterGuid(0, Me.rowItems("ItemGUID"))
		reader = temp.FetchData
		If temp.HasMoreRows Then
			reader.Close
			Throw New AppointmentsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Appointments"))
		End If
		reader.Close

		Dim temp2 As ReadWriteCommand
		Dim reader2 As IDataReader
		temp2 = Me.connDefault.GetNewCommand("SELECT [InvoiceItemGUID] FROM [InvoicesItems] WHERE [ItemGUID] = ? ", False)

		If temp2.IDbCommand.Parameters.Count = 0 Then
			temp2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
		End If
		temp2.SetParameterGuid(0, Me.rowItems("ItemGUID"))
		reader2 = temp2.FetchData
		If temp2.HasMoreRows Then
			reader2.Close
			Throw New InvoicesItemsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Invoices Items"))
		End If
		reader2.Close
	End Sub


	''' <summary>
	''' Runs after every insert, update and delete to reset the modified flag.
	''' </summary>
	Private Sub EndLevelItems
		IsModified = 0

	End Sub


	''' <summary>
	''' Runs the keyed query and loads the first match into rowItems; the key parameter is read from
	''' rowItems, so the caller must set ItemGUID on it first.
	''' </summary>
	Private Sub ScanByItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Me.m_WhereString = " WHERE TM1.[ItemGUID] = ?"		

		Dim stmt As String
		stmt = "SELECT " & m_SelectString113 & _
		"  FROM [Items] TM1" & _
		Me.m_WhereString & _
		"  ORDER BY TM1.[ItemGUID] "		

		cmItemsSelect4 = Me.connDefault.GetNewCommand(stmt, False)
		If cmItemsSelect4.IDbCommand.Parameters.Count = 0 Then
			cmItemsSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
		End If
		cmItemsSelect4.SetParameterGuid(0, Me.rowItems("ItemGUID"))
		ItemsSelect4 = cmItemsSelect4.FetchData()
		RcdFound113 = 0
		ScanLoadItems()
	End Sub


	''' <summary>
	''' Same as ScanByItemGUID but filters on AccountGUID, which the caller must set on rowItems
	''' first.
	''' </summary>
	Private Sub ScanByAccountGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
		Me.m_WhereString = " WHERE TM1.[AccountGUID] = ?"		

		Dim stmt As String
		stmt = "SELECT " & m_SelectString113 & _
		"  FROM [Items] TM1" & _
		Me.m_WhereString & _
		"  ORDER BY TM1.[ItemGUID] "		

		cmItemsSelect4 = Me.connDefault.GetNewCommand(stmt, False)
		If cmItemsSelect4.IDbCommand.Parameters.Count = 0 Then
			cmItemsSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccountGUID", SqlDbType.UniqueIdentifier))
		End If
		cmItemsSelect4.SetParameterGuid(0, Me.rowItems("AccountGUID"))
		ItemsSelect4 = cmItemsSelect4.FetchData()
		RcdFound113 = 0
		ScanLoadItems()
	End Sub


	''' <summary>
	''' Opens the full scan ordered by ItemGUID, the key, so the order is repeatable and consecutive
	''' pages neither overlap nor skip rows while the table is unchanged.
	''' </summary>
	Private Sub ScanStartItems(ByVal startRow As Integer, ByVal maxRows As Integer)
		Me.m_WhereString = ""

		Dim stmt As String
		stmt = "SELECT " & m_SelectString113 & _
		"  FROM [Items] TM1" & _
		Me.m_WhereString & _
		"  ORDER BY TM1.[ItemGUID] "		

		cmItemsSelect4 = Me.connDefault.GetNewCommand(stmt, False)
		ItemsSelect4 = cmItemsSelect4.FetchData()
		RcdFound113 = 0
		ScanLoadItems()
	End Sub


	''' <summary>
	''' Advances the reader and copies the new row into rowItems; HasMoreRows is set by hand because
	''' ScanLoadItems tests it rather than Read's result.
	''' </summary>
	Private Sub ScanNextItems

		cmItemsSelect4.HasMoreRows = ItemsSelect4.Read
		RcdFound113 = 0
		ScanLoadItems()

	End Sub


	''' <summary>
	''' Advances without copying columns, so rowItems keeps the last loaded values until
	''' LoadDataItems calls ScanLoadItems for the row it stops on.
	''' </summary>
	Private Sub SkipNextItems

		cmItemsSelect4.HasMoreRows = ItemsSelect4.Read
		RcdFound113 = 0
		If cmItemsSelect4.HasMoreRows Then
			RcdFound113 = 1
		End If

	End Sub


	''' <summary>
	''' Copies the reader's current row into rowItems and sets RcdFound113 to 1; when no row remains
	''' it changes nothing, so RcdFound113 keeps the 0 its caller set.
	''' </summary>
	Private Sub ScanLoadItems

		Gx_mode = StatementType.Select
		If cmItemsSelect4.HasMoreRows Then
			RcdFound113 = 1
			Me.rowItems("ItemGUID") = dsDefault.Db.GetGuidNE(ItemsSelect4, (0))
			Me.rowItems("IsSaleable") = dsDefault.Db.GetBoolean(ItemsSelect4, (1))
			Me.rowItems("IsConsultationType") = dsDefault.Db.GetBoolean(ItemsSelect4, (2))
			Me.rowItems("GSTApplicable") = dsDefault.Db.GetBoolean(ItemsSelect4, (3))
			Me.rowItems("SellPriceIncludesGST") = dsDefault.Db.GetBoolean(ItemsSelect4, (4))
			Me.rowItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(ItemsSelect4, (5))
			Me.rowItems("ItemCode") = dsDefault.Db.GetStringNE(ItemsSelect4, (6))
			Me.rowItems("ItemDescription") = dsDefault.Db.GetStringNE(ItemsSelect4, (7))
			Me.rowItems("ItemLongDescription") = dsDefault.Db.GetString(ItemsSelect4, (8))
			Me.rowItems("ItemSellPrice") = dsDefault.Db.GetDecimal(ItemsSelect4, (9))
			Me.rowItems("DefaultConsultationDuration") = dsDefault.Db.GetInt32(ItemsSelect4, (10))
			Me.rowItems("AccountGUID") = dsDefault.Db.GetGuidNE(ItemsSelect4, (11))
		End If

	End Sub


	''' <summary>
	''' Closes the scan reader; LoadDataItems calls this on every path after its loops.
	''' </summary>
	Private Sub ScanEndItems

		ItemsSelect4.Close

	End Sub


	''' <summary>
	''' Raises ItemsUpdating before the statement is built, so handlers see the row before its
	''' values are read.
	''' </summary>
	Private Sub AfterConfirmItems


		OnItemsUpdating(New ItemsEventArgs(Me.rowItems, Gx_mode))

	End Sub


	''' <summary>
	''' A new row from the Items table has that table's schema and defaults but stays detached until
	''' AddRowItems adds it.
	''' </summary>
	Private Sub CreateNewRowItems

		rowItems = ItemsSet.Items.NewItemsRow


	End Sub


	''' <summary>
	''' Loads rows of the whole table into ItemsSet, skipping startRow rows and adding at most
	''' maxRows.
	''' </summary>
	Private Sub LoadChildItems(ByVal startRow As Integer, ByVal maxRows As Integer)

		CreateNewRowItems
		Dim oldEnforceConstraints As Boolean = ItemsSet.EnforceConstraints
		' BeginLoadData suspends notifications, index maintenance and constraints during the bulk
		' add; EndLoadData turns them back on and checks the constraints.
		ItemsSet.Items.BeginLoadData
		ScanStartItems(startRow, maxRows)
		LoadDataItems(startRow, maxRows)
		ItemsSet.Items.EndLoadData
		ItemsSet.EnforceConstraints = oldEnforceConstraints

	End Sub


	''' <summary>
	''' Skips startRow rows, then adds up to maxRows rows. With ten rows, startRow 2 and maxRows 3,
	''' the reader starts on row 1 and two skips reach row 3. Rows 3, 4 and 5 are then added, and
	''' row 6, already read into a new detached row, is dropped when count reaches 3.
	''' </summary>
	Private Sub LoadDataItems(ByVal startRow As Integer, ByVal maxRows As Integer)
		While (RcdFound113 <> 0) AndAlso startRow > 0
			startRow = startRow - 1
			SkipNextItems
		End While
		Dim count As Integer = 0
		If RcdFound113 <> 0 Then
			ScanLoadItems
			' A maxRows of -1 never equals count, so the loop runs until the rows run out; a
			' maxRows of 0 adds nothing.
			While (RcdFound113 <> 0) AndAlso (count <> maxRows)
				count = count + 1
				LoadRowItems
				' A fresh row is needed after each add, because the added row now belongs to the
				' table and the next ScanNextItems writes into rowItems.
				CreateNewRowItems
				ScanNextItems
			End While
		End If
		' Running out of rows leaves RcdFound113 at 0, so it is set back to 1 whenever any row was
		' added; FillByItemGUID reads it.
		If count > 0 Then
			RcdFound113 = 1
		End If
		ScanEndItems

	End Sub


	''' <summary>
	''' Loads the rows matching the ItemGUID already set on rowItems.
	''' </summary>
	Private Sub LoadByItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

		Dim oldEnforceConstraints As Boolean = ItemsSet.EnforceConstraints
		ItemsSet.Items.BeginLoadData
		ScanByItemGUID(startRow, maxRows)
		LoadDataItems(startRow, maxRows)
		ItemsSet.Items.EndLoadData
		ItemsSet.EnforceConstraints = oldEnforceConstraints

	End Sub


	''' <summary>
	''' Loads the rows matching the AccountGUID already set on rowItems, with the same skip and
	''' limit rules as LoadChildItems.
	''' </summary>
	Private Sub LoadByAccountGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

		Dim oldEnforceConstraints As Boolean = ItemsSet.EnforceConstraints
		ItemsSet.Items.BeginLoadData
		ScanByAccountGUID(startRow, maxRows)
		LoadDataItems(startRow, maxRows)
		ItemsSet.Items.EndLoadData
		ItemsSet.EnforceConstraints = oldEnforceConstraints

	End Sub


	Private Sub AddRowItems

		ItemsSet.Items.AddItemsRow(rowItems)

	End Sub

	''' <summary>
	''' Disposes only the DataStore; other fields keep their values and can still be read
	''' afterwards.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose
	End Sub

	''' <summary>
	''' Resets the per-operation fields and loads both resource managers; the original-value fields
	''' get placeholder objects until ReadRowItems fills them.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		RcdFound113 = 0
		scmdbuf = ""
		recordCount = 0
		_Gxremove = False
		m__IsSaleableOriginal = New Object
		m__IsConsultationTypeOriginal = New Object
		m__GSTApplicableOriginal = New Object
		m__SellPriceIncludesGSTOriginal = New Object
		m__ConsultationTypeColourOriginal = New Object
		m__ItemCodeOriginal = New Object
		m__ItemDescriptionOriginal = New Object
		m__ItemLongDescriptionOriginal = New Object
		m__ItemSellPriceOriginal = New Object
		m__DefaultConsultationDurationOriginal = New Object
		m__AccountGUIDOriginal = New Object
		IsModified = 0
		m_WhereString = ""
		' Picks up a transaction stored in the current thread's named data slot, so a transaction
		' placed there on the same thread is used by this adapter.
		If Me.Transaction Is Nothing Then
			Me.Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

	''' <summary>
	''' Signature shared by ItemsUpdating and ItemsUpdated; the sender is always the adapter.
	''' </summary>
	Public Delegate Sub ItemsUpdateEventHandler(ByVal sender As Object, ByVal e As ItemsEventArgs)


End Class 'ItemsDataAdapter

End Namespace
