' Reads general-ledger transactions and user lists from SQL Server through a Deklarit DataStore
' built from Configuration.ConnectionString. dpTransactionsByStartDateEndDateDataReader builds one
' SELECT joining GeneralLedger to Client. It returns a live IDataReader, and the caller must Close
' or Dispose the object to release the reader, the connection and the store. dpUserListDataAdapter
' is a read-only IDataAdapter: each Fill or FillPage stores the enabled-only flag, opens a
' connection under the current or thread-slot transaction, and builds the SQL in executePrivate.
' It then copies the rows into the typed dpUserListDataSet. In both classes, an Order list of
' OrderAttribute entries becomes the ORDER BY text through GetOrderString, and per-call SQL and
' row values live in instance fields.
Option Explicit On
Option Strict On
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Xml.Serialization
Imports System.Reflection
Imports System.ComponentModel
Imports System.Text
Imports System.Resources
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Collections

Imports vellaLix.MPBF
Imports vellaLix.MPLicense

Namespace MPBF.SQL

    ''' <summary>
    ''' The order of the Attribute enum and attributeNames must match, because each enum value is
    ''' used directly as an array index.
    ''' </summary>
    Public Class dpTransactionsByStartDateEndDateDataReader
        Implements IDisposable

        '************************************************************************************
        '
        'Select Into a Data Reader
        Public Enum Attribute
            GLGUID
            GLID
            ClientGUID
            GLTransactionDateTime
            GLTransactionTypeID
            GLAmount
            GLTransactionNotes
            GLPaymentTypeGUID
            FriendlyClientID
        End Enum

        ''' <summary>
        ''' Column expressions indexed by Attribute; TM1 is GeneralLedger and T2 is Client in the
        ''' query built by Open.
        ''' </summary>
        Private Shared attributeNames() As String = { _
            "TM1.[GLGUID]", _
            "TM1.[GLID]", _
            "TM1.[ClientGUID]", _
            "TM1.[GLTransactionDateTime]", _
            "TM1.[GLTransactionTypeID]", _
            "TM1.[GLAmount]", _
            "TM1.[GLTransactionNotes]", _
            "TM1.[GLPaymentTypeGUID]", _
            "T2.[FriendlyClientID]" _
        }

        ''' <summary>
        ''' One sort key for Order; the constructors resolve the column text once, so a later change
        ''' to OrderAttributeName does not update OrderAttributeString.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = dpTransactionsByStartDateEndDateDataReader.attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = dpTransactionsByStartDateEndDateDataReader.attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        ''' <summary>
        ''' A key whose own direction equals AscendingOrder gets no suffix, and any other key gets
        ''' DESC. For example, GLID ascending and GLAmount descending give " ORDER BY  TM1.[GLID],
        ''' TM1.[GLAmount] DESC" with True, and the flipped suffixes with False. An empty list
        ''' returns "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim list As String = ""
            Dim separator As String = ""
            Dim oa As OrderAttribute
            If ListOrder.Count > 0 Then
                separator = " ORDER BY "
            End If
            For Each oa In ListOrder
                If (oa.OrderAttributeAscending = AscendingOrder) Then
                    list = list & separator & " " & oa.OrderAttributeString
                Else
                    list = list & separator & " " & oa.OrderAttributeString & " DESC"
                End If
                ' After the first key, the ORDER BY prefix is replaced by a comma so later keys
                ' join the same clause.
                separator = ", "
            Next
            GetOrderString = list

        End Function

        ''' <summary>
        ''' Maps an enum value to its column expression by array index.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function

        '
        'Order Defined within the Filler/Reader Class
        Private Sub Init_order_Generalledger()

            ' Starts with an empty list, so Open adds no ORDER BY unless the caller fills Order
            ' first.
            Me.Order = New ArrayList()

        End Sub
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        Private scmdbuf As String
        Private dktmp_char3 As String
        Private dktmp_char4 As String

        '
        'Reader Constructor
        Public Sub New()
            '
            'Initialize The Private Class Attributes
            Init_order_Generalledger()

            ' These strings are computed again in init_reader, so changes made to Order between
            ' construction and Open still take effect.
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

        End Sub
        ''' <summary>
        ''' Prepares a fresh query state and store for each Open; it must run before any connection
        ''' is taken.
        ''' </summary>
        Private Sub init_reader()

            ' A second Open on the same object first releases the previous reader, connection and
            ' store through Dispose.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

            '
            'Assume the Default Data Store. It throws an exception if it is not available
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            ' Resetting the flag lets Dispose release this new store, even if an earlier Dispose
            ' already ran.
            m_Disposed = False

        End Sub
        ''' <summary>
        ''' Returns the reader while its connection is still open; the result stays valid until
        ''' Close or Dispose runs on this object.
        ''' </summary>
        Public Function Open(ByVal startDate As Date, ByVal endDate As Date, ByVal transactionTypeID As TransactionType) As System.Data.IDataReader


            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()

            scmdbuf = "SELECT TM1.[GLGUID], TM1.[GLID], TM1.[ClientGUID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentTypeGUID], T2.[FriendlyClientID] FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])"

            ' Dates not after 1753-01-01, the lowest SQL Server DATETIME value, are replaced by
            ' the literal 17530101. Later dates are sent as text in style 120. Because IIf
            ' evaluates both branches, TToC runs even when the constant is chosen.
            scmdbuf += " WHERE (TM1.[GLTransactionDateTime] >= " & CStr(IIf(startDate > DateTimeUtil.YMDToD(1753, 1, 1), "convert( DATETIME,'" & DateTimeUtil.TToC(startDate, 10, 8, 0, 0) & "',120)", "convert( DATETIME, '17530101', 112 )")) & " and TM1.[GLTransactionDateTime] <= " & CStr(IIf(endDate > DateTimeUtil.YMDToD(1753, 1, 1), "convert( DATETIME,'" & DateTimeUtil.TToC(endDate, 10, 8, 0, 0) & "',120)", "convert( DATETIME, '17530101', 112 )")) & ")"

            sWhereString = ""
            ' A transactionTypeID of 0 adds no type filter, so transactions of every type in the
            ' date range are returned.
            If transactionTypeID <> 0 Then
                sWhereString += " and (TM1.[GLTransactionTypeID] = " & StringUtil.Str(CDec(transactionTypeID), 5, 0) & ")"
            End If

            scmdbuf += sWhereString

            ' Appends ORDER BY only when the computed order text is not blank.
            If (Not orderString.TrimEnd(CType(" ", Char())) = "".TrimEnd(CType(" ", Char()))) Then
                scmdbuf += orderString
            End If

            cmGeneralLedgerSelect3 = connDefault.GetCommand(scmdbuf, False)
            ' Adds the IgnoreNotFound flag to the command's existing error mask without clearing
            ' its other flags.
            cmGeneralLedgerSelect3.ErrorMask = cmGeneralLedgerSelect3.ErrorMask Or ErrorMask.IgnoreNotFound

            ' With CloseConnection, closing the returned reader also closes its connection.
            GeneralLedgerSelect3 = cmGeneralLedgerSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return GeneralLedgerSelect3

        End Function
        ''' <summary>
        ''' Clears the SQL buffers before a new query is built; init_reader calls it before taking
        ''' the connection.
        ''' </summary>
        Private Sub Initialize()
            m_Disposed = False

            scmdbuf = ""
            dktmp_char3 = ""
            dktmp_char4 = ""

            sWhereString = ""
        End Sub
        Private m_Disposed As Boolean
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmGeneralLedgerSelect3 As ReadWriteCommand
        Private GeneralLedgerSelect3 As IDataReader
        Private sWhereString As String
        ''' <summary>
        ''' The m_Disposed flag makes repeat calls do nothing. The nested Finally blocks make sure
        ''' the connection is closed and the store released even if closing the reader throws.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Not m_Disposed Then
                m_Disposed = True
                Try
                    If GeneralLedgerSelect3 IsNot Nothing Then GeneralLedgerSelect3.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try
            End If

        End Sub

        ''' <summary>
        ''' Close and Dispose share the same release path.
        ''' </summary>
        Public Sub Close()
            Dispose()
        End Sub
        ''' <summary>
        ''' Only the data store is released here; the reader and connection are closed by Dispose
        ''' before this runs.
        ''' </summary>
        Protected Sub Cleanup()
            ' Release the Data Store Handler
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub
        ''' <summary>
        ''' The list read by GetOrderString; entries are expected to be OrderAttribute instances of
        ''' this class.
        ''' </summary>
        Public Property Order() As ArrayList
            Get
                Return Me.orderArray
            End Get

            Set(ByVal Value As ArrayList)
                Me.orderArray = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Fills the Users table of dpUserListDataSet, with or without paging. Writes are not
    ''' supported.
    ''' </summary>
    Public Class dpUserListDataAdapter
        Implements IDataAdapter, IdpUserListDataAdapter

        Private dpUserListSet As dpUserListDataSet

        ''' <summary>
        ''' The transaction used when opening connections; if none is set, Initialize takes one from
        ''' the named thread data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        Public Property Transaction() As IDbTransaction
            Get
                Return Me.daCurrentTransaction
            End Get

            Set(ByVal Value As IDbTransaction)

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

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList

        ''' <summary>
        ''' Holds one parameter, EnabledUsersOnly; the overloads without an enabled flag take its
        ''' value from here.
        ''' </summary>
        Private fillDataParameters As DbParameter()
        Private rowUsers As dpUserListDataSet.UsersRow
        Private m_RecordCount As Integer
        Private m_UserID As Integer
        Private m_AccessLevelID As Integer

        '
        ' Pseudo-Properties for readers for dynamic queries
        Public Enum Attribute
            UserID
            IsAdmin
            AccessLevelID
        End Enum

        ''' <summary>
        ''' Indexed by the Attribute enum above, so the two must stay in the same order.
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[UserID]", "TM1.[IsAdmin]", "TM1.[AccessLevelID]"}

        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = dpUserListDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = dpUserListDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

        End Class

        ''' <summary>
        ''' Same rule as the reader class: a key whose direction equals AscendingOrder gets no
        ''' suffix, any other key gets DESC, and an empty list gives "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim list As String = ""
            Dim separator As String = ""
            Dim oa As OrderAttribute
            If ListOrder.Count > 0 Then
                separator = " ORDER BY "
            End If
            For Each oa In ListOrder
                If (oa.OrderAttributeAscending = AscendingOrder) Then
                    list = list & separator & " " & oa.OrderAttributeString
                Else
                    list = list & separator & " " & oa.OrderAttributeString & " DESC"
                End If
                separator = ", "
            Next

            Return list

        End Function

        '
        'Reader Constructor
        Public Sub New()
            ' Retrieve the Data Store Handler from the Data Store Factory
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            ' The store is created once here, and the fill methods later use it for their
            ' connections.
            Init_order_Users()

            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

        End Sub

        ''' <summary>
        ''' Fixed at Passthrough; assigned values are ignored.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction

            Get
                Return System.Data.MissingMappingAction.Passthrough

            End Get

            Set(ByVal Value As System.Data.MissingMappingAction)

                ' We don't need to do anything on the reader
                Return

            End Set

        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction

            Get
                Return System.Data.MissingSchemaAction.Ignore

            End Get

            Set(ByVal Value As System.Data.MissingSchemaAction)

                ' We don't need to do anything on the reader
                Return

            End Set

        End Property

        ''' <summary>
        ''' A new empty collection is built on each read, so any mapping added to the result is not
        ''' kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings

            Get
                Dim tableMappingCollection As New System.Data.Common.DataTableMappingCollection

                Return tableMappingCollection

            End Get

        End Property

        ''' <summary>
        ''' No schema is read from the database; the tables already in dataSet are returned as an
        ''' array. An empty dataSet gives a zero-length array, since the bound is Count - 1 = -1.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

            ' Unless we are going to have an internal implementation of the data set or it is
            ' going to be a real data set from the SQL Server, we should not be here.
            Dim fillTable(dataSet.Tables.Count - 1) As DataTable

            dataSet.Tables.CopyTo(fillTable, 0)
            Return fillTable

        End Function

        ''' <summary>
        ''' Always throws, so changes made in the filled dataset cannot be sent back through this
        ''' adapter.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update

            Throw (New InvalidOperationException())

        End Function

        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

            ' Built lazily and then cached, so repeated calls return the same array and parameter
            ' object.
            If (fillDataParameters Is Nothing) Then

                ' Retrieve an instance of the data provider factory
                Dim providerFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

                Dim parameter As System.Data.Common.DbParameter
                parameter = providerFactory.CreateParameter()
                parameter.ParameterName = "EnabledUsersOnly"
                parameter.DbType = DbType.Boolean

                ' An array with upper bound 0 holds exactly one parameter.
                fillDataParameters = New DbParameter(0) {}

                ' Declare the fill data parameters
                fillDataParameters(0) = parameter

            End If

            Return fillDataParameters

        End Function

        ''' <summary>
        ''' The overloads without an enabled flag read the stored parameter value, which each call
        ''' with a flag sets.
        ''' </summary>
        Private Sub SetFillParameters(ByVal enabledUsersOnly As Boolean)
            If (fillDataParameters Is Nothing) Then

                GetFillParameters()

            End If

            ' Stores the flag so the dataset-only Fill and FillPage overloads can use it later.
            fillDataParameters(0).Value = enabledUsersOnly

        End Sub

        ''' <summary>
        ''' Fills every matching row with no paging. The return value is always 0, not the number of
        ''' rows.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpUserListDataSet, ByVal enabledUsersOnly As Boolean) As Integer Implements IdpUserListDataAdapter.Fill
            ' Initialize resets all per-call fields and, when no transaction is set, takes one
            ' from the thread slot before the connection is opened.
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(Transaction)
                dpUserListSet = DirectCast(dataSet, dpUserListDataSet)

                ' Set the fill data parameters
                SetFillParameters(enabledUsersOnly)
                ' executePrivate reads the filter from AV8Enabled, not from the parameter array,
                ' so both must be set before it runs.
                Me.AV8Enabled = enabledUsersOnly
                orderString = GetOrderString(Me.Order, True)
                reverseOrderString = GetOrderString(Me.Order, False)

                ' Cleanup releases the data store here even when executePrivate throws.
                ' No paging so default values are used to place API call
                executePrivate(0, -1)

            Finally
                Cleanup()

            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Like Fill, but passes startRow and maxRows on to executePrivate for paged SQL.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As dpUserListDataSet, ByVal enabledUsersOnly As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserListDataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(Transaction)
                dpUserListSet = DirectCast(dataSet, dpUserListDataSet)

                ' Set the fill data parameters
                SetFillParameters(enabledUsersOnly)
                Me.AV8Enabled = enabledUsersOnly
                orderString = GetOrderString(Me.Order, True)
                reverseOrderString = GetOrderString(Me.Order, False)

                ' For example, startRow 20 and maxRows 10 select rows numbered 21 to 30 in the
                ' chosen order.
                executePrivate(startRow, maxRows)

            Finally
                Cleanup()

            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts matching users without filling any dataset.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal enabledUsersOnly As Boolean) As Integer Implements IdpUserListDataAdapter.GetRecordCount
            Try
                SetFillParameters(enabledUsersOnly)
                Return GetInternalRecordCount(enabledUsersOnly)

            Finally
                Cleanup()

            End Try

        End Function

        ''' <summary>
        ''' Uses no table alias, so the filter names [UserEnabled] without TM1.
        ''' </summary>
        Private Function GetInternalRecordCount(ByVal enabledUsersOnly As Boolean) As Integer

            connDefault = dsDefault.GetReadWriteConnection(Transaction)

            scmdbuf = "SELECT COUNT(*) FROM [Users]"

            sWhereString = ""
            ' sWhereString was just cleared, so the unprefixed branch runs here; the "and" branch
            ' only joins a condition already present.
            If (enabledUsersOnly) Then

                If (Not "".TrimEnd(CType(" ", Char())) = sWhereString.TrimEnd(CType(" ", Char()))) Then
                    sWhereString += " and ([UserEnabled] = 1)"
                Else
                    sWhereString += " ([UserEnabled] = 1)"
                End If

            End If

            '
            ' Direct Clauses
            If (Not "".TrimEnd(CType(" ", Char())) = sWhereString.TrimEnd(CType(" ", Char()))) Then

                scmdbuf = scmdbuf & " WHERE " & sWhereString

            End If

            cmUsersSelect1 = connDefault.GetCommand(scmdbuf, False)
            cmUsersSelect1.ErrorMask = cmUsersSelect1.ErrorMask Or ErrorMask.IgnoreNotFound
            UsersSelect1 = cmUsersSelect1.FetchData()
            ' A NULL count is stored as 0, and m_RecordCount keeps the last result.
            If UsersSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = UsersSelect1.GetInt32(0)
            End If
            UsersSelect1.Close()
            Return Me.m_RecordCount

        End Function

        ''' <summary>
        ''' A typed dataset is filled directly. Any other DataSet gets a new typed set filled and
        ''' merged into it, and that path returns 0.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpUserListDataAdapter.Fill
            dpUserListSet = TryCast(dataSet, dpUserListDataSet)
            If (Not dpUserListSet Is Nothing) Then
                Return Fill(dpUserListSet)
            Else
                dpUserListSet = New dpUserListDataSet()
                Fill(dpUserListSet)
                ' Merge copies the typed Users rows into the caller's dataset.
                dataSet.Merge(dpUserListSet)
                Return 0
            End If

        End Function

        Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserListDataAdapter.FillPage
            dpUserListSet = TryCast(dataSet, dpUserListDataSet)
            If (Not dpUserListSet Is Nothing) Then
                Return FillPage(dpUserListSet, startRow, maxRows)
            Else
                dpUserListSet = New dpUserListDataSet()
                FillPage(dpUserListSet, startRow, maxRows)
                dataSet.Merge(dpUserListSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Needs an earlier call that stored the enabled flag; with no parameter array yet, it
        ''' throws ArgumentException.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpUserListDataSet) As Integer Implements IdpUserListDataAdapter.Fill
            If (Not fillDataParameters Is Nothing) Then
                ' The stored value is turned back into a Boolean by parsing its text form.
                Fill(dataSet, Boolean.Parse(fillDataParameters(0).Value.ToString()))

            Else

                ' The data SetEnabledUsersOnly(s) have not yet been given
                Throw (New ArgumentException())

            End If
            Return 0
        End Function

        Public Overridable Function FillPage(ByVal dataSet As dpUserListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserListDataAdapter.FillPage
            If (Not fillDataParameters Is Nothing) Then
                FillPage(dataSet, Boolean.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)

            Else

                ' The data SetEnabledUsersOnly(s) have not yet been given
                Throw (New ArgumentException())

            End If
            Return 0
        End Function

        ''' <summary>
        ''' Builds the SELECT from AV8Enabled, Order and the paging arguments, then copies rows into
        ''' dpUserListSet. The connection must already be open.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            Me.m_WhereString = ""

            sWhereString = ""
            If (AV8Enabled) Then

                If (Not "".TrimEnd(CType(" ", Char())) = sWhereString.TrimEnd(CType(" ", Char()))) Then
                    sWhereString += " and (TM1.[UserEnabled] = 1)"
                Else
                    sWhereString += " (TM1.[UserEnabled] = 1)"
                End If

            End If

            ' WHERE is added only when a filter condition exists.
            If (Not "".TrimEnd(CType(" ", Char())) = sWhereString.TrimEnd(CType(" ", Char()))) Then

                m_WhereString = m_WhereString & " WHERE " & sWhereString

            End If

            Me.sDynOrderString = ""
            Me.sDynRevOrderString = ""
            ' The reverse order text is kept alongside the normal order text but is not used in
            ' the SQL built below.
            If (Not orderString.TrimEnd(CType(" ", Char())) = "".TrimEnd(CType(" ", Char()))) Then
                Me.sDynOrderString += Me.orderString
                Me.sDynRevOrderString += Me.reverseOrderString
            End If

            sWhereSep = ""
            If (Not m_WhereString.TrimEnd(CType(" ", Char())) = "".TrimEnd(CType(" ", Char()))) Then
                sWhereSep = " AND "
            Else
                sWhereSep = " WHERE "
            End If

            ' A negative maxRows means no paging and no default order. For paging, startRow 0 uses
            ' TOP maxRows, and later pages number rows with ROW_NUMBER. Both paged forms sort by
            ' UserID when Order is empty, so the pages follow a fixed order.
            If (maxRows >= 0) Then
                ' Paging Read
                If (startRow = 0) Then
                    ' First Page
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[UserID], TM1.[IsAdmin], TM1.[AccessLevelID], TM1.[UserEnabled], TM1.[UserLastName], TM1.[UserFirstname]  FROM [Users] TM1" & Me.m_WhereString & CStr(IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[UserID] ", sDynOrderString))
                Else
                    ' Rest of the Pages
                    scmdbuf = " SELECT * FROM ( SELECT  TM1.[UserID], TM1.[IsAdmin], TM1.[AccessLevelID], TM1.[UserEnabled], TM1.[UserLastName], TM1.[UserFirstname], ROW_NUMBER() OVER  ( " & CStr(IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[UserID] ", sDynOrderString)) & " ) AS DK_PAGENUM   FROM [Users] TM1 " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                ' This is not a Page Read

                scmdbuf = "SELECT TM1.[UserID], TM1.[IsAdmin], TM1.[AccessLevelID], TM1.[UserEnabled], TM1.[UserLastName], TM1.[UserFirstname] FROM [Users] TM1" & Me.m_WhereString & sDynOrderString
            End If

            ' The command is built from the fully assembled SQL text and marked to ignore
            ' not-found errors.
            Me.cmUsersSelect2 = Me.connDefault.GetCommand(Me.scmdbuf, False)
            Me.cmUsersSelect2.ErrorMask = Me.cmUsersSelect2.ErrorMask Or ErrorMask.IgnoreNotFound
            Me.UsersSelect2 = Me.cmUsersSelect2.FetchData()

            Dim IntResultCount As Integer = 0

            ' The count limit stops after maxRows rows. With maxRows -1, IntResultCount never
            ' equals it, so every row is read.
            While (Me.cmUsersSelect2.HasMoreRows AndAlso IntResultCount <> maxRows)
                ' Each read also sets the matching IsNull field, which is used below to store
                ' DBNull instead of the default value.
                m_UserID = Me.dsDefault.Db.GetInt32(Me.UsersSelect2, 0, Me.m__UserIDIsNull)
                m_IsAdmin = Me.dsDefault.Db.GetBoolean(Me.UsersSelect2, 1, Me.m__IsAdminIsNull)
                m_AccessLevelID = Me.dsDefault.Db.GetInt32(Me.UsersSelect2, 2, Me.m__AccessLevelIDIsNull)
                m_UserEnabled = Me.dsDefault.Db.GetBoolean(Me.UsersSelect2, 3, Me.m__UserEnabledIsNull)
                m_UserLastName = Me.dsDefault.Db.GetString(Me.UsersSelect2, 4, Me.m__UserLastNameIsNull)
                m_UserFirstname = Me.dsDefault.Db.GetString(Me.UsersSelect2, 5, Me.m__UserFirstnameIsNull)
                ' The full name is the first name, a space, then the last name; for example, "Ann"
                ' and "Lee" give "Ann Lee".
                m_UserFullName = m_UserFirstname & " " & m_UserLastName

                rowUsers = dpUserListSet.Users.NewUsersRow
                ' Only UserID, UserFullName, IsAdmin and AccessLevelID are written to the row.
                rowUsers.Item("UserID") = CType(IIf(Me.m__UserIDIsNull, System.Convert.DBNull, m_UserID), Object)
                rowUsers.UserFullName = m_UserFullName

                rowUsers.Item("IsAdmin") = CType(IIf(Me.m__IsAdminIsNull, System.Convert.DBNull, m_IsAdmin), Object)
                rowUsers.Item("AccessLevelID") = CType(IIf(Me.m__AccessLevelIDIsNull, System.Convert.DBNull, m_AccessLevelID), Object)

                AddRowUsers()
                IntResultCount += 1
                Me.cmUsersSelect2.HasMoreRows = Me.UsersSelect2.Read()

            End While

            Me.UsersSelect2.Close()
            ' Releases the data store once the reader is closed; Fill and FillPage also call
            ' Cleanup in their Finally blocks.
            Me.Cleanup()

        End Sub

        ''' <summary>
        ''' Disposes the store created in the constructor.
        ''' </summary>
        Protected Sub Cleanup()
            ' Release the Data Store Handler
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' AcceptChanges marks each added row as unchanged, so the loaded rows are not treated as
        ''' pending inserts.
        ''' </summary>
        Private Sub AddRowUsers()
            dpUserListSet.Users.AddUsersRow(rowUsers)
            rowUsers.AcceptChanges()

        End Sub

        Private Sub Init_order_Users()
            Me.Order = New ArrayList()
        End Sub

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function
        ''' <summary>
        ''' Resets all per-call state to defaults before a fill, including AV8Enabled, which the
        ''' fill methods then set from their argument.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            AV8Enabled = False

            scmdbuf = ""

            sWhereString = ""
            m_RecordCount = 0

            m_WhereString = ""
            sDynOrderString = ""
            sDynRevOrderString = ""
            sWhereSep = ""
            m__UserIDIsNull = False
            m_UserID = 0
            m__IsAdminIsNull = False
            m_IsAdmin = False
            m__AccessLevelIDIsNull = False
            m_AccessLevelID = 0
            m__UserEnabledIsNull = False
            m_UserEnabled = False
            m__UserLastNameIsNull = False
            m_UserLastName = ""
            m__UserFirstnameIsNull = False
            m_UserFirstname = ""
            m_UserFullName = ""

            ' A transaction set explicitly on the adapter takes priority; the thread slot is read
            ' only when none is set.
            If (Transaction Is Nothing) Then
                Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If

        End Sub

        ''' <summary>
        ''' The enabled-only flag used by executePrivate to add the UserEnabled filter.
        ''' </summary>
        Private AV8Enabled As Boolean
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmUsersSelect1 As ReadWriteCommand
        Private UsersSelect1 As IDataReader
        Private scmdbuf As String
        Private sWhereString As String
        Private m_WhereString As String
        Private sDynOrderString As String
        Private sDynRevOrderString As String
        Private sWhereSep As String
        Private m__UserIDIsNull As Boolean
        Private m__IsAdminIsNull As Boolean
        Private m_IsAdmin As Boolean
        Private m__AccessLevelIDIsNull As Boolean
        Private m__UserEnabledIsNull As Boolean
        Private m_UserEnabled As Boolean
        Private m__UserLastNameIsNull As Boolean
        Private m_UserLastName As String
        Private m__UserFirstnameIsNull As Boolean
        Private m_UserFirstname As String
        Private m_UserFullName As String
        Private cmUsersSelect2 As ReadWriteCommand
        Private UsersSelect2 As IDataReader


    End Class
End Namespace
