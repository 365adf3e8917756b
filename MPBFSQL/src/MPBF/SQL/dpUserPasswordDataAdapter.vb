' Loads the Users row or rows for one user ID into a typed dpUserPasswordDataSet. Each row carries
' password, printers, email address, must-change flag, access level, admin flag and a full name
' built from the first and last names. All Fill and FillPage overloads lead to the typed versions
' that take a user ID. Those versions reset state, open a connection under the current or
' thread-held transaction, store the ID as the fill parameter, rebuild the order strings and call
' executePrivate. The overloads without an ID reuse the ID stored by an earlier call. Filter and
' Order, when set beforehand, shape the WHERE and ORDER BY clauses, and Update always throws.
Imports System.Configuration.ConfigurationManager
Imports System.Data.Common
Imports System.Globalization
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

Public Class dpUserPasswordDataAdapter
    Implements IDataAdapter
    Implements IdpUserPasswordDataAdapter

#Region "declaration of column attributes index"
    ''' <summary>
    ''' Each value is an index into attributeNames; the two must keep the same order.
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
#End Region

#Region "declaration of column names for SQL string"
    Private Shared attributeNames As String() = {"TM1.[UserID]", "TM1.[UserPassword]", "TM1.[DefaultA4Printer]", "TM1.[DefaultLabelPrinter]", "TM1.[UserEmailAddress]", "TM1.[MustChangePasswordAtLogin]", "TM1.[AccessLevelID]", "TM1.[IsAdmin]"}
#End Region

#Region "declaration of variables"
    ''' <summary>
    ''' Target of the fill in progress; AddRowUsers appends each read row to its Users table.
    ''' </summary>
    Private dpUserPasswordSet As dpUserPasswordDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection on every query. If it is still Nothing when Initialize
    ''' runs, it is taken from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
#End Region

#Region "declarations of variables"
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' A one-element array created on demand by GetFillParameters. Element 0 holds the last user ID
    ''' given, which the overloads without an ID parse back out.
    ''' </summary>
    Private fillDataParameters() As DbParameter
#End Region

#Region "declaration of the dataset"
    Private rowUsers As dpUserPasswordDataSet.UsersRow
#End Region

#Region "global declaration of variables to read the dataset"
    Private m_UserID As Integer
    Private m_RecordCount As Integer
    Private m_AccessLevelID As Integer
#End Region

#Region "global declaration of strings"
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
#End Region

#Region "global declaration of NULL"
    ''' <summary>
    ''' Each IsNull flag is passed with its column read in executePrivate and decides whether that
    ''' column of the row gets DBNull or the read value.
    ''' </summary>
    Private m__UserIDIsNull As Boolean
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
#End Region

#Region "global declaration of arguments"
    Private m_UserPassword As String
    Private m_DefaultA4Printer As String
    Private m_DefaultLabelPrinter As String
    Private m_UserEmailAddress As String
    Private m_UserLastName As String
    Private m_UserFirstname As String
    Private m_UserFullName As String
#End Region

#Region "global declaration for using Deklarit Class"
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmUsersSelect1 As Deklarit.Data.ReadWriteCommand
    Private UsersSelect1 As IDataReader
    Private cmUsersSelect2 As Deklarit.Data.ReadWriteCommand
    Private UsersSelect2 As IDataReader
#End Region
#Region "constructor"
    Public Sub New()
        ' The store is created once per instance and shared by every fill and count on it; Cleanup
        ' disposes it at the end of each of them.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' The default order is UserID ascending, so orderString becomes " ORDER BY  TM1.[UserID]"
        ' and reverseOrderString " ORDER BY  TM1.[UserID] DESC".
        Init_order_Users()
        orderString = Me.GetOrderString(Me.Order, True)
        reverseOrderString = Me.GetOrderString(Me.Order, False)
    End Sub
#End Region

#Region "declare Transaction property"
    Public Property Transaction As System.Data.IDbTransaction Implements IdpUserPasswordDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
#End Region

#Region "implementation of IDataAdapter functions"
    ''' <summary>
    ''' Always reports Passthrough; values assigned through the setter are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; the setter discards its value in the same way.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty collection on each read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Dim tableMappingReturn As System.Data.Common.DataTableMappingCollection
            tableMappingReturn = New System.Data.Common.DataTableMappingCollection
            Return tableMappingReturn
        End Get
    End Property

    ''' <summary>
    ''' Does not query the database or use schemaType. It only copies the tables the DataSet already
    ''' has into an array, which is zero-length for a DataSet with no tables.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim newTables As System.Data.DataTable()
        ReDim newTables(dataSet.Tables.Count - 1)
        dataSet.Tables.CopyTo(newTables, 0)
        Return newTables
    End Function

    ''' <summary>
    ''' Changes cannot be written back through this adapter; any call throws
    ''' InvalidOperationException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates one Int32 parameter named UserID with the SqlClient provider factory, only on the
    ''' first call. Later calls return the same array, so a Value stored in it persists.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

        If fillDataParameters Is Nothing Then
            Dim selectFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim parameterUserID As DbParameter = selectFactory.CreateParameter
            parameterUserID.ParameterName = "UserID"
            parameterUserID.DbType = DbType.Int32

            fillDataParameters = New DbParameter() {parameterUserID}
        End If

        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the ID in element 0, creating the array first if needed, so a later Fill or FillPage
    ''' without an ID can reuse it.
    ''' </summary>
    Private Sub SetFillParameters(ByVal userID As Integer)

        If fillDataParameters Is Nothing Then

            Me.GetFillParameters()
        End If

        fillDataParameters(0).Value = userID

    End Sub

    ''' <summary>
    ''' Returns 0 whatever number of rows was loaded. Order strings are rebuilt here, so changes to
    ''' Order made after construction take effect.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpUserPasswordDataSet, ByVal userID As Integer) As Integer Implements IdpUserPasswordDataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.dpUserPasswordSet = dataSet
            SetFillParameters(userID)
            m_UserID = userID

            orderString = Me.GetOrderString(Me.Order, True)
            reverseOrderString = Me.GetOrderString(Me.Order, False)

            ' maxRows of -1 selects the plain SELECT, and the loop's count never equals -1, so
            ' every matching row is read.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' startRow is a zero-based offset and maxRows the page size; see executePrivate for the SQL
    ''' each pair produces.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpUserPasswordDataSet, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserPasswordDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.dpUserPasswordSet = dataSet
            SetFillParameters(userID)
            m_UserID = userID

            orderString = Me.GetOrderString(Me.Order, True)
            reverseOrderString = Me.GetOrderString(Me.Order, False)

            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Counts matching rows with the current Filter applied, without filling any dataset; Cleanup
    ''' runs even if the query throws.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal userID As Integer) As Integer Implements IdpUserPasswordDataAdapter.GetRecordCount
        Try
            SetFillParameters(userID)
            Return GetInternalRecordCount(userID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal userID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim internalParameter0Text As String = "TM1.[UserID] = " & "@UserID"

        Dim sWhere As String = " WHERE " & filterString & "  " & internalParameter0Text

        scmdbuf = "SELECT COUNT(*) FROM [Users] TM1" & sWhere & "  "
        cmUsersSelect1 = connDefault.GetCommand(scmdbuf, False)

        ' The @UserID parameter is added only when the command has none, and is then set by
        ' position 0.
        If cmUsersSelect1.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If
        cmUsersSelect1.SetParameter(0, userID)

        cmUsersSelect1.ErrorMask = cmUsersSelect1.ErrorMask Or Deklarit.Data.ErrorMask.RowsAffectedMustNotBeZero

        UsersSelect1 = cmUsersSelect1.FetchData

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
    ''' A DataSet of another type is filled through a new dpUserPasswordDataSet and merged. The
    ''' user ID comes from the stored fill parameter.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IdpUserPasswordDataAdapter.Fill
        Me.dpUserPasswordSet = TryCast(dataSet, dpUserPasswordDataSet)
        If Not (Me.dpUserPasswordSet Is Nothing) Then
            Return Fill(Me.dpUserPasswordSet)
        Else
            Me.dpUserPasswordSet = New dpUserPasswordDataSet
            Fill(Me.dpUserPasswordSet)
            dataSet.Merge(Me.dpUserPasswordSet)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserPasswordDataAdapter.FillPage
        Me.dpUserPasswordSet = TryCast(dataSet, dpUserPasswordDataSet)
        If Not (Me.dpUserPasswordSet Is Nothing) Then
            Return FillPage(Me.dpUserPasswordSet, startRow, maxRows)
        Else
            Me.dpUserPasswordSet = New dpUserPasswordDataSet
            FillPage(Me.dpUserPasswordSet, startRow, maxRows)
            dataSet.Merge(Me.dpUserPasswordSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Parses the ID back from the stored parameter. If no earlier call created the parameter
    ''' array, it throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpUserPasswordDataSet) As Integer Implements IdpUserPasswordDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Same reuse of the stored ID as the Fill above, but passes startRow and maxRows on for
    ''' paging.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpUserPasswordDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserPasswordDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

#Region "execute private methods to fill the DataSet"
    ''' <summary>
    ''' Builds one of three statements. maxRows below 0 gives a plain SELECT with WHERE and ORDER
    ''' BY. startRow 0 with maxRows 10 gives SELECT TOP 10. startRow 20 with maxRows 10 numbers rows
    ''' with ROW_NUMBER over orderString and keeps DK_PAGENUM BETWEEN 21 AND 30. The paged form
    ''' needs orderString to hold an ORDER BY clause, which the default Order supplies.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Construct SQL statement when Filter method was called
        m_WhereString = " WHERE " & filterString & "  " & "" & "TM1." & "[UserID]" & " = " & "@UserID"
        ' maxRows 0 gives TOP 0, and the loop stops before its first pass because i already equals
        ' maxRows.
        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT " & "TOP " & maxRows.ToString & "  " & "" & "TM1." & "[UserID]" & ", " & "TM1." & "[UserPassword]" & ", " & "TM1." & "[DefaultA4Printer]" & ", " & "TM1." & "[DefaultLabelPrinter]" & ", " & "TM1." & "[UserEmailAddress]" & ", " & "TM1." & "[MustChangePasswordAtLogin]" & ", " & "TM1." & "[AccessLevelID]" & ", " & "TM1." & "[IsAdmin]" & ", " & "TM1." & "[UserLastName]" & ", " & "TM1." & "[UserFirstname]" & "  FROM [Users] TM1" & m_WhereString & "" & orderString & ""
            Else
                If String.Compare(m_WhereString.TrimEnd(" "c) & "", "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                scmdbuf = " SELECT * FROM" & _
                " ( SELECT  " & "TM1." & "[UserID]" & ", " & "TM1." & "[UserPassword]" & ", " & "TM1." & "[DefaultA4Printer]" & ", " & "TM1." & "[DefaultLabelPrinter]" & ", " & "TM1." & "[UserEmailAddress]" & ", " & "TM1." & "[MustChangePasswordAtLogin]" & ", " & "TM1." & "[AccessLevelID]" & ", " & "TM1." & "[IsAdmin]" & ", " & "TM1." & "[UserLastName]" & ", " & "TM1." & "[UserFirstname]" & "," & _
                " ROW_NUMBER() OVER  ( " & orderString & " ) AS DK_PAGENUM " & _
                "  FROM [Users] TM1 " & m_WhereString & _
                " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            scmdbuf = "SELECT " & "TM1." & "[UserID]" & ", " & "TM1." & "[UserPassword]" & ", " & "TM1." & "[DefaultA4Printer]" & ", " & "TM1." & "[DefaultLabelPrinter]" & ", " & "TM1." & "[UserEmailAddress]" & ", " & "TM1." & "[MustChangePasswordAtLogin]" & ", " & "TM1." & "[AccessLevelID]" & ", " & "TM1." & "[IsAdmin]" & ", " & "TM1." & "[UserLastName]" & ", " & "TM1." & "[UserFirstname]" & " FROM [Users] TM1" & m_WhereString & "" & orderString & " "
        End If

        cmUsersSelect2 = connDefault.GetCommand(scmdbuf, False)
        ' As in the count query, the parameter is added once and then bound by position.
        If cmUsersSelect2.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
        End If

        ' Binds the requested ID to @UserID before m_UserID is reused for row values.
        cmUsersSelect2.SetParameter(0, m_UserID)

        cmUsersSelect2.ErrorMask = cmUsersSelect2.ErrorMask Or Deklarit.Data.ErrorMask.RowsAffectedMustNotBeZero

        UsersSelect2 = cmUsersSelect2.FetchData

        Dim i As Integer = 0
        ' Stops when the command reports no more rows or when maxRows rows have been added. The
        ' first pass relies on the command's HasMoreRows after FetchData, and later passes rely on
        ' the Read at the end of each pass.
        While cmUsersSelect2.HasMoreRows AndAlso Not i = maxRows

            ' Column ordinals 0 to 9 follow the column order of the SELECT built above; changing
            ' that list means changing these indexes.
            m_UserID = dsDefault.Db.GetInt32(UsersSelect2, 0, m__UserIDIsNull)
            m_UserPassword = dsDefault.Db.GetString(UsersSelect2, 1, m__UserPasswordIsNull)
            m_DefaultA4Printer = dsDefault.Db.GetString(UsersSelect2, 2, m__DefaultA4PrinterIsNull)
            m_DefaultLabelPrinter = dsDefault.Db.GetString(UsersSelect2, 3, m__DefaultLabelPrinterIsNull)
            m_UserEmailAddress = dsDefault.Db.GetString(UsersSelect2, 4, m__UserEmailAddressIsNull)
            m_MustChangePasswordAtLogin = dsDefault.Db.GetBoolean(UsersSelect2, 5, m__MustChangePasswordAtLoginIsNull)
            m_AccessLevelID = dsDefault.Db.GetInt32(UsersSelect2, 6, m__AccessLevelIDIsNull)
            m_IsAdmin = dsDefault.Db.GetBoolean(UsersSelect2, 7, m__IsAdminIsNull)
            m_UserLastName = dsDefault.Db.GetString(UsersSelect2, 8, m__UserLastNameIsNull)
            m_UserFirstname = dsDefault.Db.GetString(UsersSelect2, 9, m__UserFirstnameIsNull)
            ' First name "Ann" and last name "Lee" give "Ann Lee". UserFullName is assigned
            ' directly, not through an IsNull check like the other columns.
            m_UserFullName = m_UserFirstname & " " & m_UserLastName
            rowUsers = dpUserPasswordSet.Users.NewUsersRow

            rowUsers.UserID = m_UserID
            ' Nullable columns are written through the indexer so that DBNull can be stored when
            ' the IsNull flag is set.
            rowUsers("UserPassword") = IIf(m__UserPasswordIsNull, DBNull.Value, m_UserPassword)
            rowUsers("DefaultA4Printer") = IIf(m__DefaultA4PrinterIsNull, DBNull.Value, m_DefaultA4Printer)
            rowUsers("DefaultLabelPrinter") = IIf(m__DefaultLabelPrinterIsNull, DBNull.Value, m_DefaultLabelPrinter)
            rowUsers("UserEmailAddress") = IIf(m__UserEmailAddressIsNull, DBNull.Value, m_UserEmailAddress)
            rowUsers("MustChangePasswordAtLogin") = IIf(m__MustChangePasswordAtLoginIsNull, DBNull.Value, m_MustChangePasswordAtLogin)
            rowUsers.UserFullName = m_UserFullName
            rowUsers("AccessLevelID") = IIf(m__AccessLevelIDIsNull, DBNull.Value, m_AccessLevelID)
            rowUsers("IsAdmin") = IIf(m__IsAdminIsNull, DBNull.Value, m_IsAdmin)

            ' AddRowUsers also accepts the row's changes, so loaded rows appear unchanged rather
            ' than added.
            AddRowUsers()
            i += 1

            cmUsersSelect2.HasMoreRows = UsersSelect2.Read
        End While

        UsersSelect2.Close()

        Cleanup()

    End Sub
#End Region

#Region "declaration of Cleanup"
    ''' <summary>
    ''' Disposes the shared data store that the constructor created.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
#End Region

#Region "declaration of AddRowUsers"

    ''' <summary>
    ''' AcceptChanges after adding leaves the row in the Unchanged state, so a later save of the
    ''' DataSet does not see it as an insert.
    ''' </summary>
    Private Sub AddRowUsers()
        dpUserPasswordSet.Users.AddUsersRow(rowUsers)
        rowUsers.AcceptChanges()
    End Sub
#End Region

#End Region
#Region "declaration of Filter"
    ''' <summary>
    ''' The processed filter text is placed before the UserID condition in the WHERE clause of
    ''' executePrivate and of the record count.
    ''' </summary>
    Public Property Filter() As String Implements IdpUserPasswordDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Only the processed filterString reaches the SQL; the getter returns the raw text the
            ' caller set.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
#End Region

#Region "declaration of Order"

#Region "declaration of OrderAttribute class"
    ''' <summary>
    ''' Resolves its column text from this adapter's own attributeNames, so its Attribute values
    ''' refer to the enum declared in this class.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' A list of OrderAttribute items, read again at every Fill and FillPage call. Setting it to
    ''' Nothing makes GetOrderString throw on the next fill.
    ''' </summary>
    Public Property Order As ArrayList Implements IdpUserPasswordDataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

#Region "declaration of GetOrderString"
    ''' <summary>
    ''' Works like the reader's version. With the default list, True gives " ORDER BY  TM1.[UserID]"
    ''' and False gives " ORDER BY  TM1.[UserID] DESC".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderDirection As String = ""
        Dim OrderAttrib As OrderAttribute
        Dim OrderString As String = ""
        Dim OrderSeparator As String = ""
        If ListOrder.Count > 0 Then
            OrderSeparator = " ORDER BY "
        End If

        For Each OrderAttrib In ListOrder
            If OrderAttrib.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString & OrderSeparator & " " & OrderAttrib.OrderAttributeString
            Else
                OrderString = OrderString & OrderSeparator & " " & OrderAttrib.OrderAttributeString & " DESC"
            End If
            OrderSeparator = ", "
        Next

        Return OrderString
    End Function
#End Region
#Region "Order method for Users"

    ''' <summary>
    ''' Runs from the constructor, so every instance sorts by UserID ascending unless the caller
    ''' replaces or extends Order.
    ''' </summary>
    Private Sub Init_order_Users()
        Me.Order = New ArrayList
        Me.Order.Add(New OrderAttribute(Attribute.UserID, True))
    End Sub

#End Region

#End Region

#Region "static access to attribute names"
    ''' <summary>
    ''' Returns the qualified column text, for example "TM1.[UserEmailAddress]" for
    ''' Attribute.UserEmailAddress.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region

#Region "Initialize »private«, free variables to avoid problems"
    ''' <summary>
    ''' Resets the per-fill values and IsNull flags so nothing from a previous fill carries over.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        m_UserID = 0
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m__UserIDIsNull = False
        m__UserPasswordIsNull = False
        m_UserPassword = ""
        m__DefaultA4PrinterIsNull = False
        m_DefaultA4Printer = ""
        m__DefaultLabelPrinterIsNull = False
        m_DefaultLabelPrinter = ""
        m__UserEmailAddressIsNull = False
        m_UserEmailAddress = ""
        m__MustChangePasswordAtLoginIsNull = False
        m_MustChangePasswordAtLogin = Nothing
        m__AccessLevelIDIsNull = False
        m_AccessLevelID = Nothing
        m__IsAdminIsNull = False
        m_IsAdmin = Nothing
        m__UserLastNameIsNull = False
        m_UserLastName = ""
        m__UserFirstnameIsNull = False
        m_UserFirstname = ""
        m_UserFullName = ""
        ' A transaction is taken from the thread slot only when none is set. Once picked up, it
        ' stays on the adapter for later calls.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
#End Region

End Class
End Namespace
