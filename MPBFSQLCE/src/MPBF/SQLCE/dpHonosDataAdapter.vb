' Loads Consultation rows, joined to their Appointments record, whose ClientGUID equals a given
' client GUID into the Consultation table of a dpHonosDataSet. A Fill or FillPage with a GUID
' first calls Initialize and opens a connection through the DataStore. It then stores the GUID
' both in the fill parameter array and in AV8ClientG, rebuilds the ordering text and hands off to
' executePrivate, which builds the SELECT, skips and takes rows and adds them to the set. The
' overloads without a GUID reuse the one stored by the last call, and the untyped DataSet
' overloads fill a temporary typed set and merge it. Filter and Order are instance state that
' shape every later query.
Imports System.Data.Common
Imports System.Threading
Imports System.Data.SqlServerCe
Imports vellaLix.MPBF.SqlCe
Imports System.Resources
Imports System.Reflection
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports Deklarit.Utils

Namespace MPBF.SQLCE
''' <summary>
''' Serves only reads through IDataAdapter: Update throws, and each Fill and FillPage returns 0
''' rather than a row count.
''' </summary>
Public Class dpHonosDataAdapter
	Implements IDataAdapter, IdpHonosDataAdapter
#Region "Protected fields declaration"
	Private dpHonosSet As dpHonosDataSet
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	Private orderArray As ArrayList
	''' <summary>
	''' Holds one ClientGUID parameter whose Value stays set after a call ends, so the parameterless
	''' Fill and FillPage overloads can reuse that GUID.
	''' </summary>
	Private fillDataParameters As SqlCeParameter()
	Private rowConsultation As dpHonosDataSet.ConsultationRow
	Private m_RecordCount As Integer
#End Region 'Protected fields declaration

#Region "Private fields declaration"
	Private m_CNumeric20 As Decimal
	Private scmdbuf As String
	Private m_WhereString As String
	Private m_AppointmentDate As Date
	Private m__ClientGUIDIsNull As Boolean
	Private m__AppointmentDateIsNull As Boolean
	Private m__CNumeric20IsNull As Boolean
	Private m__AppointmentGUIDIsNull As Boolean
	''' <summary>
	''' The client GUID bound to the single ? placeholder by executePrivate; Initialize resets it to
	''' Guid.Empty, so each fill must set it again afterwards.
	''' </summary>
	Private AV8ClientG As Guid
	Private m_ClientGUID As Guid
	Private m_AppointmentGUID As Guid
	''' <summary>
	''' Built once in the constructor, and Cleanup disposes it after every fill and count.
	''' </summary>
	Private dsDefault As DataStore
	Private defaultResourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As ReadWriteConnection
	Private cmConsultationSelect1 As ReadWriteCommand
	Private ConsultationSelect1 As IDataReader
	Private cmConsultationSelect2 As ReadWriteCommand
	Private ConsultationSelect2 As IDataReader
#End Region 'Private fields declaration

#Region "Constructor"
    Public Sub New()
        ' The DataStore takes its connection string from Configuration and is given the same slot
        ' name that Initialize reads from the thread.
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Consultation()
        ' Order starts empty, so both strings are empty here and queries carry no ORDER BY until
        ' Order is filled.
        orderString = GetOrderString(Me.Order(), True)
        reverseOrderString = GetOrderString(Me.Order(), False)
    End Sub
#End Region 'Constructor

#Region "Transaction"
	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

#End Region 'Transaction

#Region "Order Property"
	Public Property Order() As ArrayList
		Get
			Return Me.orderArray
		End Get
		Set(ByVal Value As ArrayList)
			Me.orderArray = Value
		End Set
	End Property
#End Region 'Order Property

#Region "GetOrderString"
	''' <summary>
	''' Items whose direction matches AscendingOrder are left bare and the rest get DESC, so False
	''' yields the reverse ordering. For example, ClientGUID ascending plus AppointmentDate
	''' descending gives " ORDER BY  T2.[ClientGUID],  T2.[AppointmentDate] DESC" for True.
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim orstr As String = ""
		Dim space As String = ""
		Dim orderItem As OrderAttribute

		' A Nothing list throws here, and an empty list leaves the result empty.
		If ListOrder.Count > 0 Then
			space = " ORDER BY "
		End If

		' For Each casts every element to OrderAttribute, so an element of any other type throws
		' InvalidCastException.
		For Each orderItem In ListOrder
			If orderItem.OrderAttributeAscending = AscendingOrder Then
				orstr = String.Concat(orstr, space, " ", orderItem.OrderAttributeString)
			Else
				orstr = String.Concat(orstr, space, " ", orderItem.OrderAttributeString, " DESC")
			End If
			space = ", "
		Next

		Return orstr
	End Function 'GetOrderString
#End Region 'GetOrderString

#Region "Properties implementation"
	''' <summary>
	''' The setter discards its value, and Passthrough is always reported.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
		Set(ByVal Value As MissingMappingAction)
			'--- fict implementation
        End Set
	End Property

	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
		Set(ByVal Value As MissingSchemaAction)
			'--- fict implementation
		End Set
	End Property

	''' <summary>
	''' Each call returns a fresh empty collection, so mappings added to it are never used by Fill.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			'--- fict implementation
			Return New DataTableMappingCollection()
        End Get
	End Property
#End Region 'Properties implementation

#Region "Method Implementation"
	''' <summary>
	''' Returns the tables already in the set without reading any schema from the database; a set
	''' with no tables gives an empty array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim dataTables As DataTable()
		dataTables = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(dataTables, 0)
		'--- fake return, no need to select Schemas
		Return dataTables
	End Function

	''' <summary>
	''' Writing is not supported, and every call throws.
	''' </summary>
	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
		Throw New InvalidOperationException
    End Function

	''' <summary>
	''' Creates the array on the first call and returns that same array afterwards, so callers see
	''' the GUID last stored by SetFillParameters.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
            fillDataParameters = New SqlCeParameter() {New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)}
        End If
		Return fillDataParameters
	End Function
#End Region 'Method Implementation

#Region "SetFillParameters"
	''' <summary>
	''' Every Fill, FillPage and GetRecordCount that takes a GUID stores it here, which is what lets
	''' the GUID-less overloads find it later.
	''' </summary>
	Private Sub SetFillParameters(ByVal clientGUID As System.Guid)
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = clientGUID

	End Sub
#End Region 'SetFillParameters

#Region "Fill"
    Public Overridable Overloads Function Fill(ByVal dataSet As dpHonosDataSet, _
     ByVal clientGUID As System.Guid) As Integer Implements IdpHonosDataAdapter.Fill

#Region "Set Datastore stuff"

        ' Initialize must run first: it resets AV8ClientG and may pick up the thread's
        ' transaction, which the connection call below uses.
        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
#End Region 'Set Datastore stuff

            dpHonosSet = dataSet
            Me.SetFillParameters(clientGUID)
            ' Set after Initialize, since Initialize would otherwise leave it at Guid.Empty for
            ' executePrivate.
            AV8ClientG = clientGUID
            ' Recomputed on each fill, so changes made to Order since construction are applied.
            orderString = GetOrderString(Me.Order(), True)
            reverseOrderString = GetOrderString(Me.Order(), False)

            ' A start row of 0 and a max rows of -1 mean every matching row is added.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        '--- fict implementation
        Return 0
    End Function 'Fill
#End Region 'Fill

#Region "FillPage"
    Public Overridable Overloads Function FillPage(ByVal dataSet As dpHonosDataSet, _
     ByVal clientGUID As System.Guid, _
     ByVal startRow As Integer, _
     ByVal maxRows As Integer) As Integer Implements IdpHonosDataAdapter.FillPage

#Region "Set Datastore stuff"

		' Follows the same sequence as Fill but passes the caller's paging bounds through to
		' executePrivate.
		Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
#End Region 'Set Datastore stuff

			dpHonosSet = dataSet
			Me.SetFillParameters(clientGUID)
			AV8ClientG = clientGUID
			orderString = GetOrderString(Me.Order(), True)
			reverseOrderString = GetOrderString(Me.Order(), False)

			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try

		'--- fict implementation
		Return 0
	End Function 'FillPage
#End Region 'FillPage

#Region "GetRecordCount"
	''' <summary>
	''' Initialize is not called here, so the transaction comes only from Transaction as set by the
	''' caller or as picked up by an earlier fill.
	''' </summary>
	Public Overridable Function GetRecordCount(ByVal clientGUID As System.Guid) As Integer Implements IdpHonosDataAdapter.GetRecordCount
		Dim rowCount As Integer
		Try
			Me.SetFillParameters(clientGUID)
			rowCount = GetInternalRecordCount(clientGUID)
		Finally
			Cleanup()
		End Try
		Return rowCount
	End Function

#End Region 'GetRecordCount

#Region "GetInternalRecordCount"
	Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' Uses the same filter and join as executePrivate, so the count matches the rows a full
		' Fill would add with the current Filter.
		Dim whereString As String = " WHERE " + filterString + "  T2.[ClientGUID] = ?"

		scmdbuf = "SELECT COUNT(*) FROM ([Consultation] T1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" + whereString + "  "
			
		cmConsultationSelect1 = connDefault.GetNewCommand(scmdbuf,False)
		' A parameter is added only when the new command has none, so the single positional ? is
		' bound at index 0.
		If cmConsultationSelect1.IDbCommand.Parameters.Count = 0 Then
		cmConsultationSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
		End If
		cmConsultationSelect1.SetParameter(0,clientGUID)

		cmConsultationSelect1.ErrorMask = cmConsultationSelect1.ErrorMask or ErrorMask.DONT_REPORT

		ConsultationSelect1 = cmConsultationSelect1.FetchData()
		
        ' COUNT(*) yields one row, and a DBNull there counts as 0.
        If ConsultationSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
		m_RecordCount = ConsultationSelect1.GetInt32(0)
		End If
        
		ConsultationSelect1.Close()
		Return m_RecordCount
	End Function
#End Region 'GetInternalRecordCount

#Region "Fill (3)"
	''' <summary>
	''' TryCast gives Nothing for a DataSet that is not a dpHonosDataSet, which selects the merge
	''' path below.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpHonosDataAdapter.Fill

		dpHonosSet = TryCast(dataSet, dpHonosDataSet)

		If Not dpHonosSet Is Nothing Then
			Return Fill(dpHonosSet)
		Else
			' An untyped set is filled through a temporary typed set, using the GUID stored by the
			' previous call, and the temporary set is then merged into the caller's set.
			dpHonosSet = New dpHonosDataSet
			Fill(dpHonosSet)
			dataSet.Merge(dpHonosSet)
			Return 0 '--- fict implementation
        End If
	End Function
#End Region 'Fill (3)

#Region "FillPage (3)"
	Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpHonosDataAdapter.FillPage

		dpHonosSet = TryCast(dataSet, dpHonosDataSet)

		If Not dpHonosSet Is Nothing Then
			Return FillPage(dpHonosSet, startRow, maxRows)
		Else
    		dpHonosSet = New dpHonosDataSet
    		FillPage(dpHonosSet, startRow, maxRows)
			dataSet.Merge(dpHonosSet)
			Return 0 '--- fict implementation
        End If
	End Function 'FillPage (3)
#End Region 'FillPage (3)

#Region "Fill (2)"
	''' <summary>
	''' Needs an earlier call that stored a GUID, which is recovered by parsing the text of the
	''' parameter value. With no parameter array, this throws ArgumentException.
	''' </summary>
	Public Overridable Overloads Function Fill(ByVal dataSet As dpHonosDataSet) As Integer Implements IdpHonosDataAdapter.Fill

		If Not fillDataParameters Is Nothing Then
			Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function 'Fill (2)
#End Region 'Fill (2)

#Region "FillPage (2)"
	''' <summary>
	''' Reuses the stored GUID as the Fill overload above does and passes the paging bounds through.
	''' </summary>
	Public Overridable Overloads Function FillPage(ByVal dataSet As dpHonosDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpHonosDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function
#End Region 'FillPage (2)

#Region "Execute"
    ''' <summary>
    ''' Expects connDefault, AV8ClientG, orderString and dpHonosSet to have been set by the calling
    ''' Fill or FillPage.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' A Filter that was never set leaves filterString as Nothing, which adds no text, so only
        ' the client condition remains; a set filter is placed before that condition.
        m_WhereString = " WHERE " + filterString + "  T2.[ClientGUID] = ?"

        ' Appointments supply ClientGUID and AppointmentDate, and Consultation supplies
        ' CNumeric20. The inner join drops any consultation with no matching appointment.
        scmdbuf = "SELECT T1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], T1.[CNumeric20], T1.[AppointmentGUID] FROM ([Consultation] T1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" + m_WhereString + " " + orderString + "  "

        cmConsultationSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        If cmConsultationSelect2.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmConsultationSelect2.SetParameter(0, AV8ClientG)

        cmConsultationSelect2.ErrorMask = cmConsultationSelect2.ErrorMask Or ErrorMask.DONT_REPORT
        ConsultationSelect2 = cmConsultationSelect2.FetchData()

        'Skip the desired number of record.
        While cmConsultationSelect2.HasMoreRows AndAlso startRow > 0
            ' Rows are skipped by reading past them, and a startRow of 0 or less skips none.
            startRow -= 1
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read
        End While

        Dim iCount As Integer
        iCount = 0
        ' Takes rows until maxRows have been added. For example, startRow 10 and maxRows 5 add the
        ' 11th to 15th matches. A maxRows of -1 never equals the counter, so all remaining rows
        ' are taken, and a maxRows of 0 adds none.
        While cmConsultationSelect2.HasMoreRows AndAlso (iCount <> maxRows)
            m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
            m_CNumeric20 = dsDefault.Db.GetDecimalNE(ConsultationSelect2, 3, m__CNumeric20IsNull)
            m_AppointmentGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 4, m__AppointmentGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(ConsultationSelect2, 1, m__ClientGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(ConsultationSelect2, 2, m__AppointmentDateIsNull)
            rowConsultation = dpHonosSet.Consultation.NewConsultationRow()
            ' The null flags set by the Db readers choose between DBNull and the value read for
            ' each column.
            rowConsultation("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowConsultation("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
            rowConsultation("CNumeric20") = IIf(m__CNumeric20IsNull, Convert.DBNull, m_CNumeric20)
            AddRowConsultation()
            iCount += 1
            cmConsultationSelect2.HasMoreRows = ConsultationSelect2.Read
        End While
        ConsultationSelect2.Close()

        Cleanup()
    End Sub 'Execute
#End Region ' <---- End of Execute

#Region "Cleanup"
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
#End Region 'Cleanup

#Region "AddRow"
		Private Sub AddRowConsultation()
			dpHonosSet.Consultation.AddConsultationRow(rowConsultation)
			' Marks the loaded row Unchanged, so the set does not hold it as a pending insert.
			rowConsultation.AcceptChanges()
		End Sub
#End Region 'AddRow

#Region "Filter Property"
		Public Property Filter() As String Implements IdpHonosDataAdapter.Filter
			Get 
				Return filterCondition
			End Get 
			Set (ByVal Value As String) 
				filterCondition = Value
				' QueryHelper turns the condition into the text placed ahead of the client
				' condition in the WHERE clause of both the count and the select.
				filterString = AddFilterString(filterCondition)
			End Set 
		End Property
#End Region 'Filter Property

#Region "Init_order_Consultation"
	Private Sub Init_order_Consultation()
		' There is no default ordering, so no ORDER BY is sent unless the caller fills Order.
		Order = New ArrayList
	End Sub 'Init_order_Consultation
#End Region 'Init_order_Consultation

#Region "GetAttributeName"
	''' <summary>
	''' Indexed by Attribute, so its three entries must stay in the same order as the enum's values
	''' 0 to 2.
	''' </summary>
	Private Shared attributeNames() As String = New String() {"T2.[ClientGUID]", "T2.[AppointmentDate]", "T1.[CNumeric20]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region 'GetAttributeName

#Region "Initialize"
	''' <summary>
	''' Resets the per-fill state. When no transaction is set, it takes the one stored in the
	''' thread's named data slot, which then stays on this instance for later calls.
	''' </summary>
	Private Sub Initialize()
		defaultResourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

		AV8ClientG = Guid.Empty
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		m__ClientGUIDIsNull = False
		m_ClientGUID = Guid.Empty
		m__AppointmentDateIsNull = False
		m_AppointmentDate = DateTime.MinValue
		m__CNumeric20IsNull = False
		m_CNumeric20 = Nothing
		m__AppointmentGUIDIsNull = False
		m_AppointmentGUID = Guid.Empty

		If Transaction Is Nothing Then
			Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
	End Sub 'Initialize
#End Region 'Initialize

#Region "OrderAttribute Class"
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			' Looks up the column text once at construction, so GetOrderString can use it
			' directly.
			Me.OrderAttributeString = dpHonosDataAdapter.attributeNames(Me.OrderAttributeName)
		End Sub 'New

		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = dpHonosDataAdapter.attributeNames(Me.OrderAttributeName)
		End Sub 'New
	End Class
#End Region 'OrderAttribute Class

#Region "Enums"
	''' <summary>
	''' Each value is an index into attributeNames.
	''' </summary>
	Public Enum Attribute As Integer
        ClientGUID = 0
        AppointmentDate = 1
		CNumeric20 = 2
	End Enum 'Attribute
#End Region 'Enums
End Class
End Namespace
