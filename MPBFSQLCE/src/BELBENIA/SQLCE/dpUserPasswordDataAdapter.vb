' Loads user account rows from the Users table of a SQL Server Compact database into a typed
' dpUserPasswordDataSet. Rows are selected by UserID, can be narrowed by a client filter, and are
' sorted by a configurable column list. Most IDataAdapter members return fixed answers. The real
' path is Fill or FillPage, then Initialize, which resets per-call state and adopts a transaction
' from the thread's named data slot, then executePrivate, which builds the SELECT, reads rows and
' adds them through AddRowUsers. The UserID is kept in fillDataParameters, so overloads without a
' userID reuse the last one set, and Cleanup disposes the data store after each call.
Imports System.Data.Common

Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Data.SqlServerCe

Imports System.Configuration
Imports Deklarit.Data
Imports Deklarit.Transaction
Imports System.Resources


Namespace MPBF.SQLCE

Public Class dpUserPasswordDataAdapter
Implements IDataAdapter, IdpUserPasswordDataAdapter

	''' <summary>
	''' Target set of the current fill. Fill and FillPage assign it before executePrivate and
	''' AddRowUsers write rows into it.
	''' </summary>
	Private dpUserPasswordSet As dpUserPasswordDataSet
	
	''' <summary>
	''' Passed to GetReadWriteConnection. When it is Nothing, Initialize fills it from the thread's
	''' named data slot, so a fill joins a transaction already stored there.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	
	Private filterCondition As String ' filter condition set by client
    Private filterString As String ' filter string used in SQL queries
    Private filterStringCond As String ' filter condition and WHERE
    Private orderString As String ' order string used in SQL queries
    Private reverseOrderString As String ' reverse order string used in SQL queries
    Private orderArray As ArrayList ' order condition set by client
	
	''' <summary>
	''' One-element array holding the UserID, created lazily. Its Value is also what the Fill and
	''' FillPage overloads without a userID read back.
	''' </summary>
	Private fillDataParameters() As SqlCeParameter
	
	Private rowUsers As dpUserPasswordDataSet.UsersRow
	
	''' <summary>
	''' Key bound to the ? placeholder of the row query and copied into each added row's UserID.
	''' </summary>
	Private m_UserID As Integer

	Private m_RecordCount As Integer
	
	Private m_AccessLevelID As Integer
	Private scmdbuf As String
	
	Private m_WhereString As String
	''' <summary>
	''' Each IsNull flag is set by the matching dsDefault.Db getter in executePrivate and decides
	''' whether that column is stored as DBNull.Value.
	''' </summary>
	Private m__UserPasswordIsNull As Boolean

	Private m__DefaultA4PrinterIsNull As Boolean

	Private m__DefaultLabelPrinterIsNull As Boolean

	Private m__UserEmailAddressIsNull As Boolean

	Private m__MustChangePasswordAtLoginIsNull As Boolean

	Private m_MustChangePasswordAtLogin As Boolean
	Private m__AccessLevelIDIsNull As Boolean

	Private m__IsAdminIsNull As Boolean

	Private m_IsAdmin As Boolean

	Private m__UserLastNameIsNull As Boolean

	Private m__UserFirstnameIsNull As Boolean
	Private m_UserPassword As String

	Private m_DefaultA4Printer As String

	Private m_DefaultLabelPrinter As String

	Private m_UserEmailAddress As String

	Private m_UserLastName As String

	Private m_UserFirstname As String
	Private m_UserFullName As String
	
	
	''' <summary>
	''' Built once per adapter instance from Configuration.ConnectionString and the transaction slot
	''' name; Cleanup disposes it at the end of every Fill, FillPage and GetRecordCount.
	''' </summary>
	Private dsDefault As DataStore = new DataStore(new SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

	Private resourceManager As ResourceManager

	Private resourceManagerTables As ResourceManager
	Private connDefault As ReadWriteConnection


	''' <summary>
	''' Select1 runs the COUNT(*) query in GetInternalRecordCount, and Select2 runs the row query in
	''' executePrivate.
	''' </summary>
	Private cmUsersSelect1 As ReadWriteCommand
	Private UsersSelect1 As IDataReader
	Private cmUsersSelect2 As ReadWriteCommand
	Private UsersSelect2 As IDataReader
	
	''' <summary>
	''' Default sort is UserID ascending. Both order strings are computed here and again at every
	''' Fill, so later changes to Order still take effect.
	''' </summary>
	Public Sub New()
		Init_order_Users
		orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
	
	Public Property Transaction() As System.Data.IDbTransaction Implements IdpUserPasswordDataAdapter.Transaction
		Get
			Return daCurrentTransaction
		End Get
		Set(value As System.Data.IDbTransaction)
			daCurrentTransaction = value
		End Set
	End Property
	
    Public Property Order() As ArrayList Implements IdpUserPasswordDataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(value As ArrayList)
            orderArray = value
        End Set
    End Property
	
    ''' <summary>
    ''' With the default list ([UserID] ascending), True gives " ORDER BY  [UserID]" and False gives
    ''' " ORDER BY  [UserID] DESC". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ListOrder AS ArrayList, AscendingOrder AS Boolean) As String
        Dim orderAttribute As OrderAttribute
        Dim orderString As String = ""
        Dim currentSeparator As String = ""
        If ListOrder.Count > 0 Then
            currentSeparator = " ORDER BY "
        End If
        For Each orderAttribute In ListOrder
            ' DESC is added when an attribute's flag differs from AscendingOrder, so the False
            ' call reverses every entry's direction. After the first entry the separator becomes
            ' ", ".
            If orderAttribute.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & currentSeparator & " " & orderAttribute.OrderAttributeString
            Else
                orderString = orderString & currentSeparator & " " & orderAttribute.OrderAttributeString & " DESC"
            End If
            currentSeparator = ", "
        Next
        GetOrderString = orderString
    End Function

	''' <summary>
	''' The setter discards its value, so the getter always reports Passthrough; the same holds for
	''' MissingSchemaAction and Ignore below.
	''' </summary>
	Public Property MissingMappingAction() AS System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(Value AS System.Data.MissingMappingAction)
		End Set
	End Property

	Public Property MissingSchemaAction() AS System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(Value AS System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Returns a new, empty collection on every get, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() AS ITableMappingCollection Implements IDataAdapter.TableMappings
		Get
			Return new DataTableMappingCollection()
		End Get
	End Property
	
	''' <summary>
	''' Returns the tables already in dataSet, copied into an array; it adds no schema and ignores
	''' schemaType.
	''' </summary>
	Public Overridable Function FillSchema(dataSet AS System.Data.DataSet, schemaType AS System.Data.SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim tableList(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(tableList,0)
		Return tableList
	End Function
	
	''' <summary>
	''' Rows are never written back through this adapter; Update always throws.
	''' </summary>
	Public Overridable Function Update(dataSet AS System.Data.DataSet) As Integer Implements IDataAdapter.Update
		Throw New InvalidOperationException()
	End Function
	

	''' <summary>
	''' Creates the single UserID parameter on first call and returns the same array afterwards.
	''' </summary>
	Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
		If fillDataParameters Is Nothing Then
			fillDataParameters = New SqlCeParameter() {New SqlCeParameter("UserID", SqlDbType.Int)}
		End If
		Return fillDataParameters
	End Function
	
    ''' <summary>
    ''' Stores userID in the parameter so the overloads without a userID can read it back later.
    ''' </summary>
    Private Sub SetFillParameters(userID AS Integer)
		If fillDataParameters Is Nothing Then
			GetFillParameters()
		End If
		fillDataParameters(0).Value = userID
	End Sub
	
	''' <summary>
	''' Always returns 0, whatever the number of rows loaded; GetRecordCount gives the count. The
	''' Finally runs Cleanup even when the query throws.
	''' </summary>
	Public Overridable Function Fill(dataSet As dpUserPasswordDataSet, userID As Integer) As Integer Implements IdpUserPasswordDataAdapter.Fill
	
		Initialize()

		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			dpUserPasswordSet = dataSet
	
			SetFillParameters(userID)
			m_UserID = userID
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			
			' Start at row 0 with maxRows -1; since rowCount never reaches -1, no page limit is
			' applied.
			executePrivate(0, -1)
			
		Finally
			Cleanup()
		End Try
	
		Return 0
	End Function
	
	''' <summary>
	''' Same as Fill but passes startRow and maxRows through to executePrivate, which skips and caps
	''' rows with them.
	''' </summary>
	Public Overridable Function FillPage(dataSet As dpUserPasswordDataSet, userID As Integer, startRow As System.Int32, maxRows As System.Int32) As System.Int32 Implements IdpUserPasswordDataAdapter.FillPage
		Initialize()
		Try
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			dpUserPasswordSet = dataSet
	
			SetFillParameters(userID)
			m_UserID = userID
			orderString = GetOrderString(Order, True)
			reverseOrderString = GetOrderString(Order, False)
			
			executePrivate(startRow, maxRows)
			
		Finally
			Cleanup()
		End Try
	
		Return 0
	End Function
	
	''' <summary>
	''' Does not call Initialize, so it uses Transaction exactly as currently set, and leaves the
	''' row fields untouched.
	''' </summary>
	Public Overridable Function GetRecordCount(userID As Integer) As Integer Implements IdpUserPasswordDataAdapter.GetRecordCount
		Try
			SetFillParameters(userID)
			GetRecordCount = GetInternalRecordCount(userID)
		Finally
			Cleanup()
		End Try
	End Function
	
	Private Function GetInternalRecordCount(userID As Integer) As Integer
	
		connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

		' The count uses Filter and the UserID test, as the fill does. Order is not applied here.
		Dim whereString As String = " WHERE " & filterString & "  [UserID] = ?"
		' With no Filter set, filterString is Nothing, which & joins as "", giving "SELECT
		' COUNT(*) FROM [Users] WHERE   [UserID] = ?  ".
		scmdbuf = "SELECT COUNT(*) FROM [Users]" & whereString & "  "
		
		cmUsersSelect1 = connDefault.GetNewCommand(scmdbuf, False)
		' Adds the parameter only when the command has none, so it is never added twice.
		If cmUsersSelect1.IDbCommand.Parameters.Count = 0 Then
			cmUsersSelect1.IDbCommand.Parameters.Add( New SqlCeParameter("UserID", SqlDbType.Int) )
		End If
		cmUsersSelect1.SetParameter(0, userID)
		cmUsersSelect1.ErrorMask = cmUsersSelect1.ErrorMask Or ErrorMask.NoValueChecks
		UsersSelect1 = cmUsersSelect1.FetchData()


		' A NULL count is reported as 0.
		If UsersSelect1.IsDBNull(0) Then
			m_RecordCount = 0
		Else
			m_RecordCount = UsersSelect1.GetInt32(0)
		End If

		UsersSelect1.Close()

		Return m_RecordCount
	End Function
	
	''' <summary>
	''' A typed set is filled directly. Any other DataSet gets a fresh typed set filled and merged
	''' into it, so the rows arrive in a table named like the typed one.
	''' </summary>
	Public Overridable Function Fill(dataSet As System.Data.DataSet) As Integer
		dpUserPasswordSet = TryCast(dataSet,dpUserPasswordDataSet)
		If Not dpUserPasswordSet Is Nothing Then
			Return Fill(dpUserPasswordSet)
		Else
			dpUserPasswordSet = new dpUserPasswordDataSet()
			Fill(dpUserPasswordSet)
			dataSet.Merge(dpUserPasswordSet)
			Return 0
		End If
	End Function

    ''' <summary>
    ''' Private so that IDataAdapter.Fill and the interface Fill both route to the public
    ''' overridable Fill(DataSet) without clashing with its signature.
    ''' </summary>
    Private Function Fill1(dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IdpUserPasswordDataAdapter.Fill
        Return Fill(dataSet)
    End Function

	Public Overridable Function FillPage(dataSet As System.Data.DataSet, startRow As System.Int32, maxRows As System.Int32) As Integer Implements IdpUserPasswordDataAdapter.FillPage
		dpUserPasswordSet = TryCast(dataSet,dpUserPasswordDataSet)
		If Not dpUserPasswordSet Is Nothing Then
			Return FillPage(dpUserPasswordSet, startRow, maxRows)
		Else
			dpUserPasswordSet = new dpUserPasswordDataSet()
			FillPage(dpUserPasswordSet, startRow, maxRows)
			dataSet.Merge(dpUserPasswordSet)
			Return 0
		End If
	End Function
	
	''' <summary>
	''' Reuses the last UserID stored by SetFillParameters. It throws ArgumentException when the
	''' parameter array has never been created.
	''' </summary>
	Public Overridable Function Fill(dataSet AS dpUserPasswordDataSet) As Integer Implements IdpUserPasswordDataAdapter.Fill
		If Not fillDataParameters Is Nothing Then
			Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()))
		Else
			Throw New ArgumentException()
		End If
		Return 0
	End Function
	
	Public Overridable Function FillPage(dataSet AS dpUserPasswordDataSet, startRow AS Integer, maxRows AS Integer) As Integer Implements IdpUserPasswordDataAdapter.FillPage
		If Not fillDataParameters Is Nothing Then
			FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)
		Else
			Throw New ArgumentException()
		End If
		Return 0
	End Function
	

	''' <summary>
	''' Expects connDefault to be open and dpUserPasswordSet assigned, as Fill and FillPage do
	''' before calling it.
	''' </summary>
	Public Sub executePrivate(startRow AS Integer, maxRows AS Integer)

		m_WhereString = " WHERE " & filterString & "  [UserID] = ?"
	

		' Reads below use column ordinals 1 to 9, so this column list's order must not change.
		' Column 0 is not read, because m_UserID already holds that value.
		scmdbuf = "SELECT [UserID], [UserPassword], [DefaultA4Printer], [DefaultLabelPrinter], [UserEmailAddress], [MustChangePasswordAtLogin], [AccessLevelID], [IsAdmin], [UserLastName], [UserFirstname] FROM [Users]" & m_WhereString & " " & orderString & "  " 

		cmUsersSelect2 = connDefault.GetNewCommand(scmdbuf, False)
		If cmUsersSelect2.IDbCommand.Parameters.Count = 0 Then
			cmUsersSelect2.IDbCommand.Parameters.Add( New SqlCeParameter("UserID", SqlDbType.Int) )
		End If
		cmUsersSelect2.SetParameter(0, m_UserID)
		cmUsersSelect2.ErrorMask = cmUsersSelect2.ErrorMask Or ErrorMask.NoValueChecks
		UsersSelect2 = cmUsersSelect2.FetchData

		
		' Skips startRow rows by reading past them. For example, startRow 2 consumes two rows
		' before any is copied.
		While (cmUsersSelect2.HasMoreRows) AndAlso (startRow > 0) 
			startRow = startRow - 1
			cmUsersSelect2.HasMoreRows = UsersSelect2.Read()
		End While
		
		Dim rowCount AS Integer = 0
		' Stops when rows run out or rowCount reaches maxRows. maxRows 0 adds nothing, and -1 sets
		' no limit.
		While (cmUsersSelect2.HasMoreRows) AndAlso (rowCount <> maxRows)
				m_UserPassword = dsDefault.Db.GetString(UsersSelect2, 1, m__UserPasswordIsNull)
				m_DefaultA4Printer = dsDefault.Db.GetString(UsersSelect2, 2, m__DefaultA4PrinterIsNull)
				m_DefaultLabelPrinter = dsDefault.Db.GetString(UsersSelect2, 3, m__DefaultLabelPrinterIsNull)
				m_UserEmailAddress = dsDefault.Db.GetString(UsersSelect2, 4, m__UserEmailAddressIsNull)
				m_MustChangePasswordAtLogin = dsDefault.Db.GetBoolean(UsersSelect2, 5, m__MustChangePasswordAtLoginIsNull)
				m_AccessLevelID = dsDefault.Db.GetInt32(UsersSelect2, 6, m__AccessLevelIDIsNull)
				m_IsAdmin = dsDefault.Db.GetBoolean(UsersSelect2, 7, m__IsAdminIsNull)
				m_UserLastName = dsDefault.Db.GetString(UsersSelect2, 8, m__UserLastNameIsNull)
				m_UserFirstname = dsDefault.Db.GetString(UsersSelect2, 9, m__UserFirstnameIsNull)
				' Example: first name "Ann" and last name "Lee" give "Ann Lee". Only this combined
				' value is stored in the row.
				m_UserFullName = m_UserFirstname & " " & m_UserLastName
				
				rowUsers = dpUserPasswordSet.Users.NewUsersRow()

				rowUsers.UserID = m_UserID
                ' IIf returns Object, which lets the untyped Item setter take either DBNull.Value
                ' or the read value.
                rowUsers.Item("UserPassword") = IIf(m__UserPasswordIsNull, DBNull.Value, m_UserPassword)
                rowUsers.Item("DefaultA4Printer") = IIf(m__DefaultA4PrinterIsNull, DBNull.Value, m_DefaultA4Printer)
                rowUsers.Item("DefaultLabelPrinter") = IIf(m__DefaultLabelPrinterIsNull, DBNull.Value, m_DefaultLabelPrinter)
                rowUsers.Item("UserEmailAddress") = IIf(m__UserEmailAddressIsNull, DBNull.Value, m_UserEmailAddress)
                rowUsers.Item("MustChangePasswordAtLogin") = IIf(m__MustChangePasswordAtLoginIsNull, DBNull.Value, m_MustChangePasswordAtLogin)
				
				rowUsers.UserFullName = m_UserFullName
                rowUsers.Item("AccessLevelID") = IIf(m__AccessLevelIDIsNull, DBNull.Value, m_AccessLevelID)
                rowUsers.Item("IsAdmin") = IIf(m__IsAdminIsNull, DBNull.Value, m_IsAdmin)
                AddRowUsers()
				
				rowCount = rowCount + 1
				' Leaves the loop after the first copied row, so one row at most is added per
				' call.
				Exit While
		End While

		UsersSelect2.Close()
		
		' Disposes the data store here, and the caller's Finally runs Cleanup again.
		Cleanup()
	End Sub
	
	Protected Sub Cleanup()
		dsDefault.Dispose()
	End Sub
	
	Private Sub AddRowUsers()
		' AcceptChanges marks the new row Unchanged, so the set holds no pending inserts after a
		' fill.
		dpUserPasswordSet.Users.AddUsersRow(rowUsers)
		rowUsers.AcceptChanges()
	End Sub


    Public Property Filter() As String Implements IdpUserPasswordDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(Value As String)
            filterCondition = Value
            ' filterString is rebuilt from the new condition at once and used by the next count or
            ' fill query.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
	
	Private Sub Init_order_Users
		' Replaces any existing order list with a single entry: UserID ascending.
		Order = New ArrayList()
		Order.Add(New OrderAttribute(Attribute.UserID, True))
	End Sub
	
	''' <summary>
	''' Indexed by the Attribute enum value, so the eight entries must stay in the enum's order.
	''' Last and first name have no entry and cannot be sorted on.
	''' </summary>
	Private Shared AttributeNames As String() = {"[UserID]", "[UserPassword]", "[DefaultA4Printer]", "[DefaultLabelPrinter]", "[UserEmailAddress]", "[MustChangePasswordAtLogin]", "[AccessLevelID]", "[IsAdmin]"}
    
    Public Shared Function GetAttributeName(attribute AS Attribute) As String
        GetAttributeName = AttributeNames(attribute)
    End Function
	

    ''' <summary>
    ''' One sort key. OrderAttributeString is looked up from AttributeNames once, at construction.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(orderAttributeName As Attribute, orderAttributeAscending AS Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = dpUserPasswordDataAdapter.AttributeNames(Me.OrderAttributeName)
        End Sub
        Public Sub New(orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpUserPasswordDataAdapter.AttributeNames(Me.OrderAttributeName)
        End Sub
    End Class
	
	''' <summary>
	''' Each member's numeric value is an index into AttributeNames, so inserting or reordering
	''' members changes which column name is used.
	''' </summary>
	Public Enum Attribute
		UserID
		UserPassword
		DefaultA4Printer
		DefaultLabelPrinter
		UserEmailAddress
		MustChangePasswordAtLogin
        AccessLevelID
		IsAdmin
    End Enum

	''' <summary>
	''' Resets the row fields and null flags to defaults before each fill, and loads the resource
	''' managers.
	''' </summary>
	Private Sub Initialize()
	resourceManager = Deklarit.Utils.ResourceManager.Instance
	resourceManagerTables = new ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

		m_UserID = 0

		scmdbuf = ""
	
		m_WhereString = ""
		


		m_RecordCount = 0
	
	m__UserPasswordIsNull = False
	m_UserPassword = ""
	m__DefaultA4PrinterIsNull = False
	m_DefaultA4Printer = ""
	m__DefaultLabelPrinterIsNull = False
	m_DefaultLabelPrinter = ""
	m__UserEmailAddressIsNull = False
	m_UserEmailAddress = ""
	m__MustChangePasswordAtLoginIsNull = False
	m_MustChangePasswordAtLogin = False
	m__AccessLevelIDIsNull = False
	m_AccessLevelID = 0
	m__IsAdminIsNull = False
	m_IsAdmin = False
	m__UserLastNameIsNull = False
	m_UserLastName = ""
	m__UserFirstnameIsNull = False
	m_UserFirstname = ""
	m_UserFullName = ""
    
	' Takes the transaction stored in the thread's named data slot only when none was set
	' explicitly.
	If Me.Transaction Is Nothing Then
		Me.Transaction = CType(System.Threading.Thread.GetData( System.Threading.Thread.GetNamedDataSlot( DeklaritTransaction.TransactionSlotName )), IDbTransaction)
	End If

	End Sub
End Class

End Namespace
