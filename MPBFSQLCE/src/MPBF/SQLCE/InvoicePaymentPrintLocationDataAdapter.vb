' Loads a single Locations record, chosen by LocationID and joined with its Postcode and
' StateRegion rows, into the Locations table of an InvoicePaymentPrintLocationDataSet. It is a
' read-only IDataAdapter, and Update throws. Each Fill or FillPage call runs Initialize, opens a
' connection on the caller's or the thread's transaction, rebuilds the ORDER BY text from Order,
' and hands control to executePrivate. executePrivate builds the SQL, reads the columns into the
' m_ value and IsNull field pairs, and copies them into a new DataRow. Filter and Order are
' instance state that shape every later query, and GetRecordCount runs the same joins and
' conditions as a COUNT(*).
Imports Deklarit.Data
Imports System.Resources
Imports vellaLix.MPBF
Imports DeklaritLibrarySqlServerCe
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class InvoicePaymentPrintLocationDataAdapter
	Implements System.Data.IDataAdapter
	Implements IInvoicePaymentPrintLocationDataAdapter
    ''' <summary>
    ''' Target dataset for the current fill; executePrivate and AddRowLocations write rows into its
    ''' Locations table, so it must be set before executePrivate runs.
    ''' </summary>
    Private InvoicePaymentPrintLocationSet As InvoicePaymentPrintLocationDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection on every fill and count; while it is still Nothing,
    ''' Initialize takes it from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction = Nothing

#Region "  Properties  "

	''' <summary>
	''' Raw filter text as set through Filter; filterString holds the form returned by
	''' QueryHelper.AddFilterString, and that form is what the queries splice in.
	''' </summary>
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
    ''' <summary>
    ''' Built by GetOrderString from Order and appended after the WHERE clause in executePrivate; it
    ''' is recomputed at the start of each Fill and FillPage, so Order changes made after
    ''' construction take effect.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

#Region "For backward compatibility"
    ''' <summary>
    ''' Single-element parameter array holding the LocationID of the last Fill, FillPage or
    ''' GetRecordCount; the overloads without a locationID read it back from here.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Values are indexes into attributeNames, so members must stay in the same order as that
    ''' array, starting at 0.
    ''' </summary>
    Public Enum Attribute
        LocationID = 0
        Location
        LocationAddressLine1
        LocationAddressLine2
        PostcodeGUID
        LocationPhone
        LocationEmail
        LocationFax
        Postcode
        Suburb
        StateID
        StateRegion
    End Enum

    ''' <summary>
    ''' One ORDER BY entry: the column's enum value, its direction, and the qualified column text
    ''' looked up from attributeNames at construction.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' CInt turns the enum into an array index; a value outside 0 to 11 throws
            ' IndexOutOfRangeException here.
            Me.OrderAttributeString = InvoicePaymentPrintLocationDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = InvoicePaymentPrintLocationDataAdapter.attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class
#End Region

	''' <summary>
	''' Row being built by executePrivate until AddRowLocations adds it to the table.
	''' </summary>
	Private rowLocations As InvoicePaymentPrintLocationDataSet.LocationsRow
    ''' <summary>
    ''' LocationID for executePrivate, copied from the Fill or FillPage argument because
    ''' executePrivate takes only the paging values.
    ''' </summary>
    Dim AV8Locatio As Int32
	private m_RecordCount as Int32
	private m_LocationID as Int32
	private m_StateID as Int32
	Private scmdbuf as String
	Private m_WhereString as String
	''' <summary>
	''' Each IsNull flag pairs with the m_ value field of the same column; the dsDefault.Db getters
	''' set it by reference, and executePrivate writes DBNull to the row when it is True.
	''' </summary>
	Private m__LocationIDIsNull as Boolean
	Private m__LocationIsNull as Boolean
	Private m__LocationAddressLine1IsNull as Boolean
	Private m__LocationAddressLine2IsNull as Boolean
	Private m__PostcodeGUIDIsNull as Boolean
	Private m__LocationPhoneIsNull as Boolean
	Private m__LocationEmailIsNull as Boolean
	Private m__LocationFaxIsNull as Boolean
	Private m__PostcodeIsNull as Boolean
	Private m__SuburbIsNull as Boolean
	Private m__StateIDIsNull as Boolean
	Private m__StateRegionIsNull as Boolean
	private m_Location as String
	private m_LocationAddressLine1 as String
	private m_LocationAddressLine2 as String
	private m_LocationPhone as String
	private m_LocationEmail as String
	private m_LocationFax as String
	private m_Postcode as String
	private m_Suburb as String
	private m_StateRegion as String
	private m_PostcodeGUID as System.Guid
	''' <summary>
	''' Created once per adapter with the configured connection string and the transaction slot
	''' name; Cleanup disposes it after each fill or count.
	''' </summary>
	Dim dsDefault As New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
#End Region
	Private resourceManager As ResourceManager
	Private resourceManagerTables As ResourceManager
	Dim connDefault As ReadWriteConnection
	Dim cmLocationsSelect1 As ReadWriteCommand
	Dim LocationsSelect1 As IDataReader
	Dim cmLocationsSelect2 As ReadWriteCommand
	Dim LocationsSelect2 As IDataReader

#Region "  Constructors  "

	''' <summary>
	''' Default order is LocationID ascending, so a query with no Order change ends with " ORDER BY
	''' T1.[LocationID]".
	''' </summary>
	Public Sub New()
		MyBase.New()
        Init_order_Locations()
        Me.orderString = GetOrderString(Order, True)
        Me.reverseOrderString = GetOrderString(Order, False)
	End Sub

#End Region

#Region "  Properties  "

    '-- ADO.NET adapter
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' An entry whose direction matches AscendingOrder is written plain, and any other entry gets "
    ''' DESC", so passing False reverses every entry. Example with LocationID ascending and Suburb
    ''' descending: True gives " ORDER BY  T1.[LocationID],  T2.[Suburb] DESC", and False gives "
    ''' ORDER BY  T1.[LocationID] DESC,  T2.[Suburb]". An empty list gives "", and a Nothing list
    ''' throws on Count.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim attrOrder As OrderAttribute
        Dim order As String = ""
        Dim before As String = ""
        If ListOrder.Count > 0 Then
            before = " ORDER BY "
        End If
        For Each attrOrder In ListOrder
            If attrOrder.OrderAttributeAscending = AscendingOrder Then
                order = order & before & " " & attrOrder.OrderAttributeString
            Else
                order = order & before & " " & attrOrder.OrderAttributeString & " DESC"
            End If
            before = ", "
        Next
        GetOrderString = order
    End Function

    ''' <summary>
    ''' Fixed at Passthrough; assignments are discarded.
    ''' </summary>
    Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            ' ignore
        End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore; assignments are discarded.
    ''' </summary>
    Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
            ' ignore
        End Set
    End Property

    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection on every read, so mappings added to it are not kept and play
            ' no part in filling.
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Returns the dataset's existing tables as an array without changing their schema; schemaType
    ''' is not used.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim datatables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(datatables, 0)
        Return datatables
    End Function

    ''' <summary>
    ''' The adapter only reads; any call throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim p1 As New SqlCeParameter("LocationID", SqlDbType.Int)
            fillDataParameters = New SqlCeParameter() {p1}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores locationID in the parameter array, creating the array first, so the
    ''' backward-compatibility Fill and FillPage can replay the same key.
    ''' </summary>
    Private Sub SetFillParameters(ByVal locationID As Int32)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = locationID
    End Sub

#End Region

#Region "  Methods  "

    ''' <summary>
    ''' Returns 0 whatever was loaded, and the Finally runs Cleanup even when the query throws.
    ''' startRow 0 skips nothing, and maxRows -1 sets no cap, because the row counter starts at 0
    ''' and only counts up, so it never equals -1.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicePaymentPrintLocationDataSet, ByVal locationID As Int32) As Int32 Implements IInvoicePaymentPrintLocationDataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.InvoicePaymentPrintLocationSet = dataSet
            SetFillParameters(locationID)
            Me.AV8Locatio = locationID
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Same steps as Fill, but startRow and maxRows are passed on to executePrivate, which passes
    ''' over startRow matching rows before copying begins.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As InvoicePaymentPrintLocationDataSet, ByVal locationID As Int32, ByVal startRow As Int32, ByVal maxRows As Int32) As Int32 Implements IInvoicePaymentPrintLocationDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.InvoicePaymentPrintLocationSet = dataSet
            SetFillParameters(locationID)
            Me.AV8Locatio = locationID
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' The LocationID condition and Filter are applied here. Order plays no part in the count.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal locationID As Int32) As Int32 Implements IInvoicePaymentPrintLocationDataAdapter.GetRecordCount
        Dim recCount As Int32
        ' Does not call Initialize, so it uses whatever Transaction already holds rather than
        ' reading the thread slot.
        Try
            SetFillParameters(locationID)
            recCount = Me.GetInternalRecordCount(locationID)
        Finally
            Cleanup()
        End Try
        Return recCount
    End Function


    ''' <summary>
    ''' Builds the same FROM and WHERE text as executePrivate but counts rows with no ORDER BY; a
    ''' NULL count reads as 0. It takes its own connection because GetRecordCount does not.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal locationID As Int32) As Int32
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' filterString is inserted with no separator before the LocationID test; with no Filter
		' set it is Nothing, which VB concatenates as empty, giving " WHERE   T1.[LocationID] =
		' ?".
		Dim where As String = " WHERE " & Me.filterString & "  T1.[LocationID] = ?"
		scmdbuf = "SELECT COUNT(*) FROM (([Locations] T1 LEFT JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) LEFT JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID])" + where + "  "
		cmLocationsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		' Adds the single positional parameter only when the command has none, so a command that
		' already carries one is not given a second.
		If cmLocationsSelect1.IDbCommand.Parameters.Count = 0 Then
			cmLocationsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("LocationID", SqlDbType.Int))
		End If
		cmLocationsSelect1.SetParameter(0, locationID)
		cmLocationsSelect1.ErrorMask = cmLocationsSelect1.ErrorMask Or ErrorMask.RecordNotFound
		LocationsSelect1 = cmLocationsSelect1.FetchData()
		If LocationsSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = LocationsSelect1.GetInt32(0)
		End If
		LocationsSelect1.Close()
		GetInternalRecordCount = m_RecordCount
    End Function

    ''' <summary>
    ''' A typed InvoicePaymentPrintLocationDataSet is filled directly; any other DataSet gets a
    ''' fresh typed set that is filled and then merged into it. Both paths go through the Fill
    ''' overload without a LocationID, so an earlier call must already have stored one, or
    ''' ArgumentException is thrown.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IInvoicePaymentPrintLocationDataAdapter.Fill
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        Me.InvoicePaymentPrintLocationSet = TryCast(dataSet, InvoicePaymentPrintLocationDataSet)
        If Not (Me.InvoicePaymentPrintLocationSet Is Nothing) Then
            Return Fill(Me.InvoicePaymentPrintLocationSet)
        Else
            Me.InvoicePaymentPrintLocationSet = New InvoicePaymentPrintLocationDataSet()
            Fill(Me.InvoicePaymentPrintLocationSet)
            dataSet.Merge(Me.InvoicePaymentPrintLocationSet)
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Same split as Fill(DataSet), but without the Nothing check on dataSet.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Int32 Implements IInvoicePaymentPrintLocationDataAdapter.FillPage
        Me.InvoicePaymentPrintLocationSet = TryCast(dataSet, InvoicePaymentPrintLocationDataSet)
        If Not (Me.InvoicePaymentPrintLocationSet Is Nothing) Then
            Return FillPage(Me.InvoicePaymentPrintLocationSet, startRow, maxRows)
        Else
            Me.InvoicePaymentPrintLocationSet = New InvoicePaymentPrintLocationDataSet()
            FillPage(Me.InvoicePaymentPrintLocationSet, startRow, maxRows)
            dataSet.Merge(Me.InvoicePaymentPrintLocationSet)
            Return 0
        End If
    End Function

    '-- Backward compatibility - Should not be used

    Public Overridable Function Fill(ByVal dataSet As InvoicePaymentPrintLocationDataSet) As Int32 Implements IInvoicePaymentPrintLocationDataAdapter.Fill
        ' Replays the LocationID stored by SetFillParameters, turning the parameter value back
        ' into an Int32 by string parsing.
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()))
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function
    Public Overridable Function FillPage(ByVal dataSet As InvoicePaymentPrintLocationDataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Int32 Implements IInvoicePaymentPrintLocationDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

	''' <summary>
	''' startRow is the number of matching rows to pass over, and maxRows caps the copy, with -1
	''' meaning no cap. It relies on connDefault, AV8Locatio and the order strings already set by
	''' Fill or FillPage.
	''' </summary>
	Public Sub executePrivate(ByVal startRow As Int32, ByVal maxRows As Int32)
		m_WhereString = " WHERE " & Me.filterString & "  T1.[LocationID] = ?"
		scmdbuf = "SELECT T1.[LocationID], T1.[Location], T1.[LocationAddressLine1], T1.[LocationAddressLine2], T1.[PostcodeGUID], T1.[LocationPhone]" & _
			", T1.[LocationEmail], T1.[LocationFax], T2.[Postcode], T2.[Suburb], T2.[StateID], T3.[StateRegion] FROM (([Locations] T1" & _
			" LEFT JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) LEFT JOIN [StateRegion] T3 ON " & _
			"T3.[StateID] = T2.[StateID])" & m_WhereString & " " & orderString & "  "
        cmLocationsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		If cmLocationsSelect2.IDbCommand.Parameters.Count = 0 Then
			cmLocationsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("LocationID", SqlDbType.Int))
		End If
		cmLocationsSelect2.SetParameter(0, AV8Locatio)
		cmLocationsSelect2.ErrorMask = cmLocationsSelect2.ErrorMask Or ErrorMask.RecordNotFound
		LocationsSelect2 = cmLocationsSelect2.FetchData()
		' Values are read from the current row without a prior Read, so FetchData leaves the
		' reader on the first row. Each Read here moves past one row, so startRow 2 starts copying
		' at the third matching row, and running out of rows stops both loops.
		While (cmLocationsSelect2.HasMoreRows AndAlso (startRow > 0))
			startRow = startRow - 1
			cmLocationsSelect2.HasMoreRows = LocationsSelect2.Read()
		End While
		Dim iCounter As Int32 = 0
		While ((cmLocationsSelect2.HasMoreRows) AndAlso (iCounter <> maxRows))
			' Column indexes follow the order of the SELECT list, so changing that list means
			' changing these indexes with it.
			m_LocationID = dsDefault.Db.GetInt32(LocationsSelect2, 0, m__LocationIDIsNull)
			m_Location = dsDefault.Db.GetString(LocationsSelect2, 1, m__LocationIsNull)
			m_LocationAddressLine1 = dsDefault.Db.GetString(LocationsSelect2, 2, m__LocationAddressLine1IsNull)
			m_LocationAddressLine2 = dsDefault.Db.GetString(LocationsSelect2, 3, m__LocationAddressLine2IsNull)
			m_PostcodeGUID = dsDefault.Db.GetGuidNE(LocationsSelect2, 4, m__PostcodeGUIDIsNull)
			m_LocationPhone = dsDefault.Db.GetString(LocationsSelect2, 5, m__LocationPhoneIsNull)
			m_LocationEmail = dsDefault.Db.GetStringNE(LocationsSelect2, 6, m__LocationEmailIsNull)
			m_LocationFax = dsDefault.Db.GetString(LocationsSelect2, 7, m__LocationFaxIsNull)
			m_Postcode = dsDefault.Db.GetString(LocationsSelect2, 8, m__PostcodeIsNull)
			m_Suburb = dsDefault.Db.GetString(LocationsSelect2, 9, m__SuburbIsNull)
			m_StateID = dsDefault.Db.GetInt32(LocationsSelect2, 10, m__StateIDIsNull)
			m_StateRegion = dsDefault.Db.GetString(LocationsSelect2, 11, m__StateRegionIsNull)
			m_Postcode = dsDefault.Db.GetString(LocationsSelect2, 8, m__PostcodeIsNull)
			m_Suburb = dsDefault.Db.GetString(LocationsSelect2, 9, m__SuburbIsNull)
			m_StateID = dsDefault.Db.GetInt32(LocationsSelect2, 10, m__StateIDIsNull)
			m_StateRegion = dsDefault.Db.GetString(LocationsSelect2, 11, m__StateRegionIsNull)
			rowLocations = InvoicePaymentPrintLocationSet.Locations.NewLocationsRow()
			' IIf returns Object and evaluates both branches; a set IsNull flag stores DBNull
			' instead of the value held in the field.
			rowLocations("LocationID") = IIf(m__LocationIDIsNull, Convert.DBNull, m_LocationID)
			rowLocations("Location") = IIf(m__LocationIsNull, Convert.DBNull, m_Location)
			rowLocations("LocationAddressLine1") = IIf(m__LocationAddressLine1IsNull, Convert.DBNull, m_LocationAddressLine1)
			rowLocations("LocationAddressLine2") = IIf(m__LocationAddressLine2IsNull, Convert.DBNull, m_LocationAddressLine2)
			rowLocations("PostcodeGUID") = IIf(m__PostcodeGUIDIsNull, Convert.DBNull, m_PostcodeGUID)
			rowLocations("LocationPhone") = IIf(m__LocationPhoneIsNull, Convert.DBNull, m_LocationPhone)
			rowLocations("LocationEmail") = IIf(m__LocationEmailIsNull, Convert.DBNull, m_LocationEmail)
			rowLocations("LocationFax") = IIf(m__LocationFaxIsNull, Convert.DBNull, m_LocationFax)
			rowLocations("Postcode") = IIf(m__PostcodeIsNull, Convert.DBNull, m_Postcode)
			rowLocations("Suburb") = IIf(m__SuburbIsNull, Convert.DBNull, m_Suburb)
			rowLocations("StateID") = IIf(m__StateIDIsNull, Convert.DBNull, m_StateID)
			rowLocations("StateRegion") = IIf(m__StateRegionIsNull, Convert.DBNull, m_StateRegion)
			Me.AddRowLocations()
			iCounter = iCounter + 1
			Exit While
		End While
		' Closes the reader and disposes dsDefault before control returns to Fill or FillPage.
		LocationsSelect2.Close()
		Cleanup()
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks the row Unchanged, so loaded rows do not show up as pending inserts in
    ''' the dataset's changes.
    ''' </summary>
    Private Sub AddRowLocations()
        InvoicePaymentPrintLocationSet.Locations.AddLocationsRow(rowLocations)
        rowLocations.AcceptChanges()
    End Sub


#End Region

#Region "  Public Properties ( for Condition ) "

#Region " Clause Filters "

    '-- Generate a Where clause.
    '-- You may overwrite this property to automatically add
    '-- additional conditions. You may use the GetFieldName()
    '-- function if you want to include the table name before
    '-- the attribute name.
    Public Property Filter() As String Implements IInvoicePaymentPrintLocationDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' filterString is recomputed at once; every later query splices it directly before the
            ' LocationID condition.
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#End Region

#End Region

#Region "  Public Methods ( for Ordering ) "

    ''' <summary>
    ''' Replaces Order with a one-entry list holding LocationID ascending; the constructor calls it.
    ''' </summary>
    Private Sub Init_order_Locations()
        Me.Order = New ArrayList()
        Me.Order.Add(New InvoicePaymentPrintLocationDataAdapter.OrderAttribute(InvoicePaymentPrintLocationDataAdapter.Attribute.LocationID, True))
    End Sub

    '''<summary>
    '''Takes a Attribute value and returns the corresponding
    '''attribute name.  This can be used to get the table
    '''name as well as the attribute name.
    '''</summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' Indexes the array by the enum's integer value; a value out of range throws.
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Order must match the Attribute enum. T1, T2 and T3 are the aliases the queries give
    ''' Locations, Postcode and StateRegion, so these names only work inside those queries.
    ''' </summary>
    Private Shared attributeNames() As String = { _
        "T1.[LocationID]", _
        "T1.[Location]", _
        "T1.[LocationAddressLine1]", _
        "T1.[LocationAddressLine2]", _
        "T1.[PostcodeGUID]", _
        "T1.[LocationPhone]", _
        "T1.[LocationEmail]", _
        "T1.[LocationFax]", _
        "T2.[Postcode]", _
        "T2.[Suburb]", _
        "T2.[StateID]", _
        "T3.[StateRegion]"}

#End Region

#Region "  Private Methods  "

    ''' <summary>
    ''' Resets every per-row value and IsNull flag so nothing carries over from an earlier fill, and
    ''' zeroes AV8Locatio, which Fill and FillPage then set again.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		AV8Locatio = 0
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		m__LocationIDIsNull = False
		m_LocationID = 0
		m__LocationIsNull = False
		m_Location = ""
		m__LocationAddressLine1IsNull = False
		m_LocationAddressLine1 = ""
		m__LocationAddressLine2IsNull = False
		m_LocationAddressLine2 = ""
		m__PostcodeGUIDIsNull = False
		m_PostcodeGUID = System.Guid.Empty
		m__LocationPhoneIsNull = False
		m_LocationPhone = ""
		m__LocationEmailIsNull = False
		m_LocationEmail = ""
		m__LocationFaxIsNull = False
		m_LocationFax = ""
		m__PostcodeIsNull = False
		m_Postcode = ""
		m__SuburbIsNull = False
		m_Suburb = ""
		m__StateIDIsNull = False
		m_StateID = 0
		m__StateRegionIsNull = False
		m_StateRegion = ""
        ' Only when no transaction has been set does it take the one stored in the thread's named
        ' data slot, which uses the same slot name the DataStore was built with.
        If Me.Transaction Is Nothing Then
            Me.Transaction = System.Threading.Thread.GetData( _
              System.Threading.Thread.GetNamedDataSlot( _
              DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

#End Region

End Class

End Namespace
