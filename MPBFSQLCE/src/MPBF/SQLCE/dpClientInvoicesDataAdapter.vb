' Loads ledger rows for one client and one transaction type, each joined to its client's friendly
' ID, into the GeneralLedger table of a dpClientInvoicesDataSet, and counts the same rows. Each
' Fill or FillPage call with arguments resets state through Initialize, stores its arguments
' through SetFillParameters, rebuilds the ORDER BY text from Order and hands off to
' executePrivate. executePrivate builds the SQL with the Filter text, skips and copies rows, and
' disposes the data store. The parameterless Fill and FillPage overloads replay the client and
' type last stored by GetRecordCount or by an argument-taking call. Writing back is not supported,
' because Update always throws.
Imports System.Data.SqlServerCe
Imports System.Security
Imports System.Security.Cryptography
Imports Deklarit.Data
Imports Deklarit.Configuration

Namespace MPBF.SQLCE

Public Class dpClientInvoicesDataAdapter
    Implements IDataAdapter, IdpClientInvoicesDataAdapter

	''' <summary>
	''' The typed set being filled. Every Fill and FillPage sets it before executePrivate adds rows
	''' to it.
	''' </summary>
	Private dpClientInvoicesSet As dpClientInvoicesDataSet
	
    ''' <summary>
    ''' Passed to GetReadWriteConnection. When it is Nothing, Initialize takes a transaction from
    ''' the thread's named data slot before a fill.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    '/* Filter condition */
    Dim filterCondition As String
    ''' <summary>
    ''' Written only by the Filter setter. filterStringCond is spliced into both the count and the
    ''' select WHERE clauses.
    ''' </summary>
    Dim filterString, filterStringCond As String
    Dim orderString, reverseOrderString As String
	Dim orderArray As ArrayList
	''' <summary>
	''' Keeps the client GUID at index 0 and the transaction type at index 1 between calls, the
	''' order that SetFillParameters and the parameterless fills rely on.
	''' </summary>
	Dim fillDataParameters() As SqlCeParameter
	Dim rowGeneralLedger As dpClientInvoicesDataSet.GeneralLedgerRow
	''' <summary>
	''' AV8ClientG and AV9GLTrans carry the arguments of the current fill into executePrivate, which
	''' binds them as the query parameters.
	''' </summary>
	Dim AV9GLTrans As Int32
	Dim m_RecordCount As Int32
    Dim m_GLID, m_GLTransactionTypeID As Int32
	Dim m_GLAmount As Decimal
	Dim scmdbuf As String
	Dim m_WhereString As String
	Dim m_GLTransactionDateTime As DateTime
	''' <summary>
	''' Each IsNull flag is set by the matching Db getter for the current reader row and decides
	''' whether that column is stored as DBNull.
	''' </summary>
	Dim m__ClientGUIDIsNull As Boolean
	Dim m__GLGUIDIsNull As Boolean
	Dim m__GLIDIsNull As Boolean
	Dim m__GLTransactionDateTimeIsNull As Boolean
	Dim m__GLAmountIsNull As Boolean
	Dim m__GLTransactionTypeIDIsNull As Boolean
	Dim m__FriendlyClientIDIsNull As Boolean
	Dim m_FriendlyClientID As String
	Dim AV8ClientG As Guid
    Dim m_ClientGUID, m_GLGUID As Guid

	''' <summary>
	''' A new empty collection is returned on each get, so mappings added to it have no effect.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection
		End Get
	End Property

	''' <summary>
	''' The setter discards its value, so the action stays Passthrough.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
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

	''' <summary>
	''' Returns the tables the dataset already holds, in collection order, without reading or
	''' changing any schema. An empty dataset gives an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataset As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim values(dataset.Tables.Count - 1) As DataTable

		dataset.Tables.CopyTo(values, 0)
		Return values
	End Function
	''' <summary>
	''' Rows are read-only, so saving changes through this adapter always fails.
	''' </summary>
	Public Overridable Function Update(ByVal dataset As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New InvalidOperationException
	End Function

	''' <summary>
	''' Each member's value indexes attributeNames, so the two lists must keep the same order.
	''' </summary>
	Enum Attribute
		ClientGUID
		GLGUID
		GLID
		GLTransactionDateTime
		GLAmount
		GLTransactionTypeID
		FriendlyClientID
	End Enum

	''' <summary>
	''' Qualified column names, where T1 is GeneralLedger and T2 is Client, matching the aliases in
	''' the generated SQL.
	''' </summary>
	Private Shared attributeNames() As String = { _
	"T1.[ClientGUID]", _
	"T1.[GLGUID]", _
	"T1.[GLID]", _
	"T1.[GLTransactionDateTime]", _
	"T1.[GLAmount]", _
	"T1.[GLTransactionTypeID]", _
	"T2.[FriendlyClientID]" _
	}

	''' <summary>
	''' One sort key for Order: a column and its direction, with the SQL column name resolved from
	''' attributeNames when the key is created.
	''' </summary>
	Public Class OrderAttribute

		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)

			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As Attribute)

			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

    ''' <summary>
    ''' Builds the ORDER BY clause, or an empty string for an empty list. A key is written without
    ''' DESC when its direction equals AscendingOrder, so passing False reverses every key. With the
    ''' default Order (GLTransactionDateTime descending), True gives ORDER BY
    ''' T1.[GLTransactionDateTime] DESC, and False gives the same text without DESC. Every item must
    ''' be an OrderAttribute or the loop throws InvalidCastException, and a Nothing list throws on
    ''' Count.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim ListAttribute As OrderAttribute
        Dim OrderString As String = ""
        Dim Separator As String = ""

        If (ListOrder.Count > 0) Then
            Separator = " ORDER BY "
        End If

        For Each ListAttribute In ListOrder
            If (ListAttribute.OrderAttributeAscending = AscendingOrder) Then
                OrderString = OrderString + Separator + " " + ListAttribute.OrderAttributeString
            Else
                OrderString = OrderString + Separator + " " + ListAttribute.OrderAttributeString + " DESC"
            End If
            ' Only the first key is preceded by ORDER BY, and later keys are joined with commas.
            Separator = ", "
        Next
        Return OrderString
    End Function


	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	''' <summary>
	''' Sets the default order, newest transaction first, and precomputes both order strings. The
	''' fills rebuild them in case Order was replaced in the meantime.
	''' </summary>
	Public Sub New()

		Init_order_Generalledger()

		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub
	''' <summary>
	''' Created once per adapter and disposed by Cleanup after each count or fill.
	''' </summary>
	Dim dsDefault As New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	Dim resourceManager As Resources.ResourceManager
	Dim resourceManagerTables As Resources.ResourceManager
	Dim connDefault As ReadWriteConnection
	Dim cmGeneralLedgerSelect1 As ReadWriteCommand
	Dim GeneralLedgerSelect1 As IDataReader

	Public Property Order() As ArrayList
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
		Get
			Return orderArray
		End Get
	End Property

	''' <summary>
	''' Builds the two typed parameters on the first call and returns the same array afterwards. A
	''' fresh array holds no values, so the parameterless fills need SetFillParameters to have run
	''' first.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

		If (fillDataParameters Is Nothing) Then
			Dim parameterClientGUID As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
			Dim parameterGLTransactionTypeID As New SqlCeParameter("GLTransactionTypeID", SqlDbType.Int)
			fillDataParameters = New SqlCeParameter() { _
				parameterClientGUID, _
				parameterGLTransactionTypeID _
				}
		End If

		Return fillDataParameters

	End Function

	''' <summary>
	''' The parameter array is built on the first call; every call stores its values, which the
	''' parameterless Fill and FillPage overloads reuse.
	''' </summary>
	Private Sub SetFillParameters(ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Int32)

		If (fillDataParameters Is Nothing) Then

			GetFillParameters()

		End If

		fillDataParameters(0).Value = clientGUID
		fillDataParameters(1).Value = gLTransactionTypeID

	End Sub

	''' <summary>
	''' Also stores the client and type, so a later parameterless Fill or FillPage uses them. The
	''' data store is disposed even if the count fails.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Int32) As Int32 Implements IdpClientInvoicesDataAdapter.GetRecordCount
		Try
			SetFillParameters(clientGUID, gLTransactionTypeID)
			Return GetInternalRecordCount(clientGUID, gLTransactionTypeID)
		Finally
			Cleanup()
		End Try
	End Function
	''' <summary>
	''' Counts the client's ledger rows of the given type that have a matching client row and pass
	''' the Filter.
	''' </summary>
	Private Function GetInternalRecordCount(ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Int32) As Int32

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Uses the same WHERE text as executePrivate, so the count matches the rows a full Fill
		' would load.
		Dim temporarywherestring As String = " WHERE " + filterStringCond + "  T1.[ClientGUID] = ? and T1.[GLTransactionTypeID] = ?"

		'COMMAND STRING
		scmdbuf = "SELECT COUNT(*) FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + temporarywherestring + "  "

		cmGeneralLedgerSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("GLTransactionTypeID", SqlDbType.Int))
		' The two ? markers are positional: the GUID binds to the first and the type to the
		' second.
		cmGeneralLedgerSelect1.SetParameter(0, clientGUID)
		cmGeneralLedgerSelect1.SetParameter(1, gLTransactionTypeID)
		cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or Deklarit.Data.ErrorMask.SqlError

		GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()

		' A null result is read as zero. The value is taken straight after FetchData, with no Read
		' call first.
		If GeneralLedgerSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
		End If
		GeneralLedgerSelect1.Close()

		Return m_RecordCount
	End Function
	''' <summary>
	''' Any DataSet is accepted. A typed set is filled directly; any other set receives the rows by
	''' Merge from a new typed set, and then 0 is returned.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientInvoicesDataAdapter.Fill
		
		dpClientInvoicesSet = TryCast(dataSet, dpClientInvoicesDataSet)

		If Not dpClientInvoicesSet Is Nothing Then
			Return Fill(dpClientInvoicesSet)
		Else
			dpClientInvoicesSet = New dpClientInvoicesDataSet
			Fill(dpClientInvoicesSet)
			dataSet.Merge(dpClientInvoicesSet)
			Return 0
		End If
	End Function
	''' <summary>
	''' Uses the same dispatch as Fill(DataSet) and passes the paging window through.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientInvoicesDataAdapter.FillPage
		
		dpClientInvoicesSet = TryCast(dataSet, dpClientInvoicesDataSet)

		If Not dpClientInvoicesSet Is Nothing Then
			Return FillPage(dpClientInvoicesSet, startRow, maxRows)
		Else
			dpClientInvoicesSet = New dpClientInvoicesDataSet
			FillPage(dpClientInvoicesSet, startRow, maxRows)
			dataSet.Merge(dpClientInvoicesSet)
			Return 0
		End If
	End Function
	''' <summary>
	''' Replays the stored client and type, with the GUID and the integer round-tripped through
	''' their string forms. Throws ArgumentException when the parameter array was never created.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As dpClientInvoicesDataSet) As Integer Implements IdpClientInvoicesDataAdapter.Fill
		If Not fillDataParameters Is Nothing Then
			Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString), Integer.Parse(fillDataParameters(1).Value.ToString))
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function
	Public Overridable Function FillPage(ByVal dataSet As dpClientInvoicesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientInvoicesDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString), Integer.Parse(fillDataParameters(1).Value.ToString), startRow, maxRows)
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function

	''' <summary>
	''' Runs a full fill: a maxRows of -1 never equals the row counter, so executePrivate copies
	''' every matching row. Returns 0, not the row count.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As dpClientInvoicesDataSet, ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Int32) As Integer Implements IdpClientInvoicesDataAdapter.Fill

		Initialize()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			dpClientInvoicesSet = dataSet
			SetFillParameters(clientGUID, gLTransactionTypeID)
			' executePrivate binds these copies, not the stored parameter array.
			AV8ClientG = (clientGUID)
			AV9GLTrans = (gLTransactionTypeID)

			' Rebuilt here so that changes made to Order since construction take effect.
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)

			executePrivate(0, -1)
		Finally
			Cleanup()
		End Try

		Return 0
	End Function
	''' <summary>
	''' Skips startRow rows and copies at most maxRows. For example, startRow 2 and maxRows 3 loads
	''' the third to fifth matching rows in the current order.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As dpClientInvoicesDataSet, ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Int32, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientInvoicesDataAdapter.FillPage

		Initialize()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			dpClientInvoicesSet = dataSet
			SetFillParameters(clientGUID, gLTransactionTypeID)
			AV8ClientG = (clientGUID)
			AV9GLTrans = (gLTransactionTypeID)

			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)

			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try

		Return 0
	End Function
	Dim cmGeneralLedgerSelect2 As ReadWriteCommand
	Dim GeneralLedgerSelect2 As IDataReader
	''' <summary>
	''' Needs connDefault, dpClientInvoicesSet, AV8ClientG and AV9GLTrans to be set first, as the
	''' Fill and FillPage overloads do. It closes the reader and disposes the data store when it
	''' finishes.
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

		' When Filter was never set, filterStringCond is Nothing, and string concatenation treats it
		' as empty.
		m_WhereString = " WHERE " + filterStringCond + "  T1.[ClientGUID] = ? and T1.[GLTransactionTypeID] = ?"

		'COMMAND STRING
		scmdbuf = "SELECT T1.[ClientGUID], T1.[GLGUID], T1.[GLID], T1.[GLTransactionDateTime], T1.[GLAmount], T1.[GLTransactionTypeID], T2.[FriendlyClientID] FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " " + orderString + "  "

		cmGeneralLedgerSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("GLTransactionTypeID", SqlDbType.Int))
		cmGeneralLedgerSelect2.SetParameter(0, AV8ClientG)
		cmGeneralLedgerSelect2.SetParameter(1, AV9GLTrans)
		cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or Deklarit.Data.ErrorMask.SqlError

		GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData

		' Each pass reads one row, so startRow 2 leaves the reader on the third row. A startRow
		' past the end stops the loop with nothing left to copy.
		While cmGeneralLedgerSelect2.HasMoreRows AndAlso startRow > 0
			startRow = startRow - 1
			cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read
		End While

		' A maxRows of 0 copies nothing, and a negative maxRows never matches the counter, so
		' every remaining row is copied.
		Dim rowCounter As Integer = 0

		'EVALUATION LOOPS
		While cmGeneralLedgerSelect2.HasMoreRows AndAlso (Not rowCounter = maxRows)

            ' Columns are read by position 0 to 6, the order of the SELECT list, and each getter
            ' also sets the matching IsNull flag.
            m_ClientGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__ClientGUIDIsNull)

            m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 1, m__GLGUIDIsNull)

            m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 2, m__GLIDIsNull)

            m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 3, m__GLTransactionDateTimeIsNull)

            m_GLAmount = dsDefault.Db.GetDecimal(GeneralLedgerSelect2, 4, m__GLAmountIsNull)

            m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 5, m__GLTransactionTypeIDIsNull)

            m_FriendlyClientID = dsDefault.Db.GetString(GeneralLedgerSelect2, 6, m__FriendlyClientIDIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(GeneralLedgerSelect2, 6, m__FriendlyClientIDIsNull)

			' A new row is built for every record. IIf evaluates both branches, and only the flag
			' decides whether DBNull or the read value is stored.
			rowGeneralLedger = dpClientInvoicesSet.GeneralLedger.NewGeneralLedgerRow()

            rowGeneralLedger("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowGeneralLedger("GLGUID") = IIf(m__GLGUIDIsNull, Convert.DBNull, m_GLGUID)
            rowGeneralLedger("GLID") = IIf(m__GLIDIsNull, Convert.DBNull, m_GLID)
            rowGeneralLedger("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, Convert.DBNull, m_GLTransactionDateTime)
            rowGeneralLedger("GLAmount") = IIf(m__GLAmountIsNull, Convert.DBNull, m_GLAmount)
            rowGeneralLedger("GLTransactionTypeID") = IIf(m__GLTransactionTypeIDIsNull, Convert.DBNull, m_GLTransactionTypeID)
            rowGeneralLedger("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)

			AddRowGeneralledger()
			rowCounter = rowCounter + 1

			cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read

		End While

		GeneralLedgerSelect2.Close()
		Cleanup()
	End Sub
	''' <summary>
	''' Disposes the data store. It is called at the end of executePrivate and also in the Finally
	''' blocks of the count and fill methods.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	''' <summary>
	''' AcceptChanges marks the added row as Unchanged, so the data set does not report loaded rows
	''' as pending inserts.
	''' </summary>
	Private Sub AddRowGeneralledger()
		dpClientInvoicesSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
		rowGeneralLedger.AcceptChanges()
	End Sub

	''' <summary>
	''' Setting Filter recomputes both derived strings. The text from AddFilterString is placed
	''' between WHERE and the fixed client and type conditions in both queries, taking effect on the
	''' next count or fill.
	''' </summary>
	Public Property Filter() As String Implements IdpClientInvoicesDataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = QueryHelper.GetFilterString(filterCondition)
			filterStringCond = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
	''' <summary>
	''' The default order is GLTransactionDateTime descending, newest first.
	''' </summary>
	Private Sub Init_order_Generalledger()

		Order = New ArrayList

		Order.Add(New OrderAttribute(Attribute.GLTransactionDateTime, False))
	End Sub
	''' <summary>
	''' Indexes attributeNames by the enum value, so GLAmount, for example, gives T1.[GLAmount].
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attribute As dpClientInvoicesDataAdapter.Attribute) As String
		Return attributeNames(attribute)
	End Function
		
	''' <summary>
	''' Resets the per-fill variables. When no transaction was set, it takes one from the thread's
	''' named data slot; once the property is set that way, later calls on this adapter keep that
	''' transaction.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		AV8ClientG = Guid.Empty
		AV9GLTrans = 0
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		m__ClientGUIDIsNull = False
		m_ClientGUID = Guid.Empty
		m__GLGUIDIsNull = False
		m_GLGUID = Guid.Empty
		m__GLIDIsNull = False
		m_GLID = 0
		m__GLTransactionDateTimeIsNull = False
		m_GLTransactionDateTime = DateTime.MinValue
		m__GLAmountIsNull = False
		m_GLAmount = 0
		m__GLTransactionTypeIDIsNull = False
		m_GLTransactionTypeID = 0
		m__FriendlyClientIDIsNull = False
		m_FriendlyClientID = ""
		
		If Transaction Is Nothing Then
			Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
	End Sub
End Class

End Namespace
