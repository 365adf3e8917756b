' Loads one client's referrals into the Referral table of an InvoicePrint1DataSet, joined with
' reason, referrer, title, postcode and state region. Every Fill and FillPage overload ends in the
' overload that takes a client GUID. That overload runs Initialize, gets a connection, remembers
' the GUID in fillDataParameters, rebuilds the ORDER BY text from Order and calls executePrivate.
' executePrivate builds the SELECT, skips startRow rows and copies up to maxRows rows through the
' shared m_ value and null-flag fields into new rows, deriving name and remaining-visit values.
' GetRecordCount counts over the same joins and WHERE text, and Update always throws, so the
' adapter only reads.
Namespace MPBF.SQL
Partial Public Class InvoicePrint1DataAdapter
	Implements System.Data.IDataAdapter
	Implements IInvoicePrint1DataAdapter

	''' <summary>
	''' Target dataset of the current fill, set by each Fill and FillPage overload before rows are
	''' built; executePrivate and AddRowReferral add rows to its Referral table.
	''' </summary>
	Private InvoicePrint1Set as InvoicePrint1DataSet
	''' <summary>
	''' Passed to GetReadWriteConnection by every query; if still Nothing when Initialize runs, it
	''' is taken from the thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	
	''' <summary>
	''' Filter keeps the caller's text here and the processed form in filterString; only
	''' filterString reaches SQL, spliced between WHERE and the ClientGUID test in both queries.
	''' </summary>
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	
	''' <summary>
	''' reverseOrderString flips each key's direction relative to orderString; both are rebuilt from
	''' Order on every Fill and FillPage.
	''' </summary>
	Private orderString As String
	Private reverseOrderString As String
	
	''' <summary>
	''' Backing list for Order; GetOrderString iterates it with an OrderAttribute loop variable, so
	''' any other element type throws InvalidCastException when the sort text is built.
	''' </summary>
	Private orderArray As System.Collections.ArrayList
	
	''' <summary>
	''' One-element array created lazily by GetFillParameters; element 0 holds the last client GUID
	''' passed in, which the overloads without a GUID read back.
	''' </summary>
	Private fillDataParameters() as System.Data.SqlClient.SqlParameter
	
	''' <summary>
	''' Row being filled inside executePrivate's loop, handed to AddRowReferral once all columns are
	''' set.
	''' </summary>
	Private rowReferral As InvoicePrint1DataSet.ReferralRow
	
	''' <summary>
	''' Each member's ordinal indexes attributeNames, so both lists must keep the same order and
	''' count, 32 entries each.
	''' </summary>
	Public Enum Attribute
		ReferralGUID
		ClientGUID
		ReferrerGUID
		ReferralDetails
		ReferralReasonGUID
		ReferralDate
		ReferralDurationMonths
		ReferralDurationNoOfVisits
		IsCurrentReferral
		ReferrerTitleDescription
		ReferrerFirstName
		ReferrerLastName
		ReferrerOrganisation
		ReferrerCreated
		ReferrerPhone1
		ReferrerPhone2
		ReferrerFax
		ReferrerAddressLine1
		ReferrerAddressLine2
		ReferrerPostcodeGUID
		ReferrerProviderID
		ReferralReasonAbbreviation
		ReferralReason
		ReferrerSuburb
		ReferrerStateID
		ReferrerPostcode
		ReferrerStateRegion
		ReferrerEmail
		EAPReferralNumber
		EAPReferralQtyUsed
		ReferralATAPSNo
		ReferralOrderNo
	End Enum
	
	''' <summary>
	''' One sort key; the qualified column text is looked up once at construction and is what
	''' GetOrderString emits, e.g. ReferrerSuburb gives T5.[Suburb].
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		
		Public Sub New(ByVal attributeName As Attribute, _
						ByVal ascending As Boolean)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = ascending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		
		''' <summary>
		''' Sort direction defaults to ascending.
		''' </summary>
		Public Sub New(ByVal attributeName As Attribute)
			Me.OrderAttributeName = attributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class
	
	''' <summary>
	''' Aliases T1 to T6 must match the FROM clause in executePrivate, since ORDER BY text is
	''' appended to that query; sorting uses source columns, e.g. ReferrerTitleDescription sorts by
	''' T4.[Title], not by its output alias.
	''' </summary>
	Private Shared attributeNames as String() = { _
		"T1.[ReferralGUID]", _
		"T1.[ClientGUID]", _
		"T1.[ReferrerGUID]", _
		"T1.[ReferralDetails]", _
		"T1.[ReferralReasonGUID]", _
		"T1.[ReferralDate]", _
		"T1.[ReferralDurationMonths]", _
		"T1.[ReferralDurationNoOfVisits]", _
		"T1.[IsCurrentReferral]", _
		"T4.[Title]", _
		"T3.[ReferrerFirstName]", _
		"T3.[ReferrerLastName]", _
		"T3.[ReferrerOrganisation]", _
		"T3.[ReferrerCreated]", _
		"T3.[ReferrerPhone1]", _
		"T3.[ReferrerPhone2]", _
		"T3.[ReferrerFax]", _
		"T3.[ReferrerAddressLine1]", _
		"T3.[ReferrerAddressLine2]", _
		"T3.[ReferrerPostcodeGUID]", _
		"T3.[ReferrerProviderID]", _
		"T2.[ReferralReasonAbbreviation]", _
		"T2.[ReferralReason]", _
		"T5.[Suburb]", _
		"T5.[StateID]", _
		"T5.[Postcode]", _
		"T6.[StateRegion]", _
		"T3.[ReferrerEmail]", _
		"T1.[EAPReferralNumber]", _
		"T1.[EAPReferralQtyUsed]", _
		"T1.[ReferralATAPSNo]", _
		"T1.[ReferralOrderNo]" _
	}

	#Region "Helper Methods"

	''' <summary>
	''' Replaces Order with a new list holding only ClientGUID ascending, discarding any earlier
	''' sort.
	''' </summary>
	Private Sub Init_order_Referral()
		Me.Order = New System.Collections.ArrayList()
		Me.Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
	End Sub
	
	''' <summary>
	''' Plain array lookup by ordinal; a value outside the enum's 0 to 31 range throws
	''' IndexOutOfRangeException.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attr As Attribute) As String
		Return attributeNames(attr)
	End Function
	
	''' <summary>
	''' Each key gets DESC when its own direction differs from AscendingOrder. For [ClientGUID asc,
	''' ReferralDate desc], True gives " ORDER BY  T1.[ClientGUID], T1.[ReferralDate] DESC" and
	''' False gives " ORDER BY  T1.[ClientGUID] DESC, T1.[ReferralDate]".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, _
										ByVal AscendingOrder As Boolean) As String
		Dim orderString As String = ""
		Dim sep As String = ""
		
		' An empty list leaves sep empty and the loop never runs, so the result is "" and the
		' query has no sort at all.
		If (ListOrder.Count > 0) Then
			sep = " ORDER BY "
		End If
		
		Dim attr As OrderAttribute
		For Each attr In ListOrder
			If attr.OrderAttributeAscending = AscendingOrder Then
				orderString = orderString & sep & " " & attr.OrderAttributeString
			Else
				orderString = orderString & sep & " " & attr.OrderAttributeString & " DESC"
			End If
			' Only the first key is preceded by ORDER BY; every later key is joined with a comma.
			sep = ", "
		Next attr
		Return orderString
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/*[name()='Order']/*"/>
	Public Property Order() As System.Collections.ArrayList
		Get
			Return orderArray
		End Get
		Set(ByVal Value As System.Collections.ArrayList)
			' The list reference is stored as given, so edits made to it later also apply; either
			' way it takes effect on the next Fill or FillPage, which rebuild the sort text.
			orderArray = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting Filter changes the WHERE text of both the row query and the count query, because
	''' each reads filterString.
	''' </summary>
	Public Property Filter() As String Implements IInvoicePrint1DataAdapter.Filter
		Get
			Return filterCondition
		End Get
		Set(ByVal Value As String)
			filterCondition = Value
			filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property
	
	''' <summary>
	''' scmdbuf holds the SQL text most recently built; m_RecordCount holds the last result of the
	''' count query.
	''' </summary>
	Private scmdbuf As String
	Private m_WhereString As String
	Dim m_RecordCount As Integer
	
	''' <summary>
	''' The fields down to m_EAPReferralQtyRemaining carry one row's values between the read, derive
	''' and store steps of executePrivate. Each stored column has an m__...IsNull flag, and that
	''' flag decides whether the row receives the value or DBNull.
	''' </summary>
	Private m_ReferrerCreated As DateTime
	Private m_ReferralDate As DateTime
	Dim m__ReferralGUIDIsNull As Boolean
	Dim m__ClientGUIDIsNull As Boolean
	Dim m__ReferrerGUIDIsNull As Boolean
	Dim m__ReferralDetailsIsNull As Boolean
	Dim m__ReferralReasonGUIDIsNull As Boolean
	Dim m__ReferralDateIsNull As Boolean
	Dim m__ReferralDurationMonthsIsNull As Boolean
	Dim m__ReferralDurationNoOfVisitsIsNull As Boolean
	Dim m__IsCurrentReferralIsNull As Boolean
	Private m_IsCurrentReferral As Boolean
	Dim m__ReferrerTitleDescriptionIsNull As Boolean
	Dim m__ReferrerFirstNameIsNull As Boolean
	Dim m__ReferrerLastNameIsNull As Boolean
	Dim m__ReferrerOrganisationIsNull As Boolean
	Dim m__ReferrerCreatedIsNull As Boolean
	Dim m__ReferrerPhone1IsNull As Boolean
	Dim m__ReferrerPhone2IsNull As Boolean
	Dim m__ReferrerFaxIsNull As Boolean
	Dim m__ReferrerAddressLine1IsNull As Boolean
	Dim m__ReferrerAddressLine2IsNull As Boolean
	Dim m__ReferrerPostcodeGUIDIsNull As Boolean
	Dim m__ReferrerProviderIDIsNull As Boolean
	Dim m__ReferralReasonAbbreviationIsNull As Boolean
	Dim m__ReferralReasonIsNull As Boolean
	Dim m__ReferrerSuburbIsNull As Boolean
	Dim m__ReferrerStateIDIsNull As Boolean
	Dim m__ReferrerPostcodeIsNull As Boolean
	Dim m__ReferrerStateRegionIsNull As Boolean
	Dim m__ReferrerEmailIsNull As Boolean
	Dim m__EAPReferralNumberIsNull As Boolean
	Dim m__EAPReferralQtyUsedIsNull As Boolean
	Dim m__ReferralATAPSNoIsNull As Boolean
	Dim m__ReferralOrderNoIsNull As Boolean
	Dim m__ReferrerTitleGUIDIsNull As Boolean
	Private m_ReferralDetails As String
	Private m_ReferrerTitleDescription As String
	Private m_ReferrerFirstName As String
	Private m_ReferrerLastName As String
	Private m_ReferrerOrganisation As String
	Private m_ReferrerPhone1 As String
	Private m_ReferrerPhone2 As String
	Private m_ReferrerFax As String
	Private m_ReferrerAddressLine1 As String
	Private m_ReferrerAddressLine2 As String
	Private m_ReferrerProviderID As String
	Private m_ReferralReasonAbbreviation As String
	Private m_ReferralReason As String
	Private m_ReferrerSuburb As String
	Private m_ReferrerPostcode As String
	Private m_ReferrerStateRegion As String
	Private m_ReferrerEmail As String
	Private m_EAPReferralNumber As String
	Private m_ReferralATAPSNo As String
	Private m_ReferralOrderNo As String
	''' <summary>
	''' These two names and m_EAPReferralQtyRemaining are computed for each row rather than read,
	''' and are stored through typed properties without a null flag.
	''' </summary>
	Private m_ReferrerFullNameAndTitle As String
	Private m_ReferrerFullName As String
	Private AV8ClientG As Guid
	Dim m_ReferralGUID As Guid
	Dim m_ClientGUID As Guid
	Dim m_ReferrerGUID As Guid
	Dim m_ReferralReasonGUID As Guid
	Dim m_ReferrerPostcodeGUID As Guid
	Dim m_ReferrerTitleGUID As Guid
	Dim m_ReferrerStateID As Integer
	Dim m_EAPReferralQtyUsed As Integer
	Dim m_EAPReferralQtyRemaining As Integer
	Dim m_ReferralDurationMonths As Integer
	Dim m_ReferralDurationNoOfVisits As Integer

	''' <summary>
	''' Built with the configured connection string and the same transaction slot name that
	''' Initialize reads; Fill, FillPage and GetRecordCount draw connDefault from it, and Cleanup
	''' disposes it.
	''' </summary>
	Dim dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", _
											Configuration.ConnectionString, _
											DeklaritTransaction.TransactionSlotName)
	
	Private resourceManager as System.Resources.ResourceManager
	Private resourceManagerTables as System.Resources.ResourceManager
	''' <summary>
	''' Connection for the current call, tied to daCurrentTransaction; both queries create their
	''' commands on it.
	''' </summary>
	Dim connDefault As Deklarit.Data.ReadWriteConnection
	
	''' <summary>
	''' This method initializes this dataAdapter and should be executed
	''' before any method calls to other methods of this dataAdapter.
	''' </summary>
	Private Sub Initialize()
		Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
		Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		
		' Cleared here and then overwritten by the caller, so the order in Fill and FillPage is
		' Initialize first, then the client GUID.
		Me.AV8ClientG = Guid.Empty
		
		Me.scmdbuf = ""
		
		' Every row value and null flag is reset to a default, so a previous fill's data cannot
		' leak into the first row of this one.
		Me.m_WhereString = ""
		Me.m_RecordCount = 0
		Me.m__ReferralGUIDIsNull = False
		Me.m_ReferralGUID = Guid.Empty
		Me.m__ClientGUIDIsNull = False
		Me.m_ClientGUID = Guid.Empty
		Me.m__ReferrerGUIDIsNull = False
		Me.m_ReferrerGUID = Guid.Empty
		Me.m__ReferralDetailsIsNull = False
		Me.m_ReferralDetails = ""
		Me.m__ReferralReasonGUIDIsNull = False
		Me.m_ReferralReasonGUID = Guid.Empty
		Me.m__ReferralDateIsNull = False
		Me.m_ReferralDate = DateTime.MinValue
		Me.m__ReferralDurationMonthsIsNull = False
		Me.m_ReferralDurationMonths = 0
		Me.m__ReferralDurationNoOfVisitsIsNull = False
		Me.m_ReferralDurationNoOfVisits = 0
		Me.m__IsCurrentReferralIsNull = False
		Me.m_IsCurrentReferral = False
		Me.m__ReferrerTitleDescriptionIsNull = False
		Me.m_ReferrerTitleDescription = ""
		Me.m__ReferrerFirstNameIsNull = False
		Me.m_ReferrerFirstName = ""
		Me.m__ReferrerLastNameIsNull = False
		Me.m_ReferrerLastName = ""
		Me.m__ReferrerOrganisationIsNull = False
		Me.m_ReferrerOrganisation = ""
		Me.m__ReferrerCreatedIsNull = False
		Me.m_ReferrerCreated = DateTime.MinValue
		Me.m__ReferrerPhone1IsNull = False
		Me.m_ReferrerPhone1 = ""
		Me.m__ReferrerPhone2IsNull = False
		Me.m_ReferrerPhone2 = ""
		Me.m__ReferrerFaxIsNull = False
		Me.m_ReferrerFax = ""
		Me.m__ReferrerAddressLine1IsNull = False
		Me.m_ReferrerAddressLine1 = ""
		Me.m__ReferrerAddressLine2IsNull = False
		Me.m_ReferrerAddressLine2 = ""
		Me.m__ReferrerPostcodeGUIDIsNull = False
		Me.m_ReferrerPostcodeGUID = Guid.Empty
		Me.m__ReferrerProviderIDIsNull = False
		Me.m_ReferrerProviderID = ""
		Me.m__ReferralReasonAbbreviationIsNull = False
		Me.m_ReferralReasonAbbreviation = ""
		Me.m__ReferralReasonIsNull = False
		Me.m_ReferralReason = ""
		Me.m__ReferrerSuburbIsNull = False
		Me.m_ReferrerSuburb = ""
		Me.m__ReferrerStateIDIsNull = False
		Me.m_ReferrerStateID = 0
		Me.m__ReferrerPostcodeIsNull = False
		Me.m_ReferrerPostcode = ""
		Me.m__ReferrerStateRegionIsNull = False
		Me.m_ReferrerStateRegion = ""
		Me.m__ReferrerEmailIsNull = False
		Me.m_ReferrerEmail = ""
		Me.m__EAPReferralNumberIsNull = False
		Me.m_EAPReferralNumber = ""
		Me.m__EAPReferralQtyUsedIsNull = False
		Me.m_EAPReferralQtyUsed = 0
		Me.m__ReferralATAPSNoIsNull = False
		Me.m_ReferralATAPSNo = ""
		Me.m__ReferralOrderNoIsNull = False
		Me.m_ReferralOrderNo = ""
		Me.m__ReferrerTitleGUIDIsNull = False
		Me.m_ReferrerTitleGUID = Guid.Empty
		Me.m_ReferrerFullNameAndTitle = ""
		Me.m_ReferrerFullName = ""
		Me.m_EAPReferralQtyRemaining = 0
		
		' A transaction set through the Transaction property wins; otherwise the thread slot's
		' transaction is used, and if the slot is empty the property stays Nothing.
		If Me.Transaction Is Nothing Then
			Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
		End If
		
	End Sub

	#End Region
	
	Public Property Transaction() As System.Data.IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		
		Set(ByVal Value As System.Data.IDbTransaction)
			daCurrentTransaction = Value
		End Set
		
	End Property
	
	' Not currently used.
	Public Property MissingMappingAction() As System.Data.MissingMappingAction _
		Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			' The getter always reports Passthrough, and the setter discards whatever is assigned.
			return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal Value As System.Data.MissingMappingAction)
		End Set
	End Property
	
	' Not currently used.
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction _
		Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			' The getter always reports Ignore, and the setter discards whatever is assigned.
			return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As System.Data.MissingSchemaAction)
		End Set
	End Property
	
	' Not currently used.
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection _
		Implements System.Data.IDataAdapter.TableMappings
		Get
			' A new empty collection is built on each read, so mappings added to it are never
			' kept.
			Dim collection As New System.Data.Common.DataTableMappingCollection()
			return collection
		End Get
	End Property
	
	' Currently not used. Simply returns the DataTable that it receives.
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, _
										   ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() _
		Implements System.Data.IDataAdapter.FillSchema
		' An upper bound of Count - 1 gives exactly Count slots, so an empty dataset yields a
		' zero-length array; schemaType is not consulted and nothing is read from the database.
		Dim dtr As System.Data.DataTable() = New System.Data.DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(dtr, 0)
		Return dtr
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/Update/*"/>
	Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer _
		Implements System.Data.IDataAdapter.Update
		' The adapter only loads rows, so any attempt to write back fails with
		' InvalidOperationException.
		Throw new InvalidOperationException()
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/GetFillParameters/*"/>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() _
		Implements System.Data.IDataAdapter.GetFillParameters
		' The same array is returned on every call, so a caller holding it sees the GUID that
		' SetFillParameters stores later; the parameter starts with no value.
		If fillDataParameters Is Nothing Then
			Dim arParams As New System.Data.SqlClient.SqlParameter("@ClientGUID", System.Data.SqlDbType.UniqueIdentifier)
			fillDataParameters = new System.Data.SqlClient.SqlParameter() {arParams}
		End If
		Return fillDataParameters
	End Function
	
	''' <summary>
	''' The stored GUID becomes the adapter's remembered client, which the Fill and FillPage
	''' overloads without a GUID read back.
	''' </summary>
	Private Sub SetFillParameters(ByVal clientGUID As System.Guid)
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		Me.fillDataParameters(0).Value = clientGUID
	End Sub
	
	''' <include file="AdapterDoc.xml" path="Adapter/Fill/*"/>
	Public Overridable Function Fill(ByVal dataSet As InvoicePrint1DataSet, _
										ByVal clientGUID as System.Guid) As Integer Implements IInvoicePrint1DataAdapter.Fill
		' Initialize must come before GetReadWriteConnection because it may load
		' daCurrentTransaction from the thread slot. The return value is always 0, not the number
		' of rows loaded.
		Initialize()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
			Me.InvoicePrint1Set = dataSet
			Me.SetFillParameters(clientGUID)
		
			Me.AV8ClientG = clientGUID
			' Rebuilt on every call so changes made to Order since construction take effect.
			Me.orderString = GetOrderString(Order, True)
			Me.reverseOrderString = GetOrderString(Order, False)
			' With startRow 0 the skip loop does nothing, and with maxRows -1 the counter, which
			' starts at 0 and only grows, never equals it, so every matching row is loaded.
			Me.executePrivate(0, -1)
		Finally
			' Disposes dsDefault even when the query throws.
			Me.Cleanup()
		End Try
		Return 0
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/FillPage/*"/>
	Public Overridable Function FillPage(ByVal dataSet As InvoicePrint1DataSet, _
											ByVal clientGUID as System.Guid, _
											ByVal startRow As Integer, _
											ByVal maxRows As Integer) As Integer Implements IInvoicePrint1DataAdapter.FillPage
		' Same sequence as Fill but with a window, e.g. startRow 20 and maxRows 10 skip 20 rows
		' and load the next 10; it also returns 0 regardless of rows loaded.
		Initialize()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		
			Me.InvoicePrint1Set = dataSet
			Me.SetFillParameters(clientGUID)
		
			Me.AV8ClientG = clientGUID
			Me.orderString = GetOrderString(Order, True)
			Me.reverseOrderString = GetOrderString(Order, False)
			Me.executePrivate(startRow, maxRows)
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/GetRecordCount/*"/>
	Public Overridable Function GetRecordCount(ByVal clientGUID As System.Guid) As Integer Implements IInvoicePrint1DataAdapter.GetRecordCount
		Try
			Me.SetFillParameters(clientGUID)
			Return Me.GetInternalRecordCount(clientGUID)
		Finally
			Me.Cleanup()
		End Try
	End Function
	
	Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As Integer
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Dim parameterList As String = ""
		' Same WHERE text as executePrivate, with filterString placed before the ClientGUID
		' condition.
		parameterList = " WHERE " & filterString & "  (T1.[ClientGUID] = @ClientGUID) "
		
		' The joins and Filter mirror executePrivate's query, so the count matches the rows Fill
		' returns for the same client.
		Me.scmdbuf = "SELECT COUNT(*) FROM ((((([Referral] T1 LEFT JOIN [ReferralReason] T2 ON T2.[ReferralReasonGUID] = T1.[ReferralReasonGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T5 ON T5.[PostcodeGUID] = T3.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T6 ON T6.[StateID] = T5.[StateID])" & parameterList & "  " 
		Me.cmReferralSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		' The parameter is added only when the command comes back without one, keeping a single
		' @ClientGUID at index 0 for SetParameter(0).
		If Me.cmReferralSelect1.IDbCommand.Parameters.Count = 0 Then _
			Me.cmReferralSelect1.IDbCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
		Me.cmReferralSelect1.SetParameter(0, clientGUID)
		' RecordNotFound is OR-ed into the command's existing error mask, leaving its other bits
		' in place.
		Me.cmReferralSelect1.ErrorMask = Me.cmReferralSelect1.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
		Me.ReferralSelect1 = Me.cmReferralSelect1.FetchData()
		' A database null in the count column is reported as 0.
		If Me.ReferralSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			Me.m_RecordCount = ReferralSelect1.GetInt32(0)
		End If
		' Only the reader is closed here; disposing the store is left to GetRecordCount's Finally
		' block.
		ReferralSelect1.Close()
		Return m_RecordCount
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/Fill2/*"/>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer _
		Implements System.Data.IDataAdapter.Fill, _
				   IInvoicePrint1DataAdapter.Fill
		' For a typed dataset this delegates to the GUID-less Fill, which needs a GUID remembered
		' from an earlier call. Any other dataset is filled through a fresh typed dataset whose
		' tables are then merged into the caller's; 0 is returned either way.
		Me.InvoicePrint1Set = TryCast(dataSet, InvoicePrint1DataSet)
		If Not Me.InvoicePrint1Set Is Nothing Then
			Return Me.Fill(Me.InvoicePrint1Set)
		Else
			Me.InvoicePrint1Set = New InvoicePrint1DataSet()
			Me.Fill(Me.InvoicePrint1Set)
			dataSet.Merge(Me.InvoicePrint1Set)
			Return 0
		End If
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/FillPage2/*"/>
	Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, _
											ByVal startRow As Integer, _
											ByVal maxRows As Integer) As Integer Implements IInvoicePrint1DataAdapter.FillPage
		' Same split as the untyped Fill: typed datasets delegate directly, and others receive a
		' merge of a freshly filled typed dataset.
		Me.InvoicePrint1Set = TryCast(dataSet, InvoicePrint1DataSet)
		If Not Me.InvoicePrint1Set Is Nothing Then
			Return Me.FillPage(Me.InvoicePrint1Set, startRow, maxRows)
		Else
			Me.InvoicePrint1Set = New InvoicePrint1DataSet()
			Me.FillPage(Me.InvoicePrint1Set, startRow, maxRows)
			dataSet.Merge(Me.InvoicePrint1Set)
			Return 0
		End If
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/Fill3/*"/>
	Public Overridable Function Fill(ByVal dataSet As InvoicePrint1DataSet) As Integer Implements IInvoicePrint1DataAdapter.Fill
		' The remembered GUID is rebuilt from the parameter's string form, so the parameter must
		' already hold a GUID, set by a GUID-taking call or GetRecordCount; without the array,
		' ArgumentException is thrown.
		If Not Me.fillDataParameters Is Nothing Then
			Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()))
		Else
			Throw New System.ArgumentException()
		End If
		
		Return 0
	End Function
	
	''' <include file="AdapterDoc.xml" path="Adapter/FillPage3/*"/>
	Public Overridable Function FillPage(ByVal dataSet As InvoicePrint1DataSet, _
											ByVal startRow As Integer, _
											ByVal maxRows As Integer) As Integer Implements IInvoicePrint1DataAdapter.FillPage
		' Same rule as the GUID-less Fill: the GUID comes from parameter slot 0, and without the
		' array ArgumentException is thrown.
		If Not Me.fillDataParameters Is Nothing Then
			Me.FillPage(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString()), startRow, maxRows)
		Else
			Throw New System.ArgumentException()
		End If
		
		Return 0
	End Function
	
	''' <summary>
	''' This method contains the logic to load  the dataset from the database
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
		' A Nothing or empty filterString concatenates as nothing, giving " WHERE
		' (T1.[ClientGUID] = @ClientGUID) ".
		m_WhereString = " WHERE " & filterString & "  (T1.[ClientGUID] = @ClientGUID) "
		' The SELECT list fixes the ordinals 0 to 32 read below, with 32 being ReferrerTitleGUID,
		' so adding or reordering a column means renumbering every reader call.
		scmdbuf = "SELECT T1.[ReferralGUID], T1.[ClientGUID], T1.[ReferrerGUID], T1.[ReferralDetails], T1.[ReferralReasonGUID], T1.[ReferralDate], T1.[ReferralDurationMonths], T1.[ReferralDurationNoOfVisits], T1.[IsCurrentReferral], T4.[Title] AS ReferrerTitleDescription, T3.[ReferrerFirstName], T3.[ReferrerLastName], T3.[ReferrerOrganisation], T3.[ReferrerCreated], T3.[ReferrerPhone1], T3.[ReferrerPhone2], T3.[ReferrerFax], T3.[ReferrerAddressLine1], T3.[ReferrerAddressLine2], T3.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[ReferrerProviderID], T2.[ReferralReasonAbbreviation], T2.[ReferralReason], T5.[Suburb] AS ReferrerSuburb, T5.[StateID] AS ReferrerStateID, T5.[Postcode] AS ReferrerPostcode, T6.[StateRegion] AS ReferrerStateRegion, T3.[ReferrerEmail], T1.[EAPReferralNumber], T1.[EAPReferralQtyUsed], T1.[ReferralATAPSNo], T1.[ReferralOrderNo], T3.[ReferrerTitleGUID] AS ReferrerTitleGUID FROM ((((([Referral] T1 LEFT JOIN [ReferralReason] T2 ON T2.[ReferralReasonGUID] = T1.[ReferralReasonGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T5 ON T5.[PostcodeGUID] = T3.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T6 ON T6.[StateID] = T5.[StateID])" & m_WhereString & " " & orderString & "  "

		cmReferralSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		If cmReferralSelect2.IDbCommand.Parameters.Count = 0 Then _
			cmReferralSelect2.IDbCommand.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ClientGUID", System.Data.SqlDbType.UniqueIdentifier)) 
		' Binds AV8ClientG, which Fill and FillPage set to the same GUID stored in
		' fillDataParameters.
		cmReferralSelect2.SetParameter(0, AV8ClientG)
		cmReferralSelect2.ErrorMask = cmReferralSelect2.ErrorMask Or Deklarit.Data.ErrorMask.RecordNotFound
		ReferralSelect2 = cmReferralSelect2.FetchData()
		
		' Counts only the rows added by this call, for comparison with maxRows.
		Dim m_Counter As Integer = 0
		' Reads past startRow rows; a startRow larger than the result leaves HasMoreRows False so
		' nothing is loaded, and a zero or negative startRow skips nothing.
		While cmReferralSelect2.HasMoreRows AndAlso (startRow > 0)
			startRow = startRow - 1
			cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()
		End While
	
		' Because the test is <> rather than <, maxRows 0 loads nothing and any negative maxRows
		' loads all remaining rows. For example, startRow 2 and maxRows 3 on 10 rows load rows 3
		' to 5.
		While cmReferralSelect2.HasMoreRows AndAlso (m_Counter <> maxRows)
			
			' Each call reads one ordinal and is given the matching null flag, which is what the
			' DBNull choices and derived values below test.
			m_ReferralGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 0, m__ReferralGUIDIsNull)
			m_ClientGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 1, m__ClientGUIDIsNull)
			m_ReferrerGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 2, m__ReferrerGUIDIsNull)
			m_ReferralDetails = dsDefault.Db.GetString(ReferralSelect2, 3, m__ReferralDetailsIsNull)
			m_ReferralReasonGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 4, m__ReferralReasonGUIDIsNull)
			m_ReferralDate = dsDefault.Db.GetDateTime(ReferralSelect2, 5, m__ReferralDateIsNull)
			m_ReferralDurationMonths = dsDefault.Db.GetInt32(ReferralSelect2, 6, m__ReferralDurationMonthsIsNull)
			m_ReferralDurationNoOfVisits = dsDefault.Db.GetInt32(ReferralSelect2, 7, m__ReferralDurationNoOfVisitsIsNull)
			m_IsCurrentReferral = dsDefault.Db.GetBoolean(ReferralSelect2, 8, m__IsCurrentReferralIsNull)
			m_ReferrerTitleDescription = dsDefault.Db.GetString(ReferralSelect2, 9, m__ReferrerTitleDescriptionIsNull)
			m_ReferrerFirstName = dsDefault.Db.GetString(ReferralSelect2, 10, m__ReferrerFirstNameIsNull)
			m_ReferrerLastName = dsDefault.Db.GetString(ReferralSelect2, 11, m__ReferrerLastNameIsNull)
			m_ReferrerOrganisation = dsDefault.Db.GetString(ReferralSelect2, 12, m__ReferrerOrganisationIsNull)
			m_ReferrerCreated = dsDefault.Db.GetDateTime(ReferralSelect2, 13, m__ReferrerCreatedIsNull)
			m_ReferrerPhone1 = dsDefault.Db.GetString(ReferralSelect2, 14, m__ReferrerPhone1IsNull)
			m_ReferrerPhone2 = dsDefault.Db.GetString(ReferralSelect2, 15, m__ReferrerPhone2IsNull)
			m_ReferrerFax = dsDefault.Db.GetString(ReferralSelect2, 16, m__ReferrerFaxIsNull)
			m_ReferrerAddressLine1 = dsDefault.Db.GetString(ReferralSelect2, 17, m__ReferrerAddressLine1IsNull)
			m_ReferrerAddressLine2 = dsDefault.Db.GetString(ReferralSelect2, 18, m__ReferrerAddressLine2IsNull)
			m_ReferrerPostcodeGUID = dsDefault.Db.GetGuid(ReferralSelect2, 19, m__ReferrerPostcodeGUIDIsNull)
			m_ReferrerProviderID = dsDefault.Db.GetString(ReferralSelect2, 20, m__ReferrerProviderIDIsNull)
			m_ReferralReasonAbbreviation = dsDefault.Db.GetString(ReferralSelect2, 21, m__ReferralReasonAbbreviationIsNull)
			m_ReferralReason = dsDefault.Db.GetString(ReferralSelect2, 22, m__ReferralReasonIsNull)
			m_ReferrerSuburb = dsDefault.Db.GetString(ReferralSelect2, 23, m__ReferrerSuburbIsNull)
			m_ReferrerStateID = dsDefault.Db.GetInt32(ReferralSelect2, 24, m__ReferrerStateIDIsNull)
			m_ReferrerPostcode = dsDefault.Db.GetString(ReferralSelect2, 25, m__ReferrerPostcodeIsNull)
			m_ReferrerStateRegion = dsDefault.Db.GetString(ReferralSelect2, 26, m__ReferrerStateRegionIsNull)
			m_ReferrerEmail = dsDefault.Db.GetStringNE(ReferralSelect2, 27, m__ReferrerEmailIsNull)
			m_EAPReferralNumber = dsDefault.Db.GetString(ReferralSelect2, 28, m__EAPReferralNumberIsNull)
			m_EAPReferralQtyUsed = dsDefault.Db.GetInt32(ReferralSelect2, 29, m__EAPReferralQtyUsedIsNull)
			m_ReferralATAPSNo = dsDefault.Db.GetString(ReferralSelect2, 30, m__ReferralATAPSNoIsNull)
			m_ReferralOrderNo = dsDefault.Db.GetString(ReferralSelect2, 31, m__ReferralOrderNoIsNull)
			m_ReferrerTitleGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 32, m__ReferrerTitleGUIDIsNull)
			m_ReferralReasonAbbreviation = dsDefault.Db.GetString(ReferralSelect2, 21, m__ReferralReasonAbbreviationIsNull)
			m_ReferralReason = dsDefault.Db.GetString(ReferralSelect2, 22, m__ReferralReasonIsNull)
			m_ReferrerFirstName = dsDefault.Db.GetString(ReferralSelect2, 10, m__ReferrerFirstNameIsNull)
			m_ReferrerLastName = dsDefault.Db.GetString(ReferralSelect2, 11, m__ReferrerLastNameIsNull)
			m_ReferrerOrganisation = dsDefault.Db.GetString(ReferralSelect2, 12, m__ReferrerOrganisationIsNull)
			m_ReferrerCreated = dsDefault.Db.GetDateTime(ReferralSelect2, 13, m__ReferrerCreatedIsNull)
			m_ReferrerPhone1 = dsDefault.Db.GetString(ReferralSelect2, 14, m__ReferrerPhone1IsNull)
			m_ReferrerPhone2 = dsDefault.Db.GetString(ReferralSelect2, 15, m__ReferrerPhone2IsNull)
			m_ReferrerFax = dsDefault.Db.GetString(ReferralSelect2, 16, m__ReferrerFaxIsNull)
			m_ReferrerAddressLine1 = dsDefault.Db.GetString(ReferralSelect2, 17, m__ReferrerAddressLine1IsNull)
			m_ReferrerAddressLine2 = dsDefault.Db.GetString(ReferralSelect2, 18, m__ReferrerAddressLine2IsNull)
			m_ReferrerPostcodeGUID = dsDefault.Db.GetGuid(ReferralSelect2, 19, m__ReferrerPostcodeGUIDIsNull)
			m_ReferrerProviderID = dsDefault.Db.GetString(ReferralSelect2, 20, m__ReferrerProviderIDIsNull)
			m_ReferrerEmail = dsDefault.Db.GetStringNE(ReferralSelect2, 27, m__ReferrerEmailIsNull)
			m_ReferrerTitleGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 32, m__ReferrerTitleGUIDIsNull)
			m_ReferrerTitleDescription = dsDefault.Db.GetString(ReferralSelect2, 9, m__ReferrerTitleDescriptionIsNull)
			m_ReferrerSuburb = dsDefault.Db.GetString(ReferralSelect2, 23, m__ReferrerSuburbIsNull)
			m_ReferrerStateID = dsDefault.Db.GetInt32(ReferralSelect2, 24, m__ReferrerStateIDIsNull)
			m_ReferrerPostcode = dsDefault.Db.GetString(ReferralSelect2, 25, m__ReferrerPostcodeIsNull)
			m_ReferrerStateRegion = dsDefault.Db.GetString(ReferralSelect2, 26, m__ReferrerStateRegionIsNull)
				
			' All three non-null gives e.g. "Dr A B"; a null title alone gives "A B"; a null first
			' or last name gives "".
			If Not m__ReferrerTitleDescriptionIsNull AndAlso Not m__ReferrerFirstNameIsNull AndAlso Not m__ReferrerLastNameIsNull Then
				m_ReferrerFullNameAndTitle = m_ReferrerTitleDescription & " " & m_ReferrerFirstName & " " & m_ReferrerLastName
			ElseIf Not m__ReferrerFirstNameIsNull AndAlso Not m__ReferrerLastNameIsNull Then
				m_ReferrerFullNameAndTitle = m_ReferrerFirstName & " " & m_ReferrerLastName
			Else
				m_ReferrerFullNameAndTitle = ""
			End If
			' The title is ignored here, and the result is empty unless both names are non-null.
			If Not m__ReferrerFirstNameIsNull AndAlso Not m__ReferrerLastNameIsNull Then
				m_ReferrerFullName = m_ReferrerFirstName & " " & m_ReferrerLastName
			Else
				m_ReferrerFullName = ""
			End If
			' With both values non-null, e.g. 10 visits and 4 used give 6, while 12 used gives -2;
			' if either is null the result is 0.
			If Not m__ReferralDurationNoOfVisitsIsNull AndAlso Not m__EAPReferralQtyUsedIsNull Then
				m_EAPReferralQtyRemaining = m_ReferralDurationNoOfVisits - m_EAPReferralQtyUsed
			Else
				m_EAPReferralQtyRemaining = 0
			End If
			' Columns are set by name, so each name must exist in the typed Referral table; IIf
			' evaluates both branches, so the boxed value is built even when DBNull is stored.
			rowReferral = InvoicePrint1Set.Referral.NewReferralRow()
			rowReferral.Item("ReferralGUID") = IIf(m__ReferralGUIDIsNull, System.Convert.DBNull, CObj(m_ReferralGUID))
			rowReferral.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, CObj(m_ClientGUID))
			rowReferral.Item("ReferrerGUID") = IIf(m__ReferrerGUIDIsNull, System.Convert.DBNull, CObj(m_ReferrerGUID))
			rowReferral.Item("ReferralDetails") = IIf(m__ReferralDetailsIsNull, System.Convert.DBNull, CObj(m_ReferralDetails))
			rowReferral.Item("ReferralReasonGUID") = IIf(m__ReferralReasonGUIDIsNull, System.Convert.DBNull, CObj(m_ReferralReasonGUID))
			rowReferral.Item("ReferralDate") = IIf(m__ReferralDateIsNull, System.Convert.DBNull, CObj(m_ReferralDate))
			rowReferral.Item("ReferralDurationMonths") = IIf(m__ReferralDurationMonthsIsNull, System.Convert.DBNull, CObj(m_ReferralDurationMonths))
			rowReferral.Item("ReferralDurationNoOfVisits") = IIf(m__ReferralDurationNoOfVisitsIsNull, System.Convert.DBNull, CObj(m_ReferralDurationNoOfVisits))
			rowReferral.Item("IsCurrentReferral") = IIf(m__IsCurrentReferralIsNull, System.Convert.DBNull, CObj(m_IsCurrentReferral))
			rowReferral.Item("ReferrerTitleDescription") = IIf(m__ReferrerTitleDescriptionIsNull, System.Convert.DBNull, CObj(m_ReferrerTitleDescription))
			rowReferral.Item("ReferrerFirstName") = IIf(m__ReferrerFirstNameIsNull, System.Convert.DBNull, CObj(m_ReferrerFirstName))
			rowReferral.Item("ReferrerLastName") = IIf(m__ReferrerLastNameIsNull, System.Convert.DBNull, CObj(m_ReferrerLastName))
			rowReferral.Item("ReferrerOrganisation") = IIf(m__ReferrerOrganisationIsNull, System.Convert.DBNull, CObj(m_ReferrerOrganisation))
			rowReferral.Item("ReferrerCreated") = IIf(m__ReferrerCreatedIsNull, System.Convert.DBNull, CObj(m_ReferrerCreated))
			' Computed columns are set through typed properties, so they get "" or 0 rather than
			' DBNull when their inputs are null.
			rowReferral.ReferrerFullName = m_ReferrerFullName
			rowReferral.Item("ReferrerPhone1") = IIf(m__ReferrerPhone1IsNull, System.Convert.DBNull, CObj(m_ReferrerPhone1))
			rowReferral.Item("ReferrerPhone2") = IIf(m__ReferrerPhone2IsNull, System.Convert.DBNull, CObj(m_ReferrerPhone2))
			rowReferral.Item("ReferrerFax") = IIf(m__ReferrerFaxIsNull, System.Convert.DBNull, CObj(m_ReferrerFax))
			rowReferral.Item("ReferrerAddressLine1") = IIf(m__ReferrerAddressLine1IsNull, System.Convert.DBNull, CObj(m_ReferrerAddressLine1))
			rowReferral.Item("ReferrerAddressLine2") = IIf(m__ReferrerAddressLine2IsNull, System.Convert.DBNull, CObj(m_ReferrerAddressLine2))
			rowReferral.Item("ReferrerPostcodeGUID") = IIf(m__ReferrerPostcodeGUIDIsNull, System.Convert.DBNull, CObj(m_ReferrerPostcodeGUID))
			rowReferral.Item("ReferrerProviderID") = IIf(m__ReferrerProviderIDIsNull, System.Convert.DBNull, CObj(m_ReferrerProviderID))
			rowReferral.Item("ReferralReasonAbbreviation") = IIf(m__ReferralReasonAbbreviationIsNull, System.Convert.DBNull, CObj(m_ReferralReasonAbbreviation))
			rowReferral.Item("ReferralReason") = IIf(m__ReferralReasonIsNull, System.Convert.DBNull, CObj(m_ReferralReason))
			rowReferral.Item("ReferrerSuburb") = IIf(m__ReferrerSuburbIsNull, System.Convert.DBNull, CObj(m_ReferrerSuburb))
			rowReferral.Item("ReferrerStateID") = IIf(m__ReferrerStateIDIsNull, System.Convert.DBNull, CObj(m_ReferrerStateID))
			rowReferral.Item("ReferrerPostcode") = IIf(m__ReferrerPostcodeIsNull, System.Convert.DBNull, CObj(m_ReferrerPostcode))
			rowReferral.Item("ReferrerStateRegion") = IIf(m__ReferrerStateRegionIsNull, System.Convert.DBNull, CObj(m_ReferrerStateRegion))
			rowReferral.Item("ReferrerEmail") = IIf(m__ReferrerEmailIsNull, System.Convert.DBNull, CObj(m_ReferrerEmail))
			rowReferral.Item("EAPReferralNumber") = IIf(m__EAPReferralNumberIsNull, System.Convert.DBNull, CObj(m_EAPReferralNumber))
			rowReferral.Item("EAPReferralQtyUsed") = IIf(m__EAPReferralQtyUsedIsNull, System.Convert.DBNull, CObj(m_EAPReferralQtyUsed))
			rowReferral.EAPReferralQtyRemaining = m_EAPReferralQtyRemaining
			rowReferral.Item("ReferralATAPSNo") = IIf(m__ReferralATAPSNoIsNull, System.Convert.DBNull, CObj(m_ReferralATAPSNo))
			rowReferral.Item("ReferralOrderNo") = IIf(m__ReferralOrderNoIsNull, System.Convert.DBNull, CObj(m_ReferralOrderNo))
			rowReferral.ReferrerFullNameAndTitle = m_ReferrerFullNameAndTitle
			' Adds the row and accepts it immediately.
			AddRowReferral()
			
			m_Counter = m_Counter + 1
			' HasMoreRows is refreshed from Read after each row, which ends the loop at end of
			' data.
			cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()
			
		End While
	
		' The reader is closed whether the loop stopped on maxRows or at the end of data.
		ReferralSelect2.Close()
		
		' Disposes dsDefault here; Fill and FillPage call Cleanup again in their Finally blocks.
		Cleanup()
	End Sub
	
	''' <summary>
	''' This method contains the logic to cleanup after the select
	''' </summary>
	Protected Sub Cleanup()
		' Disposes the adapter's data store, which every public load and count call ends with.
		dsDefault.Dispose()
	End Sub
	
	''' <summary>
	''' This method adds a Row to the dataSet.InvoicePrint1.Referral table.
	''' </summary>
	Private Sub AddRowReferral()
		' Accepting right after adding marks the row Unchanged, so loaded rows do not appear as
		' pending inserts to HasChanges or GetChanges.
		InvoicePrint1Set.Referral.AddReferralRow(rowReferral)
		
		rowReferral.AcceptChanges()		

	End Sub
End Class
End Namespace
