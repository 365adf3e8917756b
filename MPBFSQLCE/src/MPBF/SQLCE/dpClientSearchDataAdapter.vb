' Runs a client search over the Phone table joined to Client, limited to rows with
' ClientEntryTypeID 1, and either counts the distinct matches or loads them into the Phone table
' of a typed data set. Every Fill or FillPage path ends in the overload that takes all six
' filters, which calls Initialize, stores the filters with SetFillParameters, copies them into
' working fields and rebuilds the ORDER BY text from Order before executePrivate runs the query.
' GetRecordCount builds the same WHERE text inside a COUNT(*) over a DISTINCT subquery, so its
' total matches the rows a fill would add. Each text filter becomes a LIKE pattern: quotes are
' doubled, trailing spaces are trimmed and the value is padded with % to the column width. Each
' public query path disposes the data store through Cleanup in a Finally block. Apart from Fill,
' the IDataAdapter members are fixed: Update throws and the mapping settings are constants.
Option Explicit On

Imports Deklarit.Data.SqlCeHandler
Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlServerCe
Imports System
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Utils

Namespace MPBF.SQLCE
''' <summary>
''' Read-only adapter. The search filters live in shared instance fields between calls, so one
''' instance should not run two searches at the same time.
''' </summary>
Public Class dpClientSearchDataAdapter
	Implements System.Data.IDataAdapter, IdpClientSearchDataAdapter

	''' <summary>
	''' One sort key for Order. The SQL column text is looked up in attributeNames by the enum's
	''' integer value when the key is created, so a key keeps that text even if the array changes
	''' later.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		Public Sub New(orderAttributeName As Attribute, orderAttributeAscending As Boolean)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
		''' <summary>
		''' Sorts ascending when no direction is given.
		''' </summary>
		Public Sub New(orderAttributeName As Attribute)
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
		End Sub
	End Class

	''' <summary>
	''' Indexed by CInt(Attribute), so entry i must be the column for enum member i. T1 is the Phone
	''' alias and T2 the Client alias used in both queries.
	''' </summary>
	Private Shared attributeNames As String() = { _
		"T1.[ClientGUID]", _
		"T2.[FirstName]", _
		"T2.[LastName]", _
		"T1.[PhoneNo]", _
		"T2.[ClientEntryTypeID]", _
		"T2.[FriendlyClientID]", _
		"T2.[PreferredName]"}
	''' <summary>
	''' Members are numbered from 0 in declaration order, and that number is the index into
	''' attributeNames.
	''' </summary>
	Public Enum Attribute
		ClientGUID
		FirstName
		LastName
		PhoneNo
		ClientEntryTypeID
		FriendlyClientID
		PreferredName
	End Enum
	Private dpClientSearchSet As dpClientSearchDataSet

	''' <summary>
	''' Order starts empty, so both order strings are "" until keys are added. Fill and FillPage
	''' rebuild them on every call anyway.
	''' </summary>
	Public Sub New()
		Init_order_Phone()
		Me.orderString = Me.GetOrderString(Me.Order, True)
		Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
	End Sub

	Public Property Transaction() As IDbTransaction Implements IdpClientSearchDataAdapter.Transaction
		Set(value As IDbTransaction)
			Me.daCurrentTransaction = value
		End Set
		Get
			Return Me.daCurrentTransaction
		End Get
	End Property
	Private daCurrentTransaction As IDbTransaction

	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String

	Private orderString As String
	Private reverseOrderString As String

	Dim orderArray As ArrayList
	Public Property Order() As ArrayList Implements IdpClientSearchDataAdapter.Order
		Set(value As ArrayList)
			Me.orderArray = value
		End Set
		Get
			Return Me.orderArray
		End Get
	End Property

	''' <summary>
	''' A key whose direction flag equals AscendingOrder is written without a suffix and the others
	''' get DESC, so passing False flips every key. Example: [LastName asc, FirstName desc] with
	''' True gives " ORDER BY  T2.[LastName],  T2.[FirstName] DESC", and with False gives " ORDER BY
	''' T2.[LastName] DESC,  T2.[FirstName]". An empty list gives "". A Nothing list throws on
	''' Count, and an item that is not an OrderAttribute fails the loop's cast.
	''' </summary>
	Public Shared Function GetOrderString(ListOrder As ArrayList, AscendingOrder As Boolean) As String
		Dim ListIterator As OrderAttribute
		Dim strOrder As String = ""
		Dim sep As String = ""
		If ListOrder.Count > 0 Then
			sep = " ORDER BY "
		End If
		For Each ListIterator In ListOrder
			If ListIterator.OrderAttributeAscending = AscendingOrder Then
				strOrder = strOrder & sep & " " & ListIterator.OrderAttributeString
			Else
				strOrder = strOrder & sep & " " & ListIterator.OrderAttributeString & " DESC"
			End If
			sep = ", "
		Next
		Return strOrder
	End Function

	''' <summary>
	''' Six parameters in the fixed order ClientFirstLastName, FirstName, LastName, PhoneNo,
	''' ClientGUID, FriendlyClientID. The field is Nothing until GetFillParameters builds the array.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter

	Private rowPhone As dpClientSearchDataSet.PhoneRow
	Private m_RecordCount As Integer
	Private m_ClientEntryTypeID As Int32
	Dim scmdbuf As String
	Dim sWhereString As String
	Private m__ClientGUIDIsNull As Boolean
	Private m__FirstNameIsNull As Boolean
	Private m__LastNameIsNull As Boolean
	Private m__PhoneNoIsNull As Boolean
	Private m__ClientEntryTypeIDIsNull As Boolean
	Private m__FriendlyClientIDIsNull As Boolean
	Private m__PreferredNameIsNull As Boolean
	''' <summary>
	''' Working copies of the filter arguments. executePrivate builds its WHERE clause from these
	''' fields, not from the parameter values.
	''' </summary>
	Dim AV8ClientF As String
	Dim AV9FirstNa As String
	Dim AV10LastNa As String
	Dim AV11PhoneN As String
	Dim AV13Friend As String
	Dim m_FirstName As String
	Dim m_LastName As String
	Dim m_PhoneNo As String
	Dim m_FriendlyClientID As String
	Dim m_PreferredName As String
	Dim m_ClientFirstLastName As String
	Dim AV12Client As Guid
	Dim m_ClientGUID As Guid

	''' <summary>
	''' One data store per adapter instance, built from the configured connection string and the
	''' transaction slot name. Cleanup disposes it at the end of each call, while this field keeps
	''' the same instance for the next call.
	''' </summary>
	Private dsDefault As New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	Private connDefault As ReadWriteConnection
	Private cmPhoneSelect1 As ReadWriteCommand
	Private PhoneSelect1 As IDataReader
	Private cmPhoneSelect2 As ReadWriteCommand
	Private PhoneSelect2 As IDataReader

	''' <summary>
	''' Stores the filters first, because GetInternalRecordCount checks the stored parameter values
	''' for Nothing before it reads the arguments. Initialize is not called here, so only a
	''' transaction already set on Transaction is used.
	''' </summary>
	Public Overridable Function GetRecordCount(clientFirstLastName As String, firstName As String, lastName As String, phoneNo As String, clientGUID As Guid, friendlyClientID As String) As Integer Implements IdpClientSearchDataAdapter.GetRecordCount
		Try
			SetFillParameters(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)
			Return Me.GetInternalRecordCount(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)
		Finally
			Me.Cleanup()
		End Try
	End Function
	Private Function GetInternalRecordCount(clientFirstLastName As String, firstName As String, lastName As String, phoneNo As String, clientGUID As Guid, friendlyClientID As String) As Integer

		connDefault = dsDefault.GetReadWriteConnection(Me.Transaction)
		' DISTINCT inside the subquery makes COUNT(*) count the same distinct tuples that
		' executePrivate returns, not the raw joined rows.
		scmdbuf = "SELECT COUNT(*) FROM " _
		+ "(SELECT DISTINCT T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[PhoneNo], T2.[ClientEntryTypeID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Phone] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
		scmdbuf = scmdbuf & " WHERE (T2.[ClientEntryTypeID] = 1)"
		sWhereString = ""

		' A Nothing argument is stored as a Nothing value, so the check stops before Length is
		' read. An empty string adds no filter. Example: "O'Brien  " becomes "O''Brien" after
		' quote doubling and RTrim, then is padded with % to 150 characters, which matches full
		' names that start with O'Brien.
		If ((Me.fillDataParameters(0).Value IsNot Nothing) AndAlso clientFirstLastName.Length <> 0) Then
			' The full name is built as FirstName + ' ' + LastName, the same form executePrivate
			' puts in ClientFirstLastName.
			sWhereString = sWhereString + " and (T2.[FirstName] + ' ' + T2.[LastName] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(clientFirstLastName, "'", "''")), 150, "%") + "')"
		End If
		If ((Me.fillDataParameters(1).Value IsNot Nothing) AndAlso firstName.Length <> 0) Then
			sWhereString = sWhereString + " and (T2.[FirstName] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(firstName, "'", "''")), 50, "%") + "')"
		End If
		If ((Me.fillDataParameters(2).Value IsNot Nothing) AndAlso lastName.Length <> 0) Then
			sWhereString = sWhereString + " and (T2.[LastName] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(lastName, "'", "''")), 50, "%") + "')"
		End If
		If ((Me.fillDataParameters(3).Value IsNot Nothing) AndAlso phoneNo.Length <> 0) Then
			sWhereString = sWhereString + " and (T1.[PhoneNo] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(phoneNo, "'", "''")), 15, "%") + "')"
		End If
		' The GUID is stored boxed, so this value is never Nothing after SetFillParameters.
		' Guid.Empty is what turns the filter off.
		If Me.fillDataParameters(4).Value IsNot Nothing Then
			Dim tmpGuidParm4 As Guid = Guid.Empty
			If Not tmpGuidParm4.Equals(clientGUID) Then
				sWhereString = sWhereString + " and (T1.[ClientGUID] = '" + clientGUID.ToString() + "')"
			End If
		End If
		If ((Me.fillDataParameters(5).Value IsNot Nothing) AndAlso friendlyClientID.Length <> 0) Then
			sWhereString = sWhereString + " and (T2.[FriendlyClientID] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(friendlyClientID, "'", "''")), 20, "%") + "')"
		End If
		scmdbuf = scmdbuf & sWhereString
		' SQL requires a derived table to have an alias, so the subquery is named QX.
		scmdbuf = scmdbuf + ") AS QX"

		cmPhoneSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		' Adds FailOnError to whatever flags the command already has.
		cmPhoneSelect1.ErrorMask = System.Convert.ToInt32(cmPhoneSelect1.ErrorMask) Or ErrorMask.FailOnError

		PhoneSelect1 = cmPhoneSelect1.FetchData()
		' A NULL count is reported as 0.
		If PhoneSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = PhoneSelect1.GetInt32(0)
		End If
		PhoneSelect1.Close()
		Return m_RecordCount

	End Function

	''' <summary>
	''' A typed set is filled directly. Any other DataSet gets a new typed set filled and merged
	''' into it, and that path returns 0. Both paths reuse the stored filters and throw
	''' ArgumentException when no parameters have been built.
	''' </summary>
	Public Overridable Function Fill(dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientSearchDataAdapter.Fill
		Me.dpClientSearchSet = TryCast(dataSet, dpClientSearchDataSet)
		If Me.dpClientSearchSet IsNot Nothing Then
			Return Me.Fill(Me.dpClientSearchSet)
		Else
			Me.dpClientSearchSet = New dpClientSearchDataSet
			Me.Fill(Me.dpClientSearchSet)
			dataSet.Merge(Me.dpClientSearchSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Same routing as Fill, but it passes the paging window through.
	''' </summary>
	Public Overridable Function FillPage(dataSet As DataSet, startRow As Integer, maxRows As Integer) As Integer Implements IdpClientSearchDataAdapter.FillPage
		Me.dpClientSearchSet = TryCast(dataSet, dpClientSearchDataSet)
		If Me.dpClientSearchSet IsNot Nothing Then
			Return Me.FillPage(Me.dpClientSearchSet, startRow, maxRows)
		Else
			Me.dpClientSearchSet = New dpClientSearchDataSet
			Me.FillPage(Me.dpClientSearchSet, startRow, maxRows)
			dataSet.Merge(Me.dpClientSearchSet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Uses the stored fill parameters, so GetFillParameters must have been called. A value left
	''' unset counts as an empty filter.
	''' </summary>
	Public Overridable Function Fill(dataSet As dpClientSearchDataSet) As Integer Implements IdpClientSearchDataAdapter.Fill
		If Me.fillDataParameters IsNot Nothing Then
			' The converted values go back through the full overload, which stores them again.
			' Convert.ToString turns a Nothing value into "", and GetParameterGuid turns Nothing
			' into Guid.Empty.
			Me.Fill(dataSet, System.Convert.ToString(fillDataParameters(0).Value), System.Convert.ToString(fillDataParameters(1).Value), System.Convert.ToString(fillDataParameters(2).Value), System.Convert.ToString(fillDataParameters(3).Value), GetParameterGuid(fillDataParameters(4).Value), System.Convert.ToString(fillDataParameters(5).Value))
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function

	Public Overridable Function FillPage(dataSet As dpClientSearchDataSet, startRow As Integer, maxRows As Integer) As Integer Implements IdpClientSearchDataAdapter.FillPage
		If Me.fillDataParameters IsNot Nothing Then
			Me.FillPage(dataSet, System.Convert.ToString(fillDataParameters(0).Value), System.Convert.ToString(fillDataParameters(1).Value), System.Convert.ToString(fillDataParameters(2).Value), System.Convert.ToString(fillDataParameters(3).Value), GetParameterGuid(fillDataParameters(4).Value), System.Convert.ToString(fillDataParameters(5).Value), startRow, maxRows)
		Else
			Throw New ArgumentException
		End If
		Return 0
	End Function

	''' <summary>
	''' The parameter array is built on the first call; every call stores its values, which the
	''' parameterless Fill and FillPage overloads reuse.
	''' The filters check these values only for Nothing and take the filter text from the arguments.
	''' </summary>
	Private Sub SetFillParameters(clientFirstLastName As String, firstName As String, lastName As String, phoneNo As String, clientGUID As Guid, friendlyClientID As String)
		If Me.fillDataParameters Is Nothing Then
			Me.GetFillParameters()
		End If
		fillDataParameters(0).Value = clientFirstLastName
		fillDataParameters(1).Value = firstName
		fillDataParameters(2).Value = lastName
		fillDataParameters(3).Value = phoneNo
		' Boxing the Guid means this slot is never Nothing, unlike the string slots.
		fillDataParameters(4).Value = clientGUID
		fillDataParameters(5).Value = friendlyClientID
	End Sub
	''' <summary>
	''' Initialize must run before the connection is taken, because it may load Transaction from the
	''' thread slot. The return value is always 0, not a row count.
	''' </summary>
	Public Overridable Function Fill(dataSet As dpClientSearchDataSet, clientFirstLastName As String, firstName As String, lastName As String, phoneNo As String, clientGUID As Guid, friendlyClientID As String) As Integer Implements IdpClientSearchDataAdapter.Fill
		Initialize()
		Try
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.dpClientSearchSet = dataSet
		Me.SetFillParameters(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)
		' These copies are the values executePrivate actually filters on.
		Me.AV8ClientF = clientFirstLastName
		Me.AV9FirstNa = firstName
		Me.AV10LastNa = lastName
		Me.AV11PhoneN = phoneNo
		Me.AV12Client = clientGUID
		Me.AV13Friend = friendlyClientID
	' Rebuilt on every call, so keys added to Order after construction take effect.
	Me.orderString = Me.GetOrderString(Me.Order, True)
	Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
		' maxRows of -1 can never equal RowCounter, which counts up from 0, so every matching row
		' is loaded.
		executePrivate(0, -1)
		Finally
			' executePrivate already calls Cleanup on success. This Finally also covers the
			' exception path.
			Me.Cleanup()
		End Try
		Return 0
	End Function


	''' <summary>
	''' startRow is the number of rows skipped and maxRows the most rows added. Example: startRow 20
	''' and maxRows 10 load rows 21 to 30 of the ordered result. A maxRows of 0 adds nothing, and -1
	''' means no limit.
	''' </summary>
	Public Overridable Function FillPage(dataSet As dpClientSearchDataSet, clientFirstLastName As String, firstName As String, lastName As String, phoneNo As String, clientGUID As Guid, friendlyClientID As String, startRow As Integer, maxRows As Integer) As Integer Implements IdpClientSearchDataAdapter.FillPage
		Initialize()
		Try
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
		Me.dpClientSearchSet = dataSet
		Me.SetFillParameters(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)
		Me.AV8ClientF = clientFirstLastName
		Me.AV9FirstNa = firstName
		Me.AV10LastNa = lastName
		Me.AV11PhoneN = phoneNo
		Me.AV12Client = clientGUID
		Me.AV13Friend = friendlyClientID
	Me.orderString = Me.GetOrderString(Me.Order, True)
	Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
		executePrivate(startRow, maxRows)
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function


	''' <summary>
	''' The setter ignores its value, and the getter always reports Passthrough.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Set(value As MissingMappingAction)
		End Set
		Get
			Return Global.System.Data.MissingMappingAction.Passthrough
		End Get
	End Property

	''' <summary>
	''' The setter ignores its value, and the getter always reports Ignore.
	''' </summary>
	Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Set(value As MissingSchemaAction)
		End Set
		Get
			Return Global.System.Data.MissingSchemaAction.Ignore
		End Get
	End Property

	''' <summary>
	''' A new, empty collection is returned on every read, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Return New System.Data.Common.DataTableMappingCollection
		End Get
	End Property


	''' <summary>
	''' Does not query the database and ignores schemaType. It returns the tables the data set
	''' already holds, and an empty set gives a zero-length array.
	''' </summary>
	Public Overridable Function FillSchema(dataSet As System.Data.DataSet, schemaType As System.Data.SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim tableList As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(tableList, 0)
		Return tableList
	End Function

	''' <summary>
	''' The adapter only reads, so Update always throws.
	''' </summary>
	Public Overridable Function Update(dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Update
		Throw New InvalidOperationException
	End Function

	''' <summary>
	''' The array is built once and the same array is returned after that. Setting Value on the
	''' returned parameters therefore changes what the parameterless Fill and FillPage overloads
	''' use.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If (Me.fillDataParameters Is Nothing) Then
			Dim paramClientFirstLastName As New SqlCeParameter("ClientFirstLastName", SqlDbType.NVarChar)
			Dim paramFirstName As New SqlCeParameter("FirstName", SqlDbType.NVarChar)
			Dim paramLastName As New SqlCeParameter("LastName", SqlDbType.NVarChar)
			Dim paramPhoneNo As New SqlCeParameter("PhoneNo", SqlDbType.NVarChar)
			Dim paramClientGUID As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
			Dim paramFriendlyClientID As New SqlCeParameter("FriendlyClientID", SqlDbType.NVarChar)
			fillDataParameters = New SqlCeParameter() {paramClientFirstLastName, paramFirstName, paramLastName, paramPhoneNo, paramClientGUID, paramFriendlyClientID}
		End If
		Return fillDataParameters
	End Function

	Public Sub executePrivate(startRow As Integer, maxRows As Integer)
		Dim RowCounter As Integer
		' Same base query and WHERE rules as GetInternalRecordCount, without the COUNT wrapper.
		scmdbuf = "SELECT DISTINCT T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[PhoneNo], T2.[ClientEntryTypeID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Phone] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
		scmdbuf = scmdbuf & " WHERE (T2.[ClientEntryTypeID] = 1)"
		sWhereString = ""

		If ((Me.fillDataParameters(0).Value IsNot Nothing) AndAlso AV8ClientF.Length <> 0) Then
			sWhereString = sWhereString + " and (T2.[FirstName] + ' ' + T2.[LastName] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(AV8ClientF, "'", "''")), 150, "%") + "')"
		End If
		If ((Me.fillDataParameters(1).Value IsNot Nothing) AndAlso AV9FirstNa.Length <> 0) Then
			sWhereString = sWhereString + " and (T2.[FirstName] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(AV9FirstNa, "'", "''")), 50, "%") + "')"
		End If
		If ((Me.fillDataParameters(2).Value IsNot Nothing) AndAlso AV10LastNa.Length <> 0) Then
			sWhereString = sWhereString + " and (T2.[LastName] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(AV10LastNa, "'", "''")), 50, "%") + "')"
		End If
		If ((Me.fillDataParameters(3).Value IsNot Nothing) AndAlso AV11PhoneN.Length <> 0) Then
			sWhereString = sWhereString + " and (T1.[PhoneNo] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(AV11PhoneN, "'", "''")), 15, "%") + "')"
		End If
		If Me.fillDataParameters(4).Value IsNot Nothing Then
			Dim tmpGuidParm4 As Guid = Guid.Empty
			If Not tmpGuidParm4.Equals(AV12Client) Then
				sWhereString = sWhereString + " and (T1.[ClientGUID] = '" + AV12Client.ToString() + "')"
			End If
		End If
		If ((Me.fillDataParameters(5).Value IsNot Nothing) AndAlso AV13Friend.Length <> 0) Then
			sWhereString = sWhereString + " and (T2.[FriendlyClientID] like '" + StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(AV13Friend, "'", "''")), 20, "%") + "')"
		End If
		scmdbuf = scmdbuf & sWhereString

		' Appends ORDER BY only when Order produced some text. An empty Order leaves the row order
		' to the database.
		If orderString.TrimEnd(New Char() {" "c}) <> "".TrimEnd(New Char() {" "c}) Then
			scmdbuf = scmdbuf + orderString
		End If
		cmPhoneSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		cmPhoneSelect2.ErrorMask = System.Convert.ToInt32(cmPhoneSelect2.ErrorMask) Or ErrorMask.FailOnError
		' The code reads columns before it first calls Read, so it relies on FetchData leaving the
		' reader on the first row with HasMoreRows already set.
		PhoneSelect2 = cmPhoneSelect2.FetchData()
		' Each Read moves past one row. Example: startRow 2 reads twice, which leaves the third
		' row current.
		While cmPhoneSelect2.HasMoreRows AndAlso startRow > 0
			startRow -= 1
			cmPhoneSelect2.HasMoreRows = PhoneSelect2.Read()
		End While
		RowCounter = 0
		' Reads the current row first and advances at the bottom of the loop. The loop ends when
		' the rows run out or RowCounter reaches maxRows.
		While cmPhoneSelect2.HasMoreRows AndAlso RowCounter <> maxRows
			' Each getter sets the matching IsNull flag, and the row below uses that flag to
			' choose between DBNull and the value.
			m_ClientGUID = dsDefault.Db.GetGuidNE(PhoneSelect2, 0, m__ClientGUIDIsNull)
			' Trailing spaces are trimmed from the names only. Phone, friendly id and preferred
			' name keep their stored padding.
			m_FirstName = dsDefault.Db.GetString(PhoneSelect2, 1, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			m_LastName = dsDefault.Db.GetString(PhoneSelect2, 2, m__LastNameIsNull).TrimEnd(New Char() {" "c})
			m_PhoneNo = dsDefault.Db.GetString(PhoneSelect2, 3, m__PhoneNoIsNull)
			m_ClientEntryTypeID = dsDefault.Db.GetInt32(PhoneSelect2, 4, m__ClientEntryTypeIDIsNull)
			m_FriendlyClientID = dsDefault.Db.GetString(PhoneSelect2, 5, m__FriendlyClientIDIsNull)
			m_PreferredName = dsDefault.Db.GetString(PhoneSelect2, 6, m__PreferredNameIsNull)
			m_FirstName = dsDefault.Db.GetString(PhoneSelect2, 1, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
			m_LastName = dsDefault.Db.GetString(PhoneSelect2, 2, m__LastNameIsNull).TrimEnd(New Char() {" "c})
			m_ClientEntryTypeID = dsDefault.Db.GetInt32(PhoneSelect2, 4, m__ClientEntryTypeIDIsNull)
			m_FriendlyClientID = dsDefault.Db.GetString(PhoneSelect2, 5, m__FriendlyClientIDIsNull)
			m_PreferredName = dsDefault.Db.GetString(PhoneSelect2, 6, m__PreferredNameIsNull)

			' If either name is NULL, the full name is "".
			If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
				m_ClientFirstLastName = m_FirstName & " " & m_LastName
			Else
				m_ClientFirstLastName = ""
			End If

			' Builds a new row on each pass from the typed Phone table of the current data set.
			rowPhone = dpClientSearchSet.Phone.NewPhoneRow()
			' IIf evaluates both branches and returns Object, so the value is boxed and the IsNull
			' flag decides whether DBNull is written instead.
			rowPhone.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
			' Written through the typed property. It always holds a string and is "" when either
			' name is NULL.
			rowPhone.ClientFirstLastName = m_ClientFirstLastName
			rowPhone.Item("FirstName") = IIf(m__FirstNameIsNull, System.Convert.DBNull, m_FirstName)
			rowPhone.Item("LastName") = IIf(m__LastNameIsNull, System.Convert.DBNull, m_LastName)
			rowPhone.Item("PhoneNo") = IIf(m__PhoneNoIsNull, System.Convert.DBNull, m_PhoneNo)
			rowPhone.Item("ClientEntryTypeID") = IIf(m__ClientEntryTypeIDIsNull, System.Convert.DBNull, m_ClientEntryTypeID)
			rowPhone.Item("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, System.Convert.DBNull, m_FriendlyClientID)
			rowPhone.Item("PreferredName") = IIf(m__PreferredNameIsNull, System.Convert.DBNull, m_PreferredName)
			' Adds the row and accepts it, so loaded rows are not reported as pending changes.
			AddRowPhone()

			RowCounter = RowCounter + 1
			cmPhoneSelect2.HasMoreRows = PhoneSelect2.Read()
		End While
		' Closes the reader before Cleanup disposes the data store.
		PhoneSelect2.Close()

		Me.Cleanup()
	End Sub
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub

	''' <summary>
	''' Nothing maps to Guid.Empty, which disables the GUID filter. Any other value is parsed from
	''' its string form, so text that is not in GUID format throws.
	''' </summary>
	Private Shared Function GetParameterGuid(value As Object) As Guid
		If value Is Nothing Then
			Return Guid.Empty
		End If
		Return New Guid(value.ToString())
	End Function

	''' <summary>
	''' AcceptChanges marks the new row as Unchanged, so GetChanges on the set will not return
	''' search results as added rows.
	''' </summary>
	Private Sub AddRowPhone()
		dpClientSearchSet.Phone.AddPhoneRow(Me.rowPhone)
		Me.rowPhone.AcceptChanges()
	End Sub

	''' <summary>
	''' Runs from the constructor, so Order is never Nothing unless a caller assigns Nothing.
	''' GetOrderString would then throw.
	''' </summary>
	Private Sub Init_order_Phone()
		Me.Order = New ArrayList
	End Sub


	''' <summary>
	''' Gives the same column text that OrderAttribute stores, using the same index rule.
	''' </summary>
	Public Shared Function GetAttributeName(attribute As Attribute) As String
		Return attributeNames(CInt(attribute))
	End Function

	''' <summary>
	''' Clears every working field so values from an earlier call cannot leak into this one. A
	''' transaction is taken from the thread's named data slot only when Transaction is Nothing, and
	''' once it is set it stays for later calls.
	''' </summary>
	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)
		AV8ClientF = ""
		AV9FirstNa = ""
		AV10LastNa = ""
		AV11PhoneN = ""
		AV12Client = Guid.Empty
		AV13Friend = ""
		scmdbuf = ""
		sWhereString = ""
		m_RecordCount = 0
		m__ClientGUIDIsNull = False
		m_ClientGUID = Guid.Empty
		m__FirstNameIsNull = False
		m_FirstName = ""
		m__LastNameIsNull = False
		m_LastName = ""
		m__PhoneNoIsNull = False
		m_PhoneNo = ""
		m__ClientEntryTypeIDIsNull = False
		m_ClientEntryTypeID = 0
		m__FriendlyClientIDIsNull = False
		m_FriendlyClientID = ""
		m__PreferredNameIsNull = False
		m_PreferredName = ""
		m_ClientFirstLastName = ""
		If Me.Transaction Is Nothing Then
			Me.Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
		End If
	End Sub


End Class
End Namespace
