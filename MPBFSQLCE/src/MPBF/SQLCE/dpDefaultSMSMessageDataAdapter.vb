' Reads the Templates rows whose ContactTypeID is 3 and DefaultTemplate is 1 from a SQL Server
' Compact database. The adapter class copies them into a TemplatesDataSet, and the reader class
' returns them as a live forward-only reader. Both build one SELECT from three parts: an optional
' Filter clause, that fixed condition, and an ORDER BY built from the Order list. In the adapter,
' Fill and FillPage reset per-call fields, get a connection from the DataStore, and copy rows as
' accepted TemplatesRow objects. GetRecordCount runs the matching COUNT. The reader class creates
' a new DataStore on each Open, and Dispose or Close releases the reader, the connection and the
' store.
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit.Data

Namespace MPBF.SQLCE
    ''' <summary>
    ''' Keeps per-call state in instance fields such as the command, the reader and the current row,
    ''' so two fills running at once on one instance would overwrite each other's state.
    ''' </summary>
    Public Class dpDefaultSMSMessageDataAdapter
        Implements IDataAdapter, IdpDefaultSMSMessageDataAdapter
		
		' Declarations for data adapter
		Private dpDefaultSMSMessageSet						As TemplatesDataSet
		''' <summary>
		''' Passed to GetReadWriteConnection on every fill and count. If it is Nothing when a fill
		''' starts, Initialize takes it from the thread's named data slot.
		''' </summary>
		Private daCurrentTransaction 						As IDbTransaction
		Private filterCondition								As String
		''' <summary>
		''' Set only by the Filter setter and placed verbatim between WHERE and the fixed condition.
		''' While Filter is unset it is Nothing, which VB's &amp; operator treats as an empty
		''' string.
		''' </summary>
		Private filterString								As String
		Private filterStringCond							As String
		Private orderString									As String
		Private reverseOrderString							As String
		Private orderArray									As ArrayList
		''' <summary>
		''' Created on the first GetFillParameters call as a zero-length array and returned
		''' unchanged after that.
		''' </summary>
		Private fillDataParameters							As SqlCeParameter()
		' Declarations for row Templates
		Private rowTemplates								As TemplatesDataSet.TemplatesRow
		' Declarations used by Fill
		Dim m_RecordCount                                   As Integer
		' Declarations used for SELECT 1
		Dim m_TemplateID                                    As Integer
		Dim m_ContactTypeID                                 As Integer

		Dim scmdbuf                                         As String
		Dim m_WhereString                                   As String

		''' <summary>
		''' Each value is used as an index into attributeNames, so the enum order must match that
		''' array's order.
		''' </summary>
		Enum Attribute
			' View level attributes
			TemplateID							' int
			TemplateName						' text
			MessageSubjectLine					' text
			ContactTypeID						' int
			TemplateText						' text
			DefaultTemplate						' bit
        End Enum
        
		''' <summary>
		''' One ORDER BY term. The bracketed column text is looked up from attributeNames once, when
		''' the term is constructed.
		''' </summary>
		Class OrderAttribute
			Public OrderAttributeName				As Attribute
			Public OrderAttributeAscending			As Boolean
			Public OrderAttributeString				As String
			
			Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub
			
			''' <summary>
			''' Without an explicit direction, the term is ascending.
			''' </summary>
			Sub New(ByVal orderAttributeName As Attribute)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub
		End Class
		
		''' <summary>
		''' A term gets no DESC when its own flag equals AscendingOrder, so passing False reverses
		''' every term. With the default order, True gives " ORDER BY  [ContactTypeID],
		''' [TemplateID]" and False gives " ORDER BY  [ContactTypeID] DESC,  [TemplateID] DESC".
		''' </summary>
		Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim attributeOrder		As vellaLix.MPBF.SQLCE.dpDefaultSMSMessageDataAdapter.OrderAttribute
			Dim s					As String = ""
			Dim strComma			As String = ""
			
			' The prefix is set only for a non-empty list, so an empty list yields "" and leaves
			' no bare ORDER BY in the SQL.
			If ListOrder.Count > 0 Then strComma = " ORDER BY "
			For Each attributeOrder In ListOrder
				If attributeOrder.OrderAttributeAscending = AscendingOrder Then
					s &= strComma & " " & attributeOrder.OrderAttributeString
				Else
					s &= strComma & " " & attributeOrder.OrderAttributeString & " DESC"
				End If	 
				strComma = ", "
			Next
			Return s
		End Function
		
		' Declarations for dataAdapter
		Dim dsDefault                                       As New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		' Variables for error management
		Dim resourceManager                                 As ResourceManager
		Dim resourceManagerTables                           As ResourceManager
		
		Dim connDefault                                     As ReadWriteConnection
		
		''' <summary>
		''' The count query uses cmTemplatesSelect1, while the row query in executePrivate uses
		''' cmTemplatesSelect2.
		''' </summary>
		Dim cmTemplatesSelect1                              As ReadWriteCommand
		Dim TemplatesSelect1                                As IDataReader
		
		Dim cmTemplatesSelect2                              As ReadWriteCommand
		Dim TemplatesSelect2                                As IDataReader
		
		''' <summary>
		''' Each flag is passed along with its column read and checked afterwards to decide whether
		''' the new row gets DBNull instead of the value.
		''' </summary>
		Dim m_TemplateIDIsNull                              As Boolean
		Dim m_TemplateNameIsNull                            As Boolean
		Dim m_MessageSubjectLineIsNull                      As Boolean
		Dim m_ContactTypeIDIsNull                           As Boolean
		Dim m_TemplateTextIsNull                            As Boolean
		Dim m_DefaultTemplateIsNull                         As Boolean
		
		Dim m_DefaultTemplate                               As Boolean
		Dim m_TemplateText                                  As String
		Dim m_TemplateName                                  As String
		Dim m_MessageSubjectLine                            As String
		
		''' <summary>
		''' Bracketed column names, indexed by Attribute, used to build the ORDER BY text.
		''' </summary>
		Shared attributeNames() As String = {"[TemplateID]", "[TemplateName]", "[MessageSubjectLine]", "[ContactTypeID]", "[TemplateText]", "[DefaultTemplate]"}
		
		''' <summary>
		''' Fill and FillPage recompute both order strings, so changes made to Order after
		''' construction still apply to the next fill.
		''' </summary>
		Sub New()
			Init_order_Templates()
			Me.orderString = GetOrderString(Me.Order, True)
			Me.reverseOrderString = GetOrderString(Me.Order, False)
		End Sub
		
		Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(Value As IDbTransaction)
				daCurrentTransaction = Value
			End Set
		End Property
		
		Property Order() As ArrayList
			Get
				Return orderArray
			End Get
			Set(Value As ArrayList)
				orderArray = Value
			End Set
		End Property
		
		''' <summary>
		''' Always reports Passthrough, and the setter discards whatever value it is given.
		''' </summary>
		Public Shadows Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set
			End Set
		End Property
		
		''' <summary>
		''' Always reports Ignore, and the setter discards the value.
		''' </summary>
		Public Shadows Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set
			End Set
		End Property
		
		''' <summary>
		''' Returns a new empty collection on each call, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Shadows Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
			Get
				Return New System.Data.Common.DataTableMappingCollection
			End Get
		End Property
		
		''' <summary>
		''' Runs no query and ignores schemaType. It returns the dataset's existing tables as an
		''' array, which is zero-length when the dataset has no tables.
		''' </summary>
		Overridable Shadows Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
			Dim tmpDataTables(dataSet.Tables.Count - 1) As DataTable
			dataSet.Tables.CopyTo(tmpDataTables, 0)
			Return tmpDataTables
		End Function
		
		''' <summary>
		''' Every call throws, so this adapter cannot write changes back.
		''' </summary>
		Overridable Shadows Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
			Throw New InvalidOperationException
		End Function
		
		Overridable Shadows Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
			If (Not fillDataParameters Is Nothing) Then
				Return fillDataParameters
			End If

			ReDim fillDataParameters(-1)

			Return fillDataParameters
		End Function

		''' <summary>
		''' A TemplatesDataSet is filled in place; any other DataSet is filled through a new
		''' TemplatesDataSet and merged.
		''' </summary>
		Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpDefaultSMSMessageDataAdapter.Fill
			' TryCast yields Nothing for any other DataSet type, and that case falls through to
			' the merge path.
			dpDefaultSMSMessageSet = TryCast(dataSet, TemplatesDataSet)
			If Not dpDefaultSMSMessageSet Is Nothing Then
				' The static type is TemplatesDataSet here, so overload resolution calls the typed
				' Fill and does not recurse. That overload also returns 0, so neither path returns
				' a row count.
				Return Fill(dpDefaultSMSMessageSet)
			End If

			dpDefaultSMSMessageSet = New TemplatesDataSet
			Fill(dpDefaultSMSMessageSet)
			' Rows read into the temporary TemplatesDataSet are copied into the caller's dataset
			' by Merge.
			dataSet.Merge(dpDefaultSMSMessageSet)

			Return 0
		End Function

		''' <summary>
		''' Dispatches like the untyped Fill, but to the typed FillPage, and also returns 0.
		''' </summary>
		Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDefaultSMSMessageDataAdapter.FillPage
			dpDefaultSMSMessageSet = TryCast(dataSet, TemplatesDataSet)
			If Not dpDefaultSMSMessageSet Is Nothing Then
				Return FillPage(dpDefaultSMSMessageSet, startRow, maxRows)
			End If

			dpDefaultSMSMessageSet = New TemplatesDataSet
			FillPage(dpDefaultSMSMessageSet, startRow, maxRows)
			dataSet.Merge(dpDefaultSMSMessageSet)

			Return 0
		End Function

		Overridable Overloads Function Fill(ByVal dataSet As TemplatesDataSet) As Integer Implements IdpDefaultSMSMessageDataAdapter.Fill
			' Initialize must run first so that Transaction is taken from the thread slot before
			' the connection is requested.
			Initialize()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				dpDefaultSMSMessageSet = dataSet
				rowTemplates = dpDefaultSMSMessageSet.Templates.NewTemplatesRow
				Me.orderString = GetOrderString(Me.Order, True)
				Me.reverseOrderString = GetOrderString(Me.Order, False)
				' A start of 0 skips nothing. The read counter starts at 0 and only grows, so it
				' never equals -1 and every matching row is read.
				Me.executePrivate(0, -1)
			Finally
				' Runs even when the query throws, so the store is disposed on both success and
				' failure.
				Me.Cleanup()
			End Try
			Return 0
		End Function

		Overridable Overloads Function FillPage(ByVal dataSet As TemplatesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDefaultSMSMessageDataAdapter.FillPage
			Initialize()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				dpDefaultSMSMessageSet = dataSet
				rowTemplates = dpDefaultSMSMessageSet.Templates.NewTemplatesRow
				Me.orderString = GetOrderString(Me.Order, True)
				Me.reverseOrderString = GetOrderString(Me.Order, False)
				Me.executePrivate(startRow, maxRows)
			Finally
				Me.Cleanup()
			End Try
			Return 0
		End Function

		''' <summary>
		''' Does not call Initialize, so Transaction is not taken from the thread slot here. The
		''' Finally disposes the store even when the count fails.
		''' </summary>
		Overridable Function GetRecordCount() As Integer Implements IdpDefaultSMSMessageDataAdapter.GetRecordCount
			Try
				Return GetInternalRecordCount()
			Finally
				Me.Cleanup()
			End Try
		End Function
		
		Private Function GetInternalRecordCount() as Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' The count applies Filter and the fixed condition, as Fill does.
			Dim strWhere as String = " WHERE " & filterString & "  ([ContactTypeID] = 3) AND ([DefaultTemplate] = 1)"
			scmdbuf = "SELECT COUNT(*) FROM [Templates]" & strWhere & "  " 
			cmTemplatesSelect1 = connDefault.GetNewCommand(scmdbuf, False)
			cmTemplatesSelect1.ErrorMask = cmTemplatesSelect1.ErrorMask Or ErrorMask.ODBC_SQLEXCEPTION_RAISED
			TemplatesSelect1 = cmTemplatesSelect1.FetchData()
			' A DBNull result is reported as 0 rows.
			If TemplatesSelect1.IsDBNull(0) Then
				m_RecordCount = 0
			Else
				m_RecordCount = TemplatesSelect1.GetInt32(0)
			End If
			TemplatesSelect1.Close()
			
			Return m_RecordCount
		End Function
		
        ''' <summary>
        ''' FetchData leaves the reader on the first row, since the copy loop reads columns before
        ''' it calls Read. With startRow 2, maxRows 3 and 10 matching rows, the first loop skips
        ''' rows 1 and 2, and the second copies rows 3 to 5. A maxRows of 0 copies nothing.
        ''' </summary>
        Sub executePrivate(ByVal startRow as Integer, ByVal maxRows as Integer)		
            m_WhereString = " WHERE " & filterString & "  ([ContactTypeID] = 3) AND ([DefaultTemplate] = 1)"
			scmdbuf = "SELECT [TemplateID], [TemplateName], [MessageSubjectLine], [ContactTypeID], [TemplateText], [DefaultTemplate] FROM [Templates]" & m_WhereString & " " & Me.orderString & "  "
			cmTemplatesSelect2 = connDefault.GetNewCommand(scmdbuf, False)
			cmTemplatesSelect2.ErrorMask = cmTemplatesSelect2.ErrorMask Or ErrorMask.ODBC_SQLEXCEPTION_RAISED
			TemplatesSelect2 = cmTemplatesSelect2.FetchData()
			' Each skipped row advances the reader and records whether another row remains, so a
			' startRow past the end leaves HasMoreRows False and nothing is copied.
			Do While cmTemplatesSelect2.HasMoreRows AndAlso startRow > 0
				startRow -= 1
				cmTemplatesSelect2.HasMoreRows = TemplatesSelect2.Read()
			Loop
			Dim iNumeroRowFatti as Integer = 0
			' The <> test lets any negative maxRows read to the end of the results.
			Do While cmTemplatesSelect2.HasMoreRows AndAlso iNumeroRowFatti <> maxRows
				m_TemplateID = dsDefault.Db.GetInt32(TemplatesSelect2, 0, m_TemplateIDIsNull)
				m_TemplateName = dsDefault.Db.GetString(TemplatesSelect2, 1, m_TemplateNameIsNull)
				m_MessageSubjectLine = dsDefault.Db.GetString(TemplatesSelect2, 2, m_MessageSubjectLineIsNull)
				m_ContactTypeID = dsDefault.Db.GetInt32(TemplatesSelect2, 3, m_ContactTypeIDIsNull)
				m_TemplateText = dsDefault.Db.GetString(TemplatesSelect2, 4, m_TemplateTextIsNull)
				m_DefaultTemplate = dsDefault.Db.GetBoolean(TemplatesSelect2, 5, m_DefaultTemplateIsNull)

				' A new row is created for each record, because a DataRow can be added to a table
				' only once.
				rowTemplates = dpDefaultSMSMessageSet.Templates.NewTemplatesRow
				rowTemplates.Item("TemplateID") = IIf(m_TemplateIDIsNull, System.Convert.DBNull, m_TemplateID)
				rowTemplates.Item("TemplateName") = IIf(m_TemplateNameIsNull, System.Convert.DBNull, m_TemplateName)
				rowTemplates.Item("MessageSubjectLine") = IIf(m_MessageSubjectLineIsNull, System.Convert.DBNull, m_MessageSubjectLine)
				rowTemplates.Item("ContactTypeID") = IIf(m_ContactTypeIDIsNull, System.Convert.DBNull, m_ContactTypeID)
				rowTemplates.Item("TemplateText") = IIf(m_TemplateTextIsNull, System.Convert.DBNull, m_TemplateText)
				rowTemplates.Item("DefaultTemplate") = IIf(m_DefaultTemplateIsNull, System.Convert.DBNull, m_DefaultTemplate)
				' The row is added to the Templates table and then accepted.
				Me.AddRowTemplates()

				iNumeroRowFatti += 1
				cmTemplatesSelect2.HasMoreRows = TemplatesSelect2.Read()
			Loop
			TemplatesSelect2.Close()
			Me.Cleanup()
		End Sub
		
		Protected Sub Cleanup()
            dsDefault.Dispose()
		End Sub
		
		Private Sub AddRowTemplates()
			dpDefaultSMSMessageSet.Templates.AddTemplatesRow(rowTemplates)
			' Marks the row Unchanged, so the dataset's change tracking does not treat loaded rows
			' as inserts.
			rowTemplates.AcceptChanges()
		End Sub
		
		''' <summary>
		''' The getter returns the raw condition. The setter also stores the QueryHelper form, which
		''' fills and counts concatenate into the SQL text.
		''' </summary>
		Property Filter() As String Implements IdpDefaultSMSMessageDataAdapter.Filter
			Get
				Return filterCondition
			End Get
			Set(Value As String)
				filterCondition = Value
				filterString = QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property

		Private Sub Init_order_Templates()
			Order = New ArrayList
			' The default order is ContactTypeID ascending, then TemplateID. Every row that passes
			' the fixed condition has ContactTypeID 3, so TemplateID fixes the order among the
			' returned rows, and FillPage boundaries with it.
			Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
			Order.Add(New OrderAttribute(Attribute.TemplateID, True))
		End Sub
		
		''' <summary>
		''' Returns the bracketed column name, for example "[TemplateName]" for
		''' Attribute.TemplateName.
		''' </summary>
		Shared Function GetAttributeName(ByVal attribute As Attribute) As String
			return attributeNames(attribute)
		End Function
		''' <summary>
		''' Resets every per-row field so that a fill does not start with values left from the
		''' previous one.
		''' </summary>
		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
			resourceManagerTables = New ResourceManager("Tables", Reflection.Assembly.GetExecutingAssembly)
			scmdbuf = ""
			m_WhereString = ""
			m_RecordCount = 0
			m_TemplateIDIsNull = False
			m_TemplateID = 0
			m_TemplateNameIsNull = False
			m_TemplateName = ""
			m_MessageSubjectLineIsNull = False
			m_MessageSubjectLine = ""
			m_ContactTypeIDIsNull = False
			m_ContactTypeID = 0
			m_TemplateTextIsNull = False
			m_TemplateText = ""
			m_DefaultTemplateIsNull = False
			m_DefaultTemplate = False
			' Once taken from the slot, the transaction stays on the instance and is reused by
			' later fills and counts.
			if Transaction Is Nothing Then
				Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
		End Sub
    End Class

    ''' <summary>
    ''' Unlike the adapter, each Open creates its own DataStore and leaves the reader open for the
    ''' caller. The caller must call Close or Dispose to release the reader, the connection and the
    ''' store.
    ''' </summary>
    Public Class dpDefaultSMSMessageDataReader
        Implements IDisposable
		
		' Declarations for data adapter
		Private filterCondition								As String
		Private filterString								As String
		Private filterStringCond							As String
		Private orderString									As String
		Private reverseOrderString							As String
		Private orderArray									As ArrayList
		
		' Declarations used by OpenReader
		Dim scmdbuf                                         As String
		Dim m_WhereString                                   As String
		''' <summary>
		''' Makes repeated Close or Dispose calls act only once per Open. init_reader clears it
		''' again.
		''' </summary>
		Dim m_Disposed                                      As Boolean
		
		Enum Attribute
			' View level attributes
			TemplateID							' int
			TemplateName						' text
			MessageSubjectLine					' text
			ContactTypeID						' int
			TemplateText						' text
			DefaultTemplate						' bit
		End Enum
        
		Class OrderAttribute
			Public OrderAttributeName				As Attribute
			Public OrderAttributeAscending			As Boolean
			Public OrderAttributeString				As String
			
			Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub
			
			Sub New(ByVal orderAttributeName As Attribute)
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
			End Sub
		End Class
        
		' Declarations for dataAdapter
        Dim dsDefault As DataStore
        Dim connDefault As ReadWriteConnection
        
		Dim cmTemplatesSelect3                              As ReadWriteCommand
		Dim TemplatesSelect3                                As IDataReader
		
		''' <summary>
		''' Must stay in the same order as this class's Attribute enum.
		''' </summary>
		Shared attributeNames() As String = {"[TemplateID]", "[TemplateName]", "[MessageSubjectLine]", "[ContactTypeID]", "[TemplateText]", "[DefaultTemplate]"}

		Sub New()
			Init_order_Templates()
			Me.orderString = GetOrderString(Me.Order, True)
			Me.reverseOrderString = GetOrderString(Me.Order, False)
		End Sub
		
		''' <summary>
		''' A second Open first disposes the previous reader, connection and store, then builds a
		''' new store.
		''' </summary>
		Private Sub init_reader()
			If dsDefault IsNot Nothing Then Dispose()
			Initialize()
			Me.orderString = GetOrderString(Me.Order, True)
			Me.reverseOrderString = GetOrderString(Me.Order, False)
            dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			m_Disposed = false
		End Sub
		
		''' <summary>
		''' Uses the overload of GetReadWriteConnection without a transaction, unlike the adapter.
		''' It returns rows ordered by ContactTypeID and then TemplateID unless Order was changed.
		''' </summary>
		Function Open() As IDataReader
			init_reader()
			connDefault = dsDefault.GetReadWriteConnection()
			m_WhereString = " WHERE " & filterString & "  ([ContactTypeID] = 3) AND ([DefaultTemplate] = 1)"
			scmdbuf = "SELECT [TemplateID], [TemplateName], [MessageSubjectLine], [ContactTypeID], [TemplateText], [DefaultTemplate] FROM [Templates]" & m_WhereString & " " & Me.orderString & "  "
			cmTemplatesSelect3 = connDefault.GetNewCommand(scmdbuf, False)
			cmTemplatesSelect3.ErrorMask = cmTemplatesSelect3.ErrorMask Or ErrorMask.ODBC_SQLEXCEPTION_RAISED
			' With CloseConnection, closing the returned reader also closes its connection.
			TemplatesSelect3 = cmTemplatesSelect3.ExecuteReader(CommandBehavior.CloseConnection)
			Return TemplatesSelect3
		End Function
		
		''' <summary>
		''' The nested Finally blocks make sure the connection close and the store cleanup still run
		''' when closing the reader throws.
		''' </summary>
		Public Sub Dispose() Implements IDisposable.Dispose
			If Not m_Disposed Then
				m_Disposed = True
				Try
					If TemplatesSelect3 IsNot Nothing Then TemplatesSelect3.Close()
				Finally
					Try
						If connDefault IsNot Nothing Then connDefault.Close()
					Finally
						Me.Cleanup()
					End Try
				End Try
			End If
		End Sub
		
        ''' <summary>
        ''' Same effect as Dispose.
        ''' </summary>
        Public Sub Close()
            Me.Dispose()
        End Sub
			
		Property Order() As ArrayList
			Get
				Return orderArray
			End Get
			Set(Value As ArrayList)
				orderArray = Value
			End Set
		End Property
		
		''' <summary>
		''' Builds the same strings as the adapter's GetOrderString, from this class's
		''' OrderAttribute type.
		''' </summary>
		Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim attributeOrder		As vellaLix.MPBF.SQLCE.dpDefaultSMSMessageDataReader.OrderAttribute
			Dim s					As String = ""
			Dim strComma			As String = ""
			
			If ListOrder.Count > 0 Then strComma = " ORDER BY "
			For Each attributeOrder In ListOrder
				If attributeOrder.OrderAttributeAscending = AscendingOrder Then
					s &= strComma & " " & attributeOrder.OrderAttributeString
				Else
					s &= strComma & " " & attributeOrder.OrderAttributeString & " DESC"
				End If	 
				strComma = ", "
			Next
			Return s
		End Function
		
		''' <summary>
		''' Must be set before Open, because Open reads filterString when it builds the query.
		''' </summary>
		Property Filter() As String
			Get
				Return filterCondition
			End Get
			Set(Value As String)
				filterCondition = Value
				filterString = QueryHelper.AddFilterString(filterCondition)
			End Set
		End Property
		
		''' <summary>
		''' Same default order as the adapter: ContactTypeID ascending, then TemplateID.
		''' </summary>
		Private Sub Init_order_Templates()
			Order = New ArrayList
			Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
			Order.Add(New OrderAttribute(Attribute.TemplateID, True))
		End Sub
		Shared Function GetAttributeName(ByVal attribute As Attribute) As String
			return attributeNames(attribute)
		End Function
		
		''' <summary>
		''' The null check covers Dispose being called before any Open, when no store exists yet.
		''' </summary>
		Protected Sub Cleanup()
			If dsDefault IsNot Nothing Then dsDefault.Dispose()
		End Sub
		
		''' <summary>
		''' Clears the query text and the disposed flag before each Open.
		''' </summary>
		Private Sub Initialize()
			m_Disposed = false
			scmdbuf = ""
			m_WhereString = ""
		End Sub
		
	End Class
End Namespace
