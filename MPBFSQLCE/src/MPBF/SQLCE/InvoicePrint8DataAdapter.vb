' Reads rows of the Appointments table for one appointment GUID from a SQL Server Compact store
' into a typed InvoicePrint8DataSet, and counts them. The Fill and FillPage overloads for plain or
' typed sets all lead to the GUID-taking versions. Those call Initialize, open a connection under
' the current transaction, store the GUID, rebuild the ORDER BY strings from Order, run
' executePrivate and finally dispose the data store through Cleanup. The GUID is shared through
' the cached fill parameter array, so the overloads without a GUID need SetFillParameters or
' GetFillParameters to have supplied one first. Update throws, so this adapter only reads.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE

Namespace MPBF.SQLCE
Public Class InvoicePrint8DataAdapter
	Implements IDataAdapter, Global.vellaLix.MPBF.IInvoicePrint8DataAdapter

	''' <summary>
	''' Target set for the current fill; each Fill or FillPage call replaces it, and executePrivate
	''' and AddRowAppointments write into it.
	''' </summary>
	Private InvoicePrint8Set As InvoicePrint8DataSet

	''' <summary>
	''' Passed to GetReadWriteConnection; when Nothing, Initialize fills it from the thread's named
	''' data slot, and it then stays set for later calls on this adapter.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

	''' <summary>
	''' Raw filter text as given to Filter; filterString holds the form returned by
	''' QueryHelper.AddFilterString, which is the text spliced into the WHERE clause.
	''' </summary>
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	''' <summary>
	''' Ascending and inverted ORDER BY clauses built by GetOrderString from Order; executePrivate
	''' appends orderString to its select.
	''' </summary>
	Private orderString As String
	Private reverseOrderString As String

	''' <summary>
	''' One sort key: the column enum, its direction and the bracketed column name looked up in
	''' attributeNames by the enum's ordinal, so the enum and the array must list columns in the
	''' same order.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub 'New

		''' <summary>
		''' The single-argument form always sorts ascending.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub 'New
	End Class 'OrderAttribute

  ''' <summary>
  ''' List of OrderAttribute items; Fill and FillPage rebuild the ORDER BY from it on every call, so
  ''' edits made after construction apply on the next fill. An item of another type makes the For
  ''' Each in GetOrderString throw an InvalidCastException.
  ''' </summary>
  Private orderArray As ArrayList
  Public Property Order() As ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal Value As ArrayList)
      orderArray = Value
    End Set
  End Property 'Order
  ''' <summary>
  ''' Puts " ORDER BY " before the first key and ", " before each later one; a key whose direction
  ''' equals AscendingOrder is written plain, any other gets DESC, so False inverts every key.
  ''' Example: the default single ascending GUID key gives " ORDER BY  [AppointmentGUID]" for True
  ''' and the same plus " DESC" for False; an empty list gives "".
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim sOrderString As String = ""
    Dim sOrderbyString As String = ""
    If ListOrder.Count > 0 Then
      sOrderbyString = " ORDER BY "
    End If
    Dim orderAttr As OrderAttribute
    For Each orderAttr In ListOrder
      If orderAttr.OrderAttributeAscending = AscendingOrder Then
        sOrderString = sOrderString & sOrderbyString & " " & orderAttr.OrderAttributeString
      Else
        sOrderString = sOrderString & sOrderbyString & " " & orderAttr.OrderAttributeString & " DESC"
      End If
      sOrderbyString = ", "
    Next
    Return sOrderString
  End Function 'GetOrderString

	Private fillDataParameters() As SqlCeParameter

	''' <summary>
	''' Adds no schema: returns the tables already in dataSet as an array whatever schemaType is,
	''' and a set without tables gives a zero-length array.
	''' </summary>
	Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim dataTables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function 'FillSchema


	''' <summary>
	''' Fixed at Passthrough; assignments are discarded.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' Fixed at Ignore; assignments are discarded.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' A new empty collection on every read, so mappings added through it are not kept, and the
	''' fills never consult mappings.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Return New DataTableMappingCollection()
		End Get
	End Property

	''' <summary>
	''' Always throws InvalidOperationException; changes in a set cannot be written back through
	''' this adapter.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
    Throw New InvalidOperationException()
  End Function

	''' <summary>
	''' Creates the single AppointmentGUID parameter on first call and returns the same cached array
	''' afterwards, so a Value the caller sets on it is what the GUID-less Fill and FillPage
	''' overloads later read.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim paramAppointmentGUID As SqlCeParameter = New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier)
			fillDataParameters = New SqlCeParameter() { paramAppointmentGUID}
		End If
		Return fillDataParameters
	End Function 'GetFillParameters

	Private Sub SetFillParameters(ByVal appointmentGUID As System.Guid)
		' Every call stores its GUID, creating the array first when needed.
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = appointmentGUID
	End Sub 'SetFillParameters

	' List of dictionary names
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	' Local variables
	Private rowAppointments As InvoicePrint8DataSet.AppointmentsRow
	' Used to set parameter to get NULL row or not
	Private m_RecordCount As Integer
	' Where string
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' Host variables: executePrivate reads each column into one of these plus its IsNull flag and
	''' copies them into a new row; Initialize resets them before every fill.
	''' </summary>
	Private m_AppointmentStartTime As DateTime
	Private m_AppointmentEndTime As DateTime
	Private m_AppointmentDate As DateTime
	Private m__AppointmentGUIDIsNull As Boolean
	Private m__AppointmentDateIsNull As Boolean
	Private m__AppointmentStartTimeIsNull As Boolean
	Private m__AppointmentEndTimeIsNull As Boolean
	Private m__AppointmentNotesIsNull As Boolean
	Private m_AppointmentNotes As String
	''' <summary>
	''' GUID bound to the fill query; Initialize clears it, so Fill and FillPage must assign it
	''' after calling Initialize.
	''' </summary>
	Private AV8Appoint As System.Guid
	Private m_AppointmentGUID As System.Guid
	' Connexion to the data store
	Private dsDefault As DataStore = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	''' <summary>
	''' Connection for the current call; each fill and each count replaces it.
	''' </summary>
	Private connDefault As ReadWriteConnection
	' Commands
	Private cmAppointmentsSelect1 As ReadWriteCommand
	''' <summary>
	''' Reader for the COUNT query; GetInternalRecordCount closes it before returning.
	''' </summary>
	Private AppointmentsSelect1 As IDataReader
	Private cmAppointmentsSelect2 As ReadWriteCommand
	Private AppointmentsSelect2 As IDataReader

  'Constructor
  Public Sub New()
    ' Sets the default order and builds its strings so the adapter works before Order is ever
    ' changed.
    Init_order_Appointments()
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
  End Sub 'New


	'  Fill
	Public Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint8DataSet, ByVal appointmentGUID As System.Guid) As Integer Implements IInvoicePrint8DataAdapter.Fill
		' Runs before the Try so its reset of AV8Appoint comes before the assignment below and a
		' thread-slot transaction is adopted before the connection opens.
		Initialize()

    ' Initialize connexion to the database
    Try
      ' The connection joins daCurrentTransaction, which Initialize may have just taken from the
      ' thread slot.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction) 
   

      InvoicePrint8Set = dataSet
      ' Initialize the parameters
      SetFillParameters(appointmentGUID)
      ' Assigned after Initialize cleared it, because executePrivate binds AV8Appoint rather than
      ' the parameter array.
      AV8Appoint = appointmentGUID 
      ' Initialize the orders (sort)
      orderString = GetOrderString(Order, True)
      ' Rebuilt on each call so edits to Order since the last fill take effect.
      reverseOrderString = GetOrderString(Order, False)

			' Starts at row 0 with no limit: -1 never equals the row counter in executePrivate, so
			' it sets no cap.
			executePrivate(0, -1)
    Finally
      	' Runs even when the query throws, disposing the data store.
      	Cleanup()
    End Try
		' Returns 0 whatever number of rows was added.
		Return 0
	End Function 'Fill

  'Fill Page
	Public Overridable Overloads Function FillPage(ByVal dataSet As InvoicePrint8DataSet, ByVal appointmentGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint8DataAdapter.FillPage
    Initialize()

    ' Initialize connexion to the database
    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction) 
   

      InvoicePrint8Set = dataSet
      ' Initialize the parameters
      SetFillParameters(appointmentGUID)
      AV8Appoint = appointmentGUID 
      ' Initialize the orders (sort)
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' startRow rows are skipped first; maxRows caps the rows added, with -1 meaning no cap and 0
      ' stopping before any row.
      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try
		Return 0
	End Function 'FillPage

	'  Get total number of records from the query without retrieving records (cursor = empty select)
  Public Overridable Function GetRecordCount(ByVal appointmentGUID As System.Guid) As Integer Implements IInvoicePrint8DataAdapter.GetRecordCount
		' Initialize is not called here, so a transaction is used only if one was already set or
		' adopted by an earlier fill.
		Try
			SetFillParameters(appointmentGUID)
  		' SetFillParameters also updates the cached array, so a later GUID-less Fill reuses this
  		' GUID.
  		Return GetInternalRecordCount(appointmentGUID)
		Finally
			Cleanup()
		End Try
	End Function 'GetRecordCount

  ' Get internal total number of records from the query without retrieving records (cursor = empty select)
  Private Function GetInternalRecordCount(ByVal appointmentGUID As System.Guid) As Integer

    ' Get the reader for the connection
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction) 

    ' Build the where clause
    Dim whereString As String = " WHERE " & filterString & " " & " [AppointmentGUID] = ?"

    ' The key and Filter are tested, as in the fill.
    scmdbuf = "SELECT COUNT(*) FROM [Appointments]" & whereString & "  " 
    ' Same WHERE as executePrivate, filter included, so the count covers the rows the fill query
    ' selects; no ORDER BY is needed for a count.
    cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		' The parameter is added only when the command has none, so a command returned with one
		' already attached is reused and only its value is set.
		If (cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0) Then
			cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		cmAppointmentsSelect1.SetParameter(0, appointmentGUID)

		' Or keeps the mask's existing bits while adding DontReportNotFound.
		cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.DontReportNotFound
    AppointmentsSelect1 = cmAppointmentsSelect1.FetchData() 

    ' A NULL in the single result column is taken as 0 rows.
    If AppointmentsSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = AppointmentsSelect1.GetInt32(0) 
    End If
    ' Closed before returning; the caller's Finally then disposes the store.
    AppointmentsSelect1.Close()

    Return m_RecordCount
  End Function 'GetInternalRecordCount

	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, Global.vellaLix.MPBF.IInvoicePrint8DataAdapter.Fill
		' A DataSet of any other type is filled through a new typed set and merged.
		If dataSet Is Nothing Then
			Throw New ArgumentNullException("dataSet")
		End If
		' A typed set goes straight to the typed overload, which needs a GUID already stored in
		' the parameter array.
		InvoicePrint8Set = TryCast(dataSet, InvoicePrint8DataSet)
		If Not (InvoicePrint8Set Is Nothing) Then
			Return Fill(InvoicePrint8Set)
		End If
		InvoicePrint8Set = New InvoicePrint8DataSet()
		Fill(InvoicePrint8Set)
		' Merge copies the rows of the temporary typed set into the caller's set.
		dataSet.Merge(InvoicePrint8Set)
		Return 0
	End Function 'Fill

	' ------------------------------------------------------------------------
	'   FillPage for DataSet
	' ------------------------------------------------------------------------
	Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint8DataAdapter.FillPage
		' Same routing as Fill(DataSet): a typed set is paged directly, any other set gets a
		' temporary typed set merged into it.
		InvoicePrint8Set = TryCast(dataSet, InvoicePrint8DataSet)
		If Not (InvoicePrint8Set Is Nothing) Then
			Return FillPage(InvoicePrint8Set, startRow, maxRows)
		End If
		InvoicePrint8Set = New InvoicePrint8DataSet()
		FillPage(InvoicePrint8Set, startRow, maxRows)
		dataSet.Merge(InvoicePrint8Set)
		Return 0
	End Function 'FillPage

	Public Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint8DataSet) As Integer Implements IInvoicePrint8DataAdapter.Fill
		If Not (fillDataParameters Is Nothing) Then
			' The stored parameter Value is turned back into a Guid through its string form, then
			' the full GUID-taking fill runs with it.
			Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
		Else
			' Thrown when neither GetFillParameters nor SetFillParameters has created the array,
			' since there is then no GUID to select by.
			Throw New ArgumentException()
		End If
		Return 0
	End Function 'Fill

	Public Overridable Overloads Function FillPage(ByVal dataSet As InvoicePrint8DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint8DataAdapter.FillPage
		If Not (fillDataParameters Is Nothing) Then
			FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
		Else
			Throw New ArgumentException()
		End If
		Return 0
	End Function 'FillPage
  'Internal Fill method
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
	
		' Build the where clause (same for all tables) including filters and id
		m_WhereString = " WHERE " & filterString & " " & " [AppointmentGUID] = ?"
		' The column order here fixes the reader ordinals 0 to 4 read below; the filter text goes
		' directly ahead of the key test, and a Nothing filterString joins as an empty string.
		scmdbuf = _
			"SELECT [AppointmentGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime]," & _
			" [AppointmentNotes] FROM [Appointments]" & _
			m_WhereString & " " & orderString & "  "
		' Fill the connection 
		cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		If (cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0) Then
			cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
		End If
		' Binds AV8Appoint, not fillDataParameters, so the caller must have set it first.
		cmAppointmentsSelect2.SetParameter(0, AV8Appoint)

		cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.DontReportNotFound
    AppointmentsSelect2 = cmAppointmentsSelect2.FetchData() 

		'   Fill the dataset
		Dim iCurrentRow As Integer
		' Skips startRow rows by reading past them; each Read result updates HasMoreRows, so
		' skipping stops early when the results run out.
		While cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0
			startRow -= 1
			cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
		End While
		iCurrentRow = 0
		While cmAppointmentsSelect2.HasMoreRows AndAlso iCurrentRow <> maxRows
		' Get values into program host variables from the cursor
		m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
		m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 1, m__AppointmentDateIsNull)
		m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentStartTimeIsNull)
		m_AppointmentEndTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 3, m__AppointmentEndTimeIsNull)
		m_AppointmentNotes = dsDefault.Db.GetString(AppointmentsSelect2, 4, m__AppointmentNotesIsNull)

    ' Move the values to the UP dataset
		rowAppointments = InvoicePrint8Set.Appointments.NewAppointmentsRow()
		' IIf turns a NULL column into DBNull.Value; it evaluates both branches, which costs
		' nothing here as both are plain values.
		rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, DBNull.Value, CType(m_AppointmentGUID, Object)) 
		rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull, DBNull.Value, CType(m_AppointmentDate, Object)) 
		rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, DBNull.Value, CType(m_AppointmentStartTime, Object)) 
		rowAppointments("AppointmentEndTime") = IIf(m__AppointmentEndTimeIsNull, DBNull.Value, CType(m_AppointmentEndTime, Object)) 
		rowAppointments("AppointmentNotes") = IIf(m__AppointmentNotesIsNull, DBNull.Value, CType(m_AppointmentNotes, Object)) 
		AddRowAppointments()
		iCurrentRow += 1
		Exit While
		End While
		AppointmentsSelect2.Close()
		Cleanup()
	End Sub 'executePrivate

  ' ------------------------------------------------------------------------
  '   Cleanup
  ' ------------------------------------------------------------------------
  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub 'Cleanup

	' ------------------------------------------------------------------------
	'  Local method to add a row to the dataset
	' ------------------------------------------------------------------------
	Private Sub AddRowAppointments()
		' AcceptChanges marks the row Unchanged, so GetChanges on the filled set does not report
		' fetched rows as added.
		InvoicePrint8Set.Appointments.AddAppointmentsRow(rowAppointments)
		rowAppointments.AcceptChanges()
	End Sub

  'Filter condition
  Public Property Filter() As String Implements IInvoicePrint8DataAdapter.Filter
    Get
      Return filterCondition
    End Get
    Set(ByVal Value As String)
      ' The raw text is kept for the getter, while the derived string is what every query splices
      ' in, starting with the next fill or count.
      filterCondition = Value
      filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property 'Filter

  'Set the default sort order
  Private Sub Init_order_Appointments()
    ' Default order: ascending by AppointmentGUID.
    Order = New ArrayList()
    Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
  End Sub 'Init_order_Appointments()

	' Enumeration for attributes
	Public Enum Attribute
		AppointmentGUID
		AppointmentDate
		AppointmentStartTime
		AppointmentEndTime
		AppointmentNotes
	End Enum

	' Array of attribute names
	Private Shared attributeNames() As String = { _
		 "[AppointmentGUID]", _
		 "[AppointmentDate]", _
		 "[AppointmentStartTime]", _
		 "[AppointmentEndTime]", _
		 "[AppointmentNotes]"}

	' Property to retrieve property names
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		' A value outside the enum's range throws IndexOutOfRangeException.
		Return attributeNames(attribute)
	End Function

	'
	'   Initialize : set up common variables
	'
	Private Sub Initialize()

		' Get resource managers
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())


		'  Initialize the local variables
		AV8Appoint = System.Guid.Empty
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0

		m__AppointmentGUIDIsNull = False
		m_AppointmentGUID = System.Guid.Empty
		m__AppointmentDateIsNull = False
		m_AppointmentDate = DateTime.MinValue
		m__AppointmentStartTimeIsNull = False
		m_AppointmentStartTime = DateTime.MinValue
		m__AppointmentEndTimeIsNull = False
		m_AppointmentEndTime = DateTime.MinValue
		m__AppointmentNotesIsNull = False
		m_AppointmentNotes = ""
    ' A transaction stored in the thread's named slot is adopted only when none is set; once
    ' adopted it is kept for later calls on this adapter.
    If (Transaction Is Nothing) Then
    Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If   
  End Sub 'Initialize
End Class 'InvoicePrint8DataAdapter
End Namespace
