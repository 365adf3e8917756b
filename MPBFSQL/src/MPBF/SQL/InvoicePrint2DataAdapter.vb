' Reads the Users rows for one UserID from SQL Server into the Users table of an
' InvoicePrint2DataSet, behind the standard IDataAdapter interface. Every Fill and FillPage
' overload ends in the typed overloads that take a userID. Those reset scratch fields through
' Initialize, open a connection from the DataStore, store the id in the cached @UserID parameter,
' rebuild the ORDER BY text from Order, and hand off to executePrivate, which runs the SELECT and
' copies rows. The last userID given stays in fillDataParameters, so the overloads without an id
' reuse it. Filter adds a condition to both the row query and the COUNT query, while Order shapes
' only the row query.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Threading
Imports Deklarit.Data
Imports vellaLix.MPBF.SQL.Configuration
Imports System.Resources

Namespace MPBF.SQL
''' <summary>
''' Each fill writes its state into instance fields without locking, so concurrent calls on one
''' instance would overwrite each other's state.
''' </summary>
Public Class InvoicePrint2DataAdapter
    Implements System.Data.IDataAdapter
    Implements IInvoicePrint2DataAdapter

    ''' <summary>
    ''' Target set for the current fill, assigned before executePrivate adds rows to its Users
    ''' table.
    ''' </summary>
    Private InvoicePrint2Set As InvoicePrint2DataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection; when it is Nothing, Initialize fills it from the thread's
    ''' named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Order starts as UserID ascending, so orderString begins as " ORDER BY  [UserID]".
    ''' </summary>
    Public Sub New()
        ' The slot name given here is the same one Initialize reads the ambient transaction from.
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Users()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get

        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' filterCondition keeps the text as given to Filter; filterString is the processed form
    ''' spliced into the WHERE clauses.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String

    ''' <summary>
    ''' GetOrderString converts each item to OrderAttribute in its For Each, so any other object
    ''' type in this list fails there.
    ''' </summary>
    Private orderArray As ArrayList

    Property Order() As ArrayList
        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Example: one ascending attribute with AscendingOrder True gives " ORDER BY  [UserID]".
    ''' Ascending UserLastName followed by descending UserFirstname gives " ORDER BY
    ''' [UserLastName],  [UserFirstname] DESC".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ord As OrderAttribute
        Dim orderString As String = ""
        Dim commaString As String = ""

        ' An empty list yields "", so the query gets no ORDER BY at all.
        If ListOrder.Count > 0 Then
            commaString = " ORDER BY "
        End If

        For Each ord In ListOrder
            ' An attribute whose flag matches AscendingOrder is written without a direction, and
            ' all others get DESC. Passing False therefore flips every direction.
            If ord.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & commaString & " " & ord.OrderAttributeString
            Else
                orderString = orderString & commaString & " " & ord.OrderAttributeString & " DESC"
            End If
            ' The first attribute follows " ORDER BY " and each later one follows ", ".
            commaString = ", "
        Next

        Return orderString
    End Function

    ''' <summary>
    ''' Always reports Passthrough, and the setter discards any value.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on each read, so mappings added to it are lost.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim dsDefault As New DataTableMappingCollection
            Return dsDefault
        End Get
    End Property

    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType. It returns the tables that dataSet
    ''' already holds.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim all(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(all, 0)
        Return all
    End Function

    ''' <summary>
    ''' The adapter only reads, so Update always throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New System.InvalidOperationException
    End Function

    Private fillDataParameters As SqlParameter()

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim iDataParameter1 As New SqlParameter("@UserID", SqlDbType.Int)
            fillDataParameters = New SqlParameter() { _
              iDataParameter1 _
            }
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores userID for the overloads without one. The typed Fill and FillPage query with
    ''' AV8UserID.
    ''' </summary>
    Private Sub SetFillParameters(ByVal userID As Integer)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = userID
    End Sub

    Public Overridable Function Fill(ByVal dataSet As InvoicePrint2DataSet, ByVal userID As Integer) As Integer Implements IInvoicePrint2DataAdapter.Fill
        ' Initialize runs before the connection is opened so that a transaction taken from the
        ' thread slot reaches GetReadWriteConnection.
        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            InvoicePrint2Set = dataSet
            ' Stores the id so that a later Fill or FillPage without an id repeats this query.
            SetFillParameters(userID)

            AV8UserID = userID

            ' Rebuilt on each call, so changes made to Order after construction take effect here.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            ' startRow 0 skips nothing. With maxRows -1, the rows <> maxRows test never matches,
            ' because rows counts up from 0.
            executePrivate(0, -1)
        Finally
            ' Runs even when the query throws, so the DataStore is disposed on every path.
            Cleanup()
        End Try

        ' Returns 0, not the number of rows added.
        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As InvoicePrint2DataSet, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint2DataAdapter.FillPage
        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            InvoicePrint2Set = dataSet
            SetFillParameters(userID)

            AV8UserID = userID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            ' The first startRow rows are read and discarded before any row is copied.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Counts Users rows with this UserID. Filter is applied; Order is not. Initialize is not
    ''' called, so only a Transaction already set is used.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal userID As Integer) As Integer Implements IInvoicePrint2DataAdapter.GetRecordCount
        Try
            ' Stores the id just as Fill does, so a later parameterless Fill queries the same
            ' user.
            SetFillParameters(userID)
            Return GetInternalRecordCount(userID)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal userID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' filterString is inserted unchanged ahead of the UserID test. If Filter was never set, it
        ' is Nothing, which & treats as empty, giving " WHERE   [UserID] = @UserID".
        Dim whereString As String = " WHERE " & filterString & "  [UserID] = @UserID"
        scmdbuf = "SELECT COUNT(*) FROM [Users]" & whereString & "  "

        cmUsersSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        With cmUsersSelect1
            ' Adds @UserID only when the command has no parameters, so index 0 in SetParameter
            ' addresses it for a fresh command.
            If (.IDbCommand.Parameters.Count = 0) Then
                .IDbCommand.Parameters.Add(New SqlParameter("@UserID", SqlDbType.Int))
            End If
            .SetParameter(0, userID)
            .ErrorMask = .ErrorMask Or ErrorMask.NoRecordError
            UsersSelect1 = .FetchData()
            ' A NULL count is reported as 0.
            If UsersSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = UsersSelect1.GetInt32(0)
            End If
            UsersSelect1.Close()
        End With

        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A typed set is filled directly. Any other DataSet receives the rows by Merge from a
    ''' temporary typed set, and that path returns 0.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IInvoicePrint2DataAdapter.Fill
        InvoicePrint2Set = TryCast(dataSet, InvoicePrint2DataSet)
        If (Not InvoicePrint2Set Is Nothing) Then
            Return Fill(InvoicePrint2Set)
        Else
            InvoicePrint2Set = New InvoicePrint2DataSet
            Fill(InvoicePrint2Set)
            dataSet.Merge(InvoicePrint2Set)
            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint2DataAdapter.FillPage

        InvoicePrint2Set = TryCast(dataSet, InvoicePrint2DataSet)
        If (Not InvoicePrint2Set Is Nothing) Then
            Return FillPage(InvoicePrint2Set, startRow, maxRows)
        Else
            InvoicePrint2Set = New InvoicePrint2DataSet
            FillPage(InvoicePrint2Set, startRow, maxRows)
            dataSet.Merge(InvoicePrint2Set)
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Needs an id stored by an earlier Fill, FillPage or GetRecordCount, or a Value set on the
    ''' array from GetFillParameters. Without the parameter array it throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicePrint2DataSet) As Integer Implements IInvoicePrint2DataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            ' The stored Value is converted to text and parsed back into the Integer id.
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString))
        Else
            Throw New ArgumentException
        End If

        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As InvoicePrint2DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint2DataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If

        Return 0
    End Function

    Private dsDefault As DataStore

    Private resourceManager As ResourceManager

    Private resourceManagerTables As ResourceManager

    ''' <summary>
    ''' Each value is both the index into attributeNames and the column position in executePrivate's
    ''' SELECT, so all three must stay in the same order.
    ''' </summary>
    Public Enum Attribute
        UserFirstname = 0
        UserLastName = 1
        UserEmailAddress = 2
        PractitionerQualifications1 = 3
        PractitionerQualifications2 = 4
        UserID = 5
        UserABN = 6
    End Enum

    ''' <summary>
    ''' The column name is resolved from attributeNames at construction and does not change
    ''' afterwards.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As InvoicePrint2DataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending

            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        ''' <summary>
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As InvoicePrint2DataAdapter.Attribute)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True

            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    Private connDefault As ReadWriteConnection

    ''' <summary>
    ''' cmUsersSelect1 and its reader serve the COUNT query, and cmUsersSelect2 with UsersSelect2
    ''' serve the row query.
    ''' </summary>
    Private cmUsersSelect1 As ReadWriteCommand
    Private UsersSelect1 As IDataReader

    Private cmUsersSelect2 As ReadWriteCommand
    Private UsersSelect2 As IDataReader

    Private rowUsers As InvoicePrint2DataSet.UsersRow

    Private AV8UserID As Integer

    ''' <summary>
    ''' Builds the SELECT from filterString and orderString, skips startRow rows, copies rows into
    ''' InvoicePrint2Set.Users, then closes the reader and disposes the DataStore.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Uses the same WHERE shape as GetInternalRecordCount, so the filter affects both queries
        ' alike.
        m_WhereString = " WHERE " & filterString & "  [UserID] = @UserID"
        scmdbuf = "SELECT [UserFirstname], [UserLastName], [UserEmailAddress], " & _
          "[PractitionerQualifications1], [PractitionerQualifications2], [UserID], " & _
          "[UserABN] FROM [Users]" & m_WhereString & " " & _
           orderString & "  "

        cmUsersSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        With cmUsersSelect2
            If (.IDbCommand.Parameters.Count = 0) Then
                .IDbCommand.Parameters.Add(New SqlParameter("@UserID", SqlDbType.Int))
            End If
            .SetParameter(0, AV8UserID)
            .ErrorMask = .ErrorMask Or ErrorMask.NoRecordError
            UsersSelect2 = .FetchData()

            ' Each pass discards one row by advancing the reader. For example, startRow 2 calls
            ' Read twice before copying begins.
            While .HasMoreRows AndAlso startRow > 0
                startRow -= 1
                .HasMoreRows = UsersSelect2.Read()
            End While

            Dim rows As Integer = 0
            While .HasMoreRows AndAlso (rows <> maxRows)

                ' Reader indexes 0 to 6 follow the SELECT's column order and the Attribute enum.
                m_UserFirstname = dsDefault.Db.GetString(UsersSelect2, 0, m__UserFirstnameIsNull)
                m_UserLastName = dsDefault.Db.GetString(UsersSelect2, 1, m__UserLastNameIsNull)
                m_UserEmailAddress = dsDefault.Db.GetString(UsersSelect2, 2, m__UserEmailAddressIsNull)
                m_PractitionerQualifications1 = dsDefault.Db.GetString(UsersSelect2, 3, m__PractitionerQualifications1IsNull)
                m_PractitionerQualifications2 = dsDefault.Db.GetString(UsersSelect2, 4, m__PractitionerQualifications2IsNull)
                m_UserID = dsDefault.Db.GetInt32(UsersSelect2, 5, m__UserIDIsNull)
                m_UserABN = dsDefault.Db.GetStringNE(UsersSelect2, 6, m__UserABNIsNull)

                rowUsers = InvoicePrint2Set.Users.NewUsersRow

                ' When a column's null flag is set, DBNull goes into the row. Otherwise the
                ' fetched value is stored.
                rowUsers("UserFirstname") = IIf(m__UserFirstnameIsNull, DBNull.Value, m_UserFirstname)
                rowUsers("UserLastName") = IIf(m__UserLastNameIsNull, DBNull.Value, m_UserLastName)
                rowUsers("UserEmailAddress") = IIf(m__UserEmailAddressIsNull, DBNull.Value, m_UserEmailAddress)
                rowUsers("PractitionerQualifications1") = IIf(m__PractitionerQualifications1IsNull, DBNull.Value, m_PractitionerQualifications1)
                rowUsers("PractitionerQualifications2") = IIf(m__PractitionerQualifications2IsNull, DBNull.Value, m_PractitionerQualifications2)
                rowUsers("UserID") = IIf(m__UserIDIsNull, DBNull.Value, m_UserID)
                rowUsers("UserABN") = IIf(m__UserABNIsNull, DBNull.Value, m_UserABN)

                Me.AddRowUsers()

                rows += 1

                Exit While
            End While
        End With

        ' The reader is closed before Cleanup disposes the DataStore that produced it.
        UsersSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the DataStore at the end of every public fill and count call.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private m_RecordCount As Integer

    Private m_UserID As Integer

    ''' <summary>
    ''' AcceptChanges leaves each added row Unchanged, so the set shows no pending inserts.
    ''' </summary>
    Private Sub AddRowUsers()
        InvoicePrint2Set.Users.AddUsersRow(rowUsers)
        rowUsers.AcceptChanges()
    End Sub

    Public Property Filter() As String Implements IInvoicePrint2DataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            ' Both forms are kept: the getter returns the raw text, and the queries use the
            ' processed filterString.
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Default sort is UserID ascending.
    ''' </summary>
    Private Sub Init_order_Users()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.UserID, True))
    End Sub

    ''' <summary>
    ''' Positions match the Attribute enum values 0 to 6.
    ''' </summary>
    Private Shared attributeNames As String() = {"[UserFirstname]", _
    "[UserLastName]", _
    "[UserEmailAddress]", _
    "[PractitionerQualifications1]", _
    "[PractitionerQualifications2]", _
    "[UserID]", _
    "[UserABN]"}

    ''' <summary>
    ''' Example: Attribute.UserABN, value 6, returns "[UserABN]".
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

    ''' <summary>
    ''' Resets the per-fill scratch fields so values from an earlier fill do not carry over.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New ResourceManager("Tables", Reflection.Assembly.GetExecutingAssembly)
        AV8UserID = 0
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0

        m__UserFirstnameIsNull = False
        m_UserFirstname = ""

        m__UserLastNameIsNull = False
        m_UserLastName = ""

        m__UserEmailAddressIsNull = False
        m_UserEmailAddress = ""

        m__PractitionerQualifications1IsNull = False
        m_PractitionerQualifications1 = ""

        m__PractitionerQualifications2IsNull = False
        m_PractitionerQualifications2 = ""

        m__UserIDIsNull = False
        m_UserID = 0

        m__UserABNIsNull = False
        m_UserABN = ""

        ' A transaction set explicitly through Transaction wins. Otherwise, the one stored in the
        ' thread's named slot is joined.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Holds the text of the last SQL statement built.
    ''' </summary>
    Private scmdbuf As String
    Private m_WhereString As String
    Private m__UserFirstnameIsNull As Boolean
    Private m__UserLastNameIsNull As Boolean
    Private m__UserEmailAddressIsNull As Boolean
    Private m__PractitionerQualifications1IsNull As Boolean
    Private m__PractitionerQualifications2IsNull As Boolean
    Private m__UserIDIsNull As Boolean
    Private m__UserABNIsNull As Boolean
    Private m_UserFirstname As String
    Private m_UserLastName As String
    Private m_UserEmailAddress As String
    Private m_PractitionerQualifications1 As String
    Private m_PractitionerQualifications2 As String
    Private m_UserABN As String
End Class 'InvoicePrint2DataAdapter
End Namespace
