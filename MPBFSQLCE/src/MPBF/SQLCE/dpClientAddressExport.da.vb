' Fills the Address table of a dpClientAddressExportDataSet with rows read from a SQL Server CE
' database. Each row joins an address with its postcode, state region and client, filtered by
' client entry type and, when a non-empty GUID is given, by address type. The typed Fill and
' FillPage overloads store the two filter values in fillDataParameters and in AV8ClientE and
' AV9Address, turn the Order list into ORDER BY text, and call executePrivate. executePrivate
' builds the SELECT, skips rows for paging, and copies each remaining reader row into a new
' AddressRow. The parameterless and DataSet overloads reuse the stored values from an earlier
' call, and Update always throws.
Option Strict Off
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF.SQLCE.dpClientAddressExportDataSet

Namespace MPBF.SQLCE

''' <summary>
''' Read-only adapter: it implements IDataAdapter so generic callers can fill the typed dataset, but
''' it writes nothing back to the database.
''' </summary>
Public Class dpClientAddressExportDataAdapter
	Implements System.Data.IDataAdapter, IdpClientAddressExportDataAdapter

#Region " Constructor "
Public Sub New()
MyBase.New()
Init_order_Address()
' Order is empty right after Init_order_Address, so both order strings start as "" and no ORDER BY
' is added until entries are put in Order.
orderString = GetOrderString(Order,true)
reverseOrderString = GetOrderString(Order,false)
End Sub
#End Region

#Region " DataAdapter specific implementation "
	' DataAdapter.Fill needs a parameterized command
	' a DataSet that contains the schema that the result will be inserted into
	' and the parameter values.
	' DataAdapter.Update needs individual commands
	' and a DataRow to get the fields from.
	' Thus DataAdapter is quite different from CommandExecute.

	Private dpClientAddressExportSet As dpClientAddressExportDataSet
	''' <summary>
	''' When this is Nothing at fill time, Initialize replaces it with the transaction stored in the
	''' thread's named data slot.
	''' </summary>
	Public Property Transaction() As IDbTransaction Implements IdpClientAddressExportDataAdapter.Transaction
		Get
			Transaction = daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	''' <summary>
	''' Appended to the row query by executePrivate only when it is not blank; it is rebuilt from
	''' Order at the start of every Fill and FillPage.
	''' </summary>
	Private orderString As String
	''' <summary>
	''' Same columns as orderString with each ascending/descending choice inverted.
	''' </summary>
	Private reverseOrderString As String
	''' <summary>
	''' Holds OrderAttribute items. Changes made after construction take effect at the next Fill or
	''' FillPage, which recompute the order strings.
	''' </summary>
	Private orderArray As ArrayList
	Public Property Order() As ArrayList Implements IdpClientAddressExportDataAdapter.Order
		Get
			Order = orderArray
		End Get
		Set(ByVal Value As ArrayList)
			orderArray = Value
		End Set
	End Property

	''' <summary>
	''' Example: [FirstName ascending, LastName descending] with AscendingOrder True gives " ORDER
	''' BY  T4.[FirstName],  T4.[LastName] DESC". With AscendingOrder False, FirstName gets DESC and
	''' LastName does not. An empty list gives "".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim operation1, orderItem As OrderAttribute
		Dim direction, listComma As String
		direction = ""
		listComma = ""
		If (ListOrder.Count) > 0 Then
			listComma = " ORDER BY "
		End If
		For Each orderItem In ListOrder
			operation1 = orderItem
			' DESC is added when the item's own direction differs from the requested one, which is
			' how the False call produces the reversed ordering.
			If (operation1.OrderAttributeAscending=AscendingOrder) Then
				direction = direction & listComma & " " & operation1.OrderAttributeString
			Else
				direction = direction & listComma & " " & operation1.OrderAttributeString & " DESC"
			End If
			listComma = ", "
		Next

		Return direction

	End Function

	' DataSet.Merge will reject Parameters.
	' so we set up a native .NET type array
	Private fillDataParameters() As SqlCeParameter


	''' <summary>
	''' Row under construction, shared between executePrivate, which fills it, and AddRowAddress,
	''' which adds it to the table.
	''' </summary>
	Private rowAddress As dpClientAddressExportDataSet.AddressRow

	''' <summary>
	''' Always reports Passthrough; values assigned to the setter are discarded.
	''' </summary>
	Public Property [MissingMappingAction]() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			[MissingMappingAction] = System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' Always reports Ignore; values assigned to the setter are discarded.
	''' </summary>
	Public Property [MissingSchemaAction]() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			[MissingSchemaAction] = System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property

	Public ReadOnly Property [TableMappings]() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection is returned on each read, so mappings added to it are not
			' kept between calls.
			Dim col As New System.Data.Common.DataTableMappingCollection()
			[TableMappings] = col
		End Get
	End Property

	''' <summary>
	''' Reads nothing from the database: it returns the tables the dataset already has, whatever
	''' schemaType is. A dataset with no tables gives a zero-length array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) _
		As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tables, 0)
		FillSchema = tables
	End Function

	Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
		' Any update attempt fails, because this adapter only reads.
		Throw New InvalidOperationException
	End Function


	''' <summary>
	''' Builds the two parameters, ClientEntryTypeID at index 0 and AddressTypeGUID at index 1, on
	''' the first call without values. Later calls return the same array, so values stored by
	''' SetFillParameters are visible through it.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim parameterClientEntryTypeID As New SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int)
				Dim parameterAddressTypeGUID As New SqlCeParameter("AddressTypeGUID", System.Data.SqlDbType.UniqueIdentifier)
			fillDataParameters = New SqlCeParameter() {parameterClientEntryTypeID,parameterAddressTypeGUID}
		End If

		GetFillParameters = fillDataParameters

	End Function
	''' <summary>
	''' The parameter array is built on the first call; every call stores its values, which the
	''' parameterless Fill and FillPage overloads reuse.
	''' </summary>
	Private Sub SetFillParameters(ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As System.Guid)
		If fillDataParameters Is Nothing Then
			Me.GetFillParameters()
		End If
		' Indexes match the order in which GetFillParameters builds the array.
		fillDataParameters(0).Value = clientEntryTypeID
		fillDataParameters(1).Value = addressTypeGUID
	End Sub


	'''<summary locid="M:vellaLix.MPBF.SQLCE.dpClientAddressExportDataAdapter.Fill">
	'''Value: SELECT {TableFill([Address],True,True,dpClientAddressExportDataSet.Address)},
	'''       {TableFill([Postcode],True,True,dpClientAddressExportDataSet.Postcode)},
	'''       {TableFill([StateRegion],True,True,dpClientAddressExportDataSet.StateRegion)},
	'''       {TableFill([Client],True,True,dpClientAddressExportDataSet.Client)}
	'''FROM {JOIN([Address],[Postcode],[PostcodeGUID] = [PostcodeGUID]);{JOIN([StateRegion],[StateID] = [StateID]);[Address]}};{JOIN([Address],[Client],[ClientGUID] = [ClientGUID])}
	'''WHERE ([Client].[ClientEntryTypeID] = {P_I!})AND({AND([Address].[AddressTypeGUID],=[P_G])})
	'''OrderBy: {O_NONE}
	''' </summary>
	Public Overridable Function Fill( _
	ByVal dataSet As dpClientAddressExportDataSet, _
	ByVal clientEntryTypeID As Integer, _
	ByVal addressTypeGUID As System.Guid _
	) As Integer Implements IdpClientAddressExportDataAdapter.Fill
		' Resets the per-row buffers and search variables, and picks up a thread-slot transaction
		' when none is set.
		Me.Initialize()
		Try
			' The connection joins daCurrentTransaction when one is set.
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			dpClientAddressExportSet = dataSet
			Me.SetFillParameters(clientEntryTypeID, addressTypeGUID)
			' executePrivate builds its WHERE clause from these two fields, not from the parameter
			' objects.
			AV8ClientE = clientEntryTypeID
			AV9Address = addressTypeGUID
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			' maxRows -1 reads every row. The copy loop stops when its counter equals maxRows, and
			' a counter that starts at 0 and only grows never reaches -1.
			Call executePrivate(0,-1)
		Finally
			' Runs on success and on error, so the data store is disposed either way.
			Call Cleanup
		End Try

		' The result is 0 however many rows were added; use GetRecordCount or the table's row
		' count for totals.
		Return 0

	End Function

	'''<summary locid="M:vellaLix.MPBF.SQLCE.dpClientAddressExportDataAdapter.Fill">
	'''Value: SELECT {TableFill([Address],True,True,dpClientAddressExportDataSet.Address)},
	'''       {TableFill([Postcode],True,True,dpClientAddressExportDataSet.Postcode)},
	'''       {TableFill([StateRegion],True,True,dpClientAddressExportDataSet.StateRegion)},
	'''       {TableFill([Client],True,True,dpClientAddressExportDataSet.Client)}
	'''FROM {JOIN([Address],[Postcode],[PostcodeGUID] = [PostcodeGUID]);{JOIN([StateRegion],[StateID] = [StateID]);[Address]}};{JOIN([Address],[Client],[ClientGUID] = [ClientGUID])}
	'''WHERE ([Client].[ClientEntryTypeID] = {P_I!})AND({AND([Address].[AddressTypeGUID],=[P_G])})
	'''OrderBy: {O_NONE}
	''' </summary>
	Public Overridable Function FillPage( _
	ByVal dataSet As dpClientAddressExportDataSet, _
	ByVal clientEntryTypeID As Integer, _
	ByVal addressTypeGUID As System.Guid, _
	ByVal startRow As Integer, _
	ByVal maxRows As Integer _
	) As Integer Implements IdpClientAddressExportDataAdapter.FillPage
		Me.Initialize()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			dpClientAddressExportSet = dataSet
			Me.SetFillParameters(clientEntryTypeID, addressTypeGUID)
			AV8ClientE = clientEntryTypeID
			AV9Address = addressTypeGUID
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			' Example: startRow 20 and maxRows 10 skip the first 20 result rows and then copy up
			' to the next 10.
			Call executePrivate(startRow,maxRows)
		Finally
			Call Cleanup
		End Try

		Return 0

	End Function

	'''<summary locid="M:vellaLix.MPBF.SQLCE.dpClientAddressExportDataAdapter.GetRecordCount">
	'''Value: SELECT Count(*)
	'''FROM {JOIN([Address],[Postcode],[PostcodeGUID] = [PostcodeGUID]);{JOIN([StateRegion],[StateID] = [StateID]);[Address]}};{JOIN([Address],[Client],[ClientGUID] = [ClientGUID])}
	'''WHERE ([Client].[ClientEntryTypeID] = {P_I!})AND({AND([Address].[AddressTypeGUID],=[P_G])})
	'''OrderBy: {O_NONE}
	''' </summary>
	Public Overridable Function GetRecordCount( _
	ByVal clientEntryTypeID As Integer, _
	ByVal addressTypeGUID As System.Guid _
	) As Integer Implements IdpClientAddressExportDataAdapter.GetRecordCount
		' Does not call Initialize. The parameter values are stored first because
		' GetInternalRecordCount checks the AddressTypeGUID slot before adding that condition.
		Try
			Call Me.SetFillParameters(clientEntryTypeID, addressTypeGUID)
			Return GetInternalRecordCount(clientEntryTypeID, addressTypeGUID)
		Finally
			Call Me.Cleanup
		End Try

	End Function

	Dim scmdbuf As String
	Private sWhereString As String
	''' <summary>
	''' Counts over the same FROM and WHERE text that executePrivate uses, without ordering or
	''' paging, so the total matches the rows a full Fill would add.
	''' </summary>
	Private Function GetInternalRecordCount(ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As System.Guid) As Integer
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

		scmdbuf = "SELECT COUNT(*) " &
	"FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])"

		' Here we go...
		scmdbuf += " WHERE (T4.[ClientEntryTypeID] = " & StringUtil.Str(clientEntryTypeID, 5, 0) & _
		")"
		' Reset member variable for new row
		sWhereString = ""

		' The address-type condition is added only when the parameter slot holds a value and the
		' GUID differs from Guid.Empty. Otherwise addresses of every type for the client entry
		' type are counted.
		If Not IsNothing(fillDataParameters(1).Value) Then
			Dim emptyGuid As Guid = Guid.Empty
			If Not (emptyGuid.Equals(addressTypeGUID)) Then
				sWhereString = sWhereString & " and (T1.[AddressTypeGUID] = '" & addressTypeGUID.ToString & "')"
			End If
		End If
		scmdbuf &= sWhereString
		cmAddressSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		cmAddressSelect1.ErrorMask = cmAddressSelect1.ErrorMask Or CType(1, ErrorMask)
		AddressSelect1 = cmAddressSelect1.FetchData()

		' A NULL count is reported as 0.
		If AddressSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = AddressSelect1.GetInt32(0)
		End If
		AddressSelect1.Close()
		Return m_RecordCount

	End Function
	''' <summary>
	''' A typed dataset is filled directly. Any other DataSet gets a fresh typed dataset filled and
	''' then merged into it. Both paths reuse the filter values stored by an earlier parameterized
	''' call.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As DataSet) _
	As Integer Implements System.Data.IDataAdapter.Fill, IdpClientAddressExportDataAdapter.Fill

		dpClientAddressExportSet = TryCast(dataSet, dpClientAddressExportDataSet)
		If Not dpClientAddressExportSet Is Nothing Then
			Return Me.Fill(dpClientAddressExportSet)
		Else
			dpClientAddressExportSet = New dpClientAddressExportDataSet()
			Call Me.Fill(dpClientAddressExportSet)
			dataSet.Merge(dpClientAddressExportSet)
			Return 0
		End If

	End Function

	Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) _
	As Integer Implements IdpClientAddressExportDataAdapter.FillPage

		' Same dispatch as Fill(DataSet), but with paging passed through.
		dpClientAddressExportSet = TryCast(dataSet, dpClientAddressExportDataSet)
		If Not dpClientAddressExportSet Is Nothing Then
			Return Me.FillPage(dpClientAddressExportSet, startRow, maxRows)
		Else
			dpClientAddressExportSet = New dpClientAddressExportDataSet()
			Call Me.FillPage(dpClientAddressExportSet, startRow, maxRows)
			dataSet.Merge(dpClientAddressExportSet)
			Return 0
		End If

	End Function


	' Here are the actual entrypoints that the user sees.
	'''<summary locid="M:vellaLix.MPBF.SQLCE.dpClientAddressExportDataAdapter.Fill">
	'''Value: SELECT {TableFill([Address],True,True,dpClientAddressExportDataSet.Address)},
	'''       {TableFill([Postcode],True,True,dpClientAddressExportDataSet.Postcode)},
	'''       {TableFill([StateRegion],True,True,dpClientAddressExportDataSet.StateRegion)},
	'''       {TableFill([Client],True,True,dpClientAddressExportDataSet.Client)}
	'''FROM {JOIN([Address],[Postcode],[PostcodeGUID] = [PostcodeGUID]);{JOIN([StateRegion],[StateID] = [StateID]);[Address]}};{JOIN([Address],[Client],[ClientGUID] = [ClientGUID])}
	'''WHERE ([Client].[ClientEntryTypeID] = {P_I!})AND({AND([Address].[AddressTypeGUID],=[P_G])})
	'''OrderBy: {O_NONE}
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As dpClientAddressExportDataSet) _
	As Integer Implements IdpClientAddressExportDataAdapter.Fill
	' Requires a previous Fill, FillPage or GetRecordCount with explicit arguments. The stored
	' values are turned back into Integer and Guid through their text form, and ArgumentException
	' is thrown when the parameter array was never built.
	If Not (fillDataParameters Is Nothing) Then
		Me.Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), New System.Guid(fillDataParameters(1).Value.ToString()))
	Else
		Throw New ArgumentException
	End If
	Return 0

	End Function

	Public Overridable Function FillPage(ByVal dataSet As dpClientAddressExportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) _
	As Integer Implements IdpClientAddressExportDataAdapter.FillPage
	' Same reuse of stored filter values as the parameterless-filter Fill, with startRow and
	' maxRows passed on.
	If Not (fillDataParameters Is Nothing) Then
		Me.FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), New System.Guid(fillDataParameters(1).Value.ToString()), startRow, maxRows)
	Else
		Throw New ArgumentException
	End If
	Return 0

	End Function

#End Region


#Region "Declarations & Initialization"
	' Private member variables that are fields corresponding to database attributes
	' Variables 
	Private AV8ClientE As Integer
	''' <summary>
	''' Together with AV8ClientE, this holds the filter values for the current fill; Initialize
	''' zeroes both before each fill sets them.
	''' </summary>
	Private AV9Address As System.Guid
	Private m_RecordCount As Integer
	''' <summary>
	''' Each m_ field below, paired with its m__...IsNull flag, buffers one column of the current
	''' reader row until it is copied into rowAddress.
	''' </summary>
	Private m_ClientEntryTypeID As Integer
	Private m_StateID As Integer
	Private m_DateOfBirth As Date
	Private m__ClientGUIDIsNull As Boolean
	Private m__FriendlyClientIDIsNull As Boolean
	Private m__FirstNameIsNull As Boolean
	Private m__LastNameIsNull As Boolean
	Private m__DateOfBirthIsNull As Boolean
	Private m__GenderIsNull As Boolean
	Private m__MailingListIsNull As Boolean
	Private m_MailingList As Boolean
	Private m__ClientEntryTypeIDIsNull As Boolean
	Private m__ThirdPartyBillableGUIDIsNull As Boolean
	Private m__AddressLine1IsNull As Boolean
	Private m__AddressLine2IsNull As Boolean
	Private m__PostcodeIsNull As Boolean
	Private m__SuburbIsNull As Boolean
	Private m__StateRegionIsNull As Boolean
	Private m__AddressTypeGUIDIsNull As Boolean
	Private m__PreferredNameIsNull As Boolean
	Private m_FriendlyClientID As String
	Private m_FirstName As String
	Private m_LastName As String
	Private m_Gender As String
	Private m_AddressLine1 As String
	Private m_AddressLine2 As String
	Private m_Postcode As String
	Private m_Suburb As String
	Private m_StateRegion As String
	Private m_PreferredName As String
	Private m_ClientGUID As System.Guid
	Private m_ThirdPartyBillableGUID As System.Guid
	Private m_AddressTypeGUID As System.Guid
	Private m__PostcodeGUIDIsNull As Boolean
	Private m_PostcodeGUID As System.Guid
	Private m__StateIDIsNull As Boolean
	''' <summary>
	''' Index i holds the SQL text for Attribute value i. The T1 to T4 aliases are the ones used in
	''' the FROM clauses built by GetInternalRecordCount and executePrivate.
	''' </summary>
	Private Shared attributeNames() As String = New String() _
	{"T1.[ClientGUID]",  "T4.[FriendlyClientID]",  "T4.[FirstName]",  "T4.[LastName]",  "T4.[DateOfBirth]",  "T4.[Gender]",  "T4.[MailingList]",  "T4.[ClientEntryTypeID]",  "T4.[ThirdPartyBillableGUID]",  "T1.[AddressLine1]",  "T1.[AddressLine2]",  "T2.[Postcode]",  "T2.[Suburb]",  "T3.[StateRegion]",  "T1.[AddressTypeGUID]",  "T4.[PreferredName]" _
	}

	''' <summary>
	''' Values are indexes into attributeNames, so the two must be kept in the same order or ORDER
	''' BY will name the wrong columns.
	''' </summary>
	Public Enum Attribute
		ClientGUID = 0
		FriendlyClientID = 1
		FirstName = 2
		LastName = 3
		DateOfBirth = 4
		Gender = 5
		MailingList = 6
		ClientEntryTypeID = 7
		ThirdPartyBillableGUID = 8
		AddressLine1 = 9
		AddressLine2 = 10
		Postcode = 11
		Suburb = 12
		StateRegion = 13
		AddressTypeGUID = 14
		PreferredName = 15
	End Enum

	''' <summary>
	''' One ORDER BY entry. The column text is looked up once in the constructor and then used by
	''' GetOrderString.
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

		''' <summary>
		''' Without an explicit direction, the entry sorts ascending.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class

	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

		GetAttributeName = attributeNames(attribute)

	End Function

	''' <summary>
	''' Each adapter instance gets its own data store. It uses the configured connection string and
	''' the thread slot name that Initialize also reads, and Cleanup disposes it after every fill or
	''' count.
	''' </summary>
	Private dsDefault As DataStore = New DataStore(New SqlCeHandler, Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	Private connDefault As ReadWriteConnection


	''' <summary>
	''' The Select1 pair serves the COUNT query, and the Select2 pair serves the row query in
	''' executePrivate.
	''' </summary>
	Private AddressSelect1 As IDataReader
	Private cmAddressSelect1 As ReadWriteCommand
	Private AddressSelect2 As IDataReader
	Private cmAddressSelect2 As ReadWriteCommand

	' Preload the values of member variables for a new row to their initial values
	Private Sub Initialize()

		resourceManager = Deklarit.Utils.ResourceManager.Instance()
		resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		' Zeroed here, then overwritten by the calling Fill or FillPage immediately after
		' Initialize returns.
		AV8ClientE = 0
		AV9Address = System.Guid.Empty

		scmdbuf = ""

		sWhereString = ""

		m_RecordCount = 0

		m__ClientGUIDIsNull = False
		m_ClientGUID = System.Guid.Empty
		m__FriendlyClientIDIsNull = False
		m_FriendlyClientID = ""
		m__FirstNameIsNull = False
		m_FirstName = ""
		m__LastNameIsNull = False
		m_LastName = ""
		m__DateOfBirthIsNull = False
		m_DateOfBirth = Date.MinValue
		m__GenderIsNull = False
		m_Gender = ""
		m__MailingListIsNull = False
		m_MailingList = False
		m__ClientEntryTypeIDIsNull = False
		m_ClientEntryTypeID = 0
		m__ThirdPartyBillableGUIDIsNull = False
		m_ThirdPartyBillableGUID = System.Guid.Empty
		m__AddressLine1IsNull = False
		m_AddressLine1 = ""
		m__AddressLine2IsNull = False
		m_AddressLine2 = ""
		m__PostcodeIsNull = False
		m_Postcode = ""
		m__SuburbIsNull = False
		m_Suburb = ""
		m__StateRegionIsNull = False
		m_StateRegion = ""
		m__AddressTypeGUIDIsNull = False
		m_AddressTypeGUID = System.Guid.Empty
		m__PreferredNameIsNull = False
		m_PreferredName = ""
		m__PostcodeGUIDIsNull = False
		m_PostcodeGUID = Guid.Empty
		m__StateIDIsNull = False
		m_StateID = 0

		' Lets a fill running on a thread that has stored a transaction in the named slot take
		' part in that transaction without it being set explicitly.
		If (Transaction Is Nothing) Then
			Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If


	End Sub

#End Region


#Region "Private subroutines"

	''' <summary>
	''' Needs connDefault, dpClientAddressExportSet, fillDataParameters, AV8ClientE, AV9Address and
	''' orderString to be set first, as the typed Fill and FillPage do. Reader column indexes follow
	''' the SELECT list: 0 AddressGUID, 1 ClientGUID, and so on through 18 StateID.
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		Dim iColumn As Integer

		' Client is LEFT JOINed, but the WHERE clause tests T4.[ClientEntryTypeID] for equality.
		' So only addresses whose joined client row has the requested entry type are returned.
		scmdbuf = "SELECT T1.[AddressGUID], T1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T4.[DateOfBirth], T4.[Gender], T4.[MailingList], T4.[ClientEntryTypeID], T4.[ThirdPartyBillableGUID], T1.[AddressLine1], T1.[AddressLine2], T2.[Postcode], T2.[Suburb], T3.[StateRegion], T1.[AddressTypeGUID], T4.[PreferredName], T1.[PostcodeGUID], T2.[StateID] " &
	"FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])"

		' Here we go...
		scmdbuf &= " WHERE (T4.[ClientEntryTypeID] = " & StringUtil.Str(AV8ClientE, 5, 0) & _
		")"
		' Reset member variable for new row
		sWhereString = ""

		' Same address-type rule as the count query: no condition when the slot is empty or
		' AV9Address equals Guid.Empty.
		If Not IsNothing(fillDataParameters(1).Value) Then
			Dim emptyGuid As Guid = Guid.Empty
			If Not (emptyGuid.Equals(AV9Address)) Then
				sWhereString &= " and (T1.[AddressTypeGUID] = '" & AV9Address.ToString & "')"
			End If
		End If

		scmdbuf = scmdbuf & sWhereString


		' orderString is appended only when it is non-blank after trimming, which happens only
		' when Order has entries.
		If String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
			scmdbuf = scmdbuf & orderString
		End If

		cmAddressSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		cmAddressSelect2.ErrorMask = cmAddressSelect2.ErrorMask Or CType(1, ErrorMask)
		AddressSelect2 = cmAddressSelect2.FetchData()

		' pass over the rows we do not want
		While cmAddressSelect2.HasMoreRows And (startRow > 0)
			' Each skipped row costs one Read. If the rows run out first, HasMoreRows becomes
			' false and the copy loop adds nothing.
			startRow -= 1
			cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
		End While
		iColumn = 0
		' iColumn counts copied rows and is compared with maxRows. A maxRows of 0 copies nothing,
		' and -1 copies all remaining rows.
		Do While ((cmAddressSelect2.HasMoreRows = True) And (iColumn <> maxRows))


			' Each read gets the null flag for its column, and that flag decides below whether the
			' row column gets DBNull.
			m_ClientGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 1, Me.m__ClientGUIDIsNull)
			m_FriendlyClientID = dsDefault.Db.GetString(AddressSelect2, 2, Me.m__FriendlyClientIDIsNull)
			' FirstName and LastName have trailing spaces trimmed; other strings are kept as read.
			m_FirstName = dsDefault.Db.GetString(AddressSelect2, 3, Me.m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			m_LastName = dsDefault.Db.GetString(AddressSelect2, 4, Me.m__LastNameIsNull).TrimEnd(New Char() {" "c})
			m_DateOfBirth = dsDefault.Db.GetDateTime(AddressSelect2, 5, Me.m__DateOfBirthIsNull)
			m_Gender = dsDefault.Db.GetString(AddressSelect2, 6, Me.m__GenderIsNull)
			m_MailingList = dsDefault.Db.GetBoolean(AddressSelect2, 7, Me.m__MailingListIsNull)
			m_ClientEntryTypeID = dsDefault.Db.GetInt32(AddressSelect2, 8, Me.m__ClientEntryTypeIDIsNull)
			m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AddressSelect2, 9, Me.m__ThirdPartyBillableGUIDIsNull)
			m_AddressLine1 = dsDefault.Db.GetString(AddressSelect2, 10, Me.m__AddressLine1IsNull)
			m_AddressLine2 = dsDefault.Db.GetString(AddressSelect2, 11, Me.m__AddressLine2IsNull)
			m_Postcode = dsDefault.Db.GetString(AddressSelect2, 12, Me.m__PostcodeIsNull)
			m_Suburb = dsDefault.Db.GetString(AddressSelect2, 13, Me.m__SuburbIsNull)
			m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 14, Me.m__StateRegionIsNull)
			m_AddressTypeGUID = dsDefault.Db.GetGuid(AddressSelect2, 15, Me.m__AddressTypeGUIDIsNull)
			m_PreferredName = dsDefault.Db.GetString(AddressSelect2, 16, Me.m__PreferredNameIsNull)
			m_PostcodeGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 17, Me.m__PostcodeGUIDIsNull)
			m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 18, Me.m__StateIDIsNull)

			m_Postcode = dsDefault.Db.GetString(AddressSelect2, 12, Me.m__PostcodeIsNull)
			m_Suburb = dsDefault.Db.GetString(AddressSelect2, 13, Me.m__SuburbIsNull)
			m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 18, Me.m__StateIDIsNull)
			m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 14, Me.m__StateRegionIsNull)
			m_FriendlyClientID = dsDefault.Db.GetString(AddressSelect2, 2, Me.m__FriendlyClientIDIsNull)
			m_FirstName = dsDefault.Db.GetString(AddressSelect2, 3, Me.m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			m_LastName = dsDefault.Db.GetString(AddressSelect2, 4, Me.m__LastNameIsNull).TrimEnd(New Char() {" "c})
			m_DateOfBirth = dsDefault.Db.GetDateTime(AddressSelect2, 5, Me.m__DateOfBirthIsNull)
			m_Gender = dsDefault.Db.GetString(AddressSelect2, 6, Me.m__GenderIsNull)
			m_MailingList = dsDefault.Db.GetBoolean(AddressSelect2, 7, Me.m__MailingListIsNull)
			m_ClientEntryTypeID = dsDefault.Db.GetInt32(AddressSelect2, 8, Me.m__ClientEntryTypeIDIsNull)
			m_ThirdPartyBillableGUID = dsDefault.Db.GetGuid(AddressSelect2, 9, Me.m__ThirdPartyBillableGUIDIsNull)
			m_PreferredName = dsDefault.Db.GetString(AddressSelect2, 16, Me.m__PreferredNameIsNull)


			' Each of the sixteen columns gets DBNull when its null flag is set, and the buffered
			' value otherwise.
			rowAddress = dpClientAddressExportSet.Address.NewAddressRow()
			rowAddress("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
			rowAddress("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, System.Convert.DBNull, m_FriendlyClientID)
			rowAddress("FirstName") = IIf(m__FirstNameIsNull, System.Convert.DBNull, m_FirstName)
			rowAddress("LastName") = IIf(m__LastNameIsNull, System.Convert.DBNull, m_LastName)
			rowAddress("DateOfBirth") = IIf(m__DateOfBirthIsNull, System.Convert.DBNull, m_DateOfBirth)
			rowAddress("Gender") = IIf(m__GenderIsNull, System.Convert.DBNull, m_Gender)
			rowAddress("MailingList") = IIf(m__MailingListIsNull, System.Convert.DBNull, m_MailingList)
			rowAddress("ClientEntryTypeID") = IIf(m__ClientEntryTypeIDIsNull, System.Convert.DBNull, m_ClientEntryTypeID)
			rowAddress("ThirdPartyBillableGUID") = IIf(m__ThirdPartyBillableGUIDIsNull, System.Convert.DBNull, m_ThirdPartyBillableGUID)
			rowAddress("AddressLine1") = IIf(m__AddressLine1IsNull, System.Convert.DBNull, m_AddressLine1)
			rowAddress("AddressLine2") = IIf(m__AddressLine2IsNull, System.Convert.DBNull, m_AddressLine2)
			rowAddress("Postcode") = IIf(m__PostcodeIsNull, System.Convert.DBNull, m_Postcode)
			rowAddress("Suburb") = IIf(m__SuburbIsNull, System.Convert.DBNull, m_Suburb)
			rowAddress("StateRegion") = IIf(m__StateRegionIsNull, System.Convert.DBNull, m_StateRegion)
			rowAddress("AddressTypeGUID") = IIf(m__AddressTypeGUIDIsNull, System.Convert.DBNull, m_AddressTypeGUID)
			rowAddress("PreferredName") = IIf(m__PreferredNameIsNull, System.Convert.DBNull, m_PreferredName)

			' Adding the row before advancing the reader means the row just read is stored before
			' HasMoreRows is updated for the next pass.
			AddRowAddress()
			iColumn = iColumn + 1
			cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
		Loop

		AddressSelect2.Close()

		Call Cleanup()

	End Sub

	''' <summary>
	''' Disposes the per-adapter data store. It is reached from the Finally blocks of Fill, FillPage
	''' and GetRecordCount and at the end of executePrivate.
	''' </summary>
	Protected Sub Cleanup()

		dsDefault.Dispose()

	End Sub


	' Procedures to add a row from a given table to the dpClientAddressExportSet

	Private Sub AddRowAddress()
		dpClientAddressExportSet.Address.AddAddressRow(rowAddress)
		' Marks the added row Unchanged, so the filled table has no pending changes for anything
		' that later inspects its RowState.
		rowAddress.AcceptChanges()
	End Sub
#End Region

#Region " Order methods "
	Private Sub Init_order_Address()
		' An empty list means no ORDER BY, so rows come back in whatever order the database
		' returns them.
		Order = New ArrayList
	End Sub
#End Region

End Class
End Namespace
