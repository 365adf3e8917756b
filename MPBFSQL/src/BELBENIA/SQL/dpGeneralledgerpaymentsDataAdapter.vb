' Loads GeneralLedgerPayment rows whose GLGUID equals an invoice GUID into a typed
' GeneralLedgerPaymentDataSet, and counts such rows. The Fill and FillPage overloads end in the
' forms taking a GUID, which reset state, store the GUID in AV8Invoice and the cached fill
' parameter, rebuild the order text and call executePrivate. executePrivate builds a full, TOP or
' ROW_NUMBER query, copies each row into the typed set and disposes the store. The overloads
' without a GUID reuse the one last cached, so a GUID overload or GetRecordCount must run first;
' writing back is not supported.
Imports System.Data.Common
Imports Deklarit.Data
Imports System.Resources
Imports System.Configuration
Imports System
Imports System.Reflection
Namespace MPBF.SQL
Public Class dpGeneralLedgerPaymentsDataAdapter
	Implements System.Data.IDataAdapter
	Implements IdpGeneralLedgerPaymentsDataAdapter

	Private dpGeneralLedgerPaymentsSet As GeneralLedgerPaymentDataSet
	Private daCurrentTransaction As IDbTransaction

#Region "Accessing Tabular Data  Data Handlers"
	Enum Attribute
		GeneralLedgerPaymentGUID
		GLGUID
		GLPaymentForGLGUID
		AmountPaid
		GeneralLedgerPaymentGST
	End Enum

	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(orderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(orderAttributeName)
		End Sub
	End Class

	''' <summary>
	''' Indexed by the Attribute enum, so entries must follow its member order; TM1 is the alias
	''' both queries give GeneralLedgerPayment.
	''' </summary>
	Private Shared attributeNames As String() = New String() {"TM1.[GeneralLedgerPaymentGUID]", "TM1.[GLGUID]", "TM1.[GLPaymentForGLGUID]", "TM1.[AmountPaid]", "TM1.[GeneralLedgerPaymentGST]"}


	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList

	Private fillDataParameters() As DbParameter
	Private rowGeneralLedgerPayment As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow
	Private m_RecordCount As Integer
	Dim m_AmountPaid As Decimal
	Dim m_GeneralLedgerPaymentGST As Decimal
	Private scmdbuf As String
	Private m_WhereString As String
	Private sWhereSep As String

	''' <summary>
	''' Each flag is handed to the column read in executePrivate and checked right after to choose
	''' DBNull over the value field.
	''' </summary>
	Dim m__GeneralLedgerPaymentGUIDIsNull As Boolean
	Dim m__GLGUIDIsNull As Boolean
	Dim m__GLPaymentForGLGUIDIsNull As Boolean
	Dim m__AmountPaidIsNull As Boolean
	Dim m__GeneralLedgerPaymentGSTIsNull As Boolean

	Dim AV8Invoice As [Guid]
	Dim m_GeneralLedgerPaymentGUID As [Guid]
	Dim m_GLGUID As [Guid]
	Dim m_GLPaymentForGLGUID As [Guid]
	Private dsDefault As DataStore

	Private resourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager

	Private connDefault As ReadWriteConnection
	Private cmGeneralLedgerPaymentSelect1 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect1 As IDataReader
	Private cmGeneralLedgerPaymentSelect2 As ReadWriteCommand
	Private GeneralLedgerPaymentSelect2 As IDataReader


	''' <summary>
	''' The store is created once here and shared by later calls; the default order is built before
	''' GetOrderString reads it.
	''' </summary>
	Sub New()
		dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Generalledgerpayment()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	Public Property Transaction() As IDbTransaction Implements IdpGeneralLedgerPaymentsDataAdapter.Transaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	Public Property Order() As ArrayList Implements IdpGeneralLedgerPaymentsDataAdapter.Order
		Get
			Return orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim Order As OrderAttribute
		Dim s As String = ""
		Dim OrderBy As String = ""
		' With the default order (GLGUID, GeneralLedgerPaymentGUID, both ascending) and True this
		' returns " ORDER BY  TM1.[GLGUID],  TM1.[GeneralLedgerPaymentGUID]"; with False each
		' column gets " DESC". An entry stored as descending gets " DESC" only under True, so the
		' False string reverses every direction.
		If ListOrder.Count > 0 Then OrderBy = " ORDER BY "
		For Each Order In ListOrder
			If Order.OrderAttributeAscending = AscendingOrder Then
				s = s + OrderBy + " " + Order.OrderAttributeString
			Else
				s = s + OrderBy + " " + Order.OrderAttributeString + " DESC"
			End If
			OrderBy = ", "
		Next
		Return s
	End Function

	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' The getter reports Passthrough and the setter discards its value;
			' MissingSchemaAction below works the same way with Ignore.
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on each read, so mappings added to it are not
			' kept and the fill code uses none.
			Return New DataTableMappingCollection
		End Get
	End Property

	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		' Returns the tables the DataSet already holds without adding schema; schemaType is not
		' read, and a DataSet with no tables yields an empty array.
		Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		' The adapter only reads; any write-back through IDataAdapter fails here.
		Throw New InvalidOperationException
	End Function
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		' Built lazily from the SqlClient provider factory as one Guid parameter named
		' InvoiceGUID, whose Value stays unset until SetFillParameters stores a GUID.
		If fillDataParameters Is Nothing Then
			Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim InvoiceGUIDParameter As DbParameter = factory.CreateParameter
			InvoiceGUIDParameter.ParameterName = "InvoiceGUID"
			InvoiceGUIDParameter.DbType = DbType.Guid
			fillDataParameters = New DbParameter() {InvoiceGUIDParameter}
		End If
		Return fillDataParameters
	End Function
	''' <summary>
	''' The array is created on the first call, and every call stores its value in the cached
	''' parameter. The query itself reads its GUID from AV8Invoice.
	''' </summary>
	Private Sub SetFillParameters(ByVal invoiceGUID As [Guid])
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = invoiceGUID
	End Sub
	Overloads Overridable Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal invoiceGUID As [Guid]) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.Fill
		' Must run first: it resets AV8Invoice and the null flags that the lines below and
		' executePrivate depend on.
		Initialize()
		Try
			' The connection joins the current transaction, which Initialize may have taken from
			' the thread's named data slot.
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			dpGeneralLedgerPaymentsSet = dataSet
			SetFillParameters(invoiceGUID)
			AV8Invoice = invoiceGUID
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			' maxRows -1 selects the unpaged query, and the read loop's count never equals -1, so
			' every matching row is loaded.
			executePrivate(0, -1)
		Finally
			' Runs Cleanup even when the query throws; on success executePrivate has already
			' called it.
			Cleanup()
		End Try
		Return 0
	End Function

	Overloads Overridable Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal invoiceGUID As [Guid], ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.FillPage
		Initialize()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			dpGeneralLedgerPaymentsSet = dataSet
			SetFillParameters(invoiceGUID)
			AV8Invoice = invoiceGUID
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try
		Return 0
	End Function
	''' <summary>
	''' Stores the GUID in the cached parameter, so the overloads without a GUID can use it
	''' afterwards; Initialize is not called, so filter and transaction come from earlier settings.
	''' </summary>
	Overloads Overridable Function GetRecordCount(ByVal invoiceGUID As [Guid]) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.GetRecordCount
		Try
			SetFillParameters(invoiceGUID)
			GetRecordCount = GetInternalRecordCount(invoiceGUID)
		Finally
			Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount(ByVal invoiceGUID As [Guid]) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Same filter and GLGUID condition as executePrivate but no ORDER BY, so it counts the
		' rows an unpaged Fill selects.
		Dim whereString As String = " WHERE " + filterString + "  TM1.[GLGUID] = @InvoiceGUID"
		scmdbuf = "SELECT COUNT(*) FROM [GeneralLedgerPayment] TM1" + whereString + "  "
		cmGeneralLedgerPaymentSelect1 = connDefault.GetCommand(scmdbuf, False)
		If cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceGUID", DbType.[Guid]))
		End If
		cmGeneralLedgerPaymentSelect1.SetParameter(0, invoiceGUID)
		cmGeneralLedgerPaymentSelect1.ErrorMask = cmGeneralLedgerPaymentSelect1.ErrorMask Or ErrorMask.CustomException
		GeneralLedgerPaymentSelect1 = cmGeneralLedgerPaymentSelect1.FetchData()
		' A NULL count is read as 0.
		If GeneralLedgerPaymentSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = CInt(GeneralLedgerPaymentSelect1.GetInt32((0)))
		End If
		GeneralLedgerPaymentSelect1.Close()
		Return m_RecordCount
	End Function

	''' <summary>
	''' A DataSet that is not a GeneralLedgerPaymentDataSet is filled through a new one and
	''' merged.
	''' </summary>
	Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.Fill, System.Data.IDataAdapter.Fill
		dpGeneralLedgerPaymentsSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)
		If Not dpGeneralLedgerPaymentsSet Is Nothing Then
			' Both branches return 0, not a row count; the typed path goes to the overload without
			' a GUID, which needs a GUID cached earlier.
			Return Fill(dpGeneralLedgerPaymentsSet)
		Else
			dpGeneralLedgerPaymentsSet = New GeneralLedgerPaymentDataSet
			Fill(dpGeneralLedgerPaymentsSet)
			dataSet.Merge(dpGeneralLedgerPaymentsSet)
			Return 0
		End If

	End Function

	Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.FillPage
		dpGeneralLedgerPaymentsSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)
		If Not dpGeneralLedgerPaymentsSet Is Nothing Then
			Return FillPage(dpGeneralLedgerPaymentsSet, startRow, maxRows)
		Else
			dpGeneralLedgerPaymentsSet = New GeneralLedgerPaymentDataSet
			FillPage(dpGeneralLedgerPaymentsSet, startRow, maxRows)
			dataSet.Merge(dpGeneralLedgerPaymentsSet)
			Return 0
		End If
	End Function

	Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.Fill
		If Not fillDataParameters Is Nothing Then
			' The GUID is recovered by parsing the cached parameter value as text; if the array
			' was never created, ArgumentException is thrown.
			Fill(dataSet, New Global.System.Guid(fillDataParameters(0).Value.ToString))
		Else
			Throw New System.ArgumentException
		End If
		Return 0
	End Function
	Overridable Overloads Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, New Global.System.Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
		Else
			Throw New System.ArgumentException
		End If
		Return 0
	End Function

	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		' The filter text sits between WHERE and the GLGUID condition, so the invoice condition
		' applies in every branch below.
		m_WhereString = " WHERE " + filterString + "  TM1.[GLGUID] = @InvoiceGUID"
		' maxRows below 0 means no limit; 0 or more gives TOP for a first page or a ROW_NUMBER
		' window for later pages, e.g. startRow 0 and maxRows 10 give SELECT TOP 10.
		If (maxRows >= 0) Then
			If (startRow = 0) Then
				scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[GeneralLedgerPaymentGUID], TM1.[GLGUID], TM1.[GLPaymentForGLGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST]  FROM [GeneralLedgerPayment] TM1" + m_WhereString + "" + orderString + ""
			Else
				If (m_WhereString.TrimEnd() = "".TrimEnd()) Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If
				' ROW_NUMBER counts from 1, so the window is startRow+1 to startRow+maxRows:
				' startRow 20, maxRows 10 gives rows 21 to 30. SQL Server requires ORDER BY inside
				' OVER, so this branch needs a non-empty Order list.
				scmdbuf = " SELECT * FROM ( SELECT  TM1.[GeneralLedgerPaymentGUID], TM1.[GLGUID], TM1.[GLPaymentForGLGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], ROW_NUMBER() OVER  ( " + orderString + " ) AS DK_PAGENUM   FROM [GeneralLedgerPayment] TM1 " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + ((startRow + 1).ToString()) + " AND " + ((startRow + maxRows).ToString())
			End If
		Else
			scmdbuf = "SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[GLGUID], TM1.[GLPaymentForGLGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST] FROM [GeneralLedgerPayment] TM1" + m_WhereString + "" + orderString + " "
		End If
		cmGeneralLedgerPaymentSelect2 = connDefault.GetCommand(scmdbuf, False)
		' Added only when the command has no parameters, so index 0 in SetParameter refers to it.
		If cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Count = 0 Then
			cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceGUID", DbType.[Guid]))
		End If
		cmGeneralLedgerPaymentSelect2.SetParameter(0, AV8Invoice)
		cmGeneralLedgerPaymentSelect2.ErrorMask = cmGeneralLedgerPaymentSelect2.ErrorMask Or ErrorMask.CustomException
		GeneralLedgerPaymentSelect2 = cmGeneralLedgerPaymentSelect2.FetchData()
		Dim Count As Integer = 0
		' The first row is read before Read is called, so the loop relies on FetchData having
		' positioned the reader and set HasMoreRows; Count stops it after maxRows rows.
		While cmGeneralLedgerPaymentSelect2.HasMoreRows AndAlso Count <> maxRows
			m_GeneralLedgerPaymentGUID = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect2, 0, m__GeneralLedgerPaymentGUIDIsNull)
			m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerPaymentSelect2, 1, m__GLGUIDIsNull)
			m_GLPaymentForGLGUID = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect2, 2, m__GLPaymentForGLGUIDIsNull)
			m_AmountPaid = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect2, 3, m__AmountPaidIsNull)
			m_GeneralLedgerPaymentGST = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect2, 4, m__GeneralLedgerPaymentGSTIsNull)
			' The row comes from the target table and gets DBNull in every column whose read
			' reported NULL before it is added.
			rowGeneralLedgerPayment = dpGeneralLedgerPaymentsSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow
			rowGeneralLedgerPayment("GeneralLedgerPaymentGUID") = IIf(m__GeneralLedgerPaymentGUIDIsNull, Convert.DBNull, m_GeneralLedgerPaymentGUID)
			rowGeneralLedgerPayment("GLGUID") = IIf(m__GLGUIDIsNull, Convert.DBNull, m_GLGUID)
			rowGeneralLedgerPayment("GLPaymentForGLGUID") = IIf(m__GLPaymentForGLGUIDIsNull, Convert.DBNull, m_GLPaymentForGLGUID)
			rowGeneralLedgerPayment("AmountPaid") = IIf(m__AmountPaidIsNull, Convert.DBNull, m_AmountPaid)
			rowGeneralLedgerPayment("GeneralLedgerPaymentGST") = IIf(m__GeneralLedgerPaymentGSTIsNull, Convert.DBNull, m_GeneralLedgerPaymentGST)
			AddRowGeneralledgerpayment()
			Count += 1
			cmGeneralLedgerPaymentSelect2.HasMoreRows = GeneralLedgerPaymentSelect2.Read()
		End While
		GeneralLedgerPaymentSelect2.Close()
		Cleanup()
	End Sub

	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	Private Sub AddRowGeneralledgerpayment()
		dpGeneralLedgerPaymentsSet.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(rowGeneralLedgerPayment)
		' Marking the new row Unchanged keeps loaded rows out of GetChanges, so they do not appear
		' as pending inserts.
		rowGeneralLedgerPayment.AcceptChanges()
	End Sub

	Public Property Filter() As String Implements IdpGeneralLedgerPaymentsDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			' The built string is cached here and read by both the count query and executePrivate;
			' the raw condition is kept only for the getter.
			filterString = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	Private Sub Init_order_Generalledgerpayment()
		Order = New ArrayList
		' The WHERE clause fixes GLGUID to one value, so GeneralLedgerPaymentGUID follows it to
		' fix the order of rows within an invoice.
		Order.Add(New OrderAttribute(Attribute.GLGUID, True))
		Order.Add(New OrderAttribute(Attribute.GeneralLedgerPaymentGUID, True))
	End Sub

	Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function

	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		AV8Invoice = [Guid].Empty
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		sWhereSep = ""

		m__GeneralLedgerPaymentGUIDIsNull = False
		m_GeneralLedgerPaymentGUID = [Guid].Empty
		m__GLGUIDIsNull = False
		m_GLGUID = [Guid].Empty
		m__GLPaymentForGLGUIDIsNull = False
		m_GLPaymentForGLGUID = [Guid].Empty
		m__AmountPaidIsNull = False
		m_AmountPaid = 0
		m__GeneralLedgerPaymentGSTIsNull = False
		m_GeneralLedgerPaymentGST = 0

		' A transaction in the thread's named slot is used only when none was set; once
		' non-Nothing it is kept for later calls.
		If Transaction Is Nothing Then
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub

#End Region
End Class
End Namespace
