' Loads one client's addresses, joined with their postcode, state and client details, into the
' Address table of a typed data set. Every fill path ends in one of the two overloads that take a
' typed set and a client GUID. That overload resets per-row state in Initialize, opens a
' connection, rebuilds the order strings from Order and hands control to executePrivate. The
' GUID-less overloads read the client GUID back from the first fill parameter. GetRecordCount runs
' a COUNT query over the same joins and filter, so callers can size pages before calling FillPage.
Imports System
Imports System.ComponentModel
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Resources
Imports System.Reflection
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils

Imports vellaLix.MPBF.SQL

Namespace MPBF.SQL
#Region " dpClientAddressDataAdapter "

''' <summary>
''' Read-only adapter that fills the Address table of dpClientAddressDataSet from SQL Server.
''' Order and Filter shape the query, and paging is done by skipping rows from the reader.
''' </summary>
Public Class dpClientAddressDataAdapter : Implements IDataAdapter
	Implements IdpClientAddressDataAdapter

	''' <summary>
	''' Target set for the current fill; reassigned by every Fill and FillPage entry point and read
	''' by AddRowAddress.
	''' </summary>
	Private dpClientAddressSet As dpClientAddressDataSet
	''' <summary>
	''' Passed to GetReadWriteConnection; when Nothing at Initialize it is taken from the thread's
	''' named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String

	' Select order.
	Private orderString As String
	' Select reverse order.
	Private reverseOrderString As String
	' Select order array.
	Private orderArray As ArrayList

	' Fill parameters.
	Private fillDataParameters() As SqlParameter

	''' <summary>
	''' Row under construction, shared between executePrivate and AddRowAddress.
	''' </summary>
	Private rowAddress As dpClientAddressDataSet.AddressRow

	Private m_RecordCount As Int32
	Private m_StateID As System.Int32
	Private scmdbuf As String
	Private m_WhereString As String
 	''' <summary>
 	''' Each flag is passed with its column to the data store getter and then decides whether the
 	''' row receives DBNull or the read value.
 	''' </summary>
 	Private m__ClientGUIDIsNull As Boolean
	Private m__FriendlyClientIDIsNull As Boolean
	Private m__FirstNameIsNull As Boolean
	Private m__LastNameIsNull As Boolean
	Private m__AddressGUIDIsNull As Boolean
	Private m__AddressLine1IsNull As Boolean
	Private m__AddressLine2IsNull As Boolean
	Private m__PostcodeGUIDIsNull As Boolean
	Private m__SuburbIsNull As Boolean
	Private m__PostcodeIsNull As Boolean
	Private m__StateIDIsNull As Boolean
	Private m__StateRegionIsNull As Boolean
	Private m__PreferredNameIsNull As Boolean
	Private m_FriendlyClientID As System.String
	Private m_FirstName As System.String
	Private m_LastName As System.String
	Private m_AddressLine1 As System.String
	Private m_AddressLine2 As System.String
	Private m_Suburb As System.String
	Private m_Postcode As System.String
	Private m_StateRegion As System.String
	Private m_PreferredName As System.String
	Private m_ClientLastFirstName As System.String
	Private m_ClientFirstLastName As System.String
    Private AV8ClientG As System.Guid
    Private m_ClientGUID As System.Guid
    Private m_AddressGUID As System.Guid
    Private m_PostcodeGUID As System.Guid

	' The data store used by this data adapter.
	Private dsDefault As DataStore

	Public Sub New()
		' The same transaction slot name is used by Initialize to pick up a transaction stored on
		' the current thread.
		dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Address()
		' Order is empty here, so both strings start as empty text; they are rebuilt at every fill
		' because Order may be replaced later.
		orderString = GetOrderString(Order, true)
		reverseOrderString = GetOrderString(Order, false)
	End Sub

	Public Overloads Property Transaction() As IDbTransaction
		Get
			return daCurrentTransaction			
		End Get
		Set
			daCurrentTransaction = value
		End Set
	End Property

	''' <summary>
	''' Items are expected to be OrderAttribute instances; changes take effect at the next fill,
	''' when the order strings are rebuilt.
	''' </summary>
	Public Overloads Property Order() As ArrayList
		Get
			return orderArray			
		End Get
		Set
			orderArray = value
		End Set
	End Property

	''' <summary>
	''' Builds an ORDER BY clause from the list: for LastName ascending and FirstName descending,
	''' True gives " ORDER BY  T4.[LastName],  T4.[FirstName] DESC" and False flips every direction
	''' to give " ORDER BY  T4.[LastName] DESC,  T4.[FirstName]".
	''' </summary>
	Public Overloads Shared Function GetOrderString(ListOrder As Arraylist, AscendingOrder As Boolean) As String

		Dim attributeString As String = ""
		Dim separatorString As String = ""

		' An empty list leaves the separator empty, so the query gets no ORDER BY at all.
		If ListOrder.Count > 0 Then
			separatorString = " ORDER BY "
		End If
		Dim orderAttr As OrderAttribute
		For Each orderAttr in ListOrder
			If orderAttr.OrderAttributeAscending = AscendingOrder Then
				' Orders in ascending order.
				attributeString = attributeString & separatorString & " " & orderAttr.OrderAttributeString
			Else
				' Orders in reverse.
				attributeString = attributeString & separatorString & " " & orderAttr.OrderAttributeString & " DESC"
			End If
			' After the first item the keyword is replaced by a comma separator.
			separatorString = ", "
		Next
		return attributeString

	End Function

    ''' <summary>
    ''' Always reports Passthrough; the setter discards its value.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

	''' <summary>
	''' Always reports Ignore; the setter discards its value.
	''' </summary>
	Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal Value As MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Returns a new empty collection on each get, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Dim columnMappings As New DataTableMappingCollection()
			return columnMappings
		End Get
	End Property

	''' <summary>
	''' Returns the set's existing tables without reading any schema from the database; with no
	''' tables the array bound is -1, giving an empty array.
	''' </summary>
	Public Overridable Overloads Function FillSchema(dataSet As DataSet, schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim dataTables() as DataTable
		dataTables = New DataTable(dataSet.Tables.Count - 1){}
		dataSet.Tables.CopyTo(dataTables, 0)
		return dataTables
	End Function

	''' <summary>
	''' Writes are not supported; every call throws.
	''' </summary>
	Public Overridable Overloads Function Update(dataSet As DataSet) As Integer Implements IDataAdapter.Update
		Throw New InvalidOperationException()
	End Function

	Public Overridable Overloads Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			Dim param1 As new SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier)
			fillDataParameters = new SqlParameter() {param1}
		End If
		return fillDataParameters
	End Function

	''' <summary>
	''' Stores the GUID so later GUID-less overloads reuse the same client.
	''' </summary>
	Private Sub SetFillParameters(clientGUID As Guid)
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = clientGUID
	End Sub

	' The Fill method for each pagination sheet.
	Overridable Overloads Function Fill(dataSet As dpClientAddressDataSet, clientGUID As Guid) As Integer Implements IdpClientAddressDataAdapter.Fill

		' Must run before AV8ClientG is assigned, since it resets that field to Guid.Empty.
		Initialize()

		Try
			' The connection joins the current transaction when one is set.
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			dpClientAddressSet = dataSet

			SetFillParameters(clientGUID)
			AV8ClientG = clientGUID

			orderString = GetOrderString(Order, true)
			reverseOrderString = GetOrderString(Order, false)

			' With maxRows -1 the counter starting at 0 never equals it, so every row is loaded.
			executePrivate(0, -1)
		Finally
			' Disposes the data store even when the query throws.
			Cleanup()
		End Try

		' Returns 0 whatever was loaded; use GetRecordCount or the table's row count for totals.
		Return 0

	End Function


	' The Fill method for each pagination sheet.
	Overridable Overloads Function FillPage(dataSet As dpClientAddressDataSet, clientGUID As Guid, startRow As Integer, maxRows As Integer) As Integer Implements IdpClientAddressDataAdapter.FillPage

		Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			dpClientAddressSet = dataSet

			SetFillParameters(clientGUID)
			AV8ClientG = clientGUID

			orderString = GetOrderString(Order, true)
			reverseOrderString = GetOrderString(Order, false)

			' For example, startRow 20 and maxRows 10 discards the first 20 rows and loads up to
			' the next 10.
			executePrivate(startRow, maxRows)
		Finally
			Cleanup()
		End Try

		Return 0

	End Function

	' Returns the record count.
	Overridable Overloads Function GetRecordCount(clientGUID As Guid) As Integer Implements IdpClientAddressDataAdapter.GetRecordCount

		' Does not call Initialize; the count binds the GUID directly and still applies Filter.
		Try
			SetFillParameters(clientGUID)
			Return GetInternalRecordCount(clientGUID)
		Finally
			Cleanup()
		End Try

	End Function


	' Returns the record count.
	Private Overloads Function GetInternalRecordCount(clientGUID As Guid) As Integer

		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		' Same WHERE shape and joins as executePrivate, so the count matches the rows a full Fill
		' loads; ordering is left out because it does not change a count.
		Dim opcount As String = " WHERE " & filterStringCond & "  T1.[ClientGUID] = @ClientGUID"

		scmdbuf = "SELECT COUNT(*) FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])" & opcount & "  "
		cmAddressSelect1 = connDefault.GetNewCommand(scmdbuf, false)
		cmAddressSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
		cmAddressSelect1.SetParameter(0, clientGUID)
		' The flag is OR-ed in, keeping any bits already in the mask.
		cmAddressSelect1.ErrorMask = cmAddressSelect1.ErrorMask Or ErrorMask.IgnoreNoRecord
		AddressSelect1 = cmAddressSelect1.FetchData()
		' A null result is reported as a count of zero.
		If AddressSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = AddressSelect1.GetInt32(0)
		End If
		AddressSelect1.Close()
			Return m_RecordCount
	End Function
		''' <summary>
		''' A typed set is filled in place; any other set gets a fresh typed set that is filled and
		''' then merged into it.
		''' </summary>
		Overridable Overloads Function Fill(dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpClientAddressDataAdapter.Fill

		dpClientAddressSet = TryCast(dataSet, dpClientAddressDataSet)

		If dpClientAddressSet IsNot Nothing Then
			Return Fill(dpClientAddressSet)
		Else
			dpClientAddressSet = New dpClientAddressDataSet()
			Fill(dpClientAddressSet)
			dataSet.Merge(dpClientAddressSet)
			Return 0
		End If

	End Function

	''' <summary>
	''' Same dispatch as Fill(DataSet), passing the paging bounds through.
	''' </summary>
	Overridable Overloads Function FillPage(dataSet As DataSet, startRow As Integer, maxRows As Integer) As Integer Implements IdpClientAddressDataAdapter.FillPage

		dpClientAddressSet = TryCast(dataSet, dpClientAddressDataSet)

		If dpClientAddressSet IsNot Nothing Then
			Return FillPage(dpClientAddressSet, startRow, maxRows)
		Else
			dpClientAddressSet = New dpClientAddressDataSet()
			FillPage(dpClientAddressSet, startRow, maxRows)
			dataSet.Merge(dpClientAddressSet)
			Return 0
		End If

	End Function

	''' <summary>
	''' Recovers the GUID from the parameter value through its text form; throws ArgumentException
	''' when the fill parameters were never created.
	''' </summary>
	Overridable Overloads Function Fill(dataSet As dpClientAddressDataSet) As Integer Implements IdpClientAddressDataAdapter.Fill

		If fillDataParameters IsNot Nothing Then
			Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
		Else
			throw new ArgumentException()
		End If

		Return 0
	End Function

	Overridable Overloads Function FillPage(dataSet As dpClientAddressDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IdpClientAddressDataAdapter.FillPage

		If fillDataParameters IsNot Nothing Then
			FillPage(dataSet, New Guid( fillDataParameters(0).Value.ToString()), startRow, maxRows)
		Else
			throw new ArgumentException()
		End If

         Return 0
    End Function

    ''' <summary>
    ''' Runs the row query, discards startRow rows, then copies up to maxRows rows into the Address
    ''' table.
    ''' </summary>
    Public Sub executePrivate(startRow As Integer, maxRows As Integer)


        m_WhereString = " WHERE " & filterStringCond & "  T1.[ClientGUID] = @ClientGUID"

        ' The LEFT JOIN keeps addresses whose Client row is missing, with the client columns
        ' null. The INNER JOINs drop addresses whose postcode or state row is missing. The filter
        ' text goes between the joins and the ORDER BY.
        scmdbuf = "SELECT T1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T1.[PostcodeGUID], T2.[Suburb], T2.[Postcode], T2.[StateID], T3.[StateRegion], T4.[PreferredName] FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
        cmAddressSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmAddressSelect2.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        cmAddressSelect2.SetParameter(0, AV8ClientG)
        cmAddressSelect2.ErrorMask = cmAddressSelect2.ErrorMask Or ErrorMask.IgnoreNoRecord
        AddressSelect2 = cmAddressSelect2.FetchData()

        ' Each pass discards one row; when the result has no more rows than startRow, the load
        ' loop below never runs.
        While cmAddressSelect2.HasMoreRows AndAlso startRow > 0
            startRow -= 1
            cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
        End While

        Dim i As Integer = 0
        ' A negative maxRows loads all remaining rows, and 0 loads none.
        While cmAddressSelect2.HasMoreRows AndAlso i <> maxRows

            ' Ordinals 0 to 12 follow the column order of the SELECT list above.
            m_ClientGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 0, m__ClientGUIDIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(AddressSelect2, 1, m__FriendlyClientIDIsNull)
            ' Only the first and last names lose trailing spaces; the other strings keep their
            ' stored form.
            m_FirstName = dsDefault.Db.GetString(AddressSelect2, 2, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
            m_LastName = dsDefault.Db.GetString(AddressSelect2, 3, m__LastNameIsNull).TrimEnd(New Char() {" "c})
            m_AddressGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 4, m__AddressGUIDIsNull)
            m_AddressLine1 = dsDefault.Db.GetString(AddressSelect2, 5, m__AddressLine1IsNull)
            m_AddressLine2 = dsDefault.Db.GetString(AddressSelect2, 6, m__AddressLine2IsNull)
            m_PostcodeGUID = dsDefault.Db.GetGuidNE(AddressSelect2, 7, m__PostcodeGUIDIsNull)
            m_Suburb = dsDefault.Db.GetString(AddressSelect2, 8, m__SuburbIsNull)
            m_Postcode = dsDefault.Db.GetString(AddressSelect2, 9, m__PostcodeIsNull)
            m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 10, m__StateIDIsNull)
            m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 11, m__StateRegionIsNull)
            m_PreferredName = dsDefault.Db.GetString(AddressSelect2, 12, m__PreferredNameIsNull)
            m_Suburb = dsDefault.Db.GetString(AddressSelect2, 8, m__SuburbIsNull)
            m_Postcode = dsDefault.Db.GetString(AddressSelect2, 9, m__PostcodeIsNull)
            m_StateID = dsDefault.Db.GetInt32(AddressSelect2, 10, m__StateIDIsNull)
            m_StateRegion = dsDefault.Db.GetString(AddressSelect2, 11, m__StateRegionIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(AddressSelect2, 1, m__FriendlyClientIDIsNull)
            m_FirstName = dsDefault.Db.GetString(AddressSelect2, 2, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
            m_LastName = dsDefault.Db.GetString(AddressSelect2, 3, m__LastNameIsNull).TrimEnd(New Char() {" "c})
            m_PreferredName = dsDefault.Db.GetString(AddressSelect2, 12, m__PreferredNameIsNull)
            ' The combined names are set only when both first and last name are present, and are
            ' empty otherwise. Trailing spaces were already trimmed, so the result reads as
            ' "Smith, Anne" with no padding.
            m_ClientLastFirstName = ""
            m_ClientFirstLastName = ""
            If (Not m__LastNameIsNull AndAlso Not m__FirstNameIsNull) Then
                m_ClientLastFirstName = m_LastName & ", " & m_FirstName
            End If
            If (Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull) Then
                m_ClientFirstLastName = m_FirstName & " " & m_LastName
            End If
            ' A new row carries the table schema but belongs to the table only after
            ' AddRowAddress.
            rowAddress = dpClientAddressSet.Address.NewAddressRow()
            rowAddress("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowAddress("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
            ' The combined names are plain strings, never DBNull, so they are assigned directly.
            rowAddress.ClientFirstLastName = m_ClientFirstLastName
            rowAddress.ClientLastFirstName = m_ClientLastFirstName
            rowAddress("FirstName") = IIf(m__FirstNameIsNull, Convert.DBNull, m_FirstName)
            rowAddress("LastName") = IIf(m__LastNameIsNull, Convert.DBNull, m_LastName)
            rowAddress("AddressGUID") = IIf(m__AddressGUIDIsNull, Convert.DBNull, m_AddressGUID)
            rowAddress("AddressLine1") = IIf(m__AddressLine1IsNull, Convert.DBNull, m_AddressLine1)
            rowAddress("AddressLine2") = IIf(m__AddressLine2IsNull, Convert.DBNull, m_AddressLine2)
            rowAddress("PostcodeGUID") = IIf(m__PostcodeGUIDIsNull, Convert.DBNull, m_PostcodeGUID)
            rowAddress("Suburb") = IIf(m__SuburbIsNull, Convert.DBNull, m_Suburb)
            rowAddress("Postcode") = IIf(m__PostcodeIsNull, Convert.DBNull, m_Postcode)
            rowAddress("StateID") = IIf(m__StateIDIsNull, Convert.DBNull, m_StateID)
            rowAddress("StateRegion") = IIf(m__StateRegionIsNull, Convert.DBNull, m_StateRegion)
            rowAddress("PreferredName") = IIf(m__PreferredNameIsNull, Convert.DBNull, m_PreferredName)
            AddRowAddress()

            i += 1

            cmAddressSelect2.HasMoreRows = AddressSelect2.Read()
        End While
        ' The reader is closed before Cleanup disposes the data store.
        AddressSelect2.Close()

        Cleanup()
    End Sub

	''' <summary>
	''' Called from executePrivate and from the Finally blocks of the fill and count entry points.
	''' </summary>
	protected Sub Cleanup()
		' No nested objects needed to be filled in for dpClientAddress.
		' Cleanup() is included for extensibility if nested objects were
		' added to dpClientAddress.
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' AcceptChanges marks the loaded row Unchanged, so change tracking on the set does not report
	''' fetched rows as new.
	''' </summary>
	private Sub AddRowAddress()

		dpClientAddressSet.Address.AddAddressRow(rowAddress)
		rowAddress.AcceptChanges()

	End Sub

	''' <summary>
	''' The raw condition is kept as given. The derived strings come from QueryHelper, and
	''' filterStringCond is the one put in front of the client condition in the select.
	''' </summary>
	Public Overloads Property Filter As String Implements IdpClientAddressDataAdapter.Filter
		Get
			return filterCondition
		End Get
		Set
			filterCondition = value
			filterString = QueryHelper.GetFilterString(filterCondition)
			filterStringCond = QueryHelper.AddFilterString(filterCondition)
		End Set
	End Property

	''' <summary>
	''' Starts with no ordering, so rows come back in the order the database returns them until
	''' attributes are added.
	''' </summary>
	private Sub Init_order_Address()
		Order = new ArrayList ()
	End Sub

    ''' <summary>
    ''' The enum value indexes attributeNames: Attribute.Suburb, value 8, gives "T2.[Suburb]".
    ''' </summary>
    Public Shared Function GetAttributeName(attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Captures the column expression at construction, so GetOrderString needs no further lookup.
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
		''' Defaults to ascending.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub

    End Class

	Private Sub Initialize()

		' Generated default initializations.
	 	defaultResourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

		' Initialize select parameters to default values.
		AV8ClientG = Guid.Empty
		scmdbuf = ""
		m_WhereString = ""
		m_RecordCount = 0
		m__ClientGUIDIsNull = false
		m_ClientGUID = Guid.Empty
		m__FriendlyClientIDIsNull = false
		m_FriendlyClientID = ""
		m__FirstNameIsNull = false
		m_FirstName = ""
		m__LastNameIsNull = false
		m_LastName = ""
		m__AddressGUIDIsNull = false
		m_AddressGUID = Guid.Empty
		m__AddressLine1IsNull = false
		m_AddressLine1 = ""
		m__AddressLine2IsNull = false
		m_AddressLine2 = ""
		m__PostcodeGUIDIsNull = false
		m_PostcodeGUID = Guid.Empty
		m__SuburbIsNull = false
		m_Suburb = ""
		m__PostcodeIsNull = false
		m_Postcode = ""
		m__StateIDIsNull = false
		m_StateID = 0
		m__StateRegionIsNull = false
		m_StateRegion = ""
		m__PreferredNameIsNull = false
		m_PreferredName = ""
		m_ClientLastFirstName = ""
		m_ClientFirstLastName = ""

				' A transaction set on the property takes precedence; only when none is set is one
				' read from the thread's data slot.
				If Transaction Is Nothing Then
					Transaction = DirectCast(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
			End If
    End Sub

    ''' <summary>
    ''' Member positions must match attributeNames, since the enum value is used as the array index.
    ''' </summary>
    Public Enum Attribute
        ClientGUID
		FriendlyClientID
		FirstName
		LastName
		AddressGUID
		AddressLine1
		AddressLine2
		PostcodeGUID
		Suburb
		Postcode
		StateID
		StateRegion
		PreferredName
    End Enum

    ''' <summary>
    ''' Aliases match the FROM clause: T1 is Address, T2 Postcode, T3 StateRegion and T4 Client.
    ''' </summary>
    Private Shared attributeNames() As String = {"T1.[ClientGUID]", "T4.[FriendlyClientID]", "T4.[FirstName]", "T4.[LastName]", "T1.[AddressGUID]", "T1.[AddressLine1]", "T1.[AddressLine2]", "T1.[PostcodeGUID]", "T2.[Suburb]", "T2.[Postcode]", "T2.[StateID]", "T3.[StateRegion]", "T4.[PreferredName]"}

	Private defaultResourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	''' <summary>
	''' Shared by executePrivate and GetInternalRecordCount and reopened at each call.
	''' </summary>
	Private connDefault As ReadWriteConnection

	' SELECT Commands and DataReaders for paginators

	private cmAddressSelect1 as ReadWriteCommand
	''' <summary>
	''' Count command and reader, used only by GetInternalRecordCount.
	''' </summary>
	private AddressSelect1 As IDataReader

	private cmAddressSelect2 as ReadWriteCommand
	''' <summary>
	''' Row command and reader, used only by executePrivate.
	''' </summary>
	private AddressSelect2 As IDataReader

End Class

#End Region

End Namespace
