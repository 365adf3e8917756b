#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlServerCe

Imports Deklarit.Data


#End Region

Namespace MPBF.SQLCE

	''' <summary>
	''' DataAdapter class for table(s): GeneralLedger, 
	''' </summary>
	Public Class dpInvoiceListDataAdapter
		Implements IdpInvoiceListDataAdapter
		Implements IDataAdapter

		''' <summary>
		''' Attribute Names
		''' </summary>
		Enum Attribute
			GLGUID
			GLID
		End Enum

		''' <summary>
		''' Entries are indexed by the Attribute enum value, so their order must match the enum:
		''' GLGUID at 0 and GLID at 1. A new attribute needs its name added here at the same
		''' position.
		''' </summary>
		Private Shared attributeNames() As String = _
		 New String() { _
		 "[GLGUID]", _
		 "[GLID]" _
		 }	
		''' <summary>
		''' Inner Class to support Order Statements
		''' </summary>
		Public Class OrderAttribute

			Public OrderAttributeName As dpInvoiceListDataAdapter.Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String

			''' <summary>
			''' Constructor, Set required values 
			''' </summary>
			Public Sub New(ByVal orderAttrName As dpInvoiceListDataAdapter.Attribute, _
					ByVal orderAttrAscending As Boolean)
				OrderAttributeName = orderAttrName
				OrderAttributeAscending = orderAttrAscending
				' Looks up the bracketed column name by enum position. A value outside the enum
				' throws IndexOutOfRangeException.
				OrderAttributeString = attributeNames(OrderAttributeName)
			End Sub

			''' <summary>
			''' Constructor, default Ascending for Order Statement
			''' </summary>
			Public Sub New(ByVal orderAttrName As dpInvoiceListDataAdapter.Attribute)
				OrderAttributeName = orderAttrName
				OrderAttributeAscending = True
				OrderAttributeString = attributeNames(OrderAttributeName)
			End Sub

		End Class

		''' <summary>
		''' Attributes  
		''' </summary>
		Dim filterCondition As String
		Dim filterString As String
		Dim filterStringCond As String
		Dim orderString As String
		Dim reverseOrderString As String
		Dim orderArray As ArrayList
		Dim fillDataParameters() As SqlCeParameter
		Dim rowGeneralLedger As dpInvoiceListDataSet.GeneralLedgerRow
		Private m_RecordCount As Integer
		Private m_GLID As Integer
		Private m_GLTransactionTypeID As Integer

		Private scmdbuf As String
		Private m_WhereString As String
		Private m__GLGUIDIsNull As Boolean
		Private m__GLIDIsNull As Boolean
		Private m__GLTransactionTypeIDIsNull As Boolean

		Private dpInvoiceListSet As dpInvoiceListDataSet
		Private m_GLGUID As Guid
		Private dsDefault As DataStore
		Private daCurrentTransaction As IDbTransaction
		Private resourceMgr As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		Private connDefault As ReadWriteConnection
		Private cmGeneralLedgerSelect1 As ReadWriteCommand
		Private GeneralLedgerSelect1 As IDataReader
		Private cmGeneralLedgerSelect2 As ReadWriteCommand
		Private GeneralLedgerSelect2 As IDataReader
#Region " Constructor "

		''' <remarks>
		''' Constructor, 
		''' A DataStore is created.
		''' </remarks>
		Public Sub New()
			MyBase.New()
			' One DataStore is created per adapter, from the configured connection string and the
			' named transaction slot.
			dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			Init_order_Generalledger()
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
		End Sub

#End Region

		''' <summary>
		''' Transaction
		''' A Transaction can be passed upon the Adapter.
		''' 
		''' Starting and committing the Transaction has to be
		''' done outside the DataAdapter.
		''' </summary>
		Public Property Transaction() As IDbTransaction Implements IdpInvoiceListDataAdapter.Transaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property

		''' <summary>
		''' Order 
		''' An option to let the Adapter create an ORDER statement.
		''' </summary>
		Public Property Order() As ArrayList Implements IdpInvoiceListDataAdapter.Order
			Get
				Return orderArray
			End Get
			Set(ByVal Value As ArrayList)
				orderArray = Value
			End Set
		End Property

		''' <summary>
		''' Builds the ORDER BY clause from OrderAttribute items. Passing AscendingOrder False
		''' inverts every direction. Example: [GLID asc, GLGUID desc] gives " ORDER BY  [GLID],
		''' [GLGUID] DESC" for True and " ORDER BY  [GLID] DESC,  [GLGUID]" for False. An empty list
		''' gives "". A Nothing list throws, and items of another type fail the cast in For Each.
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim retValue As String
			Dim orderAttr As dpInvoiceListDataAdapter.OrderAttribute
			retValue = ""

			Dim prefix As String = ""
			If ListOrder.Count > 0 Then
				prefix = " ORDER BY "
			End If

			For Each orderAttr In ListOrder
				If orderAttr.OrderAttributeAscending = AscendingOrder Then
					retValue &= prefix & " " & orderAttr.OrderAttributeString
				Else
					retValue &= prefix & " " & orderAttr.OrderAttributeString & " DESC"
				End If
				' Only the first item carries ORDER BY. Every later item is joined with a comma.
				prefix = ", "
			Next
			GetOrderString = retValue

		End Function

		'Implementation of the parts of the DataAdapter interface, that are not implemented here.

		Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
			Get
				' The getter always returns Passthrough and the setter ignores the value.
				' MissingSchemaAction below works the same way with Ignore.
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As MissingMappingAction)
			End Set
		End Property

		Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As MissingSchemaAction)
			End Set
		End Property

		Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
				' A new empty collection is returned on every read, and the adapter keeps nothing
				' that is added to it.
				TableMappings = New System.Data.Common.DataTableMappingCollection()
			End Get
		End Property

		Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
			Dim a(dataSet.Tables.Count - 1) As DataTable

			dataSet.Tables.CopyTo(a, 0)
			FillSchema = a

		End Function

		Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
			' The adapter is read-only, so Update always throws.
			Throw New InvalidOperationException
		End Function

		Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			' Returns an empty array, not Nothing, when no parameters were set.
			If fillDataParameters Is Nothing Then
				System.Array.Resize(fillDataParameters, 0)
			End If

			GetFillParameters = fillDataParameters
		End Function

		Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpInvoiceListDataAdapter.Fill

			' A typed set is filled directly. Any other DataSet gets a temporary typed set that is
			' filled and then merged into it.
			dpInvoiceListSet = TryCast(dataSet, dpInvoiceListDataSet)
			If Not dpInvoiceListSet Is Nothing Then
				Fill = Fill(dpInvoiceListSet)
			Else
				dpInvoiceListSet = New dpInvoiceListDataSet
				Fill(dpInvoiceListSet)
				dataSet.Merge(dpInvoiceListSet)
				' The result is always 0 here, not the number of rows merged.
				Fill = 0
			End If
		End Function

		''' <remarks>
		''' Retrieves rows from the datasource and fills the DataSet.
		''' It starts with setting some parameters, such as
		''' - The internal sorting string
		''' - SelectStatement
		''' - Defining the Connection and Command object
		''' - Defining the Command object
		''' - Fill the DataReader
		''' 
		''' if specified (parameter startRow>=0, maxRows>=0) only selected rows will be provided
		''' </remarks>
		Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpInvoiceListDataAdapter.FillPage
			dpInvoiceListSet = TryCast(dataSet, dpInvoiceListDataSet)
			If Not dpInvoiceListSet Is Nothing Then
				FillPage = FillPage(dpInvoiceListSet, startRow, maxRows)
			Else
				dpInvoiceListSet = New dpInvoiceListDataSet
				FillPage(dpInvoiceListSet, startRow, maxRows)
				dataSet.Merge(dpInvoiceListSet)
				FillPage = 0
			End If
		End Function

		''' <remarks>
		''' Retrieves rows from the datasource and fills the DataSet.
		''' It starts with setting some parameters, such as
		''' - The internal sorting string
		''' - SelectStatement
		''' - Defining the Connection and Command object
		''' - Defining the Command object
		''' - Fill the DataReader
		''' </remarks>
		Public Overridable Function Fill(ByVal dataSet As dpInvoiceListDataSet) As Integer Implements IdpInvoiceListDataAdapter.Fill
			' Initialize resets the per-row state and picks up the thread's transaction before the
			' connection is taken.
			Initialize()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				dpInvoiceListSet = CType(dataSet, dpInvoiceListDataSet)
				rowGeneralLedger = dpInvoiceListSet.GeneralLedger.NewGeneralLedgerRow()

				' The order strings are rebuilt on every fill, so changes made to Order after
				' construction take effect.
				orderString = GetOrderString(Order, True)
				reverseOrderString = GetOrderString(Order, False)

				' With startRow 0 and maxRows -1, no rows are skipped and NumRows never equals -1,
				' so every matching row is loaded.
				executePrivate(0, -1)

			Finally
				' Cleanup runs even when the query throws.
				Cleanup()
			End Try
			Fill = 0
		End Function

		''' <remarks>
		''' Retrieves rows from the datasource and fills the DataSet.
		''' It starts with setting some parameters, such as
		''' - The internal sorting string
		''' - SelectStatement
		''' - Defining the Connection and Command object
		''' - Defining the Command object
		''' - Fill the DataReader
		''' 
		''' only selected rows will be provided
		''' </remarks>
		Public Overridable Function FillPage(ByVal dataSet As dpInvoiceListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpInvoiceListDataAdapter.FillPage
			Initialize()

			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				dpInvoiceListSet = CType(dataSet, dpInvoiceListDataSet)
				rowGeneralLedger = dpInvoiceListSet.GeneralLedger.NewGeneralLedgerRow()

				orderString = GetOrderString(Order, True)
				reverseOrderString = GetOrderString(Order, False)

				' Skipped rows are still fetched, on the client. Example: startRow 20 and maxRows
				' 10 read 30 rows and add rows 21 to 30. A negative startRow skips none, maxRows 0
				' adds none, and a negative maxRows adds all remaining rows.
				executePrivate(startRow, maxRows)

			Finally
				Cleanup()
			End Try
			FillPage = 0
		End Function

		''' <summary>
		''' RecordCount 
		''' Returns the number of Records returned upon a executed SELECT COUNT(*) statement.
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements IdpInvoiceListDataAdapter.GetRecordCount
			Try
				GetRecordCount = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
		End Function

		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' The count uses Filter and the fixed transaction-type condition, as the fill does.
			' It therefore matches the number of rows a filtered fill loads.
			Dim strFilterNoCondition As String = " WHERE " & filterString & "  [GLTransactionTypeID] = 2"
			scmdbuf = "SELECT COUNT(*) FROM [GeneralLedger]" & strFilterNoCondition & "  "
			cmGeneralLedgerSelect1 = connDefault.GetNewCommand(scmdbuf, False)

			cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or ErrorMask.Read_NoData
			GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()

			' A NULL count is treated as 0.
			If GeneralLedgerSelect1.IsDBNull(0) Then
				m_RecordCount = 0
			Else
				m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
			End If
			GeneralLedgerSelect1.Close()

			GetInternalRecordCount = m_RecordCount
		End Function

		''' <remarks>
		''' Retrieves rows from the datasource and fills the DataSet.
		''' It starts with setting some parameters, such as
		''' - The internal sorting string
		''' - SelectStatement
		''' - Defining the Connection and Command object
		''' - Defining the Command object
		''' - Fill the DataReader
		''' 
		''' if specified (parameter startRow>=0, maxRows>=0) only selected rows will be provided
		''' </remarks>
		Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

			'build the WHERE string
			m_WhereString = " WHERE " & filterString & "  [GLTransactionTypeID] = 2"
			' The GLTransactionTypeID = 2 condition is always in the WHERE clause. filterString is
			' placed in front of it, and an unset filter adds nothing, because concatenating
			' Nothing yields "".
			scmdbuf = "SELECT [GLGUID], [GLID], [GLTransactionTypeID] FROM [GeneralLedger]" & m_WhereString & " " & orderString & "  "

			cmGeneralLedgerSelect2 = connDefault.GetNewCommand(scmdbuf, False)
			cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or ErrorMask.Read_NoData
			GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()

			Dim NumRows As Integer
			' Paging walks the reader rather than using an offset in SQL.
			While cmGeneralLedgerSelect2.HasMoreRows AndAlso startRow > 0
				startRow -= 1
				cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
			End While

			NumRows = 0
			While cmGeneralLedgerSelect2.HasMoreRows AndAlso NumRows <> maxRows

				' GLTransactionTypeID is read, but only GLGUID and GLID are copied into the row.
				m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__GLGUIDIsNull)
				m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 1, m__GLIDIsNull)
				m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 2, m__GLTransactionTypeIDIsNull)

				rowGeneralLedger = dpInvoiceListSet.GeneralLedger.NewGeneralLedgerRow()
				' NULL columns are stored as DBNull rather than as the Guid.Empty or 0 held in the
				' fields.
				rowGeneralLedger("GLGUID") = IIf(m__GLGUIDIsNull, System.Convert.DBNull, m_GLGUID)
				rowGeneralLedger("GLID") = IIf(m__GLIDIsNull, System.Convert.DBNull, m_GLID)

				AddRowGeneralledger()

				NumRows += 1
				cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
			End While
			GeneralLedgerSelect2.Close()

			Cleanup()
		End Sub

		''' <summary>
		''' Close 
		''' Deallocate resources (do not use the Object anymore after calling Dispose)
		''' </summary>
		Protected Sub Cleanup()
			dsDefault.Dispose()
		End Sub

		''' <remarks>
		''' Add a new row in the DataSet.
		''' </remarks>
		Private Sub AddRowGeneralledger()

			dpInvoiceListSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
			' Marks each loaded row Unchanged, so rows read from the database do not appear as
			' pending inserts.
			rowGeneralLedger.AcceptChanges()
		End Sub

		''' <remarks>
		''' Filter Property
		''' A filter as a string can be set as a Filter
		''' </remarks>
		Public Property Filter() As String Implements IdpInvoiceListDataAdapter.Filter
			Get
				Filter = filterCondition
			End Get
			Set(ByVal Value As String)
				filterCondition = Value
				filterString = QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property

		Private Sub Init_order_Generalledger()
			Order = New ArrayList()
		End Sub

		Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
			Return attributeNames(attr)
		End Function

		Private Sub Initialize()
			resourceMgr = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

			scmdbuf = ""
			m_WhereString = ""
			m_RecordCount = 0
			m__GLGUIDIsNull = False
			m_GLGUID = System.Guid.Empty
			m__GLIDIsNull = False
			m_GLID = 0
			m__GLTransactionTypeIDIsNull = False
			m_GLTransactionTypeID = 0

			' A Transaction set explicitly takes precedence. Otherwise the one in the thread's
			' named data slot is used, which may be Nothing.
			If Transaction Is Nothing Then
				Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot( _
					   DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub

	End Class

End Namespace
