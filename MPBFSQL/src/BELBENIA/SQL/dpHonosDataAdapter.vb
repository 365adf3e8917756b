' Reads consultation records joined to their appointment for one client and loads them into the
' Consultation table of a dpHonosDataSet, with an optional filter, ordering from the Order list,
' and row paging. Every Fill and FillPage overload ends in the client-GUID version. That version
' resets state through Initialize, takes a connection on the current transaction, and stores the
' GUID in both the fill parameter and AV8ClientG. It then recomputes the ORDER BY text and calls
' executePrivate. executePrivate builds one of three SELECT shapes, binds @ClientGUID, and copies
' rows into the dataset as unchanged rows. GetRecordCount runs the matching COUNT query, and
' Update throws.
Option Strict Off
Option Explicit On

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Globalization
Imports System.Reflection
Imports System.Resources

Namespace MPBF.SQL
	Public Class dpHonosDataAdapter
		Implements System.Data.IDataAdapter, IdpHonosDataAdapter

		''' <summary>
		''' Target dataset of the current fill; executePrivate and AddRowConsultation add rows to
		''' its Consultation table.
		''' </summary>
		Private dpHonosSet As dpHonosDataSet

		''' <summary>
		''' Transaction handed to GetReadWriteConnection; Initialize fills it from the thread's
		''' named data slot when none was set.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		Private filterCondition As String
		Private filterString As String
		Private filterStringCond As String
		Private orderString As String
		Private reverseOrderString As String
		Private orderArray As ArrayList
		''' <summary>
		''' Single-element array holding the ClientGUID parameter. The Fill and FillPage overloads
		''' without a GUID read its Value, so a GUID overload or GetRecordCount must have run first.
		''' </summary>
		Private fillDataParameters() As System.Data.Common.DbParameter

		Public Enum Attribute
			ClientGUID
			AppointmentDate
			CNumeric20
		End Enum
		''' <summary>
		''' Positions follow the Attribute enum values (ClientGUID 0, AppointmentDate 1, CNumeric20
		''' 2), so the two must be reordered together.
		''' </summary>
		Private Shared attributeNames() As String = New [String]() {"T2.[ClientGUID]", "T2.[AppointmentDate]", "TM1.[CNumeric20]"}
		Private rowConsultation As dpHonosDataSet.ConsultationRow
		
		Private SCMDBuf As String
		Private m_WhereString As String

		Private m_RecordCount As Integer

		Private sWhereSep As String


		Private m_TopRowCount As Integer
		''' <summary>
		''' Null flags set by the dsDefault.Db getters for each column read; when a flag is set, the
		''' matching DataRow column is stored as DBNull.
		''' </summary>
		Private m__ClientGUIDIsNull As Boolean
		Private m_ClientGUID As System.Guid
	Private m__AppointmentDateIsNull As Boolean
	Private m_AppointmentDate As DateTime
	Private m__CNumeric20IsNull As Boolean
	Private m_CNumeric20 As Decimal
	Private m__AppointmentGUIDIsNull As Boolean
	Private m_AppointmentGUID As Guid
		Private AV8ClientG As system.Guid

	
'services references
		
		'datastore
		Private dsDefault As Deklarit.Data.DataStore
		
'resource managers
		Private resourceManager As System.Resources.ResourceManager
		Private resourceManagerTables As System.Resources.ResourceManager
		
		Private connDefault As Deklarit.Data.ReadWriteConnection
		Private cmConsultationSelect1 As Deklarit.Data.ReadWriteCommand
		Private ConsultationSelect1 As IDataReader
		Private cmConsultationSelect2 As Deklarit.Data.ReadWriteCommand
		Private ConsultationSelect2 As IDataReader


		Public Sub New()
			MyBase.New()
			' Created only here, not per call; Cleanup disposes this same instance at the end of
			' each fill and each count.
			dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
			Init_order_Consultation
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
		End Sub
		
		Public Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set
				daCurrentTransaction = Value
			End Set
		End Property

		Public Property Order () As ArrayList
			Get
				Return orderArray
			End Get
			Set
				orderArray = Value
			End Set
		End Property

		''' <summary>
		''' Ascending True keeps each entry's direction and False flips it to DESC; an empty list
		''' yields an empty string, and after the first entry the separator becomes a comma.
		''' </summary>
		Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
			Dim Current As Object


			Dim myOrderAttribute As dpHonosDataAdapter.OrderAttribute

			Dim orderString As String = ""
			Dim OrderSeparator As String = ""

			If ListOrder.Count > 0 Then
				OrderSeparator = " ORDER BY "
			End If

			Dim i As System.Collections.IEnumerator = ListOrder.GetEnumerator
			While (i.MoveNext)
				Current = i.Current()
				myOrderAttribute = CType(Current, dpHonosDataAdapter.OrderAttribute)
				If myOrderAttribute.OrderAttributeAscending = AscendingOrder Then
					orderString = orderString + OrderSeparator + " " + myOrderAttribute.OrderAttributeString
				Else
					orderString = orderString + OrderSeparator + " " + myOrderAttribute.OrderAttributeString + " DESC"

				End If
				OrderSeparator = ", "
			End While

			Return orderString

		End Function

		''' <summary>
		''' The getter always returns Passthrough and the setter discards its value, so callers
		''' cannot change this behaviour.
		''' </summary>
		Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set
			End Set
		End Property

		Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set
			End Set
		End Property

		''' <summary>
		''' A new empty collection is returned on every read, so mappings added to it are not kept.
		''' </summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				Dim Result As New System.Data.Common.DataTableMappingCollection
				Return Result
			End Get
		End Property

		''' <summary>
		''' Returns the dataset's existing tables as an array without adding any schema to the
		''' dataset.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

			Dim result(dataSet.Tables.Count - 1) As System.Data.DataTable
			dataSet.Tables.CopyTo(result, 0)

			Return result

		End Function

		Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update

			Throw New System.InvalidOperationException()

		End Function

		''' <summary>
		''' Built lazily through the SqlClient provider factory and then cached; the parameter's
		''' Value stays unset until SetFillParameters runs.
		''' </summary>
		Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then

				Dim provider As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
				Dim param1 As System.Data.Common.DbParameter = provider.CreateParameter()
				param1.ParameterName = "ClientGUID"
			param1.DbType = System.Data.DbType.Guid
				fillDataParameters = New System.Data.Common.DbParameter() {param1}
			End If

			Return fillDataParameters

		End Function

		Private Sub SetFillParameters(ByVal clientGUID As System.Guid)

			If fillDataParameters Is Nothing Then
				GetFillParameters()
			End If
			fillDataParameters(0).Value = clientGUID

		End Sub

''' <summary>
''' Loads every matching row (startRow 0, maxRows -1) for the given client and returns 0 rather than
''' a row count; Cleanup runs even if the query throws.
''' </summary>
Public Overridable Function Fill(ByVal dataSet As dpHonosDataSet, ByVal clientGUID as System.Guid) As Integer Implements IdpHonosDataAdapter.Fill
		' Initialize runs before the connection is taken, so an ambient transaction from the
		' thread slot is picked up by GetReadWriteConnection.
		Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		

				 dpHonosSet = dataset

				 SetFillParameters(ClientGUID)
				 AV8ClientG = ClientGUID

				orderString = GetOrderString(Order, True)
				reverseOrderString = GetOrderString(Order, False)

			executePrivate(0, -1)


		Finally
			Cleanup()
		End Try

			Return (0)

	End Function

		''' <summary>
		''' Same flow as Fill, but passes the paging window through to executePrivate; e.g. startRow
		''' 20 and maxRows 10 ask for the 21st to 30th rows in Order.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As dpHonosDataSet, ByVal clientGUID as System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpHonosDataAdapter.FillPage

	
		Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

	
	
				dpHonosSet = dataset

				SetFillParameters(ClientGUID)

				AV8ClientG = ClientGUID

				 orderString = GetOrderString(Order, True)
				reverseOrderString = GetOrderString(Order, False)

			executePrivate(startRow, maxRows)

		Finally
			Cleanup()
		End Try

		Return (0)

		End Function

		''' <summary>
		''' Also stores clientGUID in the fill parameter, so a later Fill without a GUID uses this
		''' client.
		''' </summary>
		Public Overridable Function GetRecordCount(ByVal clientGUID As System.Guid) As Integer Implements IdpHonosDataAdapter.GetRecordCount
			Try
				SetFillParameters(ClientGUID)
				Return GetInternalRecordCount(ClientGUID)
			Finally
				Cleanup()
			End Try
		End Function

		Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As Integer
			connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

			' The filterString set by the Filter setter is placed directly before the client
			' condition with no separator, so that text has to supply its own joining operator.
			' With no filter set it adds nothing.
			Dim sWhere As String = " WHERE " + filterString + "  T2.[ClientGUID] = @ClientGUID"

			SCMDBuf = "SELECT COUNT(*) FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" + sWhere + "  "

			cmConsultationSelect1 = connDefault.GetCommand(SCMDBuf, False)
			' The parameter is added only when the command has none; its value is then set by
			' position 0.
			If (cmConsultationSelect1.IDbCommand.Parameters.Count = 0) Then
			cmConsultationSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
			End If

			cmConsultationSelect1.SetParameter(0, clientGUID)

			cmConsultationSelect1.ErrorMask = cmConsultationSelect1.ErrorMask Or Deklarit.Data.ErrorMask.SuppressNone
			ConsultationSelect1 = cmConsultationSelect1.FetchData
			' A NULL count is treated as 0.
			If ConsultationSelect1.IsDBNull(0) Then
				m_RecordCount = 0
			Else
				m_RecordCount = ConsultationSelect1.GetInt32(0)
			End If

			ConsultationSelect1.Close()

			Return (m_RecordCount)
		End Function

		Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpHonosDataAdapter.Fill
	
			' A typed dataset is filled directly; any other DataSet gets a fresh dpHonosDataSet,
			' which is filled and then merged into it.
			dpHonosSet = TryCast(dataSet, dpHonosDataSet)

			If dpHonosSet IsNot Nothing Then
				Return Fill(dpHonosSet)
			End If
			
			' else create an internal DataSet

			dpHonosSet = New dpHonosDataSet

			Fill(dpHonosSet)

			If dataSet IsNot Nothing Then
				dataSet.Merge(dpHonosSet)
			End If

			Return 0

		End Function

		Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpHonosDataAdapter.FillPage

			dpHonosSet = TryCast(dataSet, dpHonosDataSet)

			If dpHonosSet IsNot Nothing Then
				Return FillPage(dpHonosSet, startRow, maxRows)
			End If

			' else create an internal DataSet

			dpHonosSet = New dpHonosDataSet

			FillPage(dpHonosSet, startRow, maxRows)

			dataSet.Merge(dpHonosSet)

			Return 0
		End Function

''' <summary>
''' Reuses the GUID last stored in the fill parameter; throws ArgumentException when the parameter
''' array was never built.
''' </summary>
Public Overridable Function Fill(ByVal dataSet As dpHonosDataSet) As Integer Implements IdpHonosDataAdapter.Fill
			If Not fillDataParameters Is Nothing Then
				Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
		Else
		Throw New ArgumentException
			End If

			Return 0

		End Function

Public Overridable Function FillPage(ByVal dataSet As dpHonosDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpHonosDataAdapter.FillPage

			If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
		Else
		Throw New ArgumentException
			End If

			Return 0

		End Function
Public Sub executePrivate(
		ByVal startRow As Integer, ByVal maxRows As Integer
		)
		' Always a non-empty WHERE clause restricting rows to the client, prefixed by any filter
		' text.
		m_WhereString = " WHERE " + filterString + " " + " T2.[ClientGUID] = @ClientGUID"

		' There are three shapes. A maxRows below 0 loads all rows. A startRow of 0 (Nothing) uses
		' a plain TOP maxRows. Any other startRow uses nested TOP and NOT IN subqueries to skip
		' startRow rows in the same ORDER BY.
		If maxRows >= 0 Then
			' Here we include only maxRows rows starting after startRow rows.

			If startRow = Nothing Then   
				SCMDBuf = "SELECT TOP " + maxRows.ToString + " " + " TM1.[ConsultationGUID], T2.[ClientGUID], " + "T2.[AppointmentDate], TM1.[CNumeric20], TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" + m_WhereString + "" + orderString + ""
			Else
				' m_WhereString was just set to a WHERE clause, so this takes the AND branch and
				' the NOT IN condition is joined onto it.
				If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) = 0 Then
					sWhereSep = " WHERE "
				Else
					sWhereSep = " AND "
				End If

				' The count must run before SCMDBuf is built, because GetInternalRecordCount
				' overwrites SCMDBuf with the COUNT query.
				Dim numRecords As Integer = GetInternalRecordCount(AV8ClientG)
			' Rows actually left in the window: with 25 matching rows, startRow 20 and maxRows 10
			' give 5. With 15 rows the result is 0, and the method returns without querying.
			m_TopRowCount = IIf(numRecords >= (startRow + maxRows), maxRows, IIf(numRecords >= startRow, (numRecords - startRow), 0))

				' Return if no Rows are left after the skipped ones
			If m_TopRowCount = Nothing Then Exit Sub

				' The innermost subquery picks the first startRow keys in order. The middle one
				' picks the next maxRows keys, excluding those. The outer query fetches those rows
				' and sorts them again.
				SCMDBuf = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric20], TM1.[AppointmentGUID] FROM ([Consultation] TM1 " + "INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" + " WHERE TM1.[ConsultationGUID] IN ( SELECT TOP " + maxRows.ToString + " TM1.[ConsultationGUID] " + " FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = " + "TM1.[AppointmentGUID])" + m_WhereString + "" + sWhereSep + "TM1.[ConsultationGUID] NOT IN ( SELECT TOP " + startRow.ToString + " " + "TM1.[ConsultationGUID] " + " FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = " + "TM1.[AppointmentGUID])" + m_WhereString + "" + orderString + ")" + orderString + ")" + orderString + ""
			End If
		Else
			' The query returns all rows: maxRows = -1
			SCMDBuf = "SELECT TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric20], TM1.[AppointmentGUID] FROM ([Consultation] TM1 INNER JOIN [Appointments] " + "T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" + m_WhereString + "" + orderString + " "
		End If

		cmConsultationSelect2 = connDefault.GetCommand(SCMDBuf, False)
		If (cmConsultationSelect2.IDbCommand.Parameters.Count = 0) Then
		cmConsultationSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
		End If

		cmConsultationSelect2.SetParameter(0, AV8ClientG)

		cmConsultationSelect2.ErrorMask = cmConsultationSelect2.ErrorMask Or Deklarit.Data.ErrorMask.SuppressNone


		ConsultationSelect2 = cmConsultationSelect2.FetchData

		Dim rowCounter As Integer = 0

		' Stops after maxRows rows; with maxRows -1 the counter never matches, so all rows are
		' read. Read at the end of each pass refreshes HasMoreRows.
		While cmConsultationSelect2.HasMoreRows AndAlso rowCounter <> maxRows


		' Columns are read by their position in the SELECT list: 1 ClientGUID, 2 AppointmentDate,
		' 3 CNumeric20, 4 AppointmentGUID; column 0 is not read.
		m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
		m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
		m_CNumeric20 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 3, m__CNumeric20IsNull)
		m_AppointmentGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 4, m__AppointmentGUIDIsNull)

		m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
		m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)

		rowConsultation = dpHonosSet.Consultation.NewConsultationRow()
		' For each column copied into the new row, the null flag chooses between DBNull and the
		' value read.
		rowConsultation.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
		rowConsultation.Item("AppointmentDate") = IIf(m__AppointmentDateIsNull, System.Convert.DBNull, m_AppointmentDate)
		rowConsultation.Item("CNumeric20") = IIf(m__CNumeric20IsNull, System.Convert.DBNull, m_CNumeric20)

		AddRowConsultation

		rowCounter += 1
		cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read()
		End While
		ConsultationSelect2.Close()

		Cleanup()

	End Sub


		Protected Sub Cleanup()
			dsDefault.Dispose()

		End Sub

	
		Private Sub AddRowConsultation()
		dpHonosSet.Consultation.AddConsultationRow(rowConsultation)

		' AcceptChanges marks the row Unchanged, so the loaded rows do not appear as pending
		' inserts in the dataset.
		rowConsultation.AcceptChanges()
	
		End Sub

	Public Property Filter() As String Implements IdpHonosDataAdapter.Filter
			Get
				Return filterCondition
			End Get
			Set
				filterCondition = Value
				' The raw condition is kept for the getter; the derived filterString is what the
				' count query and the row query embed.
				filterString = QueryHelper.AddFilterString (filterCondition)
			End Set
		End Property

	
		Private Sub Init_order_Consultation ()
			Order = New Collections.ArrayList
		End Sub

		Public Shared Function GetAttributeName(ByVal attribute As dpHonosDataAdapter.Attribute) As String
			Return attributeNames(attribute)
		End Function

		Private Sub Initialize()
			resourceManager = Deklarit.Utils.ResourceManager.Instance
				resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())


			AV8ClientG = System.Guid.Empty
			scmdbuf = ""
			m_WhereString = ""
			m_RecordCount = Nothing 
			sWhereSep = ""
			m_TopRowCount = Nothing
		m__ClientGUIDIsNull=False

		m_ClientGUID = System.Guid.Empty

		m__AppointmentDateIsNull=False

		m_AppointmentDate = DateTime.MinValue

		m__CNumeric20IsNull=False

		m_CNumeric20 = Nothing

		m__AppointmentGUIDIsNull=False

		m_AppointmentGUID = Nothing


			' An explicitly set Transaction takes priority; otherwise the transaction stored in
			' the thread's named data slot is used, which may be Nothing.
			If Transaction Is Nothing Then
				Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If

		End Sub

		''' <summary>
		''' Sort key for Order; its column text is taken from attributeNames at construction, and
		''' GetOrderString combines it with the entry's direction.
		''' </summary>
		Public Class OrderAttribute
			' Public member variables.
			Public OrderAttributeName As dpHonosDataAdapter.Attribute
			Public OrderAttributeAscending As Boolean
			Public OrderAttributeString As String

			Public Sub New(ByVal orderAttributeName As dpHonosDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
				' Automatically set attribute string from enumeration.
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = orderAttributeAscending
				Me.OrderAttributeString = dpHonosDataAdapter.attributeNames(OrderAttributeName)
			End Sub

			Public Sub New(ByVal orderAttributeName As dpHonosDataAdapter.Attribute)
				' Automatically use ascending order.
				Me.OrderAttributeName = orderAttributeName
				Me.OrderAttributeAscending = True
				Me.OrderAttributeString = dpHonosDataAdapter.attributeNames(OrderAttributeName)
			End Sub

		End Class

	End Class
End Namespace
